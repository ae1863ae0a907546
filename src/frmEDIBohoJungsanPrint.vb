' Declares the designer half of a form: the DotNetBar and FarPoint Spread control fields, a public
' string field, the constructor and a Dispose override. The constructor's InitializeComponent call
' has to come first, since every WithEvents field here stays Nothing until something assigns it;
' Dispose later releases the components container before the base form.
Imports FarPoint.Win.Spread
Imports ComPublic.Glob
Imports FarPoint.Win.Spread.Model

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIBohoJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any handler declared with Handles on these fields attach automatically
    ''' whenever a control is assigned to the field.
    ''' </summary>
    Friend WithEvents dtpYm As DateTimePicker
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents lblYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPrinter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sprJungsan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJungsan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet5 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Public so code outside the form can set it; it holds Nothing until assigned.
    ''' </summary>
    Public JYm As String

    Public Sub New()

        ' Windows Form 디자이너에 필요한 호출입니다.
        InitializeComponent()

    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), and a
            ' Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
