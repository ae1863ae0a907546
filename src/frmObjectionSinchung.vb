' Declares the controls and shared state of a Windows Forms window built from DotNetBar buttons,
' panels, text boxes and a combo box alongside FarPoint Spread grids. The constructor builds the
' controls through InitializeComponent, and Dispose frees the designer's component container
' before handing off to the base form. Public Cell fields and pre-built cell-type objects let
' other code keep references to individual spreadsheet cells and assign them combo-box, checkbox
' or text formats.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmObjectionSinchung
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when components.Dispose throws, so the
        ' form's own handles are still released.
        Try
            ' Child components are released only on an explicit Dispose (disposing True), and
            ' components is Nothing when the designer registered no container-owned components.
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
    ''' WithEvents lets Handles clauses attach event handlers to these controls, and rebinds those
    ''' handlers automatically when a field is reassigned.
    ''' </summary>
    Friend WithEvents BtnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnDel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnClear As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnPrinter As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Pnl1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents SprReq As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprReq_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TxtCode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents PnlReq As DevComponents.DotNetBar.PanelEx
    Friend WithEvents TxtReq As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LblSeolmyung As DevComponents.DotNetBar.LabelX
    Friend WithEvents Spr As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ContextMenuStrip1 As Windows.Forms.ContextMenuStrip
    Friend WithEvents 줄삭제ToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents 모두삭제ToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblSearch As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComType As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem3 As DevComponents.Editors.ComboItem
    Friend WithEvents Pnl2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents BtnType As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ComboItem4 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem5 As DevComponents.Editors.ComboItem
    Friend WithEvents TxtType As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Spr_Sheet2 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' These Cell references start as Nothing, so each must be assigned to a sheet cell before its
    ''' value or cell type is used.
    ''' </summary>
    Public sCellMyung As FarPoint.Win.Spread.Cell
    Public sCellKiho As FarPoint.Win.Spread.Cell
    Public sCellGunsuTotal As FarPoint.Win.Spread.Cell
    Public sCellBiyongTotal As FarPoint.Win.Spread.Cell
    Public sCellSinchungin As FarPoint.Win.Spread.Cell
    Public sCellTel As FarPoint.Win.Spread.Cell
    Public sCellAddress As FarPoint.Win.Spread.Cell
    Public txtNum As FarPoint.Win.Spread.Cell
    Public sCellSaup As FarPoint.Win.Spread.Cell
    Public sCellJinPart As FarPoint.Win.Spread.Cell
    Public sCellJupNum As FarPoint.Win.Spread.Cell
    Public sCellMcNum As FarPoint.Win.Spread.Cell
    Public sCellSChasu As FarPoint.Win.Spread.Cell
    Public sCellTYmd As FarPoint.Win.Spread.Cell
    Public sCellTurnNum As FarPoint.Win.Spread.Cell
    Public sCellChumbu As FarPoint.Win.Spread.Cell
    Public sCellYY As FarPoint.Win.Spread.Cell

    Public sCellMM As FarPoint.Win.Spread.Cell
    Public sCellDD As FarPoint.Win.Spread.Cell
    Public sCellDansunSimsa As FarPoint.Win.Spread.Cell
    Public sCellMedicalSimsa As FarPoint.Win.Spread.Cell
    Public sCellKijun As FarPoint.Win.Spread.Cell
    Public sCellHang1 As FarPoint.Win.Spread.Cell
    Public sCellHang2 As FarPoint.Win.Spread.Cell
    Public sCellI As FarPoint.Win.Spread.Cell

    Public sCellGyobu As FarPoint.Win.Spread.Cell
    Public sCellObjection As FarPoint.Win.Spread.Cell
    Public sCellGunsu As FarPoint.Win.Spread.Cell

    Public sCellBiyong As FarPoint.Win.Spread.Cell
    Public sCellBunryu As FarPoint.Win.Spread.Cell
    Public sCellKumak As FarPoint.Win.Spread.Cell
    Public sCellSayu As FarPoint.Win.Spread.Cell
    Public sCellSimpyeong As FarPoint.Win.Spread.Cell

    Public sCellJu1 As FarPoint.Win.Spread.Cell
    Public sCellJu2 As FarPoint.Win.Spread.Cell
    Public sCellJu3 As FarPoint.Win.Spread.Cell

    ''' <summary>
    ''' These cell-type objects are created once with the form, so one instance can be assigned to
    ''' many cells and a change to its settings affects every cell using it.
    ''' </summary>
    Public CmbSaup As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Public CmbChumbu As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Public CheckBox As New FarPoint.Win.Spread.CellType.CheckBoxCellType
    Public CellMultiLine As New FarPoint.Win.Spread.CellType.TextCellType
    Public CellText As New FarPoint.Win.Spread.CellType.TextCellType

    ''' <summary>
    ''' SearchCancel starts False on each new form.
    ''' </summary>
    Public SearchCancel As Boolean = False

    Public RowSelect As String = ""
    Public sTbl As String = ""

    ''' <summary>
    ''' KibonRows defaults to 25, and PageKijun has no initializer, so it starts at 0.
    ''' </summary>
    Public KibonRows As Integer = 25
    Public PageKijun As Integer

    ''' <summary>
    ''' PCnt starts at 1, while DtRowsCnt starts at 0 until code sets it.
    ''' </summary>
    Public PCnt As Integer = 1
    Public DtRowsCnt As Integer

    ''' <summary>
    ''' nSheet is private and starts at 0, so only this class can change it.
    ''' </summary>
    Private nSheet As Integer = 0

    ''' <summary>
    ''' PrtR and PrintSetting stay Nothing until code in this class assigns them.
    ''' </summary>
    Private PrtR As ObjectionPrtRecord

    '프린터 설정
    Private PrintSetting As Printing.PrinterSettings

    ''' <summary>
    ''' InitializeComponent has to run first so the WithEvents controls exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
