<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWardVital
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
        Me.sprWardVital = New FarPoint.Win.Spread.FpSpread()
        Me.sprWardVital_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SuspendLayout()
        '
        'sprWardVital
        '
        Me.sprWardVital.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprWardVital.Name = "sprWardVital"
        Me.sprWardVital.Size = New System.Drawing.Size(797, 562)
        Me.sprWardVital.TabIndex = 0
        Me.sprWardVital.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWardVital_Sheet1})
        Me.sprWardVital_Sheet1.SheetName = "활력징후"
        Me.sprWardVital_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        '
        'frmWardVital
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.sprWardVital)
        Me.Name = "frmWardVital"
        Me.Text = "활력징후"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sprWardVital As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprWardVital_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
