<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComwelAPI
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents spr사전점검결과 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents pnlRightBottom As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlFill As DevExpress.XtraEditors.PanelControl
    Friend WithEvents tabComwel As System.Windows.Forms.TabControl
    Friend WithEvents tabpComwel0 As System.Windows.Forms.TabPage
    Friend WithEvents tabpComwel1 As System.Windows.Forms.TabPage
    Friend WithEvents tabpComwel3 As System.Windows.Forms.TabPage
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dtpEymd As DateTimePicker
    Friend WithEvents btnSeek As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtpSymd As DateTimePicker
    Friend WithEvents spr사전점검결과_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
