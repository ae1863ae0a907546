' Shows, prints and exports to Excel the detail rows of one n1301 decision record for the key the
' opening screen hands over. The caller fills the Friend fields and Mainform, then calls
' firstSetting to show the key in the labels. Search reads the n1301 header row and fills only the
' grid sheet for the selected tab: n1302 goes to sheet 0 and n1303 goes to sheet 1. Print and
' Excel work on whatever those sheets hold. Tab index and sheet index are kept equal, so the tab
' that is selected decides which sheet is loaded and printed.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Imports DevComponents.DotNetBar

Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread


Public Class frmEDICARDecisionPrint

    ''' <summary>
    ''' Key values supplied by the caller. jaboKiho, jChasu, tDate, Seosik, acNumber and cIlyun
    ''' together select the n1301 row in decisionLoad, and the others are only displayed or printed.
    ''' </summary>
    Friend Seosik As String
    Friend SeosikName As String
    Friend jaboKiho As String
    Friend jaboKihoName As String
    Friend jChasu As String
    Friend Yoyangkiho As String
    Friend tDate As String
    Friend acNumber As String
    Friend jsNumber As String
    Friend cIlyun As String
    Friend ChungguNO As String
    ' Printer chosen under 설정 (here or on the decision screen); empty prints to the default.
    Friend prName As String = ""

    ''' <summary>
    ''' This is late-bound. At Search time it must expose n1301ReadFromRs returning a
    ''' frmEDICARDecision.n1301Record, or the call fails at run time.
    ''' </summary>
    Friend Mainform As Object


    ''' <summary>
    ''' This only copies the caller's fields into the labels and caption and runs no query, so it
    ''' must be called after the fields are set.
    ''' </summary>
    Sub firstSetting()
        Me.lblYoyangKiho.Text = Yoyangkiho
        Me.lblJaboKiho.Text = jaboKihoName
        Me.lblJChasu.Text = jChasu
        Me.lblTDate.Text = tDate
        Me.lblAcNumber.Text = acNumber
        Me.lblCIlyun.Text = cIlyun
        Me.lblChungguNO.Text = ChungguNO


        Me.Text = SeosikName
    End Sub

    Private Sub ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click, btnExcel.Click, btnSearch.Click
        ' The late-bound Name of the clicked control picks the action. A renamed button falls
        ' through and does nothing.
        Select Case sender.name
            Case Me.btnSearch.Name
                decisionLoad()

            Case Me.btnPrint.Name
                DecisionPrint()

            Case Me.btnExcel.Name
                Call SaveExcel("자보 이의제기 결과 통보서", Me.sprList, True)

        End Select
    End Sub

    ''' <summary>
    ''' Nothing becomes "" before MySqlHelper.EscapeString, which escapes quotes and backslashes so
    ''' each value stays inside its single-quoted SQL literal.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    Private Sub decisionLoad()
        ' The insurer name is looked up in br under the code prefixed with '09'. For example,
        ' jabokiho X matches br_code 09X, and '미등록' is returned when no br row matches.
        Dim strSS As String = " SELECT ifnull( (select br_myung from br where br_code = concat('09', n1301_jabokiho)), '미등록') as jabomyung, "
        strSS += " date_format( n1301_tdate, '%Y-%m-%d'), n1301_acnumber, n1301_cilyun, n1301_chungguno, n1301_jchasu, n1301_jabokiho,"
        strSS += " n1301_version, n1301_seosik, n1301_tdate, n1301_yoyangkiho, n1301_yoyangname, n1301_schasu, n1301_bogubun, n1301_tname, n1301_chamgo "
        strSS += "  FROM n1301 "
        strSS += " WHERE n1301_jabokiho = '" & EscapeSql(jaboKiho) & "' "
        strSS += " AND n1301_jchasu = '" & EscapeSql(jChasu) & "' "
        strSS += " AND n1301_tdate = '" & EscapeSql(tDate) & "' "
        strSS += " AND n1301_seosik = '" & EscapeSql(Seosik) & "' "
        strSS += " AND n1301_acnumber = '" & EscapeSql(acNumber) & "' "
        strSS += " AND n1301_cilyun = '" & EscapeSql(cIlyun) & "' "
        strSS += " ORDER BY n1301_tdate ASC, n1301_acnumber ASC "
        ' Only the first row is used. If several rows match, the earliest tdate and then the
        ' lowest acnumber wins.
        Dim dt As DataTable = My_SELECT(myCon, strSS, "")

        ' With no header row, neither sheet is cleared, so results from the previous search stay
        ' on screen.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        ' The detail queries take their key from this record rather than from the form fields.
        Dim n1301R As frmEDICARDecision.n1301Record = Me.Mainform.n1301ReadFromRs(dt.Rows(0))

        dt = Nothing

        '탭별 로드
        Dim SelectedTab = tabEDI.SelectedTabIndex
        ' Only the visible tab's sheet is refreshed. Switching tabs afterwards just shows the
        ' other sheet, which keeps its old contents until Search is pressed again.
        Select Case SelectedTab
            Case 0
                n1302Load(n1301R)
            Case 1
                N1303Load(n1301R)
        End Select
    End Sub

    Private Sub n1302Load(ByVal n1301R As frmEDICARDecision.n1301Record)
        Dim strSS As String
        With Me.sprList.Sheets(0)
            ' The sheet is cleared before querying, so an empty result leaves an empty sheet
            ' instead of stale rows.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' MySQL FORMAT(x, 0) returns text with thousands separators and rounding. For example,
        ' 1234567.5 becomes '1,234,568', so these cells hold strings, not numbers.
        strSS = " SELECT n1302_jsnumber, n1302_docnumber, format(n1302_jchongkumak, 0), format(n1302_jbonkumak, 0), format(n1302_jchakumak, 0), n1302_reason, n1302_bigo FROM n1302 "
        strSS += vbCrLf & " WHERE n1302_jabokiho = '" & EscapeSql(n1301R.jaboKiho) & "' "
        strSS += vbCrLf & " AND n1302_jchasu = '" & EscapeSql(n1301R.jChasu) & "' "
        strSS += vbCrLf & " AND n1302_tdate = '" & EscapeSql(n1301R.tDate) & "' "
        strSS += vbCrLf & " AND n1302_seosik = '" & EscapeSql(n1301R.Seosik) & "' "
        strSS += vbCrLf & " AND n1302_acnumber = '" & EscapeSql(n1301R.acNumber) & "' "
        strSS += vbCrLf & " AND n1302_cilyun = '" & EscapeSql(n1301R.cIlyun) & "' "
        strSS += vbCrLf & " ORDER BY n1302_jsnumber ASC "
        Dim dt As DataTable = My_SELECT(myCon, strSS, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        ' Binding lays the columns out in SELECT order. Clearing dt afterwards only drops the
        ' local reference; the sheet keeps the bound table.
        Me.sprList.Sheets(0).DataSource = dt

        dt = Nothing
    End Sub

    Private Sub N1303Load(ByVal n1301R As frmEDICARDecision.n1301Record)
        Dim strSS As String
        With Me.sprList.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        strSS = " SELECT  n1303_jsnumber, n1303_milyun, n1303_acceptno, n1303_suname, format(n1303_jchongkumak, 0), format(n1303_jbonkumak, 0), format(n1303_jkumak1, 0), format(n1303_jkumak2, 0), "
        strSS += " n1303_reason FROM n1303 "
        strSS += vbCrLf & " WHERE n1303_jabokiho = '" & EscapeSql(n1301R.jaboKiho) & "' "
        strSS += vbCrLf & " AND n1303_jchasu = '" & EscapeSql(n1301R.jChasu) & "' "
        strSS += vbCrLf & " AND n1303_tdate = '" & EscapeSql(n1301R.tDate) & "' "
        strSS += vbCrLf & " AND n1303_seosik = '" & EscapeSql(n1301R.Seosik) & "' "
        strSS += vbCrLf & " AND n1303_acnumber = '" & EscapeSql(n1301R.acNumber) & "' "
        strSS += vbCrLf & " AND n1303_cilyun = '" & EscapeSql(n1301R.cIlyun) & "' "
        ' Unlike n1302, these rows are ordered by milyun rather than jsnumber.
        strSS += vbCrLf & " ORDER BY n1303_milyun ASC "
        Dim dt As DataTable = My_SELECT(myCon, strSS, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Me.sprList.Sheets(1).DataSource = dt

        dt = Nothing
    End Sub

    Private Sub DecisionPrint()
        '-- 프린트
        If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If

        '탭별 프린트
        Dim SelectedTab = tabEDI.SelectedTabIndex
        decisionPrinting(SelectedTab)

    End Sub

    Private Sub decisionPrinting(ByVal nTab As Integer)
        Dim reportTitle1 As String
        Dim footer1 As String
        Dim printDay As String
        Dim reportTitle2 As String
        Dim footer2 As String
        Dim header2 As String

        reportTitle1 = ""
        footer1 = ""
        printDay = ""
        reportTitle2 = ""
        footer2 = ""
        header2 = ""

        ' A sheet with no data rows prints nothing, and no message is shown.
        If Me.sprList.Sheets(nTab).GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
            Exit Sub
        End If

        reportTitle2 = SeosikName
        Dim sheetPrint As SheetView
        Select Case nTab
            Case 0
                reportTitle2 += "(총합계)"
            Case 1
                reportTitle2 += "(명단)"
        End Select
        ' Insurer code and name come from the caller's fields, not from the loaded n1301 record.
        header2 = "        요양기관:" & Yoyangkiho & _
                          "               보험회사:" & jaboKiho & " " & jaboKihoName & _
                          "               정산차수:" & jChasu
        footer2 = "통보일자:" & tDate & _
                "                접수번호:" & acNumber & _
                "                청구서일련번호:" & cIlyun & _
                "                청구번호:" & ChungguNO
        ' Spread header codes: /fn font name, /fz size, /fb bold, /fu underline, and /fs followed
        ' by a digit stores the font as slot 1 or 2, which /f1 and /f2 later select.
        Dim fontFirst As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim fontSecond As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        printDay = Format(Today, "yyyy-MM-dd")
        reportTitle1 = "/c" & fontFirst & "/f1" & reportTitle2 & "/n /n"
        ' /l, /c and /r place text left, center and right. /p is the page number, // is a literal
        ' slash and /pc is the page count, so page 3 of 5 reads "Page: 3/5".
        footer1 = fontSecond & "/f2" & "/l" & "출력일자 : " & printDay & "/c" & header2 & _
                        "/rPage: /p/" & "/" & "/" & "pc /n"
        ' This second line is appended to footer1 and ends up in PrintInfo.Header as well, so both
        ' info lines print at the top of every page.
        footer1 += fontSecond & "/f2" & "/l" & "/c" & footer2 & "/r /n"

        Dim sprPrint As New FpSpread()
        sheetPrint = New SheetView()
        ' The newly created SheetView is replaced at once; the printed sheet is the live grid
        ' sheet for the tab.
        sheetPrint = sprList.Sheets(nTab)
        sprPrint.Sheets.Add(sheetPrint)

        Dim printSet As PrintInfo = sprPrint.Sheets(0).PrintInfo
        printSet.Printer = prName
        printSet.Orientation = PrintOrientation.Landscape
        printSet.ShowGrid = True
        printSet.ShowColumnHeader = PrintHeader.Show
        printSet.ShowRowHeader = PrintHeader.Hide
        printSet.ShowColor = True
        printSet.ShowBorder = True
        printSet.ShowShadows = False
        printSet.Margin.Top = 40
        printSet.PrintType = PrintType.All
        ' Columns are best-fit first. The page is then scaled from 100% down to no less than 30%
        ' in 1% steps to fit one page wide, and 1000 pages tall leaves the row count practically
        ' unbounded.
        Dim printRules As New SmartPrintRulesCollection()
        printRules.Add(New BestFitColumnRule(ResetOption.All))
        printRules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
        printSet.SmartPrintRules = printRules
        printSet.SmartPrintPagesWide = 1
        printSet.SmartPrintPagesTall = 1000
        printSet.UseSmartPrint = True
        printSet.Centering = Centering.Horizontal
        printSet.Header = reportTitle1 & footer1
        sprPrint.SafePrint(sprPrint, 0)
    End Sub

    Private Sub printerSet() Handles btnPrinter.Click
        Dim PrintDialog As New PrintDialog

        ' Cancel keeps the previously chosen printer.
        If PrintDialog.ShowDialog() = DialogResult.OK Then prName = PrintDialog.PrinterSettings.PrinterName
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub frmEDICARDecisionPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmEDICARDecisionPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)

        ' Selecting tab 0 at load keeps sheet 0, the n1302 sheet, active, matching the
        ' tab-to-sheet rule below.
        tabEDI.SelectedTabIndex = 0
    End Sub

    Private Sub tabEDI_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabEDI.SelectedTabChanged
        ' Tab 0 shows sheet 0 (n1302) and tab 1 shows sheet 1 (n1303). Printing and loading rely
        ' on this one-to-one index match.
        sprList.ActiveSheetIndex = tabEDI.SelectedTabIndex
    End Sub
End Class
