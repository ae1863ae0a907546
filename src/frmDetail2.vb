' Holds the designer half of a form: a Dispose override, then WithEvents fields for its controls
' (a circular progress bar, three spreadsheet grids, combo boxes, check boxes, panels and a
' context menu with its items), plus three non-control fields. Because the controls are declared
' WithEvents, handlers anywhere in the partial class can bind to them with Handles clauses.
Imports Newtonsoft.Json.Linq

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDetail2
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base disposal still runs if disposing the components
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not
            ' during finalization, and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents sprYs As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprYs_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlInterface As System.Windows.Forms.Panel
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbLabCode As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbLabs As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents OptList2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OptList1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents sprSmartCheck As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSmartCheck_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents sprKumak As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprKumak_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MenuBar As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents btnChamgo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuChamgo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuChamgoChang As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuChangeDate As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' A second sheet view of the sprYs grid, alongside sprYs_Sheet1.
    ''' </summary>
    Friend WithEvents sprYs_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents mnuChamgoDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TransparentPanel1 As cspControls.TransparentPanel
    Friend WithEvents mnuMediInfo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuChamgoJinryo As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Dim at class level makes this field Private to the form.
    ''' </summary>
    Dim _frmSimsa As frmSimsa
    ''' <summary>
    ''' Both fields are Public, so code outside the form can read or assign them directly.
    ''' </summary>
    Public deR As modChunggu.DBEntri
    Public gData As modChunggu.GumData
End Class
