' Fills and handles the two sheets of the claim-list spreadsheet on this form. Sheet 0, shown by
' optWeClick, is a per-day grid that WereList builds from one month's treatment table. Sheet 1,
' shown by optIbClick, is the list that SpreadDisplay writes from a supplied DataTable, with one
' chungRecord kept in each row's Tag. Clicks on sheet 1 toggle the check column or, in inpatient
' mode, open the qualification dialog through qualifyInfoShow. The print and Excel buttons output
' the spreadsheet, and the changed-only checkbox hides sheet 1 rows. Controls and flags on
' _frmChungGu (option buttons, combos, subFormIng/subFormEnd) decide what is shown and let a
' running load be cancelled.
Imports cspModCommon
Imports cspModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class frmChungMyungdan
    Inherits System.Windows.Forms.Form

    '작업 중인 DB에 대한 정보 선언

    Private Sub SpreadDisplay(ByVal dT As DataTable)
        ' Writes each DataTable row into the same-numbered row of sheet 1. i starts at 0 by
        ' default and advances once per row, so the row count set below matches the table.
        ' Concatenating an empty string before Trim turns DBNull fields into blank strings instead
        ' of failing.
        Dim i As Integer
        Dim n As New modChunggu.chungRecord
        With sprMyungdan.Sheets(1)
            '행수를 변경한다.
            .RowCount = dT.Rows.Count
            For Each dRow As DataRow In dT.Rows
                ' A fresh record is needed for every row because each one is kept in that row's
                ' Tag. Reusing one instance would leave every row pointing at the last patient's
                ' values.
                n = New modChunggu.chungRecord
                n.Chart = Trim(dRow!it_chart & "")
                n.Yuhyung = Trim(dRow!ch_yuhyung & "")
                n.Suname = Trim(dRow!wj_csuname & "")
                n.Jumin = Trim(dRow!itjumin & "")
                n.FIbymd = Trim(dRow!fymd & "")
                n.Ibymd = Trim(dRow!ibymd & "")
                n.Startymd = Trim(dRow!symd & "")
                n.Endymd = Trim(dRow!eymd & "")
                n.Gubun = Trim(dRow!ch_gubun & "")
                n.Jabo = Trim(dRow!ch_jabo & "")
                n.Jinchal = Trim(dRow!it_jinchal & "")
                n.Jongbl = Trim(dRow!ch_etc2 & "")
                n.Saupkiho = Trim(dRow!bh_saupkiho & "")
                n.saupkihoName = Trim(dRow!jh_saupmyung & "")
                n.motherJumin = Trim(dRow!wj_etc3 & "")
                n.motherName = Trim(dRow!wj_etc6 & "")
                ' The check column starts cleared. A header click in sprMyungdan_CellClick toggles
                ' all of these cells at once.
                .Cells(i, .Columns("C").Index).Value = False
                .Cells(i, .Columns("차트번호").Index).Value = n.Chart
                .Cells(i, .Columns("유형").Index).Value = Trim(dRow!yuhyungmyung & "")
                .Cells(i, .Columns("유형코드").Index).Value = n.Yuhyung
                .Cells(i, .Columns("수진자명").Index).Value = n.Suname
                .Cells(i, .Columns("주민번호").Index).Value = n.Jumin
                .Cells(i, .Columns("최초입원일").Index).Value = Dtrim(n.FIbymd)
                .Cells(i, .Columns("입원일자").Index).Value = Dtrim(n.Ibymd)
                .Cells(i, .Columns("청구시작일").Index).Value = Dtrim(n.Startymd)
                .Cells(i, .Columns("청구종료일").Index).Value = Dtrim(n.Endymd)
                .Cells(i, .Columns("입원상태").Index).Value = n.Gubun
                .Cells(i, .Columns("입원구분").Index).Value = n.Jabo
                .Cells(i, .Columns("진료실").Index).Value = n.Jinchal
                .Cells(i, .Columns("종별1").Index).Value = n.Jongbl
                ' 자료 shows the not-ok image when the query returned DBNull for jr_chart. 검색 and 심사
                ' show ok only when their flag field is exactly "1".
                .Cells(i, .Columns("자료").Index).Value = If(IsDBNull(dRow!jr_chart), My.Resources.nonOk, My.Resources.Ok)
                .Cells(i, .Columns("검색").Index).Value = If(Trim(dRow!ch_etc10 & "") = "1", My.Resources.Ok, My.Resources.nonOk)
                .Cells(i, .Columns("심사").Index).Value = If(Trim(dRow!ch_simchk & "") = "1", My.Resources.Ok, My.Resources.nonOk)
                .Cells(i, .Columns("사업기호1").Index).Value = n.Saupkiho
                .Cells(i, .Columns("사업명칭1").Index).Value = n.saupkihoName
                .Cells(i, .Columns("산모주민번호").Index).Value = n.motherJumin
                .Cells(i, .Columns("산모이름").Index).Value = n.motherName
                .Cells(i, .Columns("공상1").Index).Value = Trim(dRow!it_gongsang & "")
                '공개의뢰서만 수령한 자료는 공상중복확인을 하지 않아도 된다.
                '공상구분에 따라서 조회일자를 정해준다.
                Select Case UCase(.Cells(i, .Columns("공상1").Index).Value)
                    ' Code H is looked up with kind "1" and codes C, E and F with kind "3". Both
                    ' pass the claim start date with its dashes removed, so yyyy-MM-dd becomes
                    ' yyyyMMdd. Any other code, including blank, is copied unchanged.
                    Case "H"
                        n.Gongsang = nMsgDisSeek("1", n.Jumin, Replace(n.Startymd, "-", ""), n.Suname)
                    Case "C", "E", "F"
                        n.Gongsang = nMsgDisSeek("3", n.Jumin, Replace(n.Startymd, "-", ""), n.Suname)
                    Case Else
                        n.Gongsang = Trim(.Cells(i, .Columns("공상1").Index).Value)
                End Select
                ' A result of "0" is stored as blank, so the record carries no 공상 value.
                If Trim(n.Gongsang) = "0" Then n.Gongsang = ""
                .Rows(i).Tag = n
                i = i + 1
            Next dRow
        End With
    End Sub

    ''' <summary>
    ''' Highlights one sheet-1 cell with bold 10pt 돋움 text in red, a light blue-violet background
    ''' and a solid 1-pixel red border on all four sides.
    ''' </summary>
    Private Sub changingSpread(ByVal Row As Integer, ByVal Col As Integer)
        Dim sp As FarPoint.Win.Spread.SheetView
        sp = sprMyungdan.Sheets(1)
        With sp
            .Cells(Row, Col).Font = New Font("돋움", 10, FontStyle.Bold)
            .Cells(Row, Col).ForeColor = Color.Red
            .Cells(Row, Col).BackColor = Color.FromArgb(&HC0, &HC0, &HFF)
            .Cells(Row, Col).Border = New FarPoint.Win.ComplexBorder( _
            New FarPoint.Win.ComplexBorderSide(Color.Red, 1, Drawing2D.DashStyle.Solid), _
            New FarPoint.Win.ComplexBorderSide(Color.Red, 1, Drawing2D.DashStyle.Solid), _
            New FarPoint.Win.ComplexBorderSide(Color.Red, 1, Drawing2D.DashStyle.Solid), _
            New FarPoint.Win.ComplexBorderSide(Color.Red, 1, Drawing2D.DashStyle.Solid))
        End With
    End Sub

    Private Sub sprMyungdan_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprMyungdan.CellClick
        ' Sheet 0 (the day grid) has no click behaviour, so only clicks on sheet 1 are handled.
        If sprMyungdan.ActiveSheetIndex = 0 Then Exit Sub
        '먼저 Column Header를 Click했는지 점검
        If e.ColumnHeader = True Then
            ' A header click at column 0 or to its left toggles every row's check column. When the
            ' header reads "C", all rows are checked and the header becomes "U"; the next click
            ' clears them and restores "C". Clicks on any other header do nothing.
            If e.Column <= 0 Then
                With sprMyungdan.Sheets(1)
                    Dim bCheck As Boolean
                    If .ColumnHeader.Cells(0, .Columns("C").Index).Value = "C" Then
                        bCheck = True
                    Else
                        bCheck = False
                    End If
                    For i As Integer = 0 To .RowCount - 1
                        .Cells(i, .Columns("C").Index).Value = bCheck
                    Next i
                    .ColumnHeader.Cells(0, .Columns("C").Index).Value = If(bCheck, "U", "C")
                End With
            End If
            Exit Sub
        End If
        ' Only inpatient mode (optIb checked) goes on to the detail button. In any other mode the
        ' click is ignored.
        If Trim(If(_frmChungGu.optIb.Checked, "1", "2")) = "2" Then Exit Sub
        '입원일 경우 세부내역을 확인한다.
        With sprMyungdan.ActiveSheet
            '세부내역버튼 눌러진 정보이면
            If e.Column = .Columns("세부내역").Index Then
                Dim dChart As String = Trim(.Cells(e.Row, .Columns("차트번호").Index).Value)
                '차트번호가 없으면
                If Trim(dChart) = "" Then Exit Sub
                Dim sSuname As String = Trim(.Cells(e.Row, .Columns("수진자명").Index).Value)
                ' Dashes are stripped so that the dialog receives dates made only of digits.
                Dim sIbymd As String = Replace(Trim(.Cells(e.Row, .Columns("입원일자").Index).Value), "-", "")
                Dim sStartymd As String = Replace(Trim(.Cells(e.Row, .Columns("청구시작일").Index).Value), "-", "")
                Dim sEndymd As String = Replace(Trim(.Cells(e.Row, .Columns("청구종료일").Index).Value), "-", "")
                ' Qualification details come from the Tag of the 취득일자2 and 취득일자3 cells, not from
                ' their displayed text. When both are empty there is nothing to show, so the
                ' dialog is not opened.
                Dim qualifyInfo1 As String = RTrim(.Cells(e.Row, .Columns("취득일자2").Index).Tag)
                Dim qualifyInfo2 As String = RTrim(.Cells(e.Row, .Columns("취득일자3").Index).Tag)
                '입원일 경우 적용시작일, 적용종료일 보험자격정보가 없으면
                If Trim(qualifyInfo1) = "" AndAlso Trim(qualifyInfo2) = "" Then Exit Sub
                qualifyInfoShow(dChart, sSuname, sIbymd, sStartymd, sEndymd, qualifyInfo1, qualifyInfo2)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds sheet 0 with one row per chart-and-type pair and one column per day, marking each day
    ''' that has a treatment line within the range chosen by sWeek. subFormIng stays set for the
    ''' whole run and is cleared on every exit path, so _frmChungGu can tell that a load is in
    ''' progress.
    ''' </summary>
    Private Sub WereList(ByVal sSaup As String, ByVal sWeibgu As String, ByVal sYuhyung As String, ByVal Ym As String, ByVal sWeek As String)
        Dim rs As DataTable
        Dim sSql As String
        Dim TB As String = ""
        Dim TB2 As String = ""
        Dim Syymmdd As String = ""
        Dim Eyymmdd As String = ""
        Dim nCol As Long             '날짜순에 대한 것
        Dim nCount As Long = -1      '실질건수
        Dim tCount As Long = 0, tSum As Long
        Dim sChart As String, sRowYuhyung As String
        Dim sName As String, sM As String, saveM As String = ""
        Dim sTag As String

        _frmChungGu.subFormIng = True

        With sprMyungdan
            '#일단첫번째시트로 전환
            .ActiveSheetIndex = 0
            Dim sKind As String
            With .Sheets(0)
                '홍선제선 삭제
                .ClearRange(0, 0, .RowCount, .ColumnCount, True)
                .RowCount = 0
            End With

            ' With Setup4 = "Y", the claim table cjr plus the year-month is also joined, and its
            ' existence is checked instead of the treatment table's. The first six characters of
            ' Ym give that year-month suffix.
            If UCase(WSREC.Setup4) = "Y" Then
                TB2 = "cjr" & Strings.Left(Ym, 6)
                sKind = "chung"
            End If
            TB = "jr" & Strings.Left(Ym, 6)
            sKind = "jinryo"

            '테이블의 존재유무
            If TableExist(myCon, sKind, deR.dbJDbName, If(UCase(WSREC.Setup4) = "Y", TB2, TB)) = False Then
                Msg(Format(Val(Strings.Left(Ym, 6)), "0000년 00월") & " 진료내역이 없습니다.!!")
                _frmChungGu.subFormIng = False
                Exit Sub
            End If

            ' WeekCheck supplies the Syymmdd/Eyymmdd bounds that the date filter below uses.
            Call WeekCheck(sWeek, Ym, Syymmdd, Eyymmdd)

            ' cjrChart is selected, and later read, only when Setup4 = "Y". The left join keeps
            ' treatment lines that have no matching claim line and gives DBNull for them.
            sSql = " SELECT DISTINCT a.jr_chart, a.jr_yuhyung, a.jr_dd, c.wj_csuname, a.jr_etc20, a.jr_simsa " & If(UCase(WSREC.Setup4) = "Y", ",b.jr_chart as cjrChart", "")
            sSql = sSql & vbLf & " FROM " & TB & " a " & If(UCase(WSREC.Setup4) = "Y", "LEFT OUTER JOIN " & deR.dbJDbName & "." & TB2 & " b on a.jr_chart = b.jr_chart and a.jr_ymd = b.jr_ymd and b.jr_dc <> '1' ", "") & ", "
            sSql = sSql & vbLf & WSREC.DBDir & ".wj c "
            sSql = sSql & vbLf & " WHERE a.jr_chart = c.wj_chart "

            '사업, 외래, 입원, 요양유형, 년월 조건
            sSql = sSql & vbLf & " AND a.jr_saup = '" & MySqlHelper.EscapeString(sSaup & "") & "' "
            sSql = sSql & vbLf & " AND a.jr_weibgu = '" & MySqlHelper.EscapeString(sWeibgu & "") & "' "
            ' Type "10" adds no type filter, so every type for the chosen business and visit kind
            ' is listed.
            If Trim(sYuhyung) <> "10" Then
                sSql = sSql & vbCrLf & " AND a.jr_yuhyung = '" & MySqlHelper.EscapeString(sYuhyung & "") & "' "
            End If

            sSql = sSql & vbCrLf & " AND a.jr_chojae <> '8' AND a.jr_chojae <> 'I' "
            sSql = sSql & vbCrLf & " AND a.jr_ymd >= '" & MySqlHelper.EscapeString(Syymmdd & "") & "' "
            sSql = sSql & vbCrLf & " AND a.jr_ymd <= '" & MySqlHelper.EscapeString(Eyymmdd & "") & "' "
            sSql = sSql & vbCrLf & " AND a.jr_dc <> '1' "
            ' Ordering by chart, then type, then day lets the loop below group consecutive lines
            ' into one sheet row. Without it, one patient's lines could be split across several
            ' rows.
            sSql = sSql & vbCrLf & " ORDER BY a.jr_chart ASC, a.jr_yuhyung ASC, a.jr_dd ASC "

            rs = My_SELECT(myCon, sSql, deR.dbJDbName)
            If rs.Rows.Count = 0 Then
                rs = Nothing
                Msg("자료가 없습니다.!!!")
                _frmChungGu.subFormIng = False
                Exit Sub
            End If

            cBar.IsRunning = True
            cBar.Visible = True
            cBar.Maximum = 100

            With .Sheets(0)
                tSum = rs.Rows.Count
                '행수를 변경한다.
                .RowCount = tSum

                For Each dRow As DataRow In rs.Rows
                    ' DoEvents keeps the form responsive and lets _frmChungGu set subFormEnd to
                    ' abandon the load midway, which leaves the rows filled so far.
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then
                        cBar.IsRunning = False
                        cBar.Visible = False
                        _frmChungGu.subFormIng = False
                        Exit Sub
                    End If
                    tCount = tCount + 1
                    sChart = Trim(dRow!jr_chart & "")
                    sRowYuhyung = Trim(dRow!jr_yuhyung & "")
                    sName = Trim(dRow!wj_csuname & "")
                    sM = Trim(dRow!jr_dd & "")
                    sTag = Trim(sChart) & Trim(sRowYuhyung)
                    ' A new chart+type key starts a new row. saveM starts empty and nCount starts
                    ' at -1, so the first line always opens row 0. Chart numbers are zero-padded
                    ' to eight digits, so 1234 becomes 00001234.
                    If Trim(saveM) <> Trim(sTag) Then
                        nCount = nCount + 1
                        .Cells(nCount, .Columns("차트번호").Index).Text = Format(Val(Trim(sChart)), "00000000")
                        .Cells(nCount, .Columns("유형").Index).Text = CodeMyungSeek("유형", Trim(sRowYuhyung))
                        .Cells(nCount, .Columns("수진자명").Index).Text = Trim(sName)
                        ' The three status images start as ok and change to not-ok only when a
                        ' later line of the same group fails. One failing day therefore marks the
                        ' whole row.
                        .Cells(nCount, .Columns("자").Index).Value = My.Resources.Ok
                        .Cells(nCount, .Columns("검").Index).Value = My.Resources.Ok
                        .Cells(nCount, .Columns("심").Index).Value = My.Resources.Ok
                        saveM = Trim(sTag)
                    End If
                    '날짜로 계산
                    If IsNumeric(sM) = True Then
                        '5를 더하는 것은 앞에 5개(차트번호,유형,수진자명,공상,입원구분)가 있는데 어느것이 몇번째에 있는지 알 수 없으므로
                        '처음 셈법이 혼돈되므로 5를 더해준다.
                        nCol = CDbl(sM) + 5
                        ' The day value is offset 5 columns past the leading ones, so jr_dd "07"
                        ' marks column 12. A non-numeric day marks no cell and does not affect the
                        ' status images.
                        .Cells(CInt(nCount), CInt(nCol)).Value = My.Resources.검사완료1
                        '있을 경우.
                        If UCase(WSREC.Setup4) = "Y" AndAlso IsDBNull(dRow!cjrchart) Then .Cells(nCount, .Columns("자").Index).Value = My.Resources.nonOk
                        ' 검 and 심 drop to not-ok when jr_etc20 or jr_simsa holds anything other
                        ' than "1" on any line of the group. The 자 check above does the same when
                        ' no claim line matched.
                        If dRow!jr_etc20 <> "1" Then .Cells(nCount, .Columns("검").Index).Value = My.Resources.nonOk
                        If dRow!jr_simsa <> "1" Then .Cells(nCount, .Columns("심").Index).Value = My.Resources.nonOk
                    End If
                    ' The percentage uses the running line count. For example, 3 of 8 lines gives
                    ' 37.5, which CLng rounds to 38%.
                    cBar.ProgressText = CLng(tCount / tSum * 100) & "%"
                Next dRow
                ' Drops the unused rows left over from sizing to the line count, since grouped
                ' rows are fewer than result lines.
                .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            End With
            rs = Nothing
            cBar.Visible = False
        End With
        _frmChungGu.subFormIng = False
    End Sub

    ''' <summary>
    ''' Prints the active sheet by adding it to a new FpSpread with its own print settings. The
    ''' title reads 입원 unless the outpatient option is checked.
    ''' </summary>
    Private Sub btnMyungDanPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMyungDanPrint.Click
        Dim sToday As String = Format(Today, "yyyy-MM-dd")
        Dim sYm As String = Format(_frmChungGu.dtpMonth.Value, "yyyy-MM")
        Dim sA As String = "입원"
        If _frmChungGu.optWe.CheckState = System.Windows.Forms.CheckState.Checked Then
            sA = "외래"
        End If
        Dim sTitle As String = "( " & sA & " )  청 구 명 단"
        Dim sSaup As String = Trim(_frmChungGu.cmbSaup.Text)
        Dim sYuhyung As String = Trim(_frmChungGu.cmbYuhyung.Text)
        Dim sGbn As String = Trim(_frmChungGu.cmbWeek.Text)
        Dim myFpSpread As New FarPoint.Win.Spread.FpSpread
        Dim myFpSheet As New FarPoint.Win.Spread.SheetView
        myFpSheet = sprMyungdan.ActiveSheet
        myFpSpread.Sheets.Add(myFpSheet)

        With myFpSpread.Sheets(0).PrintInfo
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = True
            .Margin.Top = 50
            .PrintType = FarPoint.Win.Spread.PrintType.All
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            Dim smpRules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' Smart print first best-fits the columns, then scales from 100% down to 30% in 1%
            ' steps so the sheet fits one page wide. The limit of 1000 pages tall lets long lists
            ' run over many pages.
            smpRules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            smpRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = smpRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal
            ' In the header, /c centres, /fn sets the font, /fz the size, /fb1 turns on bold and
            ' /n breaks the line. The title is followed by one line of run details.
            .Header = "/c/fn""돋움""/fz""16""/fb1" & sTitle & "/n /n" & _
            "/fn""돋움""/fz""10""출력일자 :" & sToday & Space(20) & _
            "/fn""돋움""/fz""10""사업자 :" & sSaup & Space(10) & _
            "/fn""돋움""/fz""10""유형 :" & sYuhyung & Space(10) & _
            "/fn""돋움""/fz""10""청구월 :" & sYm & Space(10) & _
            "/fn""돋움""/fz""10""청구단위 :" & sGbn & "/n /n"
        End With
        myFpSpread.SafePrint(myFpSpread)
    End Sub

    ''' <summary>
    ''' Outpatient mode hides btnJaguk and passes sheet index 0, the day grid, to
    ''' sprMyungdanSheetVisible.
    ''' </summary>
    Sub optWeClick()
        btnJaguk.Visible = False
        sprMyungdanSheetVisible(0)
    End Sub

    ''' <summary>
    ''' Inpatient mode shows btnJaguk and passes sheet index 1, the list filled by SpreadDisplay.
    ''' </summary>
    Sub optIbClick()
        btnJaguk.Visible = True
        sprMyungdanSheetVisible(1)
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' The export file name ends in _입원 when deR.dbWeibgu is "1" and in _외래 for any other
        ' value.
        Call SaveExcel("청구명단" & If(deR.dbWeibgu = "1", "_입원", "_외래"), sprMyungdan, True)
    End Sub

    Private Sub chkChanged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChanged.CheckedChanged
        Dim nChanged As Boolean = chkChanged.Checked
        changeDisplay(nChanged)
    End Sub

    ''' <summary>
    ''' With the filter on, only sheet-1 rows whose 변경 cell is "1" stay visible; turning it off
    ''' shows every row again. Rows after the last row holding data are left unchanged.
    ''' </summary>
    Private Sub changeDisplay(nChenged As Boolean)
        With sprMyungdan.Sheets(1)
            For i As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                If nChenged = True Then
                    .Rows(i).Visible = (Trim(.Cells(i, .Columns("변경").Index).Text) = "1")
                Else
                    .Rows(i).Visible = True
                End If
            Next
        End With
    End Sub

    Private Sub sprMyungdan_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprMyungdan.ButtonClicked

    End Sub

    ''' <summary>
    ''' The dialog opens modally only when firstSetting returns True; otherwise nothing is shown.
    ''' </summary>
    Private Sub qualifyInfoShow(Chart As String, ByVal Suname As String, ByVal Ibymd As String, ByVal Startymd As String, ByVal Endymd As String, ByVal qualifyInfo1 As String, ByVal qualifyInfo2 As String)
        Dim frmChungQualifyInfo As New frmChungQualifyInfo
        If frmChungQualifyInfo.firstSetting(Chart, Suname, Ibymd, Startymd, Endymd, qualifyInfo1, qualifyInfo2) Then frmChungQualifyInfo.ShowDialog()
        frmChungQualifyInfo = Nothing
    End Sub
End Class
