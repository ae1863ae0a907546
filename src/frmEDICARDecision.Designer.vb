<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDICARDecision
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
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDICARDecision))
        Me.pnlcenter = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtBigo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.lblBuseo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lblTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.lblDocEDate = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJBonKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.lblJChaKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.txtReason = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblDamdang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDocNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.lblJChongKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblJChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.lblTDate = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.lblAcNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.lblChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.lblVersion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblTName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.lblBoGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblSaup = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblChungguNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSeosik = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.lblJaboKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.lblCIlyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.sprJList = New FarPoint.Win.Spread.FpSpread()
        Me.sprJList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.lblDup = New DevComponents.DotNetBar.LabelX()
        Me.dtpYm = New System.Windows.Forms.DateTimePicker()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrinterSet = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExit = New DevComponents.DotNetBar.ButtonItem()
        Me.sprN1303 = New FarPoint.Win.Spread.FpSpread()
        Me.sprN1303_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlcenter.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprJList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel1.SuspendLayout()
        CType(Me.sprN1303, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprN1303_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlcenter
        '
        Me.pnlcenter.Controls.Add(Me.Panel3)
        Me.pnlcenter.Controls.Add(Me.Panel2)
        Me.pnlcenter.Controls.Add(Me.sprJList)
        Me.pnlcenter.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlcenter.Location = New System.Drawing.Point(0, 34)
        Me.pnlcenter.Name = "pnlcenter"
        Me.pnlcenter.Size = New System.Drawing.Size(1168, 362)
        Me.pnlcenter.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtBigo)
        Me.Panel3.Controls.Add(Me.LabelX32)
        Me.Panel3.Controls.Add(Me.lblBuseo)
        Me.Panel3.Controls.Add(Me.LabelX7)
        Me.Panel3.Controls.Add(Me.lblTel)
        Me.Panel3.Controls.Add(Me.LabelX8)
        Me.Panel3.Controls.Add(Me.lblDocEDate)
        Me.Panel3.Controls.Add(Me.lblJBonKumak)
        Me.Panel3.Controls.Add(Me.LabelX9)
        Me.Panel3.Controls.Add(Me.lblJChaKumak)
        Me.Panel3.Controls.Add(Me.LabelX13)
        Me.Panel3.Controls.Add(Me.txtReason)
        Me.Panel3.Controls.Add(Me.lblDamdang)
        Me.Panel3.Controls.Add(Me.lblDocNumber)
        Me.Panel3.Controls.Add(Me.LabelX14)
        Me.Panel3.Controls.Add(Me.LabelX15)
        Me.Panel3.Controls.Add(Me.LabelX28)
        Me.Panel3.Controls.Add(Me.LabelX30)
        Me.Panel3.Controls.Add(Me.lblJChongKumak)
        Me.Panel3.Controls.Add(Me.LabelX33)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(387, 151)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(781, 211)
        Me.Panel3.TabIndex = 83
        '
        'txtBigo
        '
        '
        '
        '
        Me.txtBigo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtBigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBigo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBigo.ForeColor = System.Drawing.Color.Black
        Me.txtBigo.Location = New System.Drawing.Point(70, 122)
        Me.txtBigo.Name = "txtBigo"
        Me.txtBigo.ReadOnly = True
        Me.txtBigo.Rtf = "{\rtf1\ansi\ansicpg949\deff0\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\fcharse" &
    "t129 \'b5\'b8\'bf\'f2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1\pard\lang1042\f0\fs18\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtBigo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtBigo.Size = New System.Drawing.Size(704, 81)
        Me.txtBigo.TabIndex = 86
        '
        'LabelX32
        '
        Me.LabelX32.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX32.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX32.Location = New System.Drawing.Point(1, 123)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(74, 19)
        Me.LabelX32.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX32.SymbolSize = 10.0!
        Me.LabelX32.TabIndex = 85
        Me.LabelX32.Text = "참조란"
        Me.LabelX32.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblBuseo
        '
        Me.lblBuseo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblBuseo.Border.Class = "TextBoxBorder"
        Me.lblBuseo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBuseo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblBuseo.Location = New System.Drawing.Point(568, 7)
        Me.lblBuseo.Name = "lblBuseo"
        Me.lblBuseo.PreventEnterBeep = True
        Me.lblBuseo.ReadOnly = True
        Me.lblBuseo.Size = New System.Drawing.Size(179, 21)
        Me.lblBuseo.TabIndex = 73
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(497, 11)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(74, 19)
        Me.LabelX7.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 76
        Me.LabelX7.Text = "담당부서"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblTel
        '
        Me.lblTel.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblTel.Border.Class = "TextBoxBorder"
        Me.lblTel.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTel.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTel.Location = New System.Drawing.Point(339, 31)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.PreventEnterBeep = True
        Me.lblTel.ReadOnly = True
        Me.lblTel.Size = New System.Drawing.Size(152, 22)
        Me.lblTel.TabIndex = 75
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(248, 35)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(94, 19)
        Me.LabelX8.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 74
        Me.LabelX8.Text = "전화번호"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblDocEDate
        '
        Me.lblDocEDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblDocEDate.Border.Class = "TextBoxBorder"
        Me.lblDocEDate.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDocEDate.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDocEDate.Location = New System.Drawing.Point(339, 8)
        Me.lblDocEDate.Name = "lblDocEDate"
        Me.lblDocEDate.PreventEnterBeep = True
        Me.lblDocEDate.ReadOnly = True
        Me.lblDocEDate.Size = New System.Drawing.Size(152, 22)
        Me.lblDocEDate.TabIndex = 43
        '
        'lblJBonKumak
        '
        Me.lblJBonKumak.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJBonKumak.Border.Class = "TextBoxBorder"
        Me.lblJBonKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJBonKumak.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblJBonKumak.Location = New System.Drawing.Point(339, 56)
        Me.lblJBonKumak.Name = "lblJBonKumak"
        Me.lblJBonKumak.PreventEnterBeep = True
        Me.lblJBonKumak.ReadOnly = True
        Me.lblJBonKumak.Size = New System.Drawing.Size(152, 21)
        Me.lblJBonKumak.TabIndex = 64
        Me.lblJBonKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.Blue
        Me.LabelX9.Location = New System.Drawing.Point(248, 58)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(94, 19)
        Me.LabelX9.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 63
        Me.LabelX9.Text = "환자납부"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblJChaKumak
        '
        Me.lblJChaKumak.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJChaKumak.Border.Class = "TextBoxBorder"
        Me.lblJChaKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJChaKumak.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblJChaKumak.Location = New System.Drawing.Point(567, 56)
        Me.lblJChaKumak.Name = "lblJChaKumak"
        Me.lblJChaKumak.PreventEnterBeep = True
        Me.lblJChaKumak.ReadOnly = True
        Me.lblJChaKumak.Size = New System.Drawing.Size(180, 21)
        Me.lblJChaKumak.TabIndex = 62
        Me.lblJChaKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.Blue
        Me.LabelX13.Location = New System.Drawing.Point(497, 58)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(74, 19)
        Me.LabelX13.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 61
        Me.LabelX13.Text = "결정차액"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtReason
        '
        '
        '
        '
        Me.txtReason.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtReason.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtReason.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtReason.ForeColor = System.Drawing.Color.Black
        Me.txtReason.Location = New System.Drawing.Point(70, 79)
        Me.txtReason.Name = "txtReason"
        Me.txtReason.ReadOnly = True
        Me.txtReason.Rtf = "{\rtf1\ansi\ansicpg949\deff0\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\fcharse" &
    "t129 \'b5\'b8\'bf\'f2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1\pard\lang1042\f0\fs18\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtReason.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtReason.Size = New System.Drawing.Size(704, 40)
        Me.txtReason.TabIndex = 57
        '
        'lblDamdang
        '
        Me.lblDamdang.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblDamdang.Border.Class = "TextBoxBorder"
        Me.lblDamdang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDamdang.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDamdang.Location = New System.Drawing.Point(71, 32)
        Me.lblDamdang.Name = "lblDamdang"
        Me.lblDamdang.PreventEnterBeep = True
        Me.lblDamdang.ReadOnly = True
        Me.lblDamdang.Size = New System.Drawing.Size(151, 21)
        Me.lblDamdang.TabIndex = 39
        '
        'lblDocNumber
        '
        Me.lblDocNumber.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblDocNumber.Border.Class = "TextBoxBorder"
        Me.lblDocNumber.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDocNumber.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDocNumber.Location = New System.Drawing.Point(71, 8)
        Me.lblDocNumber.Name = "lblDocNumber"
        Me.lblDocNumber.PreventEnterBeep = True
        Me.lblDocNumber.ReadOnly = True
        Me.lblDocNumber.Size = New System.Drawing.Size(151, 21)
        Me.lblDocNumber.TabIndex = 37
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX14.Location = New System.Drawing.Point(1, 11)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(74, 19)
        Me.LabelX14.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX14.SymbolSize = 10.0!
        Me.LabelX14.TabIndex = 36
        Me.LabelX14.Text = "문서번호"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX15.Location = New System.Drawing.Point(1, 35)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(74, 19)
        Me.LabelX15.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX15.SymbolSize = 10.0!
        Me.LabelX15.TabIndex = 38
        Me.LabelX15.Text = "담당자"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX28
        '
        Me.LabelX28.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.Font = New System.Drawing.Font("돋움", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX28.Location = New System.Drawing.Point(248, 11)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(88, 19)
        Me.LabelX28.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX28.SymbolSize = 10.0!
        Me.LabelX28.TabIndex = 42
        Me.LabelX28.Text = "문서완료일자"
        Me.LabelX28.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX30
        '
        Me.LabelX30.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX30.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX30.Location = New System.Drawing.Point(1, 80)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(74, 19)
        Me.LabelX30.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX30.SymbolSize = 10.0!
        Me.LabelX30.TabIndex = 56
        Me.LabelX30.Text = "관련근거"
        Me.LabelX30.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblJChongKumak
        '
        Me.lblJChongKumak.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJChongKumak.Border.Class = "TextBoxBorder"
        Me.lblJChongKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJChongKumak.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblJChongKumak.Location = New System.Drawing.Point(71, 55)
        Me.lblJChongKumak.Name = "lblJChongKumak"
        Me.lblJChongKumak.PreventEnterBeep = True
        Me.lblJChongKumak.ReadOnly = True
        Me.lblJChongKumak.Size = New System.Drawing.Size(151, 21)
        Me.lblJChongKumak.TabIndex = 53
        Me.lblJChongKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX33
        '
        Me.LabelX33.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX33.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX33.ForeColor = System.Drawing.Color.Blue
        Me.LabelX33.Location = New System.Drawing.Point(1, 58)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(74, 19)
        Me.LabelX33.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX33.SymbolSize = 10.0!
        Me.LabelX33.TabIndex = 52
        Me.LabelX33.Text = "총진료비"
        Me.LabelX33.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblJChasu)
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Controls.Add(Me.lblYoyangName)
        Me.Panel2.Controls.Add(Me.LabelX1)
        Me.Panel2.Controls.Add(Me.lblTDate)
        Me.Panel2.Controls.Add(Me.LabelX19)
        Me.Panel2.Controls.Add(Me.lblAcNumber)
        Me.Panel2.Controls.Add(Me.LabelX21)
        Me.Panel2.Controls.Add(Me.lblYoyangKiho)
        Me.Panel2.Controls.Add(Me.LabelX16)
        Me.Panel2.Controls.Add(Me.lblChasu)
        Me.Panel2.Controls.Add(Me.LabelX17)
        Me.Panel2.Controls.Add(Me.lblVersion)
        Me.Panel2.Controls.Add(Me.lblTName)
        Me.Panel2.Controls.Add(Me.LabelX12)
        Me.Panel2.Controls.Add(Me.lblBoGubun)
        Me.Panel2.Controls.Add(Me.LabelX11)
        Me.Panel2.Controls.Add(Me.txtChamgo)
        Me.Panel2.Controls.Add(Me.lblSaup)
        Me.Panel2.Controls.Add(Me.lblSChasu)
        Me.Panel2.Controls.Add(Me.lblChungguNO)
        Me.Panel2.Controls.Add(Me.lblSeosik)
        Me.Panel2.Controls.Add(Me.LabelX18)
        Me.Panel2.Controls.Add(Me.LabelX20)
        Me.Panel2.Controls.Add(Me.LabelX22)
        Me.Panel2.Controls.Add(Me.LabelX24)
        Me.Panel2.Controls.Add(Me.LabelX25)
        Me.Panel2.Controls.Add(Me.LabelX26)
        Me.Panel2.Controls.Add(Me.lblJaboKiho)
        Me.Panel2.Controls.Add(Me.LabelX27)
        Me.Panel2.Controls.Add(Me.lblCIlyun)
        Me.Panel2.Controls.Add(Me.LabelX29)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(387, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(781, 151)
        Me.Panel2.TabIndex = 82
        '
        'lblJChasu
        '
        Me.lblJChasu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJChasu.Border.Class = "TextBoxBorder"
        Me.lblJChasu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJChasu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblJChasu.Location = New System.Drawing.Point(568, 26)
        Me.lblJChasu.Name = "lblJChasu"
        Me.lblJChasu.PreventEnterBeep = True
        Me.lblJChasu.ReadOnly = True
        Me.lblJChasu.Size = New System.Drawing.Size(56, 21)
        Me.lblJChasu.TabIndex = 84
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
        Me.LabelX2.Location = New System.Drawing.Point(467, 53)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(101, 19)
        Me.LabelX2.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 83
        Me.LabelX2.Text = "심사차수"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblYoyangName
        '
        Me.lblYoyangName.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYoyangName.Border.Class = "TextBoxBorder"
        Me.lblYoyangName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangName.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYoyangName.Location = New System.Drawing.Point(568, 2)
        Me.lblYoyangName.Name = "lblYoyangName"
        Me.lblYoyangName.PreventEnterBeep = True
        Me.lblYoyangName.ReadOnly = True
        Me.lblYoyangName.Size = New System.Drawing.Size(207, 21)
        Me.lblYoyangName.TabIndex = 81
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
        Me.LabelX1.Location = New System.Drawing.Point(467, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(101, 19)
        Me.LabelX1.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 82
        Me.LabelX1.Text = "요양기관명칭"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblTDate
        '
        Me.lblTDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblTDate.Border.Class = "TextBoxBorder"
        Me.lblTDate.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTDate.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.lblTDate.Location = New System.Drawing.Point(386, 26)
        Me.lblTDate.Name = "lblTDate"
        Me.lblTDate.PreventEnterBeep = True
        Me.lblTDate.ReadOnly = True
        Me.lblTDate.Size = New System.Drawing.Size(76, 21)
        Me.lblTDate.TabIndex = 77
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX19.Location = New System.Drawing.Point(316, 30)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(74, 19)
        Me.LabelX19.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX19.SymbolSize = 10.0!
        Me.LabelX19.TabIndex = 80
        Me.LabelX19.Text = "통보일자"
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblAcNumber
        '
        Me.lblAcNumber.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblAcNumber.Border.Class = "TextBoxBorder"
        Me.lblAcNumber.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAcNumber.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.lblAcNumber.Location = New System.Drawing.Point(699, 25)
        Me.lblAcNumber.Name = "lblAcNumber"
        Me.lblAcNumber.PreventEnterBeep = True
        Me.lblAcNumber.ReadOnly = True
        Me.lblAcNumber.Size = New System.Drawing.Size(76, 21)
        Me.lblAcNumber.TabIndex = 79
        '
        'LabelX21
        '
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX21.Location = New System.Drawing.Point(629, 30)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(74, 19)
        Me.LabelX21.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX21.SymbolSize = 10.0!
        Me.LabelX21.TabIndex = 78
        Me.LabelX21.Text = "접수번호"
        Me.LabelX21.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYoyangKiho.Border.Class = "TextBoxBorder"
        Me.lblYoyangKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangKiho.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYoyangKiho.Location = New System.Drawing.Point(387, 2)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.PreventEnterBeep = True
        Me.lblYoyangKiho.ReadOnly = True
        Me.lblYoyangKiho.Size = New System.Drawing.Size(76, 21)
        Me.lblYoyangKiho.TabIndex = 73
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX16.Location = New System.Drawing.Point(316, 6)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(74, 19)
        Me.LabelX16.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX16.SymbolSize = 10.0!
        Me.LabelX16.TabIndex = 76
        Me.LabelX16.Text = "요양기호"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblChasu
        '
        Me.lblChasu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChasu.Border.Class = "TextBoxBorder"
        Me.lblChasu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChasu.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChasu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblChasu.Location = New System.Drawing.Point(238, 26)
        Me.lblChasu.Name = "lblChasu"
        Me.lblChasu.PreventEnterBeep = True
        Me.lblChasu.ReadOnly = True
        Me.lblChasu.Size = New System.Drawing.Size(76, 22)
        Me.lblChasu.TabIndex = 75
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX17.Location = New System.Drawing.Point(168, 30)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(74, 19)
        Me.LabelX17.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX17.SymbolSize = 10.0!
        Me.LabelX17.TabIndex = 74
        Me.LabelX17.Text = "청구차수"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblVersion.Border.Class = "TextBoxBorder"
        Me.lblVersion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblVersion.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(238, 3)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.PreventEnterBeep = True
        Me.lblVersion.ReadOnly = True
        Me.lblVersion.Size = New System.Drawing.Size(76, 22)
        Me.lblVersion.TabIndex = 43
        '
        'lblTName
        '
        Me.lblTName.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblTName.Border.Class = "TextBoxBorder"
        Me.lblTName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTName.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTName.Location = New System.Drawing.Point(238, 51)
        Me.lblTName.Name = "lblTName"
        Me.lblTName.PreventEnterBeep = True
        Me.lblTName.ReadOnly = True
        Me.lblTName.Size = New System.Drawing.Size(76, 21)
        Me.lblTName.TabIndex = 64
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX12.Location = New System.Drawing.Point(168, 53)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(74, 19)
        Me.LabelX12.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 63
        Me.LabelX12.Text = "통보자명"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblBoGubun
        '
        Me.lblBoGubun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblBoGubun.Border.Class = "TextBoxBorder"
        Me.lblBoGubun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBoGubun.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblBoGubun.Location = New System.Drawing.Point(386, 49)
        Me.lblBoGubun.Name = "lblBoGubun"
        Me.lblBoGubun.PreventEnterBeep = True
        Me.lblBoGubun.ReadOnly = True
        Me.lblBoGubun.Size = New System.Drawing.Size(77, 21)
        Me.lblBoGubun.TabIndex = 62
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX11.Location = New System.Drawing.Point(316, 53)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(74, 19)
        Me.LabelX11.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 61
        Me.LabelX11.Text = "보험종별"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtChamgo
        '
        '
        '
        '
        Me.txtChamgo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtChamgo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtChamgo.ForeColor = System.Drawing.Color.Black
        Me.txtChamgo.Location = New System.Drawing.Point(70, 101)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.ReadOnly = True
        Me.txtChamgo.Rtf = "{\rtf1\ansi\ansicpg949\deff0\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\fcharse" &
    "t129 \'b5\'b8\'bf\'f2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1\pard\lang1042\f0\fs18\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtChamgo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtChamgo.Size = New System.Drawing.Size(704, 40)
        Me.txtChamgo.TabIndex = 57
        '
        'lblSaup
        '
        Me.lblSaup.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSaup.Border.Class = "TextBoxBorder"
        Me.lblSaup.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaup.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSaup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSaup.Location = New System.Drawing.Point(71, 27)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.PreventEnterBeep = True
        Me.lblSaup.ReadOnly = True
        Me.lblSaup.Size = New System.Drawing.Size(94, 21)
        Me.lblSaup.TabIndex = 39
        '
        'lblSChasu
        '
        Me.lblSChasu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSChasu.Border.Class = "TextBoxBorder"
        Me.lblSChasu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSChasu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSChasu.Location = New System.Drawing.Point(568, 51)
        Me.lblSChasu.Name = "lblSChasu"
        Me.lblSChasu.PreventEnterBeep = True
        Me.lblSChasu.ReadOnly = True
        Me.lblSChasu.Size = New System.Drawing.Size(56, 21)
        Me.lblSChasu.TabIndex = 41
        '
        'lblChungguNO
        '
        Me.lblChungguNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChungguNO.Border.Class = "TextBoxBorder"
        Me.lblChungguNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChungguNO.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChungguNO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblChungguNO.Location = New System.Drawing.Point(699, 50)
        Me.lblChungguNO.Name = "lblChungguNO"
        Me.lblChungguNO.PreventEnterBeep = True
        Me.lblChungguNO.ReadOnly = True
        Me.lblChungguNO.Size = New System.Drawing.Size(76, 22)
        Me.lblChungguNO.TabIndex = 45
        '
        'lblSeosik
        '
        Me.lblSeosik.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSeosik.Border.Class = "TextBoxBorder"
        Me.lblSeosik.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSeosik.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSeosik.Location = New System.Drawing.Point(71, 3)
        Me.lblSeosik.Name = "lblSeosik"
        Me.lblSeosik.PreventEnterBeep = True
        Me.lblSeosik.ReadOnly = True
        Me.lblSeosik.Size = New System.Drawing.Size(94, 21)
        Me.lblSeosik.TabIndex = 37
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX18.Location = New System.Drawing.Point(1, 6)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(74, 19)
        Me.LabelX18.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX18.SymbolSize = 10.0!
        Me.LabelX18.TabIndex = 36
        Me.LabelX18.Text = "서식번호"
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX20.Location = New System.Drawing.Point(1, 30)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(74, 19)
        Me.LabelX20.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX20.SymbolSize = 10.0!
        Me.LabelX20.TabIndex = 38
        Me.LabelX20.Text = "사업자"
        Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX22
        '
        Me.LabelX22.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX22.Location = New System.Drawing.Point(467, 30)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(101, 19)
        Me.LabelX22.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX22.SymbolSize = 10.0!
        Me.LabelX22.TabIndex = 40
        Me.LabelX22.Text = "정산심사차수"
        Me.LabelX22.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX24
        '
        Me.LabelX24.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Font = New System.Drawing.Font("돋움", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX24.Location = New System.Drawing.Point(168, 6)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(68, 19)
        Me.LabelX24.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX24.SymbolSize = 10.0!
        Me.LabelX24.TabIndex = 42
        Me.LabelX24.Text = "VERSION"
        Me.LabelX24.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX25
        '
        Me.LabelX25.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX25.Location = New System.Drawing.Point(1, 102)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(74, 19)
        Me.LabelX25.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX25.SymbolSize = 10.0!
        Me.LabelX25.TabIndex = 56
        Me.LabelX25.Text = "안내사항"
        Me.LabelX25.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX26
        '
        Me.LabelX26.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX26.Location = New System.Drawing.Point(629, 53)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(74, 19)
        Me.LabelX26.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX26.SymbolSize = 10.0!
        Me.LabelX26.TabIndex = 44
        Me.LabelX26.Text = "청구번호"
        Me.LabelX26.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblJaboKiho
        '
        Me.lblJaboKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJaboKiho.Border.Class = "TextBoxBorder"
        Me.lblJaboKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJaboKiho.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblJaboKiho.Location = New System.Drawing.Point(71, 74)
        Me.lblJaboKiho.Name = "lblJaboKiho"
        Me.lblJaboKiho.PreventEnterBeep = True
        Me.lblJaboKiho.ReadOnly = True
        Me.lblJaboKiho.Size = New System.Drawing.Size(243, 21)
        Me.lblJaboKiho.TabIndex = 55
        '
        'LabelX27
        '
        Me.LabelX27.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX27.Location = New System.Drawing.Point(1, 76)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(74, 19)
        Me.LabelX27.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX27.SymbolSize = 10.0!
        Me.LabelX27.TabIndex = 54
        Me.LabelX27.Text = "보험회사"
        Me.LabelX27.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblCIlyun
        '
        Me.lblCIlyun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblCIlyun.Border.Class = "TextBoxBorder"
        Me.lblCIlyun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCIlyun.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCIlyun.Location = New System.Drawing.Point(71, 50)
        Me.lblCIlyun.Name = "lblCIlyun"
        Me.lblCIlyun.PreventEnterBeep = True
        Me.lblCIlyun.ReadOnly = True
        Me.lblCIlyun.Size = New System.Drawing.Size(94, 21)
        Me.lblCIlyun.TabIndex = 53
        '
        'LabelX29
        '
        Me.LabelX29.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX29.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX29.Location = New System.Drawing.Point(1, 53)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(74, 19)
        Me.LabelX29.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX29.SymbolSize = 10.0!
        Me.LabelX29.TabIndex = 52
        Me.LabelX29.Text = "청일련"
        Me.LabelX29.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sprJList
        '
        Me.sprJList.AccessibleDescription = "sprJList, Sheet1, Row 0, Column 0, "
        Me.sprJList.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprJList.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprJList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprJList.HorizontalScrollBar.Name = ""
        Me.sprJList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprJList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprJList.Location = New System.Drawing.Point(0, 0)
        Me.sprJList.Name = "sprJList"
        Me.sprJList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJList_Sheet1})
        Me.sprJList.Size = New System.Drawing.Size(387, 362)
        Me.sprJList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprJList.TabIndex = 3
        Me.sprJList.TabStripInsertTab = False
        Me.sprJList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        '
        'sprJList_Sheet1
        '
        Me.sprJList_Sheet1.Reset()
        Me.sprJList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprJList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJList_Sheet1.ColumnCount = 7
        Me.sprJList_Sheet1.RowCount = 10
        Me.sprJList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.[Default]
        Me.sprJList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "보험회사"
        Me.sprJList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "통보일자"
        Me.sprJList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "접수번호"
        Me.sprJList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청일련"
        Me.sprJList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "청구번호"
        Me.sprJList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "정산심사차수"
        Me.sprJList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "자보기호"
        Me.sprJList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJList_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        Me.sprJList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJList_Sheet1.Columns.Get(0).Label = "보험회사"
        Me.sprJList_Sheet1.Columns.Get(0).Locked = True
        Me.sprJList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(0).Width = 88.0!
        Me.sprJList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(1).Label = "통보일자"
        Me.sprJList_Sheet1.Columns.Get(1).Locked = True
        Me.sprJList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(1).Width = 67.0!
        Me.sprJList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(2).Label = "접수번호"
        Me.sprJList_Sheet1.Columns.Get(2).Locked = True
        Me.sprJList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(2).Width = 65.0!
        Me.sprJList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(3).Label = "청일련"
        Me.sprJList_Sheet1.Columns.Get(3).Locked = True
        Me.sprJList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(3).Width = 57.0!
        Me.sprJList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(4).Label = "청구번호"
        Me.sprJList_Sheet1.Columns.Get(4).Locked = True
        Me.sprJList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(4).Width = 69.0!
        Me.sprJList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(5).Label = "정산심사차수"
        Me.sprJList_Sheet1.Columns.Get(5).Locked = True
        Me.sprJList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJList_Sheet1.Columns.Get(6).Label = "자보기호"
        Me.sprJList_Sheet1.Columns.Get(6).Locked = True
        Me.sprJList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJList_Sheet1.Columns.Get(6).Width = 110.0!
        Me.sprJList_Sheet1.DataAutoSizeColumns = False
        Me.sprJList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.DefaultStyle.Locked = False
        Me.sprJList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprJList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprJList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprJList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackColor = System.Drawing.Color.RosyBrown
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.lblDup)
        Me.ItemPanel1.Controls.Add(Me.dtpYm)
        Me.ItemPanel1.Controls.Add(Me.LabelX10)
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnCancel, Me.btnPrint, Me.btnPrinterSet, Me.btnExit})
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1168, 34)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel1.TabIndex = 80
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'lblDup
        '
        '
        '
        '
        Me.lblDup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDup.Location = New System.Drawing.Point(197, 7)
        Me.lblDup.Name = "lblDup"
        Me.lblDup.Size = New System.Drawing.Size(75, 23)
        Me.lblDup.TabIndex = 38
        Me.lblDup.Text = "LabelX50"
        Me.lblDup.Visible = False
        '
        'dtpYm
        '
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpYm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYm.Location = New System.Drawing.Point(76, 4)
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(99, 22)
        Me.dtpYm.TabIndex = 0
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX10.Location = New System.Drawing.Point(2, 6)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(84, 19)
        Me.LabelX10.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX10.SymbolSize = 10.0!
        Me.LabelX10.TabIndex = 37
        Me.LabelX10.Text = "해당년월"
        '
        'btnCancel
        '
        Me.btnCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF01E)
        Me.btnCancel.SymbolSize = 15.0!
        Me.btnCancel.Tag = "3"
        Me.btnCancel.Text = "취소"
        '
        'btnPrint
        '
        Me.btnPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF02F)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.Tag = "4"
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnPrinterSet
        '
        Me.btnPrinterSet.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPrinterSet.Name = "btnPrinterSet"
        Me.btnPrinterSet.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF013)
        Me.btnPrinterSet.SymbolSize = 15.0!
        Me.btnPrinterSet.Text = "설정"
        '
        'btnExit
        '
        Me.btnExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.Tag = "5"
        Me.btnExit.Text = "종료(&X)"
        '
        'sprN1303
        '
        Me.sprN1303.AccessibleDescription = "sprN1303, Sheet1, Row 0, Column 0, "
        Me.sprN1303.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprN1303.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprN1303.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprN1303.HorizontalScrollBar.Name = ""
        Me.sprN1303.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprN1303.Location = New System.Drawing.Point(0, 396)
        Me.sprN1303.Name = "sprN1303"
        Me.sprN1303.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprN1303_Sheet1})
        Me.sprN1303.Size = New System.Drawing.Size(1168, 218)
        Me.sprN1303.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprN1303.TabIndex = 81
        Me.sprN1303.TabStripInsertTab = False
        Me.sprN1303.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        '
        'sprN1303_Sheet1
        '
        Me.sprN1303_Sheet1.Reset()
        Me.sprN1303_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprN1303_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprN1303_Sheet1.ColumnCount = 9
        Me.sprN1303_Sheet1.ColumnHeader.RowCount = 2
        Me.sprN1303_Sheet1.RowCount = 10
        Me.sprN1303_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.[Default]
        Me.sprN1303_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN1303_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprN1303_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprN1303_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN1303_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN1303_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprN1303_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprN1303_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "명일련"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "수진자명"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "사고접수번호"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 5
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "정산심사 결정차액"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "결정내용"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "진료비총액"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "환자납부총액"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "결정차액"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "결정액1항"
        Me.sprN1303_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "결정액2항"
        Me.sprN1303_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN1303_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprN1303_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprN1303_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN1303_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprN1303_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(0).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprN1303_Sheet1.Columns.Get(1).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(1).Width = 80.0!
        Me.sprN1303_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprN1303_Sheet1.Columns.Get(2).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(2).Width = 150.0!
        Me.sprN1303_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprN1303_Sheet1.Columns.Get(3).Label = "진료비총액"
        Me.sprN1303_Sheet1.Columns.Get(3).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(3).Width = 80.0!
        Me.sprN1303_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprN1303_Sheet1.Columns.Get(4).Label = "환자납부총액"
        Me.sprN1303_Sheet1.Columns.Get(4).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(4).Width = 80.0!
        Me.sprN1303_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprN1303_Sheet1.Columns.Get(5).Label = "결정차액"
        Me.sprN1303_Sheet1.Columns.Get(5).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(5).Width = 80.0!
        Me.sprN1303_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprN1303_Sheet1.Columns.Get(6).Label = "결정액1항"
        Me.sprN1303_Sheet1.Columns.Get(6).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(6).Width = 80.0!
        Me.sprN1303_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprN1303_Sheet1.Columns.Get(7).Label = "결정액2항"
        Me.sprN1303_Sheet1.Columns.Get(7).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(7).Width = 80.0!
        GeneralCellType1.Multiline = True
        GeneralCellType1.WordWrap = True
        Me.sprN1303_Sheet1.Columns.Get(8).CellType = GeneralCellType1
        Me.sprN1303_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprN1303_Sheet1.Columns.Get(8).Locked = True
        Me.sprN1303_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.Columns.Get(8).Width = 500.0!
        Me.sprN1303_Sheet1.DataAutoSizeColumns = False
        Me.sprN1303_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.DefaultStyle.Locked = False
        Me.sprN1303_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprN1303_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN1303_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprN1303_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprN1303_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN1303_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprN1303_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprN1303_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN1303_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprN1303_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer3.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer3.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer3.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer3.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprN1303_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer3
        Me.sprN1303_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN1303_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprN1303_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprN1303_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprN1303_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprN1303_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN1303_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprN1303_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprN1303_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN1303_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN1303_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN1303_Sheet1.SheetCornerStyle.Locked = False
        Me.sprN1303_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprN1303_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN1303_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEDICARDecision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1168, 614)
        Me.Controls.Add(Me.sprN1303)
        Me.Controls.Add(Me.pnlcenter)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDICARDecision"
        Me.Text = "이의제기 결과 통보서"
        Me.pnlcenter.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprJList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel1.ResumeLayout(False)
        Me.ItemPanel1.PerformLayout()
        CType(Me.sprN1303, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprN1303_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlcenter As Panel
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents lblDup As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpYm As DateTimePicker
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sprN1303 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprN1303_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblTDate As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblAcNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblVersion As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblTName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblBoGubun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblSaup As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblChungguNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSeosik As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX26 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJaboKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblCIlyun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX29 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYoyangName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel3 As Panel
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblBuseo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTel As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDocEDate As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJBonKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChaKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtReason As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblDamdang As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDocNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX30 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChongKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX33 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtBigo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents btnPrinterSet As DevComponents.DotNetBar.ButtonItem
End Class
