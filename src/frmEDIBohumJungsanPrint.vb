' Declares the designer-managed half of a DotNetBar Office-style form as WithEvents fields, so
' handlers can bind to them with Handles clauses. The controls are toolbar buttons, text boxes, a
' combo box, labels, a month picker, and one spread with five sheet views. The constructor builds
' these controls, and Dispose releases the components container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIBohumJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPrinter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents lblYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sprJungsan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sprJungsan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJungsan_Sheet5 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpYm As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' No code here reads or writes this public string field, so it starts as Nothing.
    ''' </summary>
    Public JYm As String

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are skipped when the disposing argument is False, and components
            ' may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs in Finally, so the base form is still disposed even if a component throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
