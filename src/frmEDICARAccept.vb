' Shows, for one chosen month, the receipt and return notices held in tables n0101, n0102 and
' n0103, and prints them as one report. Load checks those tables and fills the list grid sprN2
' through listLoad and AcceptList. Clicking a list row fills the detail labels and the sprN3 grid.
' The month picker and the two option buttons change the month and the criterion, and either
' change rebuilds the list. Print first fills the hidden sheet sprPrint through PrintData and
' IlyunData, then JupsuPrint sends that sheet to the printer.
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Public Class frmEDICARAccept
    ''' <summary>
    ''' Stays False until Load has finished. dtpYM_CloseUp checks it so that a month pick cannot
    ''' rebuild the list before the form is ready. dtpYM_KeyDown does not check it.
    ''' </summary>
    Dim FormLoad As Boolean = False
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the print sheet with the same month and criterion as the list. A confirmation is only
    ''' asked once PrintData has found rows.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        Dim sOption As String
        Dim Ym As String
        ' "0" filters rows by the first six characters of the receipt date, and "1" filters by the
        ' first six characters of the claim number. AcceptList and PrintData build their WHERE
        ' clauses from this same value.
        If optJupsu.CheckState = CheckState.Checked Then
            sOption = "0"
        Else
            sOption = "1"
        End If

        ' The picker shows yyyy-MM, so removing the dash gives the six-character yyyyMM key that
        ' is compared with LEFT(..., 6).
        Ym = Replace(dtpYM.Text, "-", "")

        If PrintData(sOption, Ym) = False Then
            ' Left 4 and Mid 5,2 split the yyyyMM key back into year and month for the message.
            Call Msg(Microsoft.VisualBasic.Left(Ym, 4) & "년 " & Mid(Ym, 5, 2) & "월 접수증이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        JupsuPrint()
    End Sub

    Private Sub btnPrinter_Click(sender As Object, e As EventArgs) Handles btnPrinter.Click
        Dim Printer As New PrintDialog
        If Printer.ShowDialog() = DialogResult.OK Then
            ' The chosen printer is stored on the PrintInfo of the sprPrint sheet. JupsuPrint
            ' later hands that same sheet to its own spread for printing.
            sprPrint.Sheets(0).PrintInfo.Printer = Printer.PrinterSettings.PrinterName
        End If
    End Sub


    Private Sub frmEDICARAccept_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The order of steps matters. The tables are checked before any query runs, and the picker
        ' is set to the current month before listLoad reads it.
        Call SpreadSetCursor(Me)

        Call TableCreate()

        dtpYM.Text = Format(Today, "yyyy-MM")

        listLoad()

        Me.Text = "수신접수증 [ " & cUsrR.ID & " ]"

        FormLoad = True
    End Sub

    Private Sub TableCreate()

        ' Each of the three tables the form queries is passed to TableExist with the database
        ' folder before the first SELECT.
        Call TableExist(myCon, "", WSREC.DBDir, "n0101", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n0102", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n0103", True)

    End Sub

    ''' <summary>
    ''' Blanks every detail label and empties sprN3. listLoad and the row click both call it, so
    ''' details from an earlier selection never stay beside a new list or a new row.
    ''' </summary>
    Private Sub Clear()
        lblYoyangKiho.Text = ""
        lblJaboKiho.Text = ""
        lblAcDate.Text = ""
        lblAcIndex.Text = ""
        txtChamgo.Text = ""
        lblAcNumber.Text = ""
        lblChungguNO.Text = ""
        lblJinryoYm.Text = ""
        lblGubun.Text = ""
        lblChunggu.Text = ""
        lblAcSection.Text = ""
        lblSYoyangkiho.Text = ""
        lblGunsu.Text = ""
        lblChung.Text = ""
        lblSaup.Text = ""
        lblWeek.Text = ""
        lblWeibgu.Text = ""

        With sprN3.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            ' Setting RowCount to 0 after clearing removes the rows themselves, not just their
            ' contents.
            .RowCount = 0
        End With
    End Sub

    ''' <summary>
    ''' Handles both option buttons, so switching between the receipt-month and claim-month criteria
    ''' reloads the list at once.
    ''' </summary>
    Private Sub OptJinryo_Click(sender As Object, e As EventArgs) Handles OptJinryo.Click, optJupsu.Click
        Call listLoad()
    End Sub

    ''' <summary>
    ''' Rebuilds the details from the text AcceptList wrote into the clicked row, then reads the
    ''' note from n0101 and the item lines from n0103.
    ''' </summary>
    Private Sub sprN2_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprN2.CellClick

        Dim Sql As String
        Dim dt As DataTable
        Dim jaboKiho As String
        Dim acIndex As String
        Dim acGubun As String
        Dim acNumber As String
        Dim ChungguNO As String
        Dim JinryoYm As String
        Dim Gubun As String
        Dim Chunggu As String
        Dim AcSection As String
        Dim AcDate As String
        Dim SYoyangkiho As String
        Dim Gunsu As String
        Dim Chung As String
        Dim Saup As String
        Dim Week As String
        Dim Weibgu As String
        Dim YoyangKiho As String
        Dim ChamGo As String = ""

        Clear()

        With sprN2.Sheets(0)
            Gubun = Trim(.Cells(e.Row, 0).Text)
            ' Column 1 holds the code, a space and a name. Left 2 takes the code back out, which
            ' assumes a two-character code.
            jaboKiho = Microsoft.VisualBasic.Left(.Cells(e.Row, 1).Text, 2)
            acNumber = Trim(.Cells(e.Row, 2).Text)
            ' Columns 3, 4 and 10 were written with dashes, so the dashes are removed to get back
            ' the raw key values stored in the tables.
            ChungguNO = Replace(.Cells(e.Row, 3).Text, "-", "")
            JinryoYm = Replace(.Cells(e.Row, 4).Text, "-", "")

            Week = Trim(.Cells(e.Row, 5).Text)
            Chunggu = Trim(.Cells(e.Row, 6).Text)
            Saup = Trim(.Cells(e.Row, 7).Text)
            Weibgu = Trim(.Cells(e.Row, 8).Text)
            AcSection = Trim(.Cells(e.Row, 9).Text)
            AcDate = Replace(.Cells(e.Row, 10).Text, "-", "")
            ' Only the first character of column 11 is kept. That character is the index later
            ' compared with "0".
            acIndex = Microsoft.VisualBasic.Left(.Cells(e.Row, 11).Text, 1)

            SYoyangkiho = Trim(.Cells(e.Row, 12).Text)
            Gunsu = Trim(.Cells(e.Row, 13).Text)
            Chung = Trim(.Cells(e.Row, 14).Text)
            YoyangKiho = Trim(.Cells(e.Row, 15).Text)

        End With
        ' Both the date and the index are part of every lookup key below. If either is blank, the
        ' details stay empty.
        If Trim(AcDate) <> "" And Trim(acIndex) <> "" Then

            Sql = " SELECT * FROM n0101 "
            Sql = Sql & vbCrLf & " WHERE n0101_jabokiho = '" & MySqlHelper.EscapeString(jaboKiho) & "' "
            Sql = Sql & vbCrLf & " AND n0101_acindex = '" & MySqlHelper.EscapeString(acIndex) & "' "
            Sql = Sql & vbCrLf & " AND n0101_acdate = '" & MySqlHelper.EscapeString(AcDate) & "' "

            dt = My_SELECT(myCon, Sql, "")

            ' If no n0101 row matches, the note stays "". If several match, only the first is
            ' used.
            If dt.Rows.Count > 0 Then
                ChamGo = Trim(dt.Rows(0).Item("n0101_chamgo") & "")
            End If
            dt = Nothing

            lblYoyangKiho.Text = Trim(YoyangKiho)
            lblJaboKiho.Text = jaboKiho & " " & brNameSeek("09" & jaboKiho)
            lblAcDate.Text = Dtrim(AcDate)
            ' An index of "0" gets the conversion-error return label. Any other index gets the
            ' claim-form label.
            If Trim(acIndex) = "0" Then
                lblAcIndex.Text = "접수시 변환오류반송"
            Else
                lblAcIndex.Text = "진료수가 청구서"
            End If

            txtChamgo.Text = Trim(ChamGo)
            lblAcNumber.Text = acNumber
            lblChungguNO.Text = ChungguNO
            ' Val drops any non-digits and the format puts a dash after the fourth digit, so
            ' "202312"-style text becomes "2023-12".
            lblJinryoYm.Text = Format(Val(JinryoYm), "0000-00")
            lblGubun.Text = Gubun
            ' The colour follows the text in column 0, matching the red and blue that AcceptList
            ' used there.
            If Trim(Gubun) = "반송" Then
                lblGubun.ForeColor = Color.Red
            Else
                lblGubun.ForeColor = Color.Blue
            End If

            lblChunggu.Text = Chunggu
            lblAcSection.Text = AcSection
            lblSYoyangkiho.Text = SYoyangkiho
            lblGunsu.Text = Gunsu
            lblChung.Text = Chung
            lblSaup.Text = Saup
            lblWeek.Text = Week
            lblWeibgu.Text = Weibgu

            Sql = " SELECT * FROM n0103 "
            Sql = Sql & vbCrLf & " WHERE n0103_jabokiho = '" & MySqlHelper.EscapeString(jaboKiho) & "'"
            Sql = Sql & vbCrLf & " AND n0103_acindex = '" & MySqlHelper.EscapeString(acIndex) & "' "
            Sql = Sql & vbCrLf & " AND n0103_acdate = '" & MySqlHelper.EscapeString(AcDate) & "' "
            Sql = Sql & vbCrLf & " AND n0103_chungguno = '" & MySqlHelper.EscapeString(ChungguNO) & "' "
            ' The item lines also need the claim number, so each list row shows only its own
            ' lines, sorted by n0103_milyun.
            Sql = Sql & vbCrLf & " ORDER BY n0103_milyun ASC "
            dt = My_SELECT(myCon, Sql, "")

            ' No item lines is a normal case. sprN3 was already emptied by Clear, so the method
            ' simply returns.
            If dt.Rows.Count = 0 Then
                dt = Nothing
                Exit Sub
            End If

            Dim sp1 As SheetView = sprN3.Sheets(0)
            sp1.RowCount = dt.Rows.Count
            Dim i As Integer = 0
            For Each row As DataRow In dt.Rows
                sp1.Cells(i, 0).Text = Trim(row.Item("n0103_milyun") & "")
                sp1.Cells(i, 1).Text = Trim(row.Item("n0103_sayu") & "")
                ' Column 2 shows the text SayuSeek returns for the code in column 1.
                sp1.Cells(i, 2).Text = SayuSeek("1", "", Trim(row.Item("n0103_sayu") & ""), "")
                sp1.Cells(i, 3).Text = Trim(row.Item("n0103_bigo") & "")
                ' The 10% extra height leaves room around wrapped text.
                sp1.Rows(i).Height = sp1.GetPreferredRowHeight(i) * 1.1
                i = i + 1
            Next
            sp1 = Nothing
            dt = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reads the criterion and month from the controls, clears the details, then rebuilds the list.
    ''' The option clicks, the picker events and Load all come through here.
    ''' </summary>
    Private Sub listLoad()
        Dim sOption As String
        Dim Ym As String
        If optJupsu.CheckState = CheckState.Checked Then
            sOption = "0"
        Else
            sOption = "1"
        End If


        Ym = Replace(dtpYM.Text, "-", "")

        Call Clear()
        Call AcceptList(sOption, Ym)
    End Sub

    ''' <summary>
    ''' Fills sprN2 with one row per n0102 row for the month. Column positions here are the ones
    ''' sprN2_CellClick reads back, so both must change together.
    ''' </summary>
    Private Sub AcceptList(ByVal sOption As String, ByVal Ym As String)
        Dim sqlText As String
        Dim dt As DataTable
        Dim i As Long

        Dim jaboKiho As String
        Dim acIndex As String
        Dim acGubun As String
        Dim acNumber As String
        Dim ChungguNO As String
        Dim JinryoYm As String
        Dim Gubun As String
        Dim Chunggu As String
        Dim AcSection As String
        Dim AcDate As String
        Dim SYoyangkiho As String
        Dim Gunsu As Long
        Dim Chung As Double
        Dim Saup As String
        Dim Week As String
        Dim Weibgu As String
        Dim YoyangKiho As String

        With sprN2.Sheets(0)
            ' The grid is emptied before the query, so a month with no rows leaves an empty list.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        sqlText = " SELECT * FROM n0102 "
        If Trim(sOption) = "0" Then
            sqlText = sqlText & vbCrLf & " WHERE LEFT(n0102_acdate, 6) = '" & MySqlHelper.EscapeString(Ym) & "' "
        Else
            sqlText = sqlText & vbCrLf & " WHERE LEFT(n0102_chungguno, 6) = '" & MySqlHelper.EscapeString(Ym) & "' "
        End If
        ' Sorting acgubun DESC puts the rows of each receipt kind together before the code, date,
        ' number and claim-number order.
        sqlText = sqlText & vbCrLf & " ORDER BY n0102_acgubun DESC, n0102_jabokiho ASC, n0102_acdate ASC, n0102_acnumber ASC, n0102_chungguno ASC "

        dt = My_SELECT(myCon, sqlText, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With sprN2.Sheets(0)
            .RowCount = dt.Rows.Count

            i = 0
            For Each row As DataRow In dt.Rows
                jaboKiho = Trim(row.Item("n0102_jabokiho") & "")
                acIndex = Trim(row.Item("n0102_acindex") & "")
                acGubun = Trim(row.Item("n0102_acgubun") & "")
                acNumber = Trim(row.Item("n0102_acnumber") & "")
                ChungguNO = Trim(row.Item("n0102_chungguno") & "")
                JinryoYm = Trim(row.Item("n0102_ym") & "")
                ' When the month column is blank, the first six characters of the claim number are
                ' used instead. This is the same prefix the claim-month filter compares.
                If Trim(JinryoYm) = "" Then JinryoYm = Microsoft.VisualBasic.Left(ChungguNO, 6)
                Chunggu = Trim(row.Item("n0102_chunggu") & "")
                ' A blank value becomes "0" before it is passed to ChungguSeek.
                If Trim(Chunggu) = "" Then Chunggu = "0"
                AcSection = Trim(row.Item("n0102_acsection") & "")
                AcDate = Trim(row.Item("n0102_acdate") & "")
                SYoyangkiho = Trim(row.Item("n0102_syoyangkiho") & "")
                Gunsu = row.Item("n0102_gunsu")
                Chung = row.Item("n0102_chungkumak")
                YoyangKiho = Trim(row.Item("n0102_yoyangkiho") & "")
                ' These four are reset for each row before ChasuSeek is passed them. A value left
                ' from the previous row therefore cannot appear if ChasuSeek sets nothing.
                Gubun = ""
                Saup = ""
                Week = ""
                Weibgu = ""

                ChasuSeek(ChungguNO, Gubun, Saup, Week, Weibgu, YoyangKiho, "", "", "")

                ' Only a kind of "7AT", compared without case, is shown as 접수 in blue. Every other
                ' kind, blank included, is shown as 반송 in red.
                If UCase(acGubun) = "7AT" Then
                    .Cells(i, 0).Text = "접수"
                    .Cells(i, 0).ForeColor = Color.Blue
                Else
                    .Cells(i, 0).Text = "반송"
                    .Cells(i, 0).ForeColor = Color.Red
                End If
                .Cells(i, 1).Text = jaboKiho & " " & brNameSeek("09" & jaboKiho)
                .Cells(i, 2).Text = Trim(acNumber)
                .Cells(i, 3).Text = Trim(ChungguNO)
                ' Inserts a dash after the year, so a six-character value yyyyMM is shown as
                ' yyyy-MM.
                .Cells(i, 4).Text = Microsoft.VisualBasic.Left(JinryoYm, 4) & "-" & Mid(JinryoYm, 5)
                .Cells(i, 5).Text = dbWeekSeek(Weibgu)

                .Cells(i, 6).Text = ChungguSeek(Chunggu)
                .Cells(i, 7).Text = Trim(Gubun)
                .Cells(i, 8).Text = WeibguSeek(Saup, Week)
                .Cells(i, 9).Text = JupsuGubunSeek(AcSection, True)
                .Cells(i, 10).Text = Dtrim(AcDate)
                .Cells(i, 11).Text = Trim(acIndex)
                .Cells(i, 12).Text = Trim(SYoyangkiho)
                ' With the # format, 1234567 shows as "1,234,567", and zero shows as an empty
                ' cell.
                .Cells(i, 13).Text = Format(Gunsu, "#,###,###")
                .Cells(i, 14).Text = Format(Chung, "#,###")
                .Cells(i, 15).Text = Trim(YoyangKiho)

                i = i + 1

            Next

        End With
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills sprPrint with one row per joined n0101/n0102 row. It returns False, and nothing is
    ''' printed, when the month has no rows.
    ''' </summary>
    Private Function PrintData(ByVal sOption As String, ByVal Ym As String) As Boolean
        Dim sqlText As String
        Dim dt As DataTable
        Dim sp1 As SheetView
        Dim no As Integer

        Dim jaboKiho As String
        Dim acIndex As String
        Dim acGubun As String
        Dim acNumber As String
        Dim ChungguNO As String
        Dim JinryoYm As String
        Dim Chunggu As String
        Dim AcSection As String
        Dim AcDate As String
        Dim SYoyangkiho As String
        Dim Gunsu As Long
        Dim Chung As Double
        Dim YoyangKiho As String
        Dim ChamGo As String
        Dim JupsuDate As String
        Dim Ilyun As String = ""

        With sprPrint.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            ' ClearRange clears only the old rows. The row count is then set again from the result
            ' once rows are found.
            .RowCount = 99999
        End With

        ' The subquery looks up a name for "09" plus the code in table br. When there is no match,
        ' the fixed fallback text 미등록 is used, so column 0 is never null.
        sqlText = " SELECT *,  ifnull( (SELECT br_myung FROM br WHERE br_code = concat('09', n0101_jabokiho)), '미등록') as bymyung  FROM n0101, n0102 "
        sqlText = sqlText & vbCrLf & " WHERE n0101_jabokiho = n0102_jabokiho "
        sqlText = sqlText & vbCrLf & " AND n0101_acindex = n0102_acindex "
        sqlText = sqlText & vbCrLf & " AND n0101_acdate = n0102_acdate "
        If Trim(sOption) = "0" Then
            sqlText = sqlText & vbCrLf & " AND LEFT(n0102_acdate, 6) = '" & MySqlHelper.EscapeString(Ym) & "' "
        Else
            sqlText = sqlText & vbCrLf & " AND LEFT(n0102_chungguno, 6) = '" & MySqlHelper.EscapeString(Ym) & "' "
        End If
        ' Unlike the list, this sorts by code and date first, then kind and index. That keeps each
        ' notice's rows together for the grouping below.
        sqlText = sqlText & vbCrLf & " ORDER BY n0102_jabokiho ASC, n0102_acdate ASC, n0102_acgubun DESC, n0102_acindex ASC, n0102_acnumber ASC, n0102_chungguno ASC "

        dt = My_SELECT(myCon, sqlText, "")

        If dt.Rows.Count = 0 Then
            PrintData = False
            dt = Nothing
            Exit Function
        End If

        sp1 = sprPrint.Sheets(0)
        sp1.RowCount = dt.Rows.Count
        no = 0
        For Each row As DataRow In dt.Rows
            jaboKiho = Trim(row.Item("n0101_jabokiho") & "")
            YoyangKiho = Trim(row.Item("n0101_yoyangkiho") & "")
            ChamGo = Trim(row.Item("n0101_chamgo") & "")
            acIndex = Trim(row.Item("n0102_acindex") & "")
            acGubun = Trim(row.Item("n0102_acgubun") & "")
            acNumber = Trim(row.Item("n0102_acnumber") & "")
            ChungguNO = Trim(row.Item("n0102_chungguno") & "")
            JinryoYm = Trim(row.Item("n0102_ym") & "")
            If Trim(JinryoYm) = "" Then JinryoYm = Microsoft.VisualBasic.Left(ChungguNO, 6)

            Chunggu = Trim(row.Item("n0102_chunggu") & "")
            If Trim(Chunggu) = "" Then Chunggu = "0"
            AcSection = Trim(row.Item("n0102_acsection") & "")
            AcDate = Trim(row.Item("n0102_acdate") & "")
            SYoyangkiho = Trim(row.Item("n0102_syoyangkiho") & "")
            Gunsu = row.Item("n0102_gunsu")
            Chung = row.Item("n0102_chungkumak")

            ' Rows of one notice share insurer code, receipt date, receipt kind and notice index. Only the first
            ' row of each such group gets columns 0 to 4; later rows of the group leave them
            ' blank. This relies on the ORDER BY keeping each group's rows adjacent.
            JupsuDate = jaboKiho & AcDate & acGubun & acIndex
            If Trim(Ilyun) <> Trim(JupsuDate) Then
                sp1.Cells(no, 0).Text = Trim(row.Item("bymyung"))
                sp1.Cells(no, 1).Text = Dtrim(AcDate)
                If Trim(acIndex) = "0" Then
                    sp1.Cells(no, 2).Text = "변환오류반송"
                Else
                    sp1.Cells(no, 2).Text = "진료수가청구서"
                End If
                sp1.Cells(no, 3).Text = Trim(YoyangKiho)
                sp1.Cells(no, 4).Text = Trim(ChamGo)
                Ilyun = Trim(JupsuDate)
            End If
            ' Uses the same "7AT" rule and colours as the list's column 0, but writes to column 5.
            If UCase(acGubun) = "7AT" Then
                sp1.Cells(no, 5).Text = "접수"
                sp1.Cells(no, 5).ForeColor = Color.Blue
            Else
                sp1.Cells(no, 5).Text = "반송"
                sp1.Cells(no, 5).ForeColor = Color.Red
            End If

            sp1.Cells(no, 6).Text = Trim(acNumber)
            sp1.Cells(no, 7).Text = Trim(ChungguNO)
            sp1.Cells(no, 8).Text = Dtrim(JinryoYm)

            sp1.Cells(no, 9).Text = ChungguSeek(Chunggu)

            sp1.Cells(no, 10).Text = JupsuGubunSeek(AcSection, True)

            sp1.Cells(no, 11).Text = Format(Gunsu, "#,###,###")
            sp1.Cells(no, 12).Text = Format(Chung, "#,###")

            ' Columns 13 to 15 of this same row are filled by IlyunData from n0103. It is called
            ' once for each printed row.
            Call IlyunData(jaboKiho, acIndex, AcDate, ChungguNO, no)
            no = no + 1

        Next

        sp1 = Nothing

        dt = Nothing

        PrintData = True
    End Function

    ''' <summary>
    ''' Appends every matching n0103 line into columns 13, 14 and 15 of the given print row, joined
    ''' by line feeds. For example, two lines with milyun "1" and "2" leave column 13 holding "1", a
    ''' line feed, then "2".
    ''' </summary>
    Private Sub IlyunData(ByVal jaboKiho As String, ByVal acIndex As String, ByVal acDate As String, ByVal ChungguNO As String, ByVal Row As Integer)
        Dim sqlText As String
        Dim dt As DataTable

        Dim Milyun As String
        Dim Sayu As String
        Dim Bigo As String

        sqlText = " SELECT * FROM n0103 "
        sqlText = sqlText & vbCrLf & " WHERE n0103_jabokiho = '" & MySqlHelper.EscapeString(jaboKiho) & "' "
        sqlText = sqlText & vbCrLf & " AND n0103_acindex = '" & MySqlHelper.EscapeString(acIndex) & "' "
        sqlText = sqlText & vbCrLf & " AND n0103_acdate = '" & MySqlHelper.EscapeString(acDate) & "' "
        sqlText = sqlText & vbCrLf & " AND n0103_chungguno = '" & MySqlHelper.EscapeString(ChungguNO) & "' "
        sqlText = sqlText & vbCrLf & " ORDER BY n0103_milyun ASC "

        dt = My_SELECT(myCon, sqlText, "")

        ' With no lines, column 15 gets a single space and the row height is still set, so the row
        ' keeps a printable height.
        If dt.Rows.Count = 0 Then
            With sprPrint.Sheets(0)
                .Cells(Row, 15).Text = " "
                .Rows(Row).Height = .GetPreferredRowHeight(Row) * 1.1
            End With
            dt = Nothing
            Exit Sub
        End If

        With sprPrint.Sheets(0)
            ' Lf is empty for the first line, so the cell has no leading line break. After the
            ' first line it becomes vbLf.
            Dim Lf As String = ""
            For Each ilyunRow As DataRow In dt.Rows
                Milyun = Trim(ilyunRow.Item("n0103_milyun") & "")
                Sayu = Trim(ilyunRow.Item("n0103_sayu") & "")
                Bigo = Trim(ilyunRow.Item("n0103_bigo") & "")
                ' A blank remark becomes a space, so it still takes a line of its own in column
                ' 15.
                If Trim(Bigo) = "" Then Bigo = " "

                ' Appends to the existing cell text. This relies on PrintData having cleared the
                ' sheet, so the first line starts from an empty cell.
                .Cells(Row, 13).Text = .Cells(Row, 13).Text & Lf & Milyun
                .Cells(Row, 14).Text = .Cells(Row, 14).Text & Lf & Sayu & " " & SayuSeek("1", "", Sayu, "")
                .Cells(Row, 15).Text = .Cells(Row, 15).Text & Lf & Bigo
                Lf = vbLf
                ' The height is measured again after each append, so a row grows to fit every
                ' line, plus 10%.
                .Rows(Row).Height = .GetPreferredRowHeight(Row) * 1.1
            Next
        End With
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then builds the print header and smart-print settings and prints the
    ''' sprPrint sheet through a new spread.
    ''' </summary>
    Private Sub JupsuPrint()

        Dim Ym As String
        Dim OptName As String

        If Msg("출력하시겠습니까", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        Ym = Replace(dtpYM.Text, "-", "")
        If optJupsu.CheckState = CheckState.Checked Then
            OptName = "접수월 기준"
        Else
            OptName = "진료월 기준"
        End If

        ' These strings are control sequences of the Spread print header. They set font, size and
        ' style, the left, center and right parts, page numbers and line breaks.
        Dim F10B1 As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim Ts0 As String
        Dim F9B1 As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
        Dim Ts1 As String = F10B1 & "/f1/c◈ 자동차보험 청구서.명세서등 접수(반송)증 ◈/n /n"

        ' The second header line shows the month, the criterion chosen by the option button, and
        ' the page count.
        Ts0 = F9B1 & "/f2/l해당년월 : " & Format(Ym, "0000년 00월") & "/c출력기준 : " & OptName & "/rPage: /p///pc /n"

        Dim Fp1 As FarPoint.Win.Spread.FpSpread = New FarPoint.Win.Spread.FpSpread
        Dim sp1 As SheetView = New SheetView

        sp1 = sprPrint.Sheets(0)

        Fp1.Sheets.Add(sp1)

        Dim Fpr1 As FarPoint.Win.Spread.PrintInfo

        Fpr1 = Fp1.Sheets(0).PrintInfo
        Fpr1.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
        Fpr1.ShowGrid = True
        Fpr1.ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Inherit
        Fpr1.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide
        Fpr1.ShowColor = True
        Fpr1.ShowBorder = True
        Fpr1.ShowShadows = False

        Fpr1.Margin.Top = 40
        Fpr1.PrintType = FarPoint.Win.Spread.PrintType.All

        Dim smartList As FarPoint.Win.Spread.SmartPrintRulesCollection
        smartList = New FarPoint.Win.Spread.SmartPrintRulesCollection()

        ' Columns are sized to their contents first. Output may then be scaled down from 1.0 to no
        ' less than 0.3, in steps of 0.01.
        smartList.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
        smartList.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.3F, 0.01F))

        Fpr1.SmartPrintRules = smartList

        ' The report is fitted to one page wide. Up to 1000 pages may be used vertically, so long
        ' months wrap downward instead of shrinking further.
        Fpr1.SmartPrintPagesWide = 1
        Fpr1.SmartPrintPagesTall = 1000

        Fpr1.UseSmartPrint = True
        Fpr1.Centering = FarPoint.Win.Spread.Centering.Horizontal

        Fpr1.Header = Ts1 + Ts0

        Fp1.SafePrint(Fp1, 0)

    End Sub

    ''' <summary>
    ''' Rebuilds the list when a month is picked from the drop-down, but only once Load has set
    ''' FormLoad.
    ''' </summary>
    Private Sub dtpYM_CloseUp(sender As Object, e As EventArgs) Handles dtpYM.CloseUp
        If FormLoad Then
            Call listLoad()
        End If
    End Sub

    Private Sub dtpYM_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYM.KeyDown
        ' Enter rebuilds the list from the month typed into the picker.
        If e.KeyCode = Keys.Enter Then
            Call listLoad()
        End If
    End Sub
End Class
