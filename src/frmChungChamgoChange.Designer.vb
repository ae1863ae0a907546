<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChungChamgoChange
    Inherits DevComponents.DotNetBar.OfficeForm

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

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChungChamgoChange))
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnOk = New DevComponents.DotNetBar.ButtonX()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtspcode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX11.Location = New System.Drawing.Point(8, 15)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(71, 19)
        Me.LabelX11.Symbol = ChrW(&HF0DA)
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 56
        Me.LabelX11.Text = "코   드"
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX13.Location = New System.Drawing.Point(8, 40)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(71, 19)
        Me.LabelX13.Symbol = ChrW(&HF0DA)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 57
        Me.LabelX13.Text = "내   용"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnExit.Location = New System.Drawing.Point(240, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 26)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnExit.Symbol = ChrW(&HF01E)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 60
        Me.btnExit.Text = "취소"
        '
        'btnOk
        '
        Me.btnOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOk.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnOk.Location = New System.Drawing.Point(173, 9)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(63, 25)
        Me.btnOk.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnOk.Symbol = ChrW(&HF00C)
        Me.btnOk.SymbolSize = 15.0!
        Me.btnOk.TabIndex = 59
        Me.btnOk.Text = "확인"
        '
        'txtChamgo
        '
        '
        '
        '
        Me.txtChamgo.Border.Class = "TextBoxBorder"
        Me.txtChamgo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.Location = New System.Drawing.Point(79, 37)
        Me.txtChamgo.Multiline = True
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.PreventEnterBeep = True
        Me.txtChamgo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtChamgo.Size = New System.Drawing.Size(224, 183)
        Me.txtChamgo.TabIndex = 61
        '
        'txtspcode
        '
        '
        '
        '
        Me.txtspcode.Border.Class = "TextBoxBorder"
        Me.txtspcode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtspcode.Location = New System.Drawing.Point(79, 12)
        Me.txtspcode.Name = "txtspcode"
        Me.txtspcode.PreventEnterBeep = True
        Me.txtspcode.Size = New System.Drawing.Size(89, 21)
        Me.txtspcode.TabIndex = 62
        '
        'frmChungChamgoChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 223)
        Me.Controls.Add(Me.txtspcode)
        Me.Controls.Add(Me.txtChamgo)
        Me.Controls.Add(Me.LabelX11)
        Me.Controls.Add(Me.LabelX13)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOk)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmChungChamgoChange"
        Me.Text = "청구참고사항 변경"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtspcode As DevComponents.DotNetBar.Controls.TextBoxX
End Class
