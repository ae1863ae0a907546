Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

Partial Module modSimsa

    ''' <summary>
    ''' Fills the code fields of a treatment line from the fee code's latest price data up to Ymd (ys/jk, hys/hjk
    ''' for Hanbang). Item/sub-item (Etc1/Etc2) are the first two and next two digits of ys_hmcode. False if no code.
    ''' </summary>
    Public Function ysCodeRead(ByRef gnR As gnRecord, ByVal ysCode As String, ByVal Ymd As String, Optional ByVal tHanbang As Boolean = False) As Boolean
        Dim sql As String = " SELECT y.ys_code, y.ys_yakgu, y.ys_hmcode, j.jk_ycode, j.jk_kormyung, j.jk_bodanga, j.jk_bogu, j.jk_bogasan, j.jk_ymd " &
                            " FROM " & If(tHanbang, "hys", "ys") & " y, " & If(tHanbang, "hjk", "jk") & " j " &
                            " WHERE y.ys_code = j.jk_code AND y.ys_code = @Code AND j.jk_ymd <= @Ymd ORDER BY j.jk_ymd DESC LIMIT 1 "
        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir, New With {.Code = Trim(ysCode), .Ymd = Trim(Ymd)})
        If dt.Rows.Count < 1 Then Return False

        Dim r As DataRow = dt.Rows(0)
        Dim hmCode As String = Trim(r("ys_hmcode") & "")
        gnR.Initialize()
        gnR.ysCode = Trim(r("ys_code") & "")
        gnR.Myung = Trim(r("jk_kormyung") & "")
        gnR.yCode = Trim(r("jk_ycode") & "")
        gnR.Yakgu = Trim(r("ys_yakgu") & "")
        gnR.Etc1 = Left(hmCode, 2) : gnR.ohCode = gnR.Etc1 : gnR.hCode = gnR.Etc1
        gnR.Etc2 = Mid(hmCode, 3, 2) : gnR.omCode = gnR.Etc2 : gnR.mCode = gnR.Etc2
        gnR.Etc6 = Trim(r("jk_bogu") & "")
        gnR.Gasangu = Trim(r("jk_bogasan") & "")
        gnR.Danga = Val(r("jk_bodanga") & "")
        gnR.Jkymd = Trim(r("jk_ymd") & "")
        gnR.overNot = overNotSeek(gnR.ysCode, tHanbang)
        Return True
    End Function

    ''' <summary>
    ''' Puts a fee code on row Row of the code grid of frm: frmSimsaAdd (its dispensing grid while that has the focus),
    ''' frmSimsaAddBatch, or frmSimsaInputSpread (appends, clearing its active row while that has no name).
    ''' A blank Symd is the visit chosen in frmSimsaAdd, the claim month's first day in the batch, the statement's
    ''' date in frmSimsaInputSpread. Ilto/Chongto/Haesu 0 count as 1; Danga 0 is the price of the day. notMessage
    ''' keeps the stop and duplicate notices quiet, notSelect the reserve-benefit question; Gasan puts the amount in
    ''' Kumak1. A code already on another row (in frmSimsaAdd on the same date) is refused unless dupAllow.
    ''' </summary>
    Public Function ysCodeInsert(ByVal frm As Control, ByVal Row As Integer, ByVal ysCode As String, ByVal Yuhyung As String,
                                 Optional ByVal tHanbang As Boolean = False, Optional ByVal notMessage As Boolean = False,
                                 Optional ByVal notSelect As Boolean = False, Optional ByVal Gasan As Boolean = False,
                                 Optional ByVal Ilto As Double = 0, Optional ByVal Chongto As Double = 0, Optional ByVal Haesu As Integer = 0,
                                 Optional ByVal Danga As Double = 0, Optional ByVal Symd As String = "", Optional ByVal Ymd As String = "",
                                 Optional ByVal dupAllow As Boolean = False) As Boolean
        Dim gnR As New gnRecord
        Dim add = TryCast(frm, frmSimsaAdd), batch = TryCast(frm, frmSimsaAddBatch), input = TryCast(frm, frmSimsaInputSpread)
        Dim Gyobu As Boolean = add IsNot Nothing AndAlso add.sprGyobu.ContainsFocus
        Dim sheet As SheetView = If(Gyobu, add.sprGyobu, If(add IsNot Nothing, add.sprCode, If(batch IsNot Nothing, batch.sprCode, input.sprCode))).Sheets(0)

        If input IsNot Nothing Then
            Row = sheet.ActiveRowIndex
            Symd = If(Trim(input.scR.giR.Weibgu) = "1", input.scR.giR.Chymd, input.scR.giR.Inymd)
        ElseIf Trim(Symd) = "" Then
            Symd = If(batch IsNot Nothing, batch.deR.dbYm & "01", Replace(add.cmbYmd.Text, "-", ""))
            If Trim(Symd) = "" Then
                Msg("해당 내원일이 선택되지 않았습니다.!!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
        End If
        If Not CObj(frm).ysRepSeek(ysCode, Symd, tHanbang, notMessage) Then Return False
        If Not ysCodeRead(gnR, ysCode, Symd, tHanbang) Then Return False

        If Not dupAllow Then
            For i As Integer = 0 To sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If UCase(Trim(sheet.Cells(i, sheet.Columns("코드").Index).Text)) = UCase(gnR.ysCode) AndAlso
                   If(input IsNot Nothing, Trim(sheet.Cells(i, sheet.Columns("명칭").Index).Text) <> "", i <> Row) AndAlso
                   (add Is Nothing OrElse Replace(sheet.Cells(i, sheet.Columns(If(Gyobu, "교부일자", "진료일자")).Index).Text, "-", "") = Symd) Then
                    If Not notMessage Then Msg("이미 등록된 코드입니다.!!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
            Next
        End If
        ' The row being typed in (no name yet) is cleared and written over
        If (input IsNot Nothing OrElse Gyobu) AndAlso Row >= 0 AndAlso Trim(sheet.Cells(Row, sheet.Columns("명칭").Index).Text) = "" Then sheet.ClearRange(Row, 0, 1, sheet.ColumnCount, True)

        If add IsNot Nothing Then
            gnR.Danga = If(Danga = 0, add.jkDangaSeek(gnR.ysCode, Symd, Yuhyung, "", gnR.Etc6, tHanbang), Danga)
        ElseIf Danga <> 0 Then
            gnR.Danga = Danga
        End If
        If input Is Nothing Then
            gnR.Etc6 = CObj(frm).selectMessage(gnR.ysCode, gnR.Myung, gnR.Etc6, If(notSelect, "1", "0"), "")
            gnR.Gu = gnR.Etc6
        End If
        If Gasan Then gnR.Gasangu = "1"
        gnR.Ilto = If(Ilto = 0, 1, Ilto)
        gnR.Chongto = If(Chongto = 0, 1, Chongto)
        gnR.Haesu = If(Haesu = 0, 1, Haesu)
        gnR.Toyak = gnR.Ilto / gnR.Haesu
        gnR.Kumak = RoundD(gnR.Ilto * gnR.Chongto * gnR.Danga, 0, False, "")
        If Trim(gnR.Gasangu) = "1" Then gnR.Kumak1 = gnR.Kumak Else gnR.Kumak2 = gnR.Kumak
        gnR.Symd = Symd
        gnR.Ymd = Ymd

        If input IsNot Nothing Then
            gnR.Eymd = Symd
            input.gnSpreadInsert(gnR)
        ElseIf Gyobu Then
            Dim geR As New geRecord
            geR.Initialize()
            geR.ysCode = gnR.ysCode : geR.ysMyung = gnR.Myung : geR.yCode = gnR.yCode : geR.Yakgu = gnR.Yakgu
            geR.Gu = gnR.Etc6 : geR.Ilto = gnR.Toyak : geR.Haesu = gnR.Haesu : geR.Chongto = gnR.Chongto
            geR.Gyobu = Val(add.cmbGyobu.Text) : geR.Ymd = Symd : geR.Jkymd = gnR.Jkymd
            add.geSpreadInsert(geR)
        ElseIf add IsNot Nothing Then
            ' A new line takes the form's next line number (Seq), the number its remarks carry until the save
            add.gnSeq += 1 : gnR.Seq = add.gnSeq
            add.gnSpreadInsert(gnR, Row) : add.guComboAdd(Row) : add.guChangeSetting(Row, gnR.Etc6)
        Else
            batch.gnSeq += 1 : gnR.Dup = batch.gnSeq
            batch.gnSpreadInsert(gnR, Row) : batch.guComboAdd(Row) : batch.guChangeSetting(Row, gnR.Etc6)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Whether the line on Row of a code grid (frmSimsaAdd, frmSimsaAddBatch) takes a license change: from
    ''' 2013-07-01, item/sub-item 01 with 10,14,15,20,21,24,25,33,34,36,50, 06 or 07 with 12, 09 with 31
    ''' (the items and date of dpCodeSetting).
    ''' </summary>
    Public Function licenseChangeLine(ByVal sheet As SheetView, ByVal Row As Integer) As Boolean
        Dim Bun As String = Trim(sheet.Cells(Row, sheet.Columns("약수가항코드").Index).Text)
        Dim Mok As String = Trim(sheet.Cells(Row, sheet.Columns("약수가목코드").Index).Text)
        Return Replace(sheet.Cells(Row, sheet.Columns("진료일자").Index).Text, "-", "") >= "20130701" AndAlso
            ((Bun = "01" AndAlso "10,14,15,20,21,24,25,33,34,36,50".Split(","c).Contains(Mok)) OrElse
             ((Bun = "06" OrElse Bun = "07") AndAlso Mok = "12") OrElse
             (Bun = "09" AndAlso Mok = "31"))
    End Function

    ''' <summary>
    ''' Patient state before an additional-claim save: the special codes (V/F/S) of the entered diagnoses, injury
    ''' cause, dialysis (V001) and age go to the co-payment switches (scR.swR).
    ''' </summary>
    Public Sub patientConditionCheckOnSimsa(ByRef odeR As DBEntri, ByRef scR As simsaCheckRecord, ByVal clsCalculate As Object)
        Dim specialCode As String = "", Sanghae As String = "", vCode As String = ""
        Dim Weibgu As String = scR.giR.Weibgu

        specialCheckOnSimsa(scR.gsR, scR.Symd, specialCode, Weibgu, Sanghae, vCode)
        scR.swR.vsCode = specialCode
        scR.swR.vCode = vCode
        scR.swR.Tusukyn = If(specialExistOnSimsa(scR.gsR, Weibgu, scR.Symd, "V001"), "Y", "N")
        scR.swR.Nai = CInt(Val(scR.giR.Age))
        scR.swR.Hanbang = scR.Hanbang
    End Sub

    ''' <summary>
    ''' Calculation preparation for an additional claim: copies patient (wjR) and admission (itR) data from the
    ''' statement and sums the treatment lines into the totals (totR), the statement total and the medication days.
    ''' Only benefit lines (type 0) count in the total, consultation (item 01) also apart; every price margin counts.
    ''' </summary>
    Public Sub bonCalculateReadyOnSimsa(ByRef odeR As DBEntri, ByRef scR As simsaCheckRecord, ByVal clsCalculate As Object)
        With scR.wjR
            .Jongbl = scR.giR.Jongbl : .Jumin = scR.giR.Jumin : .Sex = scR.giR.Sex
            .Suname = scR.giR.Suname : .BirthDay = scR.giR.birthDay
        End With
        With scR.itR
            .Chart = scR.giR.Chart : .Yuhyung = scR.giR.Yuhyung : .Ibymd = scR.giR.Ibymd
            .Chungymd = scR.giR.Chymd : .Teymd = scR.giR.Teymd
        End With

        scR.toyakIlsu = 0
        For i As Integer = 1 To UBound(scR.gnR)
            With scR.gnR(i)
                scR.totR.drugMargin += .drugMargin
                If Trim(.Gu) <> "" AndAlso Trim(.Gu) <> "0" Then Continue For
                scR.totR.chongKumak += .Kumak
                If Trim(.hCode) = "01" Then scR.totR.jinKumak += .Kumak
                ' Medication days: the longest total days of an oral drug (code type 3)
                If Trim(.Yakgu) = "3" AndAlso .Chongto > scR.toyakIlsu Then scR.toyakIlsu = .Chongto
            End With
        Next
        scR.giR.Chong = scR.totR.chongKumak
    End Sub

End Module
