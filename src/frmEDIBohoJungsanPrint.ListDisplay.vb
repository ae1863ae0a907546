' Loads settlement listings for a chosen year-month into one sheet of sprJungsan, then prints them
' or saves them to Excel. The two-digit prefix of the selected cmbGubun item ("01" to "05") drives
' every path: ListDisplay maps it to a sheet index and a loader routine, the print branch maps it
' to the same sheet for JungsanPrint, and the Excel branch uses it to pick a title. btnStart
' disables the action buttons while a listing loads. btnPrinter assigns one chosen printer to
' every sheet's PrintInfo.
#Region "import"
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Imports cspDrawPrint.modPrint
Imports System.Environment
Imports cspDrawPrint
#End Region
Partial Public Class frmEDIBohoJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click, btnExcel.Click
        Dim strCngGubun As String

        Dim strTitle As String = ""

        ' GetLastNonEmptyRow returns -1 when the active sheet holds no data. The active sheet is
        ' the one ListDisplay last selected.
        If sprJungsan.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
            Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Print and Excel share this handler, and the clicked button is told apart by its Name.
        Select Case sender.Name
            Case btnPrint.Name
                If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                    Exit Sub
                End If

                ' The first two characters of the item are its code. For example, "03 환자별 내역 리스트"
                ' gives "03", which prints sheet index 2. A code matching no case prints nothing.
                strCngGubun = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)

                Select Case Trim(strCngGubun)
                    Case "01"
                        JungsanPrint(strCngGubun, sprJungsan.Sheets(0))
                    Case "02"
                        JungsanPrint(strCngGubun, sprJungsan.Sheets(1))
                    Case "03"
                        JungsanPrint(strCngGubun, sprJungsan.Sheets(2))
                    Case "04"
                        JungsanPrint(strCngGubun, sprJungsan.Sheets(3))
                    Case "05"
                        JungsanPrint(strCngGubun, sprJungsan.Sheets(4))
                End Select

            Case btnExcel.Name
                If Msg("엑셀로 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                    Exit Sub
                End If

                strCngGubun = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)

                ' The code only chooses the title text. With no match, strTitle stays empty and
                ' the save still runs.
                Select Case Trim(strCngGubun)
                    Case "01"
                        strTitle = "총합계"
                    Case "02"
                        strTitle = "환자별"
                    Case "03"
                        strTitle = "정산내역"
                    Case "04"
                        strTitle = "위탁검사"
                    Case "05"
                        strTitle = "본인부담률변경"
                End Select

                ' The whole spread control is passed, not just the sheet for the selected code.
                SaveExcel("의료급여 정산심사내역 출력(" & strTitle & ")", sprJungsan, True)
        End Select

    End Sub

    Private Sub btnPrinter_Click(sender As System.Object, e As System.EventArgs) Handles btnPrinter.Click
        ' Using disposes the dialog after use. Cancel leaves every sheet's printer unchanged.
        Using Pdlg As New PrintDialog
            If Pdlg.ShowDialog() = DialogResult.OK Then
                ' Every sheet gets the printer, so whichever sheet is printed later uses it.
                For Each sh As FarPoint.Win.Spread.SheetView In sprJungsan.Sheets
                    sh.PrintInfo.Printer = Pdlg.PrinterSettings.PrinterName
                Next
            End If
        End Using
    End Sub


    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        Dim strYm As String
        Dim strGubun As String

        ' The picker's "yyyy-MM" text becomes the six-digit "yyyyMM" string the loaders receive.
        strYm = Replace(dtpYm.Text, "-", "")

        strGubun = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)
        ' The buttons are disabled so no print, export or second load starts while sheets are
        ' being filled.
        btnStart.Enabled = False
        btnPrint.Enabled = False
        btnPrinter.Enabled = False
        btnExcel.Enabled = False
        Try
            ListDisplay(strGubun, strYm)
        Finally
            btnStart.Enabled = True
            btnPrint.Enabled = True
            btnPrinter.Enabled = True
            btnExcel.Enabled = True
        End Try

    End Sub

    Private Sub frmEDIBohoJungsanPrint_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim strYm As String

        Call SpreadSetCursor(Me)

        With cmbGubun
            .Items.Clear()
            .Items.Add("01 총합계 리스트")
            .Items.Add("02 환자별 리스트")
            .Items.Add("03 환자별 내역 리스트")
            .Items.Add("04 위탁검사 리스트")
            .Items.Add("05 본인부담률 변경리스트")
            .SelectedIndex = 0
        End With

        ' When JYm is blank, the form starts on the current month. Otherwise it starts on JYm.
        If Trim(JYm) = "" Then
            strYm = Format(Today, "yyyyMM")
        Else
            strYm = Trim(JYm)
        End If

        ' Val turns the six digits into a number, and the "0000-00" format inserts the dash after
        ' the fourth digit. For example, 123456 becomes "1234-56".
        dtpYm.Text = Format(Val(strYm), "0000-00")
        '--------------------------------------------------------------------------
        Me.Text = "의료급여정산내역서출력 [ " & cUsrR.ID & " ]"


    End Sub

    ''' <summary>
    ''' Empties the three header labels and all six sheets, indexes 0 through 5.
    ''' </summary>
    Private Sub Clear()

        lblJChasu.Text = ""
        lblTYmd.Text = ""
        lblYoyangKiho.Text = ""

        With sprJungsan.Sheets(0)
            ' With the last argument True, ClearRange clears cell data only. Setting RowCount to 0
            ' then removes the rows themselves.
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

        With sprJungsan.Sheets(4)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        With sprJungsan.Sheets(5)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

    End Sub

    Private Sub ListDisplay(ByVal pGubun As String, ByVal Ym As String)
        Call BarShow(sprJungsan, "")

        ' Each code selects sheet index code minus one before its loader runs, so the loader fills
        ' the sheet that is then active.
        Select Case Trim(pGubun)
            Case "01"
                sprJungsan.ActiveSheetIndex = 0
                TotalList(Ym)
            Case "02"
                sprJungsan.ActiveSheetIndex = 1
                ChartList(Ym)
            Case "03"
                sprJungsan.ActiveSheetIndex = 2
                CodeList(Ym)
            Case "04"
                sprJungsan.ActiveSheetIndex = 3
                SutakList(Ym)

            Case "05"
                sprJungsan.ActiveSheetIndex = 4
                F0506List(Ym)
        End Select

        Call BarDispose()

    End Sub

End Class
