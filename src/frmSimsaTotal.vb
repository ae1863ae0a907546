' Declares the controls and state fields of a DotNetBar OfficeForm laid out as a title panel, a
' filter area with combo boxes and a date picker, action buttons, two FarPoint spread grids, a
' progress bar and a TongGraph control. The constructor calls InitializeComponent, and Dispose
' releases the designer's component container before the base form.
Imports cspModCommon
Imports cspVarSetup.cltSetupItem
Imports DevComponents.DotNetBar
Imports cspCalculateStructure
Imports DevComponents.Editors
Imports FarPoint.Win.Spread
Imports DevExpress
Imports cspControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents, so methods can bind to its events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents dtpPrintYmd As DateTimePicker
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbJogun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSetup As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlSaup As Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnGraph As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents saveDlg As SaveFileDialog
    Friend WithEvents sprChasu As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChasu_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents TongGraph1 As cspControls.TongGraph

    Dim _frmChungGu As frmChungGu
    Dim stTable As String
    Dim FormLoad As Boolean
    ''' <summary>
    ''' Both SimsaResult lists are created at declaration, so they start empty rather than Nothing.
    ''' </summary>
    Dim simList As New List(Of SimsaResult)
    Dim GwamokHapList As New List(Of SimsaResult)

    ''' <summary>
    ''' Graph and s1Name have no initializer and stay Nothing until something assigns them.
    ''' </summary>
    Dim Graph As cspModComSpread.SpreadGraphController
    Dim s1Name() As String

    ''' <summary>
    ''' InitializeComponent is the first and only call here, so any setup added to this constructor
    ''' should come after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, where disposing is True,
            ' and only when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
