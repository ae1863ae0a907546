<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWardNs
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
        Me.sprWardNs = New FarPoint.Win.Spread.FpSpread()
        Me.sprWardNs_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SuspendLayout()
        '
        'sprWardNs
        '
        Me.sprWardNs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprWardNs.Name = "sprWardNs"
        Me.sprWardNs.Size = New System.Drawing.Size(797, 562)
        Me.sprWardNs.TabIndex = 0
        Me.sprWardNs.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWardNs_Sheet1})
        Me.sprWardNs_Sheet1.SheetName = "간호기록"
        Me.sprWardNs_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        '
        'frmWardNs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.sprWardNs)
        Me.Name = "frmWardNs"
        Me.Text = "간호기록"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sprWardNs As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprWardNs_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
