' Shows pre-check results from an external API for one business and date range in a spread grid,
' one row per result line. btnSeek validates the input and calls listOf사전점검결과, which parses each
' pipe-delimited line into a comwelCheckResultRecord and, by minwonFg, enriches it from the chasu
' or sjreqlist table before spreadInsert사전점검결과 writes it. Each row keeps its record in its Tag,
' which the 접수 button handler reads to register a receipt. firstSetting fills the dates and
' business combo first.
Imports FarPoint.Win.Spread
Imports cspModCommon
Imports cspModComSpread
Imports cspCalculateStructure

Partial Public Class frmComwelAPI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one result line plus the local claim details joined to it; the first six fields come
    ''' from the API text, the rest from database lookups.
    ''' </summary>
    Private Structure comwelCheckResultRecord

        Public jeonsongNo As String
        Public stateFgNm As String
        Public normalCnt As Integer
        Public cheongguCnt As Integer
        Public minwonFg As String
        Public bulneungMss As Integer

        Public Ym As String
        Public Saup As String
        Public Weibgu As String
        Public Chasu As String
        Public Gubun As String
        Public chungguNO As String
        Public Week As String

        Public Chart As String
        Public Yuhyung As String
        Public Suname As String
        Public Sex As String
        Public birthDay As String
        Public Jongbl As String
        Public Symd As String
        Public Eymd As String

        Public sndUser As String
        Public sndDate As String

        Sub Initialize()

            jeonsongNo = ""
            stateFgNm = ""
            normalCnt = 0
            cheongguCnt = 0
            minwonFg = ""
            bulneungMss = 0

            Ym = ""
            Saup = ""
            Weibgu = ""
            Chasu = ""
            Gubun = ""
            chungguNO = ""
            Week = ""

            Chart = ""
            Yuhyung = ""
            Suname = ""
            Sex = ""
            birthDay = ""
            Jongbl = ""
            Symd = ""
            Eymd = ""

            sndUser = ""
            sndDate = ""

        End Sub

        ''' <summary>
        ''' Resets every field first, so a line with fewer than six pipe-separated fields yields an
        ''' empty record, which the caller skips because jeonsongNo is blank. Counts go through Val,
        ''' so a field without leading digits becomes 0.
        ''' </summary>
        Sub dataSettingFromStr(ByVal lineR As String)

            Dim Lsplit() As String = Split(lineR, "|")

            Initialize()
            If UBound(Lsplit) >= 5 Then
                jeonsongNo = Trim(Lsplit(0))
                stateFgNm = Trim(Lsplit(1))
                normalCnt = Val(Lsplit(2))
                cheongguCnt = Val(Lsplit(3))
                minwonFg = Trim(Lsplit(4))
                bulneungMss = Val(Lsplit(5))
            End If

        End Sub

    End Structure

    Public Function firstSetting() As Boolean

        SpreadSetCursor(Me)

        dtpSymd.Value = Format(Now(), "yyyy-MM-dd")
        dtpEymd.Value = Format(Now(), "yyyy-MM-dd")

        saupComboSet()

        Return True

    End Function

    Private Sub saupComboSet()

        cmbSaup.Items.Clear()

        Dim sSQL As String = " SELECT DISTINCT doctor_saup FROM doctor " & vbCrLf &
              "      ORDER by doctor_code ASC "

        Dim Mrstp As DataTable = modCommon.My_SELECT(myCon, sSQL, WSREC.DBDir)

        If Mrstp.Rows.Count > 0 Then
            For Each MrRow As DataRow In Mrstp.Rows
                cmbSaup.Items.Add(Trim(MrRow("doctor_saup") & "") + " 사업자")
            Next
        End If

        Mrstp = Nothing

        ' With no businesses the combo is disabled, and btnSeek then stops at the business check
        ' because the empty text gives Val 0.
        If cmbSaup.Items.Count > 0 Then
            cmbSaup.SelectedIndex = 0
        Else
            cmbSaup.Enabled = False
        End If

    End Sub

    Private Sub btnSeek_Click(sender As Object, e As EventArgs) Handles btnSeek.Click

        ' The business code is the first two characters of the combo text, e.g. "01 사업자" gives
        ' "01", Val 1, which passes; anything below 1 stops the search.
        Dim fSaup As String = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
        If 1 > Val(fSaup) Then
            MsgBox("사업자를 선택하세요.!!", MsgBoxStyle.Information, "가 나 다 시 스 템 (주)")
            Exit Sub
        End If

        Dim fSymd As String = Format(dtpSymd.Value, "yyyyMMdd")
        Dim fEymd As String = Format(dtpEymd.Value, "yyyyMMdd")

        ' Both dates are yyyyMMdd strings, so string comparison follows calendar order.
        If Trim(fSymd) > Trim(fEymd) Then
            MsgBox("시작일자가 종료일자보다 큽니다.!!", MsgBoxStyle.Information, "가 나 다 시 스 템 (주)")
            Exit Sub
        End If

        Select Case tabComwel.SelectedIndex

            Case 0  '사전점검결과
                listOf사전점검결과(fSaup, fSymd, fEymd)

            Case 1  'data_01
            Case 2  'data_02

        End Select
    End Sub

    ''' <summary>
    ''' Clears the grid, asks the API for one business and date range, sizes the sheet to the number
    ''' of returned lines and fills rows from the top.
    ''' </summary>
    Private Sub listOf사전점검결과(Saup As String, Symd As String, Eymd As String)

        Dim Rtn As String = ""

        With spr사전점검결과.ActiveSheet
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        If Not clsComwelAPI.check_Result_API(Saup, Symd, Eymd, "", Rtn) Then Exit Sub

        Dim Lsplit() As String = Split(Rtn, vbCrLf)

        If Lsplit.Count < 1 Then Exit Sub

        ' Skipped lines still count toward this row count, so they end up as blank rows at the
        ' bottom, since each insert goes after the last row with data.
        spr사전점검결과.Sheets(0).RowCount = Lsplit.Count
        For iRow As Integer = 0 To UBound(Lsplit)
            Dim ccrR As New comwelCheckResultRecord
            ccrR.dataSettingFromStr(Lsplit(iRow))
            If Trim(ccrR.jeonsongNo) = "" Then Continue For

            ' "1" joins the chasu table, "2" and "3" join sjreqlist, and any other value shows
            ' only the API fields.
            Select Case Trim(ccrR.minwonFg)
                Case "1"    '차수
                    ccrR = chasuRecordSeek(ccrR)
                Case "2", "3"    '산정결과조회, 청구결과조회
                    ccrR = sjReqListRecordSeek(ccrR)
            End Select

            spreadInsert사전점검결과(ccrR)
        Next

    End Sub

    ''' <summary>
    ''' Copies period, business, visit type, round and sender from the first chasu row whose send
    ''' number matches jeonsongNo and whose gubun is S or F; with no match the record returns
    ''' unchanged.
    ''' </summary>
    Private Function chasuRecordSeek(ByRef ccrR As comwelCheckResultRecord) As comwelCheckResultRecord

        ' Backslashes and single quotes are doubled so the send number stays inside the quoted SQL
        ' literal.
        Dim sSQL As String = " SELECT * FROM chasu" & vbCrLf &
         "     WHERE chasu_gubun IN ( 'S', 'F' )    " & vbCrLf &
         "     AND chasu_sndnumber = '" & Replace(Replace(ccrR.jeonsongNo, "\", "\\"), "'", "''") & "' "

        Dim Mrstp As DataTable = modCommon.My_SELECT(myCon, sSQL, WSREC.DBDir)

        If Mrstp.Rows.Count > 0 Then
            Dim pChasuR As New clsCalculateStructure.chasuRecord
            pChasuR.dataReadFromDr(Mrstp.Rows(0))

            ccrR.Ym = pChasuR.Ym
            ccrR.Saup = pChasuR.Saup
            ccrR.Weibgu = pChasuR.Weibgu
            ccrR.Chasu = pChasuR.Chasu
            ccrR.Gubun = pChasuR.Gubun
            ' The claim number is the month followed by the sequence padded to four digits, e.g.
            ' sequence 7 gives Ym & "0007".
            ccrR.chungguNO = pChasuR.Ym & Format(pChasuR.chungNo, "0000")
            ccrR.Week = pChasuR.Week

            ccrR.sndUser = pChasuR.sndUser
            ccrR.sndDate = pChasuR.sndDate
        End If

        Mrstp.Dispose()
        Mrstp = Nothing

        Return ccrR

    End Function

    ''' <summary>
    ''' Copies business, claim number, patient, period and sender details from the first sjreqlist
    ''' row with the same send number whose srl_dc is not "1"; with no match the record returns
    ''' unchanged.
    ''' </summary>
    Private Function sjReqListRecordSeek(ByRef ccrR As comwelCheckResultRecord) As comwelCheckResultRecord

        ' minwonFg "3" maps to srl_gubun "1" and "2" maps to "0"; the caller passes only these two
        ' values.
        Dim sndGb As String = If(Trim(ccrR.minwonFg) = "3", "1", "0")    '0:산정요양기관별요양급여, 1:청구결과요양기관별요양급여

        Dim sSQL As String = " SELECT * FROM sjreqlist" & vbCrLf &
         "     WHERE srl_gubun = '" & sndGb & "'" & vbCrLf &
         "     AND srl_sndnumber = '" & Replace(Replace(ccrR.jeonsongNo, "\", "\\"), "'", "''") & "'" & vbCrLf &
         "     AND srl_dc <> '1' "

        Dim Mrstp As DataTable = modCommon.My_SELECT(myCon, sSQL, WSREC.DBDir)

        If Mrstp.Rows.Count > 0 Then
            Dim psrlR As New clsCalculateStructure.sjReqListRecord
            psrlR.dataReadFromDr(Mrstp.Rows(0))

            ccrR.Saup = psrlR.Saup
            ccrR.Weibgu = psrlR.Weibgu
            ccrR.chungguNO = psrlR.Number

            ccrR.Chart = psrlR.Chart
            ccrR.Yuhyung = psrlR.Yuhyung
            ccrR.Suname = psrlR.Suname
            ccrR.Sex = psrlR.Sex
            ccrR.birthDay = psrlR.birthDay
            ccrR.Jongbl = psrlR.Jongbl
            ccrR.Symd = psrlR.Symd
            ccrR.Eymd = psrlR.Eymd

            ccrR.sndUser = psrlR.sndUser
            ccrR.sndDate = psrlR.sndDate
        End If

        Mrstp.Dispose()
        Mrstp = Nothing

        Return ccrR

    End Function

    Private Sub spreadInsert사전점검결과(ByVal ccrR As comwelCheckResultRecord)

        With spr사전점검결과.Sheets(0)

            ' The record goes into the first row after the last row with data, and the Tag keeps
            ' it for the button handler.
            Dim iRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .Rows(iRow).Tag = ccrR

            CellX(spr사전점검결과.Sheets(0), iRow, "민원구분").Value = ccrR.minwonFg & " " & clsComwelAPI.minwonFgNameSeek(ccrR.minwonFg)
            CellX(spr사전점검결과.Sheets(0), iRow, "전송번호").Value = ccrR.jeonsongNo
            CellX(spr사전점검결과.Sheets(0), iRow, "상태").Value = ccrR.stateFgNm
            CellX(spr사전점검결과.Sheets(0), iRow, "청구건수").Value = ccrR.normalCnt
            CellX(spr사전점검결과.Sheets(0), iRow, "정상건수").Value = ccrR.cheongguCnt
            CellX(spr사전점검결과.Sheets(0), iRow, "확인대상건수").Value = ccrR.bulneungMss

            ' Date-like strings are formatted only when present, e.g. Ym "123456" becomes Val
            ' 123456 and then "1234-56".
            If Trim(ccrR.Ym) <> "" Then CellX(spr사전점검결과.Sheets(0), iRow, "해당월").Value = Format(Val(ccrR.Ym), "0000-00")

            CellX(spr사전점검결과.Sheets(0), iRow, "사업").Value = ccrR.Saup
            ' Only "1" shows 입원; any other value, blank included, shows 외래.
            CellX(spr사전점검결과.Sheets(0), iRow, "외래/입원").Value = If(Trim(ccrR.Weibgu) = "1", "입원", "외래")
            CellX(spr사전점검결과.Sheets(0), iRow, "차수").Value = ccrR.Chasu
            CellX(spr사전점검결과.Sheets(0), iRow, "구분").Value = gubunNameSeek(ccrR.Gubun)
            CellX(spr사전점검결과.Sheets(0), iRow, "청구번호").Value = ccrR.chungguNO

            CellX(spr사전점검결과.Sheets(0), iRow, "차트번호").Value = ccrR.Chart
            CellX(spr사전점검결과.Sheets(0), iRow, "유형").Value = ccrR.Yuhyung
            CellX(spr사전점검결과.Sheets(0), iRow, "수진자명").Value = ccrR.Suname
            CellX(spr사전점검결과.Sheets(0), iRow, "성").Value = ccrR.Sex

            If Trim(ccrR.birthDay) <> "" Then CellX(spr사전점검결과.Sheets(0), iRow, "생년월일").Value = Format(Val(ccrR.birthDay), "0000-00-00")
            CellX(spr사전점검결과.Sheets(0), iRow, "종별").Value = ccrR.Jongbl
            If Trim(ccrR.Symd) <> "" Then CellX(spr사전점검결과.Sheets(0), iRow, "시작일자").Value = Format(Val(ccrR.Symd), "0000-00-00")
            If Trim(ccrR.Eymd) <> "" Then CellX(spr사전점검결과.Sheets(0), iRow, "종료일자").Value = Format(Val(ccrR.Eymd), "0000-00-00")

            CellX(spr사전점검결과.Sheets(0), iRow, "사용자").Value = ccrR.sndUser
            ' sndDate is formatted even when empty, so a row without a lookup match shows
            ' "0000-00-00 00:00:00".
            CellX(spr사전점검결과.Sheets(0), iRow, "전송일시").Value = Format(Val(ccrR.sndDate), "0000-00-00 00:00:00")

            ' The 접수 button stays editable only for rows in state 비정상; every other state locks it.
            CellX(spr사전점검결과.Sheets(0), iRow, "접수").Locked = IIf(Trim(ccrR.stateFgNm) <> "비정상", True, False)

        End With

    End Sub

    ''' <summary>
    ''' Reacts only to the 접수 column; a missing Tag becomes an empty record, rows without a send
    ''' number are ignored, and otherwise business, send number and minwonFg go to the receipt
    ''' registration API.
    ''' </summary>
    Private Sub spr사전점검결과_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles spr사전점검결과.ButtonClicked

        With spr사전점검결과.Sheets(0)
            If e.Column <> .Columns("접수").Index Then Exit Sub

            Dim ccrR As comwelCheckResultRecord = If(.Rows(e.Row).Tag Is Nothing, New comwelCheckResultRecord, .Rows(e.Row).Tag)
            If Trim(ccrR.jeonsongNo) = "" Then Exit Sub

            clsComwelAPI.receipt_Regist_API(ccrR.Saup, ccrR.jeonsongNo, ccrR.minwonFg)
        End With

    End Sub

End Class
