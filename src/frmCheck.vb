' Designer-generated half of a partial WinForms form built on DotNetBar's OfficeForm. It declares
' the form's controls: DotNetBar panels, buttons, labels, text boxes and a progress bar; FarPoint
' Spread grids; two DevExpress controls; and context-menu items. The designer's
' InitializeComponent normally creates and lays out these controls. Dispose releases the
' designer's component container before handing off to the base form. The form also holds a
' private frmChungGu reference and a public modChunggu.DBEntri value.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCheck
	Inherits DevComponents.DotNetBar.OfficeForm

    '폼 개체를 정리하는데 사용하는 Dispose 메서드를 재정의합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Try/Finally makes sure the base form's own cleanup still runs if disposing the
		' component container throws.
		Try
			' When disposing is False the call comes from the finalizer, so managed objects are
			' left alone; components stays Nothing until a non-control component is added to it.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' This runs on both the managed-dispose path and the finalizer path, so base-class
			' resources are always released.
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Windows Form 디자이너에 필요합니다.
	Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets procedures with Handles clauses bind to these controls' events, and Friend
    ''' makes each control reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents pnlLeft As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlList As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlSelect As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlChasu As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' Each FpSpread is paired with the SheetView declared after it, and cell data is read and
    ''' written through that sheet.
    ''' </summary>
    Friend WithEvents sprChasu As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChasu_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmdRefresh As DevComponents.DotNetBar.ButtonX
    Friend WithEvents splitCheck As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents pnlProgress As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' This progress bar sits alongside pnlProgress among the left-side panels.
    ''' </summary>
    Friend WithEvents barCheck As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents pnlRight As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlCheck As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprStatus As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprStatus_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlCount As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' These text boxes and labels are paired by name, for example txtErrorCount with
    ''' lblErrorCount.
    ''' </summary>
    Friend WithEvents txtEndCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtErrorCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblErrorCount As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblCount As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtIngCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblIngCount As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblPrevCount As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTotalCount As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' One context-menu bar hosts the ButtonItem and CheckBoxItem entries declared after it,
    ''' including the select/deselect items and the check-menu items.
    ''' </summary>
    Friend WithEvents mnubCheck As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents mnuSelectMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuSelect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDeSelect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuSelectAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDeSelectAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdEtc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btiJaeryo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btiWhakin As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btiJunyong As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdError As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtTotalCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents mnuCheckMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuMissCheck As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuModifyCheck As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sprChart As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChart_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlChart As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblMessage1 As System.Windows.Forms.Label
    Friend WithEvents lblMessage2 As System.Windows.Forms.Label
    Friend WithEvents txtSeek As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTitle1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmdMissCheck As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnLock As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnChungLock As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnChungLockCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuNotEndSelect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuNotCheckSelect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdDocIlsu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdOpenTime As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdTongwon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cmdCheckHistoryList As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Check-box items hold on/off option states that can be read when they are used.
    ''' </summary>
    Friend WithEvents chkLimit As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents btnExErrorList As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents chkDRGRound As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkHersCarEx As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkOutDemTerm As DevComponents.DotNetBar.CheckBoxItem
    ''' <summary>
    ''' DevExpress controls are mixed in here with the DotNetBar ones, so both libraries must be
    ''' referenced.
    ''' </summary>
    Friend WithEvents pnlListCenter As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblChasuMessage As DevExpress.XtraEditors.LabelControl

#Region "변수"

    ''' <summary>
    ''' A class-level Dim is Private, so this frmChungGu reference is visible only inside this
    ''' form's partial class.
    ''' </summary>
    Dim _frmChungGu As frmChungGu
    ''' <summary>
    ''' Public field, so code outside the form can read or assign this DBEntri value directly.
    ''' </summary>
    Public deR As modChunggu.DBEntri

#End Region
End Class
