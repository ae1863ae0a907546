' Loads one claim's detail rows from four tables into four spread grids, and reads the diagnosis
' grid back into an array of records. Each *DataLoad builds a SELECT filtered by the key fields of
' the giRecord it is given. It returns False when no row matches. Otherwise it converts each
' DataRow and passes it to the matching *SpreadInsert, which writes it to the row after the last
' non-empty data row. The prescription loader also fills the applied date and overNot, recomputes
' the amount, and leaves gnSeq at the last row's Seq. gsSpreadToStructures goes the other way: it
' validates the diagnosis grid, renumbers its rows and stores them from index 1.
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon
Imports FarPoint.Win.Spread

Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "변수설정"
#End Region

#Region "스프레드에 데이터 입력"
    ''' <summary>
    ''' The table is "gs" plus gFile. String keys have single quotes doubled before they are
    ''' embedded, and Dup is appended as a bare number. Rows come back in gs_dup order, so the grid
    ''' shows them in that order.
    ''' </summary>
    Private Function gsDataLoad(ByVal gFile As String, ByVal ogiR As giRecord) As Boolean
        Dim dt As DataTable = Nothing
        Dim strSql As String = ""
        Dim ogsR As New gsRecord

        strSql = " SELECT * FROM gs" & gFile & " "
        strSql = strSql & " WHERE gs_week = '" & Replace(ogiR.Week, "'", "''") & "' "
        strSql = strSql & " AND gs_saup = '" & Replace(ogiR.Saup, "'", "''") & "' "
        strSql = strSql & " AND gs_weibgu = '" & Replace(ogiR.Weibgu, "'", "''") & "' "
        strSql = strSql & " AND gs_chart = '" & Replace(ogiR.Chart, "'", "''") & "' "
        strSql = strSql & " AND gs_yuhyung = '" & Replace(ogiR.Yuhyung, "'", "''") & "' "
        strSql = strSql & " AND gs_ackgubun = '" & Replace(ogiR.ackGubun, "'", "''") & "' "
        strSql = strSql & " AND gs_inymd = '" & Replace(ogiR.Inymd, "'", "''") & "' "
        strSql = strSql & " AND gs_gidup = " & ogiR.Dup & " "
        strSql = strSql & " ORDER BY gs_dup ASC "

        dt = My_SELECT(myCon, strSql, deR.dbGDbName)

        ' With no rows, the grid is left as it was and the caller gets False.
        If dt.Rows.Count < 1 Then
            dt = Nothing
            Return False
        End If

        For Each r0 As DataRow In dt.Rows
            ' The second argument is True only when deR.dbYh is "H" in either case.
            ogsR = gsReadFromRs(r0, UCase(deR.dbYh) = "H")

            ' sRow is omitted, so each row is appended. Kigan is passed every time, but
            ' gsSpreadInsert writes it only on grid row 0.
            gsSpreadInsert(ogsR, , ogiR.Kigan)
        Next

        Return True
    End Function

    ''' <summary>
    ''' A non-negative sRow overwrites that row. Otherwise the record goes one past
    ''' GetLastNonEmptyRow, which is row 0 on a sheet with no data. Cells are found by column name,
    ''' so renaming a grid column breaks the mapping.
    ''' </summary>
    Private Sub gsSpreadInsert(gsR As gsRecord, Optional ByRef sRow As Integer = -1, Optional Kigan As Integer = 0)
        Dim iRow As Integer = 0
        With sprSk.Sheets(0)
            If sRow >= 0 Then
                iRow = sRow
            Else
                iRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End If

            .Cells(iRow, .Columns("상병코드").Index).Value = gsR.skCode
            .Cells(iRow, .Columns("상병명칭").Index).Value = gsR.skMyung
            .Cells(iRow, .Columns("P").Index).Value = gsR.Etc4
            ' An eight-digit value gets dashes after its fourth and sixth digits.
            ' gsSpreadToStructure strips them again when reading back.
            .Cells(iRow, .Columns("개시일자").Index).Value = Format(myVal(gsR.Ymd), "0000-00-00")
            .Cells(iRow, .Columns("수술").Index).Value = gsR.Susul
            .Cells(iRow, .Columns("과목").Index).Value = gsR.Kwamok
            .Cells(iRow, .Columns("상해외인").Index).Value = gsR.Sanghae
            .Cells(iRow, .Columns("특정기호").Index).Value = gsR.specialCode
            ' Only the first grid row carries the period value. Later rows leave that cell
            ' untouched.
            If iRow = 0 Then .Cells(iRow, .Columns("기간").Index).Value = Kigan
            .Cells(iRow, .Columns("결과").Index).Value = gsR.Result
            .Cells(iRow, .Columns("주상병").Index).Value = gsR.skGubun
            .Cells(iRow, .Columns("면허종류").Index).Value = gsR.docKind
            .Cells(iRow, .Columns("면허번호").Index).Value = gsR.docMeonheo
            .Cells(iRow, .Columns("도착경로").Index).Value = gsR.Chakgyungro
            .Cells(iRow, .Columns("입원경로").Index).Value = gsR.Ibgyungro
            .Cells(iRow, .Columns("Dup").Index).Value = gsR.Dup
        End With
    End Sub

    ''' <summary>
    ''' Same key filter as gsDataLoad. Rows whose gn_yakgu is '0' are excluded.
    ''' </summary>
    Private Function gnDataLoad(ByVal gFile As String, ByVal ogiR As giRecord) As Boolean
        Dim dt As DataTable = Nothing
        Dim strSql As String = ""
        Dim ognR As New gnRecord

        strSql = " SELECT * FROM gn" & gFile & " "
        strSql = strSql & " WHERE gn_week = '" & Replace(ogiR.Week, "'", "''") & "' "
        strSql = strSql & " AND gn_saup = '" & Replace(ogiR.Saup, "'", "''") & "' "
        strSql = strSql & " AND gn_weibgu = '" & Replace(ogiR.Weibgu, "'", "''") & "' "
        strSql = strSql & " AND gn_chart = '" & Replace(ogiR.Chart, "'", "''") & "' "
        strSql = strSql & " AND gn_yuhyung = '" & Replace(ogiR.Yuhyung, "'", "''") & "' "
        strSql = strSql & " AND gn_ackgubun = '" & Replace(ogiR.ackGubun, "'", "''") & "' "
        strSql = strSql & " AND gn_inymd = '" & Replace(ogiR.Inymd, "'", "''") & "' "
        strSql = strSql & " AND gn_gidup = " & ogiR.Dup & " "
        strSql = strSql & " AND gn_yakgu <> '0' "
        strSql = strSql & " ORDER BY gn_dup ASC "

        dt = My_SELECT(myCon, strSql, deR.dbGDbName)

        If dt.Rows.Count < 1 Then
            dt = Nothing
            Return False
        End If

        Dim dKumak As Double = 0

        With sprCode.Sheets(0)
            For Each r0 As DataRow In dt.Rows
                ognR = gnReadFromRs(r0)

                ' The applied date is looked up from the item code and the service date.
                ognR.Jkymd = jkYmdSeek(ognR.ysCode, ognR.Symd, False)

                ognR.overNot = overNotSeek(ognR.ysCode, False)

                ' Amount = unit price × daily dose × total doses, for example 1200 × 2 × 3 = 7200.
                ' When the stored Kumak differs, the new value replaces it. It is also copied to
                ' Kumak1 if Gasangu is "1", otherwise to Kumak2, and the other split amount keeps
                ' its stored value.
                dKumak = ognR.Danga * ognR.Ilto * ognR.Chongto

                If dKumak <> ognR.Kumak Then
                    ognR.Kumak = dKumak
                    If Trim(ognR.Gasangu) = "1" Then
                        ognR.Kumak1 = ognR.Kumak
                    Else
                        ognR.Kumak2 = ognR.Kumak
                    End If
                End If

                ' Rows arrive in gn_dup order, so gnSeq ends holding the Seq of the last row read.
                gnSpreadInsert(ognR)
                ' New lines are numbered on from the last line (ysCodeInsert)
                gnSeq = ognR.Seq
            Next

        End With

        dt = Nothing
        Return True
    End Function


    ''' <summary>
    ''' The whole record is kept in the Tag of column 0, so later code can get more than the
    ''' displayed cells. sRow is ByRef and receives the row written, so a caller passing -1 learns
    ''' where the line was appended.
    ''' </summary>
    Friend Sub gnSpreadInsert(gnR As gnRecord, Optional ByRef sRow As Integer = -1)
        Dim iRow As Integer = 0
        With sprCode.Sheets(0)
            If sRow >= 0 Then
                iRow = sRow
            Else
                iRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End If
            .Cells(iRow, 0).Tag = gnR
            ' A line with Dup 0 leaves the No cell as it was, which is blank on a new row.
            If gnR.Dup > 0 Then .Cells(iRow, .Columns("No").Index).Value = gnR.Dup
            .Cells(iRow, .Columns("코드").Index).Value = gnR.ysCode
            .Cells(iRow, .Columns("명칭").Index).Value = gnR.Myung
            .Cells(iRow, .Columns("예").Index).Value = gnR.Wecode
            ' "#,###" adds thousands separators (7200 shows as "7,200") and turns 0 into an empty
            ' string.
            .Cells(iRow, .Columns("단가").Index).Value = Format(gnR.Danga, "#,###")
            .Cells(iRow, .Columns("일투").Index).Value = gnR.Ilto
            .Cells(iRow, .Columns("D").Index).Value = gnR.Haesu
            .Cells(iRow, .Columns("총투").Index).Value = gnR.Chongto
            .Cells(iRow, .Columns("일회투약").Index).Value = gnR.Toyak
            .Cells(iRow, .Columns("금액").Index).Value = Format(gnR.Kumak, "#,###")
            .Cells(iRow, .Columns("면허종류").Index).Value = gnR.Etc4
            .Cells(iRow, .Columns("면허번호").Index).Value = gnR.Etc5
            ' A blank date skips the cell. When an existing row is overwritten through sRow, its
            ' old date stays.
            If Trim(gnR.Ymd) <> "" Then .Cells(iRow, .Columns("변경일자").Index).Value = Format(myVal(gnR.Ymd), "0000-00-00")
            .Cells(iRow, .Columns("전산코드").Index).Value = gnR.yCode
            .Cells(iRow, .Columns("급여구분").Index).Value = gnR.Etc6
            .Cells(iRow, .Columns("코드구분").Index).Value = gnR.Yakgu
            .Cells(iRow, .Columns("가산구분").Index).Value = gnR.Gasangu
            .Cells(iRow, .Columns("위탁구분").Index).Value = gnR.sutakGu
            .Cells(iRow, .Columns("위탁기관").Index).Value = gnR.Yoyangno
            If Trim(gnR.Gumymd) <> "" Then .Cells(iRow, .Columns("검사일자").Index).Value = Format(myVal(gnR.Gumymd), "0000-00-00")
            .Cells(iRow, .Columns("적용일자").Index).Value = Format(myVal(gnR.Jkymd), "0000-00-00")

            .Cells(iRow, .Columns("항코드").Index).Value = gnR.hCode
            .Cells(iRow, .Columns("목코드").Index).Value = gnR.mCode
            .Cells(iRow, .Columns("약수가항코드").Index).Value = gnR.Etc1
            .Cells(iRow, .Columns("약수가목코드").Index).Value = gnR.Etc2
            .Cells(iRow, .Columns("EDI항코드").Index).Value = gnR.ehCode
            .Cells(iRow, .Columns("EDI목코드").Index).Value = gnR.emCode
            .Cells(iRow, .Columns("서면항코드").Index).Value = gnR.shCode
            .Cells(iRow, .Columns("서면목코드").Index).Value = gnR.smCode

            .Cells(iRow, .Columns("예외").Index).Value = gnR.Yewe
            .Cells(iRow, .Columns("금액1").Index).Value = Format(gnR.Kumak1, "#,###")
            .Cells(iRow, .Columns("금액2").Index).Value = Format(gnR.Kumak2, "#,###")

            .Cells(iRow, .Columns("준용식").Index).Value = gnR.Junyong
            .Cells(iRow, .Columns("상한차액").Index).Value = Format(gnR.drugMargin, "#,###")
            .Cells(iRow, .Columns("상한가").Index).Value = Format(gnR.mDanga, "#,###")
            .Cells(iRow, .Columns("Seq").Index).Value = gnR.Seq

            .Cells(iRow, .Columns("진료일자").Index).Value = Format(myVal(gnR.Symd), "0000-00-00")
            .Cells(iRow, .Columns("overNot").Index).Value = Trim(gnR.overNot)
            .Cells(iRow, .Columns("확인코드").Index).Value = Trim(gnR.whakCode)

            ' The match ignores case. For L, T, K or P, columns 1 to 8 get that code's color. Any
            ' other value colors column 1 and columns 3 to 7 light cyan, sets column 8 to white,
            ' and does not change column 2.
            Select Case UCase(gnR.sutakGu)
                Case "L"
                    .Cells(iRow, 1, iRow, 8).BackColor = Color.FromArgb(227, 254, 201)
                Case "T"
                    .Cells(iRow, 1, iRow, 8).BackColor = Color.FromArgb(201, 220, 254)
                Case "K"
                    .Cells(iRow, 1, iRow, 8).BackColor = Color.FromArgb(254, 216, 214)
                Case "P"
                    .Cells(iRow, 1, iRow, 8).BackColor = Color.FromArgb(236, 194, 254)
                Case Else
                    .Cells(iRow, 1).BackColor = Color.LightCyan
                    .Cells(iRow, 3, iRow, 7).BackColor = Color.LightCyan
                    .Cells(iRow, 8).BackColor = Color.White
            End Select

        End With

        sRow = iRow
    End Sub

    ''' <summary>
    ''' Same key filter as the other loaders. Rows are ordered by date, then by dispensing number,
    ''' then by dup.
    ''' </summary>
    Private Function geDataLoad(ByVal gFile As String, ByVal ogiR As giRecord) As Boolean
        Dim dt As DataTable = Nothing
        Dim strSql As String = ""
        Dim ogeR As New geRecord

        strSql = " SELECT * FROM ge" & gFile & " "
        strSql = strSql & " WHERE ge_week = '" & Replace(ogiR.Week, "'", "''") & "' "
        strSql = strSql & " AND ge_saup = '" & Replace(ogiR.Saup, "'", "''") & "' "
        strSql = strSql & " AND ge_weibgu = '" & Replace(ogiR.Weibgu, "'", "''") & "' "
        strSql = strSql & " AND ge_chart = '" & Replace(ogiR.Chart, "'", "''") & "' "
        strSql = strSql & " AND ge_yuhyung = '" & Replace(ogiR.Yuhyung, "'", "''") & "' "
        strSql = strSql & " AND ge_ackgubun = '" & Replace(ogiR.ackGubun, "'", "''") & "' "
        strSql = strSql & " AND ge_inymd = '" & Replace(ogiR.Inymd, "'", "''") & "' "
        strSql = strSql & " AND ge_gidup = " & ogiR.Dup & " "
        strSql = strSql & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

        dt = My_SELECT(myCon, strSql, deR.dbGDbName)

        If dt.Rows.Count < 1 Then
            dt = Nothing
            Return False
        End If


        With sprGyobu.Sheets(0)
            For Each r0 As DataRow In dt.Rows
                ogeR = geReadFromRs(r0)
                ' Here the applied date is looked up with the dispensing date instead of a service
                ' date.
                ogeR.Jkymd = jkYmdSeek(ogeR.ysCode, ogeR.Ymd, False)
                geSpreadInsert(ogeR)
            Next

        End With

        dt = Nothing
        Return True
    End Function

    Friend Sub geSpreadInsert(geR As geRecord)
        Dim iRow As Integer = 0

        Dim ilto As Double = 0
        ' The daily-dose cell shows the per-dose amount times Haesu, passed through RoundD with 4,
        ' for example 0.5 × 3 = 1.5. The unmultiplied Ilto goes to the per-dose column.
        ilto = RoundD(geR.Ilto * geR.Haesu, 4, False, "")

        With sprGyobu.Sheets(0)
            ' Always appends; there is no row parameter as in the other inserters.
            iRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .Cells(iRow, .Columns("No").Index).Value = geR.Dup
            .Cells(iRow, .Columns("코드").Index).Value = geR.ysCode
            .Cells(iRow, .Columns("명칭").Index).Value = geR.ysMyung
            .Cells(iRow, .Columns("일투").Index).Value = ilto
            .Cells(iRow, .Columns("D").Index).Value = geR.Haesu
            .Cells(iRow, .Columns("총투").Index).Value = geR.Chongto
            .Cells(iRow, .Columns("일회투약").Index).Value = geR.Ilto
            .Cells(iRow, .Columns("교부번호").Index).Value = geR.Gyobu
            .Cells(iRow, .Columns("전산코드").Index).Value = geR.yCode
            .Cells(iRow, .Columns("급여구분").Index).Value = geR.Gu
            .Cells(iRow, .Columns("본인부담률구분").Index).Value = geR.bonGubun
            .Cells(iRow, .Columns("코드구분").Index).Value = geR.Yakgu
            .Cells(iRow, .Columns("교부일자").Index).Value = Format(myVal(geR.Ymd), "0000-00-00")
        End With

    End Sub

    ''' <summary>
    ''' With addList False, only gc_spgubun '1' rows are loaded, minus spcodes MS001 and MS002. With
    ''' True, every reference row for the claim is loaded, sorted first by its spgubun.
    ''' </summary>
    Private Function gcDataLoad(ByVal gFile As String, ByVal ogiR As giRecord, Optional addList As Boolean = False) As Boolean
        Dim dt As DataTable = Nothing
        Dim strSql As String = ""
        Dim ogcR As New gcRecord

        strSql = " SELECT * FROM gc" & gFile & " "
        strSql = strSql & " WHERE gc_week = '" & Replace(ogiR.Week, "'", "''") & "' "
        strSql = strSql & " AND gc_saup = '" & Replace(ogiR.Saup, "'", "''") & "' "
        strSql = strSql & " AND gc_weibgu = '" & Replace(ogiR.Weibgu, "'", "''") & "' "
        strSql = strSql & " AND gc_chart = '" & Replace(ogiR.Chart, "'", "''") & "' "
        strSql = strSql & " AND gc_yuhyung = '" & Replace(ogiR.Yuhyung, "'", "''") & "' "
        strSql = strSql & " AND gc_ackgubun = '" & Replace(ogiR.ackGubun, "'", "''") & "' "
        strSql = strSql & " AND gc_inymd = '" & Replace(ogiR.Inymd, "'", "''") & "' "
        strSql = strSql & " AND gc_gidup = " & ogiR.Dup & " "
        If Not addList Then
            strSql = strSql & " AND gc_spgubun = '1' "
            strSql = strSql & " AND NOT( gc_spcode IN( 'MS001', 'MS002' )) "
        End If
        strSql = strSql & " ORDER BY gc_spgubun ASC, gc_etc2 ASC, gc_spcode ASC, gc_gndup ASC "

        dt = My_SELECT(myCon, strSql, deR.dbGDbName)

        If dt.Rows.Count < 1 Then
            dt = Nothing
            Return False
        End If

        With sprChamgo.Sheets(0)
            For Each r0 As DataRow In dt.Rows
                ogcR = gcReadFromRs(r0)
                gcSpreadInsert(ogcR)
            Next

            ' The table is disposed once every row has been copied to the grid.
            dt.Dispose()
        End With

        dt = Nothing
        Return True
    End Function

    Private Sub gcSpreadInsert(gcR As gcRecord)
        Dim iRow As Integer = 0

        With sprChamgo.Sheets(0)
            iRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            ' A trimmed spGubun of "1" is labelled as a statement note. Every other value gets the
            ' treatment-history label, and the raw code is also kept in the 구분 column.
            .Cells(iRow, .Columns("참고구분").Index).Value = If(Trim(gcR.spGubun) = "1", "명세서참고", "진료내역참고")
            .Cells(iRow, .Columns("구분코드").Index).Value = gcR.spCode
            .Cells(iRow, .Columns("줄번호").Index).Value = gcR.gnDup
            .Cells(iRow, .Columns("참고사항").Index).Value = gcR.Chamgo
            .Cells(iRow, .Columns("구분").Index).Value = gcR.spGubun
            ' This uses Val rather than myVal, so a non-numeric date becomes 0 and displays as
            ' "0000-00-00".
            .Cells(iRow, .Columns("일자").Index).Value = Format(Val(gcR.Ymd), "0000-00-00")
            .Cells(iRow, .Columns("순번").Index).Value = Val(gcR.Etc2)
            .Cells(iRow, .Columns("자동입력").Index).Value = Val(gcR.Etc3)
        End With
    End Sub
