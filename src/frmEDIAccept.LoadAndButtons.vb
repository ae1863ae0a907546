' Handles the form's startup and its buttons: loading prepares the table, the month picker and the
' list, one button picks the printer for the print spread, and printing looks up receipts for the
' chosen month and status before printing them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIAccept
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub btnExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnPrinter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrinter.Click
        Dim PrintDialog1 As New PrintDialog
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Only the chosen printer's name is kept, and cancelling the dialog leaves the earlier
            ' printer in place.
            sprPrint.Sheets(0).PrintInfo.Printer = PrintDialog1.PrinterSettings.PrinterName
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.Click
        Dim status As String

        ' A checked box selects status "0" and an unchecked one selects "1"; PrintData receives
        ' this status together with the month.
        If optJupsu.CheckState = System.Windows.Forms.CheckState.Checked Then
            status = "0"
        Else
            status = "1"
        End If

        ' The picker's yyyy-MM text loses its dash, so Ym is six characters, year then month,
        ' which the message below splits apart again.
        Dim Ym As String = VB.Replace(dtpYM.Text, "-", "")

        ' When PrintData reports no data, a notice names the year and month, and JupsuPrint is
        ' skipped.
        If PrintData(status, Ym) = False Then
            Call Msg(VB.Left(Ym, 4) & "년 " & VB.Mid(Ym, 5, 2) & "월 접수증이 없습니다.!!", MessageBoxButtons.OK, 1, "")

            Exit Sub
        End If

        Call JupsuPrint()
    End Sub

    Private Sub frmEDIAccept_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call SpreadSetCursor(Me)
        Call TableCreate()

        ' The yyyy-MM format matches what btnPrint_Click strips of its dash.
        dtpYM.Text = Format(Today, "yyyy-MM")
        Call listLoad()

        Me.Text = "수신접수증 [ " & cUsrR.ID & " ]"

        ' FormLoad is set only after every setup step above has run.
        FormLoad = True
    End Sub
End Class
