' Drives a year-month listing on a five-sheet spread. The load handler fills the category combo
' and the year-month picker. Start reads both and goes through ListDisplay, which activates the
' matching sheet and calls one loader per category. The shared Print/Excel handler then outputs
' the data. Every handler keys off the two-character code at the start of the combo text, so the
' combo items, the Select Case branches and the sheet order must stay aligned.
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIBohumJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Serves both the Print and Excel buttons; the branch is chosen by comparing the sender's Name
    ''' with each button's Name.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click, btnExcel.Click
        Dim SDate As String = ""
        Dim sTitle As String = ""

        ' Only the active sheet is checked; a result below zero means no row holds data, so
        ' nothing is printed or saved.
        If (sprJungsan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0) Then
            Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If sender.Name = btnPrint.Name Then
            If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                Exit Sub
            End If

            ' The code is the first two characters of the combo text, e.g. "03 환자별 내역 리스트" gives
            ' "03" and prints the third sheet (index 2); a code outside 01 to 05 matches no case
            ' and prints nothing.
            SDate = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)

            Select Case Trim(SDate)
                Case "01"   '전체
                    JungsanPrint(SDate, sprJungsan.Sheets(0))
                Case "02"   '환자별
                    JungsanPrint(SDate, sprJungsan.Sheets(1))
                Case "03"   '정산내역
                    JungsanPrint(SDate, sprJungsan.Sheets(2))
                Case "04"   '위탁검사
                    JungsanPrint(SDate, sprJungsan.Sheets(3))
                Case "05"   '본인부담변경율
                    JungsanPrint(SDate, sprJungsan.Sheets(4))
            End Select
        ElseIf sender.Name = btnExcel.Name Then
            If Msg("엑셀로 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                Exit Sub
            End If

            SDate = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)

            Select Case Trim(SDate)
                Case "01"   '전체
                    sTitle = "총합계"
                Case "02"   '환자별
                    sTitle = "환자별"
                Case "03"   '정산내역
                    sTitle = "정산내역"
                Case "04"   '위탁검사
                    sTitle = "위탁검사"
                Case "05"   '본인부담변경율
                    sTitle = "본인부담률변경"
            End Select

            ' The whole spread is passed rather than one sheet; the title only names the category
            ' and stays blank if the code matched no case.
            SaveExcel("의료급여 정산심사내역 출력(" & sTitle & ")", sprJungsan, True)
        End If
    End Sub


    Private Sub btnPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrinter.Click
        Dim PD As PrintDialog

        ' On cancel no sheet changes; on OK every sheet, including ones not shown yet, gets the
        ' chosen printer name, so the choice must be made before printing.
        PD = New PrintDialog
        If PD.ShowDialog() = DialogResult.OK Then
            For Each sh As FarPoint.Win.Spread.SheetView In sprJungsan.Sheets
                sh.PrintInfo.Printer = PD.PrinterSettings.PrinterName
            Next
        End If
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim Ym As String
        Dim Gubun As String

        ' Stripping the hyphen reverses the load handler's formatting, so picker text such as
        ' 1234-56 reaches the loaders as 123456.
        Ym = Replace(dtpYm.Text, "-", "")
        Gubun = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)

        ' The action buttons stay disabled while the list loads, and the Finally block turns them
        ' back on even if the loader throws.
        btnStart.Enabled = False
        btnPrint.Enabled = False
        btnPrinter.Enabled = False
        btnExcel.Enabled = False

        Try
            Call ListDisplay(Gubun, Ym)
        Finally
            btnStart.Enabled = True
            btnPrint.Enabled = True
            btnPrinter.Enabled = True
            btnExcel.Enabled = True
        End Try
    End Sub

    Private Sub frmEDIBohumJungsanPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nYM As String

        With cmbGubun
            .Items.Clear()
            .Items.Add("01 총합계 리스트")
            .Items.Add("02 환자별 리스트")
            .Items.Add("03 환자별 내역 리스트")
            .Items.Add("04 위탁검사 리스트")
            .Items.Add("05 본인부담률 변경리스트")
            .SelectedIndex = 0
        End With

        ' A blank JYm falls back to the current year and month as yyyyMM.
        If Trim(JYm) = "" Then
            nYM = Format(Today, "yyyyMM")
        Else
            nYM = Trim(JYm)
        End If

        ' Val turns the six-digit string into a number and the 0000-00 mask puts a hyphen before
        ' the last two digits, so 123456 shows as 1234-56.
        dtpYm.Text = Format(Val(nYM), "0000-00")

        Me.Text = "보험정산내역서출력 [ " & modChunggu.cUsrR.ID & " ]"
    End Sub

    ''' <summary>
    ''' Clears the cells and row count of sheets 0 to 3 only; sheet 4 is left as it is.
    ''' </summary>
    Private Sub Clear()
        With sprJungsan.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
        With sprJungsan.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
        With sprJungsan.Sheets(2)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
        With sprJungsan.Sheets(3)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
    End Sub

    ''' <summary>
    ''' Sets the active sheet before calling its loader, so the later empty check and output act on
    ''' that sheet; an unknown code changes nothing.
    ''' </summary>
    Private Sub ListDisplay(ByVal pGubun As String, ByVal Ym As String)
        Select Case Trim(pGubun)
            Case "01"
                sprJungsan.ActiveSheetIndex = 0
                Call TotalList(Ym)
            Case "02"
                sprJungsan.ActiveSheetIndex = 1
                Call ChartList(Ym)
            Case "03"
                sprJungsan.ActiveSheetIndex = 2
                Call CodeList(Ym)
            Case "04"
                sprJungsan.ActiveSheetIndex = 3
                Call SutakList(Ym)
            Case "05"
                sprJungsan.ActiveSheetIndex = 4
                Call F0406List(Ym)
        End Select
    End Sub
End Class
