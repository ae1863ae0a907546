' Declares the form's controls as WithEvents fields: buttons, labels, panels, a combo box, a text
' box and one spreadsheet with five sheets. It also holds a public deR value and a formLoaded
' flag. The constructor builds the controls, and Dispose frees the components container before the
' base form cleans up.
Imports cspModCommon.ComFunction
Imports cspModComSpread.ComSpreadFunction
Imports cspModComSpread.ComSpread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIBohun
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents pnlSButton As System.Windows.Forms.Panel
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrinter As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbWeek As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblChungChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlSaup As System.Windows.Forms.Panel
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Each of the spreadsheet's five sheets has its own field, so code can address a sheet
    ''' directly instead of by index.
    ''' </summary>
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet5 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Public, so code outside the form can set it.
    ''' </summary>
    Public deR         As modChunggu.DBEntri

    ''' <summary>
    ''' Starts as False, the Boolean default, until code sets it.
    ''' </summary>
    Dim formLoaded     As Boolean

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so it must come first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, or no container was created, only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
