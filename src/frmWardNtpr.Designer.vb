<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWardNtpr
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.sprWardNtpr = New FarPoint.Win.Spread.FpSpread()
        Me.sprWardNtpr_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SuspendLayout()
        '
        'sprWardNtpr
        '
        Me.sprWardNtpr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprWardNtpr.Name = "sprWardNtpr"
        Me.sprWardNtpr.Size = New System.Drawing.Size(797, 562)
        Me.sprWardNtpr.TabIndex = 0
        Me.sprWardNtpr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWardNtpr_Sheet1})
        Me.sprWardNtpr_Sheet1.SheetName = "PRN 투약기록"
        Me.sprWardNtpr_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        '
        'frmWardNtpr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.sprWardNtpr)
        Me.Name = "frmWardNtpr"
        Me.Text = "PRN 투약기록"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sprWardNtpr As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprWardNtpr_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
