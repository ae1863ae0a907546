<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelfSingo
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelfSingo))
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.CmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.CmdCancel = New DevComponents.DotNetBar.ButtonX()
        Me.CmdDelete = New DevComponents.DotNetBar.ButtonX()
        Me.CmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.CmdTr = New DevComponents.DotNetBar.ButtonX()
        Me.TxtDamdang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtGunsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.TxtSInNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.TxtSinYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.TxtChamgo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.TxtYoyangNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.TxtSnum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.CmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.pnlMid = New DevComponents.DotNetBar.PanelEx()
        Me.pnl_M_spr02 = New DevComponents.DotNetBar.PanelEx()
        Me.txtMyungS = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCodeS2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCodeS1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprYsList = New FarPoint.Win.Spread.FpSpread()
        Me.sprYsList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnl_M_spr01 = New DevComponents.DotNetBar.PanelEx()
        Me.Spr = New FarPoint.Win.Spread.FpSpread()
        Me.Spr_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlBottom = New DevComponents.DotNetBar.PanelEx()
        Me.pnl_B_Spr = New DevComponents.DotNetBar.PanelEx()
        Me.sprUseYs = New FarPoint.Win.Spread.FpSpread()
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.줄삭제ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.전체삭제ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprUseYs_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnl_B_title = New DevComponents.DotNetBar.PanelEx()
        Me.btnRowAdd = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.TxtMyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.TxtCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.TxtJulNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlTop.SuspendLayout()
        Me.pnlMid.SuspendLayout()
        Me.pnl_M_spr02.SuspendLayout()
        CType(Me.sprYsList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprYsList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_M_spr01.SuspendLayout()
        CType(Me.Spr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.pnl_B_Spr.SuspendLayout()
        CType(Me.sprUseYs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS.SuspendLayout()
        CType(Me.sprUseYs_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_B_title.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.CmdExit)
        Me.pnlTop.Controls.Add(Me.CmdCancel)
        Me.pnlTop.Controls.Add(Me.CmdDelete)
        Me.pnlTop.Controls.Add(Me.CmdSave)
        Me.pnlTop.Controls.Add(Me.CmdTr)
        Me.pnlTop.Controls.Add(Me.TxtDamdang)
        Me.pnlTop.Controls.Add(Me.TxtGunsu)
        Me.pnlTop.Controls.Add(Me.LabelX7)
        Me.pnlTop.Controls.Add(Me.TxtSInNum)
        Me.pnlTop.Controls.Add(Me.LabelX6)
        Me.pnlTop.Controls.Add(Me.TxtSinYmd)
        Me.pnlTop.Controls.Add(Me.LabelX5)
        Me.pnlTop.Controls.Add(Me.TxtChamgo)
        Me.pnlTop.Controls.Add(Me.LabelX4)
        Me.pnlTop.Controls.Add(Me.TxtYoyangNum)
        Me.pnlTop.Controls.Add(Me.LabelX3)
        Me.pnlTop.Controls.Add(Me.TxtSnum)
        Me.pnlTop.Controls.Add(Me.LabelX2)
        Me.pnlTop.Controls.Add(Me.CmbSaup)
        Me.pnlTop.Controls.Add(Me.LabelX1)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1084, 76)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.pnlTop.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 0
        '
        'CmdExit
        '
        Me.CmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CmdExit.BackColor = System.Drawing.SystemColors.Highlight
        Me.CmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.CmdExit.Location = New System.Drawing.Point(1023, 15)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(52, 49)
        Me.CmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CmdExit.TabIndex = 19
        Me.CmdExit.Text = "종료(E)"
        Me.CmdExit.TextColor = System.Drawing.Color.White
        '
        'CmdCancel
        '
        Me.CmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Highlight
        Me.CmdCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.CmdCancel.Location = New System.Drawing.Point(970, 15)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(52, 49)
        Me.CmdCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CmdCancel.TabIndex = 18
        Me.CmdCancel.Text = "취소(C)"
        Me.CmdCancel.TextColor = System.Drawing.Color.White
        '
        'CmdDelete
        '
        Me.CmdDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CmdDelete.BackColor = System.Drawing.SystemColors.Highlight
        Me.CmdDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.CmdDelete.Location = New System.Drawing.Point(917, 15)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(52, 49)
        Me.CmdDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CmdDelete.TabIndex = 17
        Me.CmdDelete.Text = "삭제(D)"
        Me.CmdDelete.TextColor = System.Drawing.Color.White
        '
        'CmdSave
        '
        Me.CmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CmdSave.BackColor = System.Drawing.SystemColors.Highlight
        Me.CmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.CmdSave.Location = New System.Drawing.Point(864, 15)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(52, 49)
        Me.CmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CmdSave.TabIndex = 16
        Me.CmdSave.Text = "저장(S)"
        Me.CmdSave.TextColor = System.Drawing.Color.White
        '
        'CmdTr
        '
        Me.CmdTr.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CmdTr.BackColor = System.Drawing.SystemColors.Highlight
        Me.CmdTr.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.CmdTr.Location = New System.Drawing.Point(811, 15)
        Me.CmdTr.Name = "CmdTr"
        Me.CmdTr.Size = New System.Drawing.Size(52, 49)
        Me.CmdTr.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CmdTr.TabIndex = 15
        Me.CmdTr.Text = "전송(P)"
        Me.CmdTr.TextColor = System.Drawing.Color.White
        '
        'TxtDamdang
        '
        Me.TxtDamdang.Border.Class = "TextBoxBorder"
        Me.TxtDamdang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtDamdang.Location = New System.Drawing.Point(618, 42)
        Me.TxtDamdang.Name = "TxtDamdang"
        Me.TxtDamdang.PreventEnterBeep = True
        Me.TxtDamdang.Size = New System.Drawing.Size(66, 21)
        Me.TxtDamdang.TabIndex = 11
        '
        'TxtGunsu
        '
        Me.TxtGunsu.Border.Class = "TextBoxBorder"
        Me.TxtGunsu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtGunsu.Location = New System.Drawing.Point(730, 43)
        Me.TxtGunsu.Name = "TxtGunsu"
        Me.TxtGunsu.PreventEnterBeep = True
        Me.TxtGunsu.Size = New System.Drawing.Size(53, 21)
        Me.TxtGunsu.TabIndex = 14
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Location = New System.Drawing.Point(678, 43)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(50, 23)
        Me.LabelX7.TabIndex = 13
        Me.LabelX7.Text = "총건수"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TxtSInNum
        '
        Me.TxtSInNum.Border.Class = "TextBoxBorder"
        Me.TxtSInNum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtSInNum.Location = New System.Drawing.Point(716, 14)
        Me.TxtSInNum.Name = "TxtSInNum"
        Me.TxtSInNum.PreventEnterBeep = True
        Me.TxtSInNum.Size = New System.Drawing.Size(51, 21)
        Me.TxtSInNum.TabIndex = 12
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(554, 42)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(58, 23)
        Me.LabelX6.TabIndex = 10
        Me.LabelX6.Text = "담당자"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TxtSinYmd
        '
        Me.TxtSinYmd.Border.Class = "TextBoxBorder"
        Me.TxtSinYmd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtSinYmd.Location = New System.Drawing.Point(618, 14)
        Me.TxtSinYmd.Name = "TxtSinYmd"
        Me.TxtSinYmd.PreventEnterBeep = True
        Me.TxtSinYmd.Size = New System.Drawing.Size(95, 21)
        Me.TxtSinYmd.TabIndex = 9
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(554, 14)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(58, 23)
        Me.LabelX5.TabIndex = 8
        Me.LabelX5.Text = "신청번호"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TxtChamgo
        '
        Me.TxtChamgo.Border.Class = "TextBoxBorder"
        Me.TxtChamgo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtChamgo.Location = New System.Drawing.Point(82, 42)
        Me.TxtChamgo.Name = "TxtChamgo"
        Me.TxtChamgo.PreventEnterBeep = True
        Me.TxtChamgo.Size = New System.Drawing.Size(455, 21)
        Me.TxtChamgo.TabIndex = 7
        '
        'LabelX4
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(6, 42)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(69, 23)
        Me.LabelX4.TabIndex = 6
        Me.LabelX4.Text = "참조란"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TxtYoyangNum
        '
        Me.TxtYoyangNum.Border.Class = "TextBoxBorder"
        Me.TxtYoyangNum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtYoyangNum.Location = New System.Drawing.Point(437, 15)
        Me.TxtYoyangNum.Name = "TxtYoyangNum"
        Me.TxtYoyangNum.PreventEnterBeep = True
        Me.TxtYoyangNum.Size = New System.Drawing.Size(100, 21)
        Me.TxtYoyangNum.TabIndex = 5
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(375, 15)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(55, 23)
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = "요양기관"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TxtSnum
        '
        Me.TxtSnum.Border.Class = "TextBoxBorder"
        Me.TxtSnum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtSnum.Location = New System.Drawing.Point(263, 15)
        Me.TxtSnum.Name = "TxtSnum"
        Me.TxtSnum.PreventEnterBeep = True
        Me.TxtSnum.Size = New System.Drawing.Size(100, 21)
        Me.TxtSnum.TabIndex = 3
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(193, 15)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(58, 23)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "서식번호"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'CmbSaup
        '
        Me.CmbSaup.DisplayMember = "Text"
        Me.CmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CmbSaup.FormattingEnabled = True
        Me.CmbSaup.ItemHeight = 15
        Me.CmbSaup.Location = New System.Drawing.Point(82, 13)
        Me.CmbSaup.Name = "CmbSaup"
        Me.CmbSaup.Size = New System.Drawing.Size(105, 21)
        Me.CmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CmbSaup.TabIndex = 1
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(6, 13)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(69, 23)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "사업자/과"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'pnlMid
        '
        Me.pnlMid.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMid.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlMid.Controls.Add(Me.pnl_M_spr02)
        Me.pnlMid.Controls.Add(Me.pnl_M_spr01)
        Me.pnlMid.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlMid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMid.Location = New System.Drawing.Point(0, 76)
        Me.pnlMid.Name = "pnlMid"
        Me.pnlMid.Size = New System.Drawing.Size(1084, 200)
        Me.pnlMid.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlMid.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnlMid.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlMid.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlMid.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlMid.Style.GradientAngle = 90
        Me.pnlMid.TabIndex = 7
        '
        'pnl_M_spr02
        '
        Me.pnl_M_spr02.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_M_spr02.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_M_spr02.Controls.Add(Me.txtMyungS)
        Me.pnl_M_spr02.Controls.Add(Me.txtCodeS2)
        Me.pnl_M_spr02.Controls.Add(Me.txtCodeS1)
        Me.pnl_M_spr02.Controls.Add(Me.sprYsList)
        Me.pnl_M_spr02.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_M_spr02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_M_spr02.Location = New System.Drawing.Point(149, 0)
        Me.pnl_M_spr02.Name = "pnl_M_spr02"
        Me.pnl_M_spr02.Size = New System.Drawing.Size(935, 200)
        Me.pnl_M_spr02.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_M_spr02.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnl_M_spr02.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnl_M_spr02.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_M_spr02.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_M_spr02.Style.GradientAngle = 90
        Me.pnl_M_spr02.TabIndex = 15
        '
        'txtMyungS
        '
        Me.txtMyungS.Border.Class = "TextBoxBorder"
        Me.txtMyungS.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMyungS.Location = New System.Drawing.Point(257, 28)
        Me.txtMyungS.Name = "txtMyungS"
        Me.txtMyungS.PreventEnterBeep = True
        Me.txtMyungS.Size = New System.Drawing.Size(277, 21)
        Me.txtMyungS.TabIndex = 9
        Me.txtMyungS.Visible = False
        Me.txtMyungS.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txtMyungS.WatermarkText = "명칭"
        '
        'txtCodeS2
        '
        Me.txtCodeS2.Border.Class = "TextBoxBorder"
        Me.txtCodeS2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCodeS2.Location = New System.Drawing.Point(147, 28)
        Me.txtCodeS2.Name = "txtCodeS2"
        Me.txtCodeS2.PreventEnterBeep = True
        Me.txtCodeS2.Size = New System.Drawing.Size(107, 21)
        Me.txtCodeS2.TabIndex = 8
        Me.txtCodeS2.Visible = False
        Me.txtCodeS2.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txtCodeS2.WatermarkText = "전산코드"
        '
        'txtCodeS1
        '
        Me.txtCodeS1.Border.Class = "TextBoxBorder"
        Me.txtCodeS1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCodeS1.Location = New System.Drawing.Point(37, 28)
        Me.txtCodeS1.Name = "txtCodeS1"
        Me.txtCodeS1.PreventEnterBeep = True
        Me.txtCodeS1.Size = New System.Drawing.Size(109, 21)
        Me.txtCodeS1.TabIndex = 7
        Me.txtCodeS1.Visible = False
        Me.txtCodeS1.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txtCodeS1.WatermarkText = "코드"
        '
        'sprYsList
        '
        Me.sprYsList.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprYsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprYsList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprYsList.Location = New System.Drawing.Point(0, 0)
        Me.sprYsList.Name = "sprYsList"
        Me.sprYsList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprYsList_Sheet1})
        Me.sprYsList.Size = New System.Drawing.Size(935, 200)
        Me.sprYsList.TabIndex = 0
        '
        'sprYsList_Sheet1
        '
        Me.sprYsList_Sheet1.Reset()
        Me.sprYsList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprYsList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprYsList_Sheet1.ColumnCount = 8
        Me.sprYsList_Sheet1.RowCount = 0
        Me.sprYsList_Sheet1.ActiveColumnIndex = -1
        Me.sprYsList_Sheet1.ActiveRowIndex = -1
        Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "코드"
        Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "전산코드"
        Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명칭"
        Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "규격"
        Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "단위"
        Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "단가"
        Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "거래처"
        Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "항"
        Me.sprYsList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsList_Sheet1.Columns.Get(0).Label = "코드"
        Me.sprYsList_Sheet1.Columns.Get(0).Tag = "코드"
        Me.sprYsList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(0).Width = 110.0!
        Me.sprYsList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsList_Sheet1.Columns.Get(1).Label = "전산코드"
        Me.sprYsList_Sheet1.Columns.Get(1).Tag = "전산코드"
        Me.sprYsList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(1).Width = 110.0!
        Me.sprYsList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsList_Sheet1.Columns.Get(2).Label = "명칭"
        Me.sprYsList_Sheet1.Columns.Get(2).Tag = "명칭"
        Me.sprYsList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(2).Width = 277.0!
        Me.sprYsList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(3).Label = "규격"
        Me.sprYsList_Sheet1.Columns.Get(3).Tag = "규격"
        Me.sprYsList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(3).Width = 57.0!
        Me.sprYsList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(4).Label = "단위"
        Me.sprYsList_Sheet1.Columns.Get(4).Tag = "단위"
        Me.sprYsList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(4).Width = 57.0!
        Me.sprYsList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprYsList_Sheet1.Columns.Get(5).Label = "단가"
        Me.sprYsList_Sheet1.Columns.Get(5).Tag = "단가"
        Me.sprYsList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(5).Width = 111.0!
        Me.sprYsList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsList_Sheet1.Columns.Get(6).Label = "거래처"
        Me.sprYsList_Sheet1.Columns.Get(6).Tag = "거래처"
        Me.sprYsList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(6).Width = 116.0!
        Me.sprYsList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(7).Label = "항"
        Me.sprYsList_Sheet1.Columns.Get(7).Tag = "항"
        Me.sprYsList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsList_Sheet1.Columns.Get(7).Width = 34.0!
        Me.sprYsList_Sheet1.RowHeader.Columns.Default.Resizable = False
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprYsList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnl_M_spr01
        '
        Me.pnl_M_spr01.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_M_spr01.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_M_spr01.Controls.Add(Me.Spr)
        Me.pnl_M_spr01.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_M_spr01.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_M_spr01.Location = New System.Drawing.Point(0, 0)
        Me.pnl_M_spr01.Name = "pnl_M_spr01"
        Me.pnl_M_spr01.Size = New System.Drawing.Size(149, 200)
        Me.pnl_M_spr01.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_M_spr01.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnl_M_spr01.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnl_M_spr01.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_M_spr01.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_M_spr01.Style.GradientAngle = 90
        Me.pnl_M_spr01.TabIndex = 11
        '
        'Spr
        '
        Me.Spr.AccessibleDescription = ""
        Me.Spr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spr.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.Spr.Location = New System.Drawing.Point(0, 0)
        Me.Spr.Name = "Spr"
        Me.Spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_Sheet1})
        Me.Spr.Size = New System.Drawing.Size(149, 200)
        Me.Spr.TabIndex = 0
        '
        'Spr_Sheet1
        '
        Me.Spr_Sheet1.Reset()
        Me.Spr_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_Sheet1.ColumnCount = 1
        Me.Spr_Sheet1.RowCount = 0
        Me.Spr_Sheet1.ActiveColumnIndex = -1
        Me.Spr_Sheet1.ActiveRowIndex = -1
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "신청일자"
        Me.Spr_Sheet1.Columns.Get(0).Label = "신청일자"
        Me.Spr_Sheet1.Columns.Get(0).Tag = "신청일자"
        Me.Spr_Sheet1.Columns.Get(0).Width = 102.0!
        Me.Spr_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.Spr_Sheet1.RowHeader.Columns.Get(0).Width = 26.0!
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlBottom
        '
        Me.pnlBottom.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlBottom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlBottom.Controls.Add(Me.pnl_B_Spr)
        Me.pnlBottom.Controls.Add(Me.pnl_B_title)
        Me.pnlBottom.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 276)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1084, 385)
        Me.pnlBottom.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlBottom.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnlBottom.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlBottom.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlBottom.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlBottom.Style.GradientAngle = 90
        Me.pnlBottom.TabIndex = 11
        '
        'pnl_B_Spr
        '
        Me.pnl_B_Spr.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_B_Spr.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_B_Spr.Controls.Add(Me.sprUseYs)
        Me.pnl_B_Spr.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_B_Spr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_B_Spr.Location = New System.Drawing.Point(0, 34)
        Me.pnl_B_Spr.Name = "pnl_B_Spr"
        Me.pnl_B_Spr.Size = New System.Drawing.Size(1084, 351)
        Me.pnl_B_Spr.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_B_Spr.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnl_B_Spr.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnl_B_Spr.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_B_Spr.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_B_Spr.Style.GradientAngle = 90
        Me.pnl_B_Spr.TabIndex = 19
        '
        'sprUseYs
        '
        Me.sprUseYs.AccessibleDescription = "SprNaeYeok, Sheet1, Row 0, Column 0, "
        Me.sprUseYs.ContextMenuStrip = Me.CMS
        Me.sprUseYs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprUseYs.Location = New System.Drawing.Point(0, 0)
        Me.sprUseYs.Name = "sprUseYs"
        Me.sprUseYs.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprUseYs_Sheet1})
        Me.sprUseYs.Size = New System.Drawing.Size(1084, 351)
        Me.sprUseYs.TabIndex = 0
        '
        'CMS
        '
        Me.CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.줄삭제ToolStripMenuItem, Me.전체삭제ToolStripMenuItem})
        Me.CMS.Name = "CMS"
        Me.CMS.Size = New System.Drawing.Size(123, 48)
        '
        '줄삭제ToolStripMenuItem
        '
        Me.줄삭제ToolStripMenuItem.Name = "줄삭제ToolStripMenuItem"
        Me.줄삭제ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.줄삭제ToolStripMenuItem.Text = "줄삭제"
        '
        '전체삭제ToolStripMenuItem
        '
        Me.전체삭제ToolStripMenuItem.Name = "전체삭제ToolStripMenuItem"
        Me.전체삭제ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.전체삭제ToolStripMenuItem.Text = "전체삭제"
        '
        'sprUseYs_Sheet1
        '
        Me.sprUseYs_Sheet1.Reset()
        Me.sprUseYs_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprUseYs_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprUseYs_Sheet1.ColumnCount = 22
        Me.sprUseYs_Sheet1.RowCount = 0
        Me.sprUseYs_Sheet1.ActiveColumnIndex = -1
        Me.sprUseYs_Sheet1.ActiveRowIndex = -1
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "줄번호"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "조제구분"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "형태"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "구입사업장기호"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "구입상호명"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "구분"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "주요효능군"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "사용코드"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "전산코드"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "약품명"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "증상기재일"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "청구가"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "규격"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "단위"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "구입일자"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "단위당가격"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "사용분량"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "분량당단위"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "분량당가격"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "가격적용일"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "효능 및 효과"
        Me.sprUseYs_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "용법 및 용량"
        Me.sprUseYs_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(0).Label = "줄번호"
        Me.sprUseYs_Sheet1.Columns.Get(0).Tag = "줄번호"
        Me.sprUseYs_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(0).Visible = False
        Me.sprUseYs_Sheet1.Columns.Get(0).Width = 51.0!
        ComboBoxCellType1.AllowEditorVerticalAlign = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"1. 조제(자체조제, 제제신고)", "2. 제제"}
        Me.sprUseYs_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprUseYs_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUseYs_Sheet1.Columns.Get(1).Label = "조제구분"
        Me.sprUseYs_Sheet1.Columns.Get(1).Tag = "조제구분"
        Me.sprUseYs_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(1).Width = 124.0!
        ComboBoxCellType2.AllowEditorVerticalAlign = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"1. 내복약(자체조제, 제제신고)", "2. 주사약", "3. 외용약"}
        Me.sprUseYs_Sheet1.Columns.Get(2).CellType = ComboBoxCellType2
        Me.sprUseYs_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUseYs_Sheet1.Columns.Get(2).Label = "형태"
        Me.sprUseYs_Sheet1.Columns.Get(2).Tag = "형태"
        Me.sprUseYs_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(2).Width = 128.0!
        TextCellType1.MaxLength = 10
        Me.sprUseYs_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.sprUseYs_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(3).Label = "구입사업장기호"
        Me.sprUseYs_Sheet1.Columns.Get(3).Tag = "구입사업장기호"
        Me.sprUseYs_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(3).Width = 115.0!
        Me.sprUseYs_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUseYs_Sheet1.Columns.Get(4).Label = "구입상호명"
        Me.sprUseYs_Sheet1.Columns.Get(4).Tag = "구입상호명"
        Me.sprUseYs_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(4).Width = 191.0!
        ComboBoxCellType3.AllowEditorVerticalAlign = True
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"3 보험등재약", "4 원료약, 요양기관 자체조제.제제약"}
        Me.sprUseYs_Sheet1.Columns.Get(5).CellType = ComboBoxCellType3
        Me.sprUseYs_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUseYs_Sheet1.Columns.Get(5).Label = "구분"
        Me.sprUseYs_Sheet1.Columns.Get(5).Tag = "구분"
        Me.sprUseYs_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(5).Width = 142.0!
        Me.sprUseYs_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(6).Label = "주요효능군"
        Me.sprUseYs_Sheet1.Columns.Get(6).Tag = "주요효능군"
        Me.sprUseYs_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(6).Width = 76.0!
        Me.sprUseYs_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(7).Label = "사용코드"
        Me.sprUseYs_Sheet1.Columns.Get(7).Tag = "사용코드"
        Me.sprUseYs_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(7).Width = 80.0!
        Me.sprUseYs_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(8).Label = "전산코드"
        Me.sprUseYs_Sheet1.Columns.Get(8).Tag = "전산코드"
        Me.sprUseYs_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprUseYs_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUseYs_Sheet1.Columns.Get(9).Label = "약품명"
        Me.sprUseYs_Sheet1.Columns.Get(9).Tag = "약품명"
        Me.sprUseYs_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(9).Width = 238.0!
        TextCellType2.MaxLength = 8
        Me.sprUseYs_Sheet1.Columns.Get(10).CellType = TextCellType2
        Me.sprUseYs_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(10).Label = "증상기재일"
        Me.sprUseYs_Sheet1.Columns.Get(10).Tag = "증상기재일"
        Me.sprUseYs_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(10).Width = 74.0!
        Me.sprUseYs_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUseYs_Sheet1.Columns.Get(11).Label = "청구가"
        Me.sprUseYs_Sheet1.Columns.Get(11).Tag = "청구가"
        Me.sprUseYs_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(12).Label = "규격"
        Me.sprUseYs_Sheet1.Columns.Get(12).Tag = "규격"
        Me.sprUseYs_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(12).Width = 66.0!
        Me.sprUseYs_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUseYs_Sheet1.Columns.Get(13).Label = "단위"
        Me.sprUseYs_Sheet1.Columns.Get(13).Tag = "단위"
        Me.sprUseYs_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(13).Width = 80.0!
        TextCellType3.MaxLength = 8
        Me.sprUseYs_Sheet1.Columns.Get(14).CellType = TextCellType3
        Me.sprUseYs_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(14).Label = "구입일자"
        Me.sprUseYs_Sheet1.Columns.Get(14).Tag = "구입일자"
        Me.sprUseYs_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(14).Width = 80.0!
        Me.sprUseYs_Sheet1.Columns.Get(15).CellType = NumberCellType1
        Me.sprUseYs_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUseYs_Sheet1.Columns.Get(15).Label = "단위당가격"
        Me.sprUseYs_Sheet1.Columns.Get(15).Tag = "단위당가격"
        Me.sprUseYs_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(15).Width = 84.0!
        Me.sprUseYs_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(16).Label = "사용분량"
        Me.sprUseYs_Sheet1.Columns.Get(16).Tag = "사용분량"
        Me.sprUseYs_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUseYs_Sheet1.Columns.Get(17).Label = "분량당단위"
        Me.sprUseYs_Sheet1.Columns.Get(17).Tag = "분량당단위"
        Me.sprUseYs_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(17).Width = 100.0!
        Me.sprUseYs_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUseYs_Sheet1.Columns.Get(18).Label = "분량당가격"
        Me.sprUseYs_Sheet1.Columns.Get(18).Tag = "분량당가격"
        Me.sprUseYs_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(18).Width = 100.0!
        TextCellType4.MaxLength = 8
        Me.sprUseYs_Sheet1.Columns.Get(19).CellType = TextCellType4
        Me.sprUseYs_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(19).Label = "가격적용일"
        Me.sprUseYs_Sheet1.Columns.Get(19).Tag = "가격적용일"
        Me.sprUseYs_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(19).Width = 81.0!
        Me.sprUseYs_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUseYs_Sheet1.Columns.Get(20).Label = "효능 및 효과"
        Me.sprUseYs_Sheet1.Columns.Get(20).Tag = "효능및효과"
        Me.sprUseYs_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(20).Width = 81.0!
        Me.sprUseYs_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUseYs_Sheet1.Columns.Get(21).Label = "용법 및 용량"
        Me.sprUseYs_Sheet1.Columns.Get(21).Tag = "용법및용량"
        Me.sprUseYs_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprUseYs_Sheet1.Columns.Get(21).Width = 81.0!
        Me.sprUseYs_Sheet1.RowHeader.Columns.Default.Resizable = False
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprUseYs_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnl_B_title
        '
        Me.pnl_B_title.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_B_title.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_B_title.Controls.Add(Me.btnRowAdd)
        Me.pnl_B_title.Controls.Add(Me.LabelX11)
        Me.pnl_B_title.Controls.Add(Me.TxtMyung)
        Me.pnl_B_title.Controls.Add(Me.LabelX10)
        Me.pnl_B_title.Controls.Add(Me.TxtCode)
        Me.pnl_B_title.Controls.Add(Me.LabelX9)
        Me.pnl_B_title.Controls.Add(Me.TxtJulNum)
        Me.pnl_B_title.Controls.Add(Me.LabelX8)
        Me.pnl_B_title.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_B_title.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_B_title.Location = New System.Drawing.Point(0, 0)
        Me.pnl_B_title.Name = "pnl_B_title"
        Me.pnl_B_title.Size = New System.Drawing.Size(1084, 34)
        Me.pnl_B_title.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_B_title.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.pnl_B_title.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.pnl_B_title.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_B_title.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_B_title.Style.GradientAngle = 90
        Me.pnl_B_title.TabIndex = 15
        '
        'btnRowAdd
        '
        Me.btnRowAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRowAdd.BackColor = System.Drawing.Color.DarkKhaki
        Me.btnRowAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnRowAdd.Location = New System.Drawing.Point(993, 3)
        Me.btnRowAdd.Name = "btnRowAdd"
        Me.btnRowAdd.Size = New System.Drawing.Size(85, 28)
        Me.btnRowAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnRowAdd.Symbol = ChrW(&HF055)
        Me.btnRowAdd.SymbolColor = System.Drawing.Color.Black
        Me.btnRowAdd.TabIndex = 16
        Me.btnRowAdd.Text = "줄 추가"
        Me.btnRowAdd.TextColor = System.Drawing.Color.Black
        '
        'LabelX11
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.Location = New System.Drawing.Point(12, 6)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(98, 23)
        Me.LabelX11.TabIndex = 12
        Me.LabelX11.Text = "[사용약품내역]"
        '
        'TxtMyung
        '
        Me.TxtMyung.Border.Class = "TextBoxBorder"
        Me.TxtMyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtMyung.Location = New System.Drawing.Point(423, 6)
        Me.TxtMyung.Name = "TxtMyung"
        Me.TxtMyung.PreventEnterBeep = True
        Me.TxtMyung.Size = New System.Drawing.Size(157, 21)
        Me.TxtMyung.TabIndex = 11
        Me.TxtMyung.Visible = False
        '
        'LabelX10
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Location = New System.Drawing.Point(377, 6)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(39, 23)
        Me.LabelX10.TabIndex = 10
        Me.LabelX10.Text = "명칭 :"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX10.Visible = False
        '
        'TxtCode
        '
        Me.TxtCode.Border.Class = "TextBoxBorder"
        Me.TxtCode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtCode.Location = New System.Drawing.Point(302, 6)
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.PreventEnterBeep = True
        Me.TxtCode.Size = New System.Drawing.Size(59, 21)
        Me.TxtCode.TabIndex = 9
        Me.TxtCode.Visible = False
        '
        'LabelX9
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Location = New System.Drawing.Point(248, 6)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(47, 23)
        Me.LabelX9.TabIndex = 8
        Me.LabelX9.Text = "코드 :"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX9.Visible = False
        '
        'TxtJulNum
        '
        Me.TxtJulNum.Border.Class = "TextBoxBorder"
        Me.TxtJulNum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtJulNum.Location = New System.Drawing.Point(180, 6)
        Me.TxtJulNum.Name = "TxtJulNum"
        Me.TxtJulNum.PreventEnterBeep = True
        Me.TxtJulNum.Size = New System.Drawing.Size(59, 21)
        Me.TxtJulNum.TabIndex = 7
        Me.TxtJulNum.Visible = False
        '
        'LabelX8
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Location = New System.Drawing.Point(118, 6)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(55, 23)
        Me.LabelX8.TabIndex = 6
        Me.LabelX8.Text = "줄번호 :"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX8.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 273)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1084, 3)
        Me.Splitter1.TabIndex = 15
        Me.Splitter1.TabStop = False
        '
        'frmSelfSingo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlMid)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSelfSingo"
        Me.Text = "자체조제내역신고서"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMid.ResumeLayout(False)
        Me.pnl_M_spr02.ResumeLayout(False)
        CType(Me.sprYsList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprYsList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_M_spr01.ResumeLayout(False)
        CType(Me.Spr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnl_B_Spr.ResumeLayout(False)
        CType(Me.sprUseYs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS.ResumeLayout(False)
        CType(Me.sprUseYs_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_B_title.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents TxtGunsu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TxtSInNum As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TxtDamdang As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TxtSinYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TxtChamgo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TxtYoyangNum As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TxtSnum As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents CmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlMid As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlBottom As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_M_spr02 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_M_spr01 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_B_Spr As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_B_title As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents CmdExit As DevComponents.DotNetBar.ButtonX

    Friend WithEvents CmdCancel As DevComponents.DotNetBar.ButtonX

    Friend WithEvents CmdDelete As DevComponents.DotNetBar.ButtonX

    Friend WithEvents CmdSave As DevComponents.DotNetBar.ButtonX

    Friend WithEvents CmdTr As DevComponents.DotNetBar.ButtonX

    Friend WithEvents Spr As FarPoint.Win.Spread.FpSpread

    Friend WithEvents Spr_Sheet1 As FarPoint.Win.Spread.SheetView

    Friend WithEvents sprUseYs As FarPoint.Win.Spread.FpSpread

    Friend WithEvents sprUseYs_Sheet1 As FarPoint.Win.Spread.SheetView

    Friend WithEvents TxtCode As DevComponents.DotNetBar.Controls.TextBoxX

    Friend WithEvents TxtMyung As DevComponents.DotNetBar.Controls.TextBoxX

    Friend WithEvents TxtJulNum As DevComponents.DotNetBar.Controls.TextBoxX

    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX

    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX

    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX

    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX

    Friend WithEvents sprYsList As FarPoint.Win.Spread.FpSpread

    Friend WithEvents sprYsList_Sheet1 As FarPoint.Win.Spread.SheetView

    Friend WithEvents btnRowAdd As DevComponents.DotNetBar.ButtonX

    Friend WithEvents CMS As ContextMenuStrip
    Friend WithEvents 줄삭제ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 전체삭제ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtMyungS As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCodeS2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCodeS1 As DevComponents.DotNetBar.Controls.TextBoxX
End Class