#End Region

#Region "버튼클릭"
    ''' <summary>
    ''' The list is cleared and reloaded only when addSimsaStart(False) succeeds. On failure the
    ''' form is left as it is.
    ''' </summary>
    Private Sub cmdCheck_Click(sender As Object, e As EventArgs) Handles cmdCheck.Click
        '심사체크
        If Not addSimsaStart(False) Then
            Exit Sub
        End If

        Call addClear()
        Call addListLoad()

    End Sub

#End Region

#Region "구조체에 데이터 입력"
    ''' <summary>
    ''' Rows with a blank diagnosis code are skipped. The first non-blank row is the main diagnosis:
    ''' its license kind must be 1, 2 or 3 and its license number non-blank. Later rows have their
    ''' license fields cleared. Every kept row needs Result ≥ 1 and a subject. Any failure shows a
    ''' message and returns False, possibly with gssR already partly filled.
    ''' </summary>
    Private Function gsSpreadToStructures(ByRef gssR() As gsRecord) As Boolean
        Dim ogsR As New gsRecord
        Dim intCount As Integer = 0

        ' On an empty grid the upper bound is -1, so the loop is skipped and the "no diagnosis"
        ' message follows.
        For i As Integer = 0 To sprSk.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            ' The same ogsR is reused for every row; gsSpreadToStructure calls Initialize on it
            ' first each time.
            If gsSpreadToStructure(ogsR, i) Then
                intCount += 1
                If intCount = 1 Then
                    ' Val turns a blank or non-numeric kind into 0, which falls into Case Else.
                    Select Case Val(ogsR.docKind)
                        Case 1, 2, 3
                        Case Else
                            Msg("주상병 면허종류를 확인하세요", MessageBoxButtons.OK, 1, "")
                            Return False
                    End Select

                    If Trim(ogsR.docMeonheo) = "" Then
                        Msg("주상병 면허번호를 확인하세요", MessageBoxButtons.OK, 1, "")
                        Return False
                    End If
                Else
                    ogsR.Etc1 = ""
                    ogsR.Etc2 = ""
                    ogsR.docKind = ""
                    ogsR.docMeonheo = ""
                End If

                If Val(ogsR.Result) < 1 Then
                    ' The message gives the grid row as i + 1. Skipped blank rows mean this can
                    ' differ from the record number.
                    Msg((i + 1) & "줄 상병코드의 결과를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If

                If Trim(ogsR.Kwamok) = "" Then
                    Msg((i + 1) & "줄 상병코드의 과목을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If

                ' The array grows to intCount + 1 slots and data starts at index 1, so slot 0 is
                ' not filled here.
                ReDim Preserve gssR(intCount)
                gssR(intCount) = ogsR

                ' Dup is renumbered 1, 2, 3… by position among kept rows, whatever the grid's Dup
                ' column held.
                gssR(intCount).Dup = intCount
                ' The first kept row is forced to "1". Later rows become "2" unless they were
                ' marked "3", so only one main diagnosis can result.
                If intCount = 1 Then
                    gssR(intCount).skGubun = "1"
                Else
                    If Trim(gssR(intCount).skGubun) <> "3" Then gssR(intCount).skGubun = "2"
                End If

            End If
        Next

        If intCount < 1 Then
            Msg("등록된 상병이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Key fields are copied from scR.giR, and the rest comes from the given row. Most cells keep
    ''' only their leading characters (one, two for subject, four for the special code), so a cell
    ''' showing a code followed by a label yields just the code. The record is filled even when the
    ''' method returns False for a blank code.
    ''' </summary>
    Private Function gsSpreadToStructure(ByRef ogsR As gsRecord, Row As Integer) As Boolean
        Call ogsR.Initialize()

        ogsR.Week = scR.giR.Week
        ogsR.Section = scR.giR.Section
        ogsR.Saup = scR.giR.Saup
        ogsR.Weibgu = scR.giR.Weibgu
        ogsR.Chart = scR.giR.Chart
        ogsR.Yuhyung = scR.giR.Yuhyung
        ogsR.ackGubun = scR.giR.ackGubun
        ogsR.Inymd = scR.giR.Inymd
        ogsR.giDup = scR.giR.Dup
        ogsR.yulAek = scR.giR.yulAek
        ogsR.Sutak = scR.giR.Sutak

        With sprSk.ActiveSheet
            ogsR.skCode = Trim(.Cells(Row, .Columns("상병코드").Index).Text)
            ogsR.Etc3 = Trim(.Cells(Row, .Columns("상병명칭").Index).Text)
            ogsR.skMyung = ogsR.Etc3
            ogsR.Part = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("P").Index).Value, 1)
            ogsR.Etc4 = ogsR.Part
            ' This removes the dashes that gsSpreadInsert added, giving back the plain digit
            ' string.
            ogsR.Ymd = Replace(.Cells(Row, .Columns("개시일자").Index).Value, "-", "")
            ogsR.Susul = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("수술").Index).Value, 1)
            ' Any surgery value other than "9", including blank, is stored as "0".
            If Trim(ogsR.Susul) <> "9" Then ogsR.Susul = "0"
            ogsR.Kwamok = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("과목").Index).Value, 2)
            ogsR.Sanghae = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("상해외인").Index).Value, 1)
            ogsR.specialCode = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("특정기호").Index).Value, 4)
            ogsR.Result = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("결과").Index).Value, 1)
            ogsR.skGubun = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("주상병").Index).Value, 1)
            ogsR.Etc1 = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("면허종류").Index).Value, 1)
            ogsR.docKind = ogsR.Etc1
            ogsR.Etc2 = Trim(.Cells(Row, .Columns("면허번호").Index).Value)
            ogsR.docMeonheo = ogsR.Etc2
            ogsR.Chakgyungro = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("도착경로").Index).Value, 1)
            ogsR.Ibgyungro = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("입원경로").Index).Value, 1)
            ogsR.Dup = 0
            ' A non-numeric or empty Dup cell leaves Dup at 0.
            If IsNumeric(.Cells(Row, .Columns("Dup").Index).Value) Then
                ogsR.Dup = Val(.Cells(Row, .Columns("Dup").Index).Value)
            End If
        End With

        If Trim(ogsR.skCode) = "" Then Return False

        Return True
    End Function

#End Region

End Class
