' Shows, prints or exports the car insurance review result notice held in tables n0202, n0203,
' n0204 and n0206. Start reads the header record through frmEDICARResult.n0201ReadFromKey, keyed
' on JaboKiho and the txtSChasu, txtAcNumber and txtCilyun boxes. It then fills only the sheet
' whose index matches the selected tab. Each loader clears its sheet, queries its table with the
' header record's key fields and writes one grid row per data row. The Print/Excel handler works
' on the active sheet, so the matching tab must be loaded before output.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Imports cspModCommon.modCommon

Imports cspModComRecord.modComRecord

Imports cspModComSpread.modComSpread

Public Class frmEDICARResultPrint
    ''' <summary>
    ''' Never assigned in this class. It is the first key given to n0201ReadFromKey and appears
    ''' after 보험회사 in both the print header and the Excel title.
    ''' </summary>
    Friend JaboKiho As String
    ''' <summary>
    ''' Becomes True only at the end of Load, so a tab change raised while the constructor sets
    ''' SelectedTabIndex does not switch sheets.
    ''' </summary>
    Private FormLoadChk As Boolean

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

        Me.tabEDI.SelectedTabIndex = 0
        ' Sheet i of sprList serves tab i, so both start at 0 to stay paired.
        Me.sprList.ActiveSheetIndex = 0

        ' Every sheet starts empty and stays so until its tab's loader runs; the print path
        ' refuses a sheet with zero rows.
        For i As Integer = 0 To Me.sprList.Sheets.Count - 1
            Me.sprList.Sheets(i).RowCount = 0
        Next
    End Sub

    Private Sub frmEDICARResultPrint_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form's resources are released as soon as it closes, so this instance cannot be shown
        ' again.
        Me.Dispose()
    End Sub

    Private Sub frmEDICARResultPrint_Load(sender As Object, e As EventArgs) Handles Me.Load
        '컴포넌트 마우스커서설정
        SpreadSetCursor(Me)

        ' The current user's ID from cUsrR is shown in brackets after the caption.
        Me.Text = "자동차보험 심사결과통보서 출력" & " [ " & cUsrR.ID & " ]"
        FormLoadChk = True
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        '화면자료로드
        Call resultLoad()
    End Sub

    ''' <summary>
    ''' Doubles each backslash and single quote so the value stays inside a quoted SQL literal, e.g.
    ''' O'K\1 becomes O''K\\1; Nothing yields an empty string.
    ''' </summary>
    Private Function SqlText(value As String) As String
        '쿼리 문자열 값 이스케이프
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub resultLoad()

        Dim nR As New frmEDICARResult.n0201Record

        ' On False the method ends before any sheet is cleared, so the grid keeps what it showed
        ' before. The loaders below use the fields of nR, not the text boxes.
        If frmEDICARResult.n0201ReadFromKey(Me.JaboKiho, txtSChasu.Text, txtAcNumber.Text, txtCilyun.Text, nR) = False Then Exit Sub

        ' Only the current tab's sheet is refreshed; the other sheets keep older data until their
        ' tab is selected and Start is pressed again.
        Select Case Me.tabEDI.SelectedTabIndex
            Case 0
                '심결현황
                Call n0204Load(nR)
            Case 1
                Call N0202Load(nR)
            Case 2
                Call N0203Load(nR)
            Case 3
                '원외처방
                Call N0206Load(nR)
        End Select
    End Sub

    ''' <summary>
    ''' Fills sheet 0 with one row per n0204 record matching the header key. Column 11 is never
    ''' written.
    ''' </summary>
    Private Sub n0204Load(nR As frmEDICARResult.n0201Record)
        Dim dt As DataTable
        ' Starts at 0, the Integer default, and advances once per data row.
        Dim row As Integer
        Dim sSql As String

        Me.sprList.Sheets(0).RowCount = 0

        sSql = " SELECT * FROM n0204 "
        sSql = sSql & " WHERE n0204_jabokiho = '" & SqlText(nR.jaboKiho) & "' "
        sSql = sSql & " AND n0204_schasu = '" & SqlText(nR.sChasu) & "' "
        sSql = sSql & " AND n0204_acnumber = '" & SqlText(nR.acNumber) & "' "
        sSql = sSql & " AND n0204_cilyun = '" & SqlText(nR.cIlyun) & "' "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)

        ' With no matching rows the sheet keeps zero rows, which the print path reports as having
        ' no data.
        If dt.Rows.Count = 0 Then dt = Nothing : Return

        With Me.sprList.Sheets(0)
            .RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows
                ' "#,###" prints 1234567 as 1,234,567, and since every # is optional a 0 prints as
                ' an empty cell.
                .Cells(row, 0).Value = Format(dr.Item("n0204_cgunsu"), "#,###")
                .Cells(row, 1).Value = Format(dr.Item("n0204_cdrugmargin"), "#,###")
                .Cells(row, 2).Value = Format(dr.Item("n0204_cchongkumak"), "#,###")
                .Cells(row, 3).Value = Format(dr.Item("n0204_cbonkumak"), "#,###")
                .Cells(row, 4).Value = Format(dr.Item("n0204_cchungkumak"), "#,###")
                .Cells(row, 5).Value = Format(dr.Item("n0204_sgunsu"), "#,###")
                .Cells(row, 6).Value = Format(dr.Item("n0204_ssutakkumak"), "#,###")
                .Cells(row, 7).Value = Format(dr.Item("n0204_sdrugmargin"), "#,###")
                .Cells(row, 8).Value = Format(dr.Item("n0204_schongkumak"), "#,###")
                .Cells(row, 9).Value = Format(dr.Item("n0204_sbonkumak"), "#,###")
                .Cells(row, 10).Value = Format(dr.Item("n0204_simsakumak"), "#,###")
                .Cells(row, 12).Value = Format(dr.Item("n0204_bgunsu"), "#,###")
                .Cells(row, 13).Value = Format(dr.Item("n0204_bchongkumak"), "#,###")
                .Cells(row, 14).Value = Format(dr.Item("n0204_bbonkumak"), "#,###")
                .Cells(row, 15).Value = Format(dr.Item("n0204_bchungkumak"), "#,###")
                .Cells(row, 16).Value = Format(dr.Item("n0204_jgunsu"), "#,###")
                .Cells(row, 17).Value = Format(dr.Item("n0204_jchongkumak"), "#,###")
                .Cells(row, 18).Value = Format(dr.Item("n0204_jbonkumak"), "#,###")
                ' Concatenating with "" turns DBNull into an empty string before Trim. A blank
                ' value is stored as one space instead of being formatted.
                .Cells(row, 19).Value = If(Trim(dr.Item("n0204_jchungkumak") & "") <> "", Format(dr.Item("n0204_jchungkumak"), "#,###"), Space(1))
                row += 1
            Next
        End With
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills sheet 1 with one row per n0202 record of the header, ordered by n0202_milyun.
    ''' </summary>
    Private Sub N0202Load(nR As frmEDICARResult.n0201Record)
        Dim row As Integer = 0
        Dim dt As DataTable
        Dim sSql As String


        Me.sprList.Sheets(1).RowCount = 0

        sSql = " SELECT * FROM n0202 "
        sSql = sSql & " WHERE n0202_jabokiho = '" & SqlText(nR.jaboKiho) & "' "
        sSql = sSql & " AND n0202_schasu = '" & SqlText(nR.sChasu) & "' "
        sSql = sSql & " AND n0202_acnumber = '" & SqlText(nR.acNumber) & "' "
        sSql = sSql & " AND n0202_cilyun = '" & SqlText(nR.cIlyun) & "' "
        sSql = sSql & " ORDER BY n0202_milyun ASC "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then dt = Nothing : Return

        With Me.sprList.Sheets(1)
            .RowCount = dt.Rows.Count

            Dim dr As DataRow
            For Each dr In dt.Rows
                .Cells(row, 0).Value = Trim(dr.Item("n0202_milyun") & "")
                .Cells(row, 1).Value = Trim(dr.Item("n0202_suname") & "")
                .Cells(row, 2).Value = Trim(dr.Item("n0202_acceptno") & "")
                .Cells(row, 3).Value = Trim(dr.Item("n0202_jtype") & "")
                .Cells(row, 4).Value = Format(dr.Item("n0202_chojin"), "#,###")
                .Cells(row, 5).Value = Format(dr.Item("n0202_jaejin"), "#,###")
                ' The myVal result is formatted with 0000-00-00, so an eight-digit 12345678 prints
                ' as 1234-56-78.
                .Cells(row, 6).Value = Format(myVal(dr.Item("n0202_ymd") & ""), "0000-00-00")
                .Cells(row, 7).Value = Trim(dr.Item("n0202_skcode") & "")
                .Cells(row, 8).Value = Format(dr.Item("n0202_cdrugmargin"), "#,###")
                .Cells(row, 9).Value = Format(dr.Item("n0202_cchongkumak"), "#,###")
                .Cells(row, 10).Value = Format(dr.Item("n0202_cbonkumak"), "#,###")
                .Cells(row, 11).Value = Format(dr.Item("n0202_cchungkumak"), "#,###")
                .Cells(row, 12).Value = Trim(dr.Item("n0202_jy") & "")
                .Cells(row, 13).Value = Format(dr.Item("n0202_ssutakkumak"), "#,###")
                .Cells(row, 14).Value = Format(dr.Item("n0202_sdrugmargin"), "#,###")
                .Cells(row, 15).Value = Format(dr.Item("n0202_schongkumak"), "#,###")
                .Cells(row, 16).Value = Format(dr.Item("n0202_sbonkumak"), "#,###")
                .Cells(row, 17).Value = Format(dr.Item("n0202_simsakumak"), "#,###")
                '건수
                .Cells(row, 18).Value = Format(dr.Item("n0202_chohaesu"), "#,###")
                .Cells(row, 19).Value = Format(dr.Item("n0202_chosimhaesu"), "#,###")
                .Cells(row, 20).Value = Format(dr.Item("n0202_jaehaesu"), "#,###")
                .Cells(row, 21).Value = Format(dr.Item("n0202_jaesimhaesu"), "#,###")
                .Cells(row, 22).Value = Format(dr.Item("n0202_kigan"), "#,###")
                .Cells(row, 23).Value = Format(dr.Item("n0202_ilsu"), "#,###")
                .Cells(row, 24).Value = Format(dr.Item("n0202_chaesu"), "#,###")
                ' A blank remark is stored as one space, so the last column still holds a value.
                .Cells(row, 25).Value = If(Trim(dr.Item("n0202_bigo") & "") <> "", Trim(dr.Item("n0202_bigo") & ""), Space(1))
                row += 1
            Next
            Dim lastRow As Integer
            ' Each row up to the last one holding data gets 10% more than its preferred height; a
            ' preferred height of 20 becomes 22.
            lastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For row = 0 To lastRow
                .Rows(row).Height = .Rows(row).GetPreferredHeight * 1.1
            Next
        End With
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills sheet 2 with n0203 lines ordered by milyun, lineno and dup. It adds the Suname of the
    ''' n0202 record for each milyun, plus drDup.ysMyung, which is read after gnRead receives
    ''' drGyobu and drDup.
    ''' </summary>
    Private Sub N0203Load(nR As frmEDICARResult.n0201Record)
        Dim sSql As String
        Dim dt As DataTable
        ' Both records are reused for every row; LineNo and mIlyun of drDup are overwritten at the
        ' top of each pass.
        Dim drGyobu As frmEDICARResult.n0202Record = New frmEDICARResult.n0202Record
        Dim drDup As New frmEDICARResult.n0203Record
        Dim row As Integer = 0
        Dim tmpRe As String = ""
        Dim readkey As String

        Me.sprList.Sheets(2).RowCount = 0

        sSql = " SELECT * FROM n0203 "
        sSql = sSql & " WHERE n0203_jabokiho = '" & SqlText(nR.jaboKiho) & "' "
        sSql = sSql & " AND n0203_schasu = '" & SqlText(nR.sChasu) & "' "
        sSql = sSql & " AND n0203_acnumber = '" & SqlText(nR.acNumber) & "' "
        sSql = sSql & " AND n0203_cilyun = '" & SqlText(nR.cIlyun) & "' "
        sSql = sSql & " ORDER BY n0203_milyun ASC, n0203_lineno ASC, n0203_dup ASC "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then dt = Nothing : Return

        With Me.sprList.Sheets(2)

            .RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows
                drDup.LineNo = dr.Item("n0203_lineno")
                drDup.mIlyun = Trim(dr.Item("n0203_milyun") & "")

                ' readkey joins the header key with this row's milyun, and n0202ReadFromKey runs
                ' only when readkey differs from the previous row's. Because rows are sorted by
                ' milyun, milyun values 1, 1, 2 cause two reads, and the second row reuses the
                ' drGyobu read for the first.
                readkey = nR.jaboKiho & nR.sChasu & nR.acNumber & nR.cIlyun & drDup.mIlyun
                If Trim(tmpRe) <> Trim(readkey) Then
                    frmEDICARResult.n0202ReadFromKey(nR.jaboKiho, nR.sChasu, nR.acNumber, nR.cIlyun, drDup.mIlyun, drGyobu)
                    tmpRe = readkey
                End If

                ' Runs for every row, after drGyobu holds the n0202 record for this row's milyun.
                frmEDICARResult.gnRead(drGyobu, drDup)

                .Cells(row, 0).Value = Trim(dr.Item("n0203_milyun") & "")
                .Cells(row, 1).Value = drGyobu.Suname
                .Cells(row, 2).Value = drDup.LineNo
                .Cells(row, 3).Value = Trim(dr.Item("n0203_ycode") & "")
                .Cells(row, 4).Value = drDup.ysMyung
                .Cells(row, 5).Value = Trim(dr.Item("n0203_sayu") & "")
                ' ilto, chongto and htoyak are copied as stored, without number formatting.
                .Cells(row, 6).Value = dr.Item("n0203_ilto")
                .Cells(row, 7).Value = dr.Item("n0203_chongto")
                .Cells(row, 8).Value = dr.Item("n0203_htoyak")
                .Cells(row, 9).Value = Format(dr.Item("n0203_danga"), "#,###")
                .Cells(row, 10).Value = Format(dr.Item("n0203_jokumak"), "#,###")
                .Cells(row, 11).Value = Format(dr.Item("n0203_mdanga"), "#,###")
                .Cells(row, 12).Value = Format(dr.Item("n0203_jdrugmargin"), "#,###")
                .Cells(row, 13).Value = If(Trim(dr.Item("n0203_bigo") & "") <> "", Trim(dr.Item("n0203_bigo") & ""), Space(1))
                row += 1
            Next

            Dim lastRow As Integer
            lastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For row = 0 To lastRow
                .Rows(row).Height = .Rows(row).GetPreferredHeight * 1.1
            Next
        End With

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills sheet 3 from n0206 ordered by milyun, gyobu, lineno and dup. It uses the same
    ''' per-milyun reuse of the n0202 record for the name column, without a gnRead step.
    ''' </summary>
    Private Sub N0206Load(nR As frmEDICARResult.n0201Record)
        Dim row As Integer
        Dim dt As DataTable
        Dim drGyobu As frmEDICARResult.n0202Record = New frmEDICARResult.n0202Record
        Dim sSql As String
        Dim tmpRe As String = ""
        Dim readkey As String

        Me.sprList.Sheets(3).RowCount = 0

        sSql = " SELECT * FROM n0206 "
        sSql = sSql & " WHERE n0206_jabokiho = '" & SqlText(nR.jaboKiho) & "' "
        sSql = sSql & " AND n0206_schasu = '" & SqlText(nR.sChasu) & "' "
        sSql = sSql & " AND n0206_acnumber = '" & SqlText(nR.acNumber) & "' "
        sSql = sSql & " AND n0206_cilyun = '" & SqlText(nR.cIlyun) & "' "
        sSql = sSql & " ORDER BY n0206_milyun ASC, n0206_gyobu ASC, n0206_lineno ASC, n0206_dup ASC "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then dt = Nothing : Return

        With Me.sprList.Sheets(3)

            .RowCount = dt.Rows.Count

            Dim milyun As String
            For Each dr As DataRow In dt.Rows
                milyun = Trim(dr.Item("n0206_milyun") & "")
                readkey = nR.jaboKiho & nR.sChasu & nR.acNumber & nR.cIlyun & milyun
                If Trim(tmpRe) <> Trim(readkey) Then
                    frmEDICARResult.n0202ReadFromKey(nR.jaboKiho, nR.sChasu, nR.acNumber, nR.cIlyun, milyun, drGyobu)
                    tmpRe = readkey
                End If

                .Cells(row, 0).Value = milyun
                .Cells(row, 1).Value = drGyobu.Suname
                .Cells(row, 2).Value = Trim(dr.Item("n0206_gyobu") & "")
                .Cells(row, 3).Value = dr.Item("n0206_lineno")
                .Cells(row, 4).Value = dr.Item("n0206_johaesu")
                .Cells(row, 5).Value = Trim(dr.Item("n0206_sayu") & "")
                .Cells(row, 6).Value = If(Trim(dr.Item("n0206_bigo") & "") <> "", Trim(dr.Item("n0206_bigo") & ""), Space(1))
                row += 1
            Next

            Dim lastRow As Integer
            lastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For row = 0 To lastRow
                .Rows(row).Height = .Rows(row).GetPreferredHeight * 1.1
            Next
        End With

        dt = Nothing
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the visible sheet in step with the tab once Load has run; switching tabs never loads
    ''' data by itself.
    ''' </summary>
    Private Sub tabEDI_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabEDI.SelectedTabChanged
        If FormLoadChk = True Then
            Me.sprList.ActiveSheetIndex = tabEDI.SelectedTabIndex
        End If
    End Sub

    ''' <summary>
    ''' Handles both buttons and asks for confirmation in either case. The title suffix follows the
    ''' selected tab, and sender's Name decides whether the active sheet is printed or sprList is
    ''' passed to SaveExcel.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click, btnExcel.Click
        Dim printTitle As String
        Dim spd As SheetView
        Dim printHead As String

        '자료출력
        If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Return

        printTitle = "자동차보험 심사결과 통보서"

        Select Case Me.tabEDI.SelectedTabIndex
            Case 0
                '심결현황
                printTitle = printTitle & "(총합계)"
            Case 1
                '심결처방명단
                printTitle = printTitle & "(명단)"
            Case 2
                '심결내역
                printTitle = printTitle & "(내역)"
            Case 3
                printTitle = printTitle & "(원외처방)"
        End Select

        ' sender is typed Object, so Name is resolved late bound at run time.
        If sender.Name = Me.btnPrint.Name Then
            spd = sprList.ActiveSheet
            ' Only the print path checks for an empty sheet; the Excel path exports regardless.
            If spd.RowCount = 0 Then Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "") : Exit Sub

            ' These are FarPoint header control codes: /fn, /fz and /fb set font name, size and
            ' bold, /c, /l and /r align the text after them, /n starts a new line and /p inserts
            ' the page number.
            Dim bfont16 As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
            Dim bfont10 As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
            ' The title is centered in the 16-point font and followed by blank lines before the
            ' two information lines.
            Dim hName As String = "/c" & bfont16 & "/f1" & printTitle & "/n /n "
            Dim hStr1 As String = "        요양기관:" & Me.txtYoyangKiho.Text & "               보험회사:" & Me.JaboKiho & " " & Me.txtJaboKiho.Text & "               심사차수:" & Me.txtSChasu.Text
            Dim hstr2 As String = "통보일자:" & Me.txtTYmd.Text & "                접수번호:" & Me.txtAcNumber.Text & "                묶음번호:" & Me.txtMcNumber.Text & "                청구서일련번호:" & Me.txtCilyun.Text & "                청구번호:" & Me.txtChungguNO.Text

            '필요한경우 pc/hn/등으로 페이지와, 호, 줄번호 출력가능
            Dim hStr3 As String = "/l" & bfont10 & hStr1 & "/r" & bfont10 & "Page: /p" & "///pc" & "/n/l" & bfont10 & hstr2
            printHead = hName & hStr3

            Dim printRules As SmartPrintRulesCollection = New SmartPrintRulesCollection

            ' fill print
            '스프레드출력 리셋옵션
            printRules.Add(New ScaleRule(ResetOption.All, 1, 0.4, 0.01))
            spd.PrintInfo.SmartPrintRules = printRules

            spd.PrintInfo.SmartPrintRules = printRules
            '출력페이지 설정
            spd.PrintInfo.SmartPrintPagesWide = 1
            spd.PrintInfo.SmartPrintPagesTall = 1000
            spd.PrintInfo.UseSmartPrint = True

            spd.PrintInfo.Orientation = PrintOrientation.Landscape    '가로출력
            spd.PrintInfo.ShowRowHeader = PrintHeader.Hide          '행번호 없음
            spd.PrintInfo.ShowBorder = True                      '라인출력
            spd.PrintInfo.ShowColor = True                        '컬러출력
            spd.PrintInfo.ShowShadows = False
            spd.PrintInfo.UseMax = True
            spd.PrintInfo.Margin.Left = 10
            spd.PrintInfo.Margin.Right = 10
            spd.PrintInfo.Margin.Top = 40
            spd.PrintInfo.Margin.Bottom = 10
            spd.PrintInfo.PrintType = PrintType.All
            spd.PrintInfo.Header = printHead

            ' Prints the sheet whose PrintInfo was just configured; DoEvents then lets the form
            ' handle pending messages.
            sprList.PrintSheet(sprList.ActiveSheetIndex)

            System.Windows.Forms.Application.DoEvents()

            spd = Nothing
        ElseIf sender.Name = Me.btnExcel.Name Then
            ' Unlike the print header, this title leaves out txtCilyun and txtChungguNO and has no
            ' separator between 심사차수 and 통보일자.
            printTitle = printTitle & " [요양기관-" & Me.txtYoyangKiho.Text & ", 보험회사-" & Me.JaboKiho & " " & Me.txtJaboKiho.Text & ", " & "심사차수- " & Me.txtSChasu.Text & "통보일자- " & Me.txtTYmd.Text & ", 접수번호- " & Me.txtAcNumber.Text & ", " & "묶음번호- " & Me.txtMcNumber.Text & "]"
            SaveExcel(printTitle, Me.sprList, True)
        End If
    End Sub
End Class
