<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSend
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    '수정하려면 Windows Form 디자이너를 사용하여 수정합니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSend))
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnMake = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.TxtGm = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtBu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTitle = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtYear = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtMonth = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDay = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.btnMake)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(316, 32)
        '
        '
        '
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 20
        Me.pnlTop.Text = "자료생성 및 변환"
        '
        'btnMake
        '
        Me.btnMake.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMake.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnMake.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMake.Location = New System.Drawing.Point(146, 0)
        Me.btnMake.Name = "btnMake"
        Me.btnMake.Size = New System.Drawing.Size(85, 32)
        Me.btnMake.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnMake.Symbol = ChrW(&HF01D)
        Me.btnMake.SymbolSize = 15.0!
        Me.btnMake.TabIndex = 75
        Me.btnMake.Text = "생성"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(231, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(85, 32)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 64
        Me.btnExit.Text = "종료(&X)"
        '
        'TxtGm
        '
        Me.TxtGm.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TxtGm.Border.Class = "TextBoxBorder"
        Me.TxtGm.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtGm.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TxtGm.ForeColor = System.Drawing.Color.Black
        Me.TxtGm.Location = New System.Drawing.Point(93, 52)
        Me.TxtGm.Name = "TxtGm"
        Me.TxtGm.PreventEnterBeep = True
        Me.TxtGm.Size = New System.Drawing.Size(215, 21)
        Me.TxtGm.TabIndex = 70
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(12, 54)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(81, 19)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 69
        Me.LabelX5.Text = "거래처 ID"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(12, 79)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(81, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 71
        Me.LabelX1.Text = "부서 ID"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(12, 104)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(81, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 72
        Me.LabelX2.Text = "문서제목"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(12, 129)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(81, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 73
        Me.LabelX3.Text = "신청번호"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtBu
        '
        Me.txtBu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtBu.Border.Class = "TextBoxBorder"
        Me.txtBu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBu.ForeColor = System.Drawing.Color.Black
        Me.txtBu.Location = New System.Drawing.Point(93, 76)
        Me.txtBu.Name = "txtBu"
        Me.txtBu.PreventEnterBeep = True
        Me.txtBu.Size = New System.Drawing.Size(215, 21)
        Me.txtBu.TabIndex = 77
        '
        'txtTitle
        '
        Me.txtTitle.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtTitle.Border.Class = "TextBoxBorder"
        Me.txtTitle.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtTitle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtTitle.ForeColor = System.Drawing.Color.Black
        Me.txtTitle.Location = New System.Drawing.Point(93, 100)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.PreventEnterBeep = True
        Me.txtTitle.Size = New System.Drawing.Size(215, 21)
        Me.txtTitle.TabIndex = 78
        '
        'txtNum
        '
        Me.txtNum.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtNum.Border.Class = "TextBoxBorder"
        Me.txtNum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtNum.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtNum.ForeColor = System.Drawing.Color.Black
        Me.txtNum.Location = New System.Drawing.Point(221, 124)
        Me.txtNum.Name = "txtNum"
        Me.txtNum.PreventEnterBeep = True
        Me.txtNum.Size = New System.Drawing.Size(37, 21)
        Me.txtNum.TabIndex = 79
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtYear.Border.Class = "TextBoxBorder"
        Me.txtYear.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYear.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtYear.ForeColor = System.Drawing.Color.Black
        Me.txtYear.Location = New System.Drawing.Point(94, 124)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.PreventEnterBeep = True
        Me.txtYear.Size = New System.Drawing.Size(52, 21)
        Me.txtYear.TabIndex = 80
        '
        'txtMonth
        '
        Me.txtMonth.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtMonth.Border.Class = "TextBoxBorder"
        Me.txtMonth.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMonth.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMonth.ForeColor = System.Drawing.Color.Black
        Me.txtMonth.Location = New System.Drawing.Point(147, 124)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.PreventEnterBeep = True
        Me.txtMonth.Size = New System.Drawing.Size(30, 21)
        Me.txtMonth.TabIndex = 81
        '
        'txtDay
        '
        Me.txtDay.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtDay.Border.Class = "TextBoxBorder"
        Me.txtDay.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDay.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtDay.ForeColor = System.Drawing.Color.Black
        Me.txtDay.Location = New System.Drawing.Point(178, 124)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.PreventEnterBeep = True
        Me.txtDay.Size = New System.Drawing.Size(25, 21)
        Me.txtDay.TabIndex = 82
        '
        'LabelX4
        '
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(206, 130)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(11, 10)
        Me.LabelX4.TabIndex = 83
        Me.LabelX4.Text = "-"
        '
        'Bar
        '
        '
        '
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Location = New System.Drawing.Point(0, 158)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(315, 14)
        Me.Bar.TabIndex = 84
        Me.Bar.Text = "ProgressBarX1"
        '
        'frmSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 171)
        Me.Controls.Add(Me.Bar)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.txtDay)
        Me.Controls.Add(Me.txtMonth)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.txtNum)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtBu)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.TxtGm)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "내역송신"
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnMake As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TxtGm As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtBu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtTitle As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtNum As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtYear As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtMonth As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDay As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
End Class
