' Declares the controls of a DotNetBar Office-style form: a FarPoint spread grid with five sheet
' views, a combo box, two check boxes, a search button, labels, and toolbar buttons for print,
' printer, Excel and exit. The constructor builds the controls through InitializeComponent.
' Dispose releases the component container and then the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIBohoSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sprF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbJogun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPrinter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkBul As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprF_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF_Sheet5 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Declared with Dim, so it is private to the class and starts as False for each new form
    ''' instance.
    ''' </summary>
    Dim FormLoad As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run here before any control field is used, because the fields stay
    ''' Nothing until it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True) and only when
            ' the container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
