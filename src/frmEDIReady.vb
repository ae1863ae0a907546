' Declares the window's controls as WithEvents fields, so event handlers can attach to them with
' Handles clauses, along with a public DBEntri field, and releases the designer's component
' container when the form is disposed. The controls are spread grids and sheets, DotNetBar
' buttons, panels, a context menu, a circular progress indicator and plain WinForms buttons,
' labels and a check box.
#Region "Imports Statement"

Imports braneTec.modChunggu
Imports braneTec.frmChungGu
Imports ComPublic

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is True only for an explicit Dispose call; on the finalizer path it is
            ' False and managed objects must not be touched. components stays Nothing when no
            ' designer component needed a container, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base Form always releases its window handle and child
            ' controls, even if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers declared with Handles on these fields stay attached when the field
    ''' is reassigned to a different control instance.
    ''' </summary>
    Friend WithEvents sprChasu As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChasu_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprMyungdan_외래 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents MenuBar As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents mnuDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnReadyDel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents btnLock As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnChungLock As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnChungLockCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlEDIChasu As DevComponents.DotNetBar.PanelEx
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnEDIChasu As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sprChasuList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChasuList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlRButton As System.Windows.Forms.Panel
    Friend WithEvents btnPrevReady As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDivide As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnReady As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnChasu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDocIlsu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnAdmissionList As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdLDRGSubmit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdGh As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdCareIlsu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdWDRGList As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnGajung As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chkTest As CheckBox
    Friend WithEvents btnWorkingIlsu As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Has no initializer, so it is Nothing until some code assigns it, and any use before then
    ''' throws a NullReferenceException.
    ''' </summary>
    Public deR As DBEntri

End Class
