<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDISutakJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is declared without New, so it holds Nothing until a control is
    ''' assigned, and any Handles clause on it takes effect at that assignment.
    ''' </summary>
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpYm As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprJungsan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJungsan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet3 As FarPoint.Win.Spread.SheetView

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Owned components are released only on an explicit Dispose call, not during
            ' finalization, and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
