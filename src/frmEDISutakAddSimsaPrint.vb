' Holds the designer half of a form: a top panel with a year-month picker, start, print, Excel,
' cancel and exit buttons, read-only label pairs, a selection combo box, and a spreadsheet control
' with five sheet views, all exposed as WithEvents fields so handlers elsewhere in the class can
' bind to them. Disposal releases the designer's component container before the base form cleans
' up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDISutakAddSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base OfficeForm disposal runs even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call, where disposing is
            ' True; a Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents dtpYm As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblYoyangKiho As System.Windows.Forms.Label
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTYmd As System.Windows.Forms.Label
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChasu As System.Windows.Forms.Label
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' The five SheetView fields are the tabs of this one spreadsheet control.
    ''' </summary>
    Friend WithEvents sprJungsan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJungsan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet5 As FarPoint.Win.Spread.SheetView

    Private pGubun As Integer
    Private pYm As String

End Class
