' A Windows Forms class built on the DotNetBar OfficeForm base. It holds toolbar buttons, a search
' button, labels, two check boxes, a combo box, a FarPoint spread control with five sheet views,
' and a private load flag that starts False; its constructor runs InitializeComponent before
' anything else.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIBohumSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base disposal run even when releasing the components container throws.
        Try
            ' Components are released only on explicit disposal; during finalization disposing is
            ' False and they are left alone, and a Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls directly.
    ''' </summary>
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPrinter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprF_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkBul As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbJogun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents sprF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF_Sheet5 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' 폼로드 체크
    ''' </summary>
    Private FormLoad As Boolean = False

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
