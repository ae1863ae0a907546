' Declares the controls of a DotNetBar office form that lays out data in FarPoint spreadsheet
' grids, with a month picker, text boxes and print, cancel and exit toolbar buttons. WithEvents on
' each field lets Handles clauses anywhere in the partial class attach to that control's events,
' and Dispose releases the designer's component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIBohumJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabF040 As DevComponents.DotNetBar.SuperTabStrip
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents sprJungsanList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents dtpYm As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' One spread carries three sheets, each kept in its own field so code can address a sheet
    ''' directly instead of by index.
    ''' </summary>
    Friend WithEvents sprF040 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF040_진료정산내역 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF040_본인부담률변경사항 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF040_위탁정산내역 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents sprJungsanList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents LabelX38 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblBojongGubun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sprChadung As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChadung_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblJungNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX30 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSeosik As DevComponents.DotNetBar.Controls.TextBoxX

    Dim formLoad As Boolean = False

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent creates it, so this
    ''' call must come before any use of them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form이 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' components may be Nothing, and when disposing is False no other managed objects are
            ' touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
