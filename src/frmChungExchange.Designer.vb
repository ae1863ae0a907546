<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChungExchange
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChungExchange))
        Me.txtSChong = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txtChong = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtChung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtJang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtSang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.txtJiwon = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txtBon = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtSunap = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnOk = New DevComponents.DotNetBar.ButtonX()
        Me.UserResizeControl1 = New UserResizeControl.UserResizeControl()
        Me.SuspendLayout()
        '
        'txtSChong
        '
        Me.txtSChong.Border.Class = "TextBoxBorder"
        Me.txtSChong.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSChong.Location = New System.Drawing.Point(126, 10)
        Me.txtSChong.Name = "txtSChong"
        Me.txtSChong.PreventEnterBeep = True
        Me.txtSChong.ReadOnly = True
        Me.txtSChong.Size = New System.Drawing.Size(139, 21)
        Me.txtSChong.TabIndex = 47
        Me.txtSChong.Text = " "
        Me.txtSChong.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX11.Location = New System.Drawing.Point(21, 12)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(111, 19)
        Me.LabelX11.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 46
        Me.LabelX11.Text = "수진자   총액"
        '
        'txtChong
        '
        Me.txtChong.Border.Class = "TextBoxBorder"
        Me.txtChong.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChong.Location = New System.Drawing.Point(126, 37)
        Me.txtChong.Name = "txtChong"
        Me.txtChong.PreventEnterBeep = True
        Me.txtChong.ReadOnly = True
        Me.txtChong.Size = New System.Drawing.Size(139, 21)
        Me.txtChong.TabIndex = 49
        Me.txtChong.Text = " "
        Me.txtChong.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(21, 39)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(111, 19)
        Me.LabelX1.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 48
        Me.LabelX1.Text = "요양비용총액"
        '
        'txtChung
        '
        Me.txtChung.Border.Class = "TextBoxBorder"
        Me.txtChung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChung.Location = New System.Drawing.Point(126, 64)
        Me.txtChung.Name = "txtChung"
        Me.txtChung.PreventEnterBeep = True
        Me.txtChung.ReadOnly = True
        Me.txtChung.Size = New System.Drawing.Size(139, 21)
        Me.txtChung.TabIndex = 51
        Me.txtChung.Text = " "
        Me.txtChung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(21, 66)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(112, 19)
        Me.LabelX2.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 50
        Me.LabelX2.Text = "청    구     액"
        '
        'txtJang
        '
        Me.txtJang.Border.Class = "TextBoxBorder"
        Me.txtJang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJang.Location = New System.Drawing.Point(126, 91)
        Me.txtJang.Name = "txtJang"
        Me.txtJang.PreventEnterBeep = True
        Me.txtJang.ReadOnly = True
        Me.txtJang.Size = New System.Drawing.Size(139, 21)
        Me.txtJang.TabIndex = 53
        Me.txtJang.Text = " "
        Me.txtJang.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(21, 93)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(111, 19)
        Me.LabelX3.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 52
        Me.LabelX3.Text = "장애인의료비"
        '
        'txtSang
        '
        Me.txtSang.Border.Class = "TextBoxBorder"
        Me.txtSang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSang.Location = New System.Drawing.Point(126, 118)
        Me.txtSang.Name = "txtSang"
        Me.txtSang.PreventEnterBeep = True
        Me.txtSang.ReadOnly = True
        Me.txtSang.Size = New System.Drawing.Size(139, 21)
        Me.txtSang.TabIndex = 55
        Me.txtSang.Text = " "
        Me.txtSang.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(21, 120)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(111, 19)
        Me.LabelX4.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 54
        Me.LabelX4.Text = "상한 초 과 금"
        '
        'txtJiwon
        '
        Me.txtJiwon.Border.Class = "TextBoxBorder"
        Me.txtJiwon.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJiwon.Location = New System.Drawing.Point(126, 145)
        Me.txtJiwon.Name = "txtJiwon"
        Me.txtJiwon.PreventEnterBeep = True
        Me.txtJiwon.ReadOnly = True
        Me.txtJiwon.Size = New System.Drawing.Size(139, 21)
        Me.txtJiwon.TabIndex = 57
        Me.txtJiwon.Text = " "
        Me.txtJiwon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(21, 147)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(107, 19)
        Me.LabelX5.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 56
        Me.LabelX5.Text = "지    원    금"
        '
        'txtBon
        '
        Me.txtBon.Border.Class = "TextBoxBorder"
        Me.txtBon.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBon.Location = New System.Drawing.Point(126, 172)
        Me.txtBon.Name = "txtBon"
        Me.txtBon.PreventEnterBeep = True
        Me.txtBon.ReadOnly = True
        Me.txtBon.Size = New System.Drawing.Size(139, 21)
        Me.txtBon.TabIndex = 59
        Me.txtBon.Text = " "
        Me.txtBon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(21, 174)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(111, 19)
        Me.LabelX6.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 58
        Me.LabelX6.Text = "본인 부 담 금"
        '
        'txtSunap
        '
        Me.txtSunap.BackColor = System.Drawing.Color.LightYellow
        Me.txtSunap.Border.Class = "TextBoxBorder"
        Me.txtSunap.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSunap.Location = New System.Drawing.Point(123, 226)
        Me.txtSunap.Name = "txtSunap"
        Me.txtSunap.PreventEnterBeep = True
        Me.txtSunap.Size = New System.Drawing.Size(139, 21)
        Me.txtSunap.TabIndex = 61
        Me.txtSunap.Text = " "
        Me.txtSunap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(21, 228)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(107, 19)
        Me.LabelX7.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 60
        Me.LabelX7.Text = "수 납   금 액"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Location = New System.Drawing.Point(148, 280)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 26)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61470)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 63
        Me.btnExit.Text = "취소"
        '
        'btnOk
        '
        Me.btnOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOk.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnOk.Location = New System.Drawing.Point(81, 281)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(63, 25)
        Me.btnOk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnOk.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61452)
        Me.btnOk.SymbolSize = 15.0!
        Me.btnOk.TabIndex = 62
        Me.btnOk.Text = "변경"
        '
        'UserResizeControl1
        '
        Me.UserResizeControl1._Combobox_DropDownWidth = False
        Me.UserResizeControl1._MaxLength_Replace_ToByte = False
        Me.UserResizeControl1._SelectAllOption = False
        Me.UserResizeControl1._Spread_DropDownWidth = False
        Me.UserResizeControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserResizeControl1.Enabled = False
        Me.UserResizeControl1.Location = New System.Drawing.Point(0, 0)
        Me.UserResizeControl1.Name = "UserResizeControl1"
        Me.UserResizeControl1.Parent_Form = Me
        Me.UserResizeControl1.Size = New System.Drawing.Size(303, 312)
        Me.UserResizeControl1.TabIndex = 64
        Me.UserResizeControl1.TabStop = False
        Me.UserResizeControl1.TopLevelSize = New System.Drawing.Size(303, 312)
        Me.UserResizeControl1.UseCtrlResize = True
        '
        'frmChungExchange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(303, 312)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtSunap)
        Me.Controls.Add(Me.LabelX7)
        Me.Controls.Add(Me.txtBon)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.txtJiwon)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.txtSang)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.txtJang)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.txtChung)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.txtChong)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.txtSChong)
        Me.Controls.Add(Me.LabelX11)
        Me.Controls.Add(Me.UserResizeControl1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "frmChungExchange"
        Me.Text = "본인부담 변경"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtSChong As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChong As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChung As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtJang As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSang As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtJiwon As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtBon As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSunap As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents UserResizeControl1 As UserResizeControl.UserResizeControl
End Class
