<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmChungQualifyInfo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblPatient = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.lstStart = New System.Windows.Forms.ListBox()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.lstEnd = New System.Windows.Forms.ListBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPatient
        '
        Me.lblPatient.Location = New System.Drawing.Point(12, 9)
        Me.lblPatient.Name = "lblPatient"
        Me.lblPatient.Size = New System.Drawing.Size(560, 20)
        '
        'lblStart
        '
        Me.lblStart.Location = New System.Drawing.Point(12, 36)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(560, 18)
        '
        'lstStart
        '
        Me.lstStart.Location = New System.Drawing.Point(12, 56)
        Me.lstStart.Name = "lstStart"
        Me.lstStart.Size = New System.Drawing.Size(560, 120)
        '
        'lblEnd
        '
        Me.lblEnd.Location = New System.Drawing.Point(12, 184)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(560, 18)
        '
        'lstEnd
        '
        Me.lstEnd.Location = New System.Drawing.Point(12, 204)
        Me.lstEnd.Name = "lstEnd"
        Me.lstEnd.Size = New System.Drawing.Size(560, 120)
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(492, 334)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 28)
        Me.cmdClose.Text = "닫기"
        '
        'frmChungQualifyInfo
        '
        Me.ClientSize = New System.Drawing.Size(584, 372)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPatient, Me.lblStart, Me.lstStart, Me.lblEnd, Me.lstEnd, Me.cmdClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChungQualifyInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "의료급여 자격 세부내역"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblPatient As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents lstStart As System.Windows.Forms.ListBox
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents lstEnd As System.Windows.Forms.ListBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
