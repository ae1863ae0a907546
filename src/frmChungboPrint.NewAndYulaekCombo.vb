' Sets up the print form: the constructor keeps the calling frmChungGu and starts the spread with
' no rows, then Load sets the spread cursor, picks the title from a setup flag and fills the
' cmbYulaek combo.
Imports cspControls
Imports cspModCommon.csFile
Imports cspChungGu.modChunggu
Imports cspModCommon.ComPublic
Imports cspModComSpread.modComSpread
Imports System.Windows.Forms

Partial Public Class frmChungboPrint
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Windows Form Designer generated code "
    Public WithEvents ChkGongje As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkTotal As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkDaebul As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkBohun As DevComponents.DotNetBar.Controls.CheckBoxX
#End Region

    Sub New(frmChungGu As frmChungGu)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _frmChungGu = frmChungGu
        ' Rows are cleared here so the spread holds only rows added after construction.
        sprPrint.ActiveSheet.RowCount = 0
    End Sub

    Private Sub frmChungboPrint_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load
        Call cspModComSpread.modComSpread.SpreadSetCursor(Me)
        ' The title text depends on whether kSetup11 of the dbSaup entry in WKSREC is "Y".
        If cspModCommon.modCommon.WKSREC(deR.dbSaup).kSetup11 = "Y" Then
            pnlTitle.Text = "한방보관용출력"
        Else
            pnlTitle.Text = "보관용출력"
        End If
        Call yulaekComboSet()
        ' Column index 5 is the sixth column, hidden on each load.
        sprPrint.Sheets(0).Columns(5).Visible = False
    End Sub

    Private Sub yulaekComboSet()
        ' Clearing first keeps repeated calls from duplicating the three entries, stored with
        ' values "0", "1" and "2".
        cmbYulaek.Items.Clear()
        cspModCommon.csCombo.ItemsAdd(cmbYulaek, "0 전체", "0")
        cspModCommon.csCombo.ItemsAdd(cmbYulaek, "1 정액", "1")
        cspModCommon.csCombo.ItemsAdd(cmbYulaek, "2 정율", "2")
    End Sub

End Class
