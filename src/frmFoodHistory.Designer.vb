<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFoodHistory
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.sprFoodHistory = New FarPoint.Win.Spread.FpSpread()
        Me.sprFoodHistory_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(797, 24)
        Me.lblTitle.Text = "식이내역"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sprFoodHistory
        '
        Me.sprFoodHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprFoodHistory.Name = "sprFoodHistory"
        Me.sprFoodHistory.Size = New System.Drawing.Size(797, 562)
        Me.sprFoodHistory.TabIndex = 0
        Me.sprFoodHistory.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprFoodHistory_Sheet1})
        Me.sprFoodHistory_Sheet1.SheetName = "식이내역"
        Me.sprFoodHistory_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        '
        'frmFoodHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.sprFoodHistory)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmFoodHistory"
        Me.Text = "식이내역"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents sprFoodHistory As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprFoodHistory_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
