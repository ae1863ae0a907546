<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDICARResultPrint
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
        Dim EnhancedFocusIndicatorRenderer2 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer4 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType3 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDICARResultPrint))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtChungguNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.txtCilyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.txtMcNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.txtAcNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtSChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtJaboKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnStart = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.tabEDI = New DevComponents.DotNetBar.SuperTabStrip()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_심결현황 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_심결명단 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_심결내역 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_심결원외처방 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.tabEDI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_심결현황, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_심결명단, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_심결내역, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_심결원외처방, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtChungguNO)
        Me.Panel1.Controls.Add(Me.LabelX9)
        Me.Panel1.Controls.Add(Me.txtCilyun)
        Me.Panel1.Controls.Add(Me.LabelX8)
        Me.Panel1.Controls.Add(Me.txtMcNumber)
        Me.Panel1.Controls.Add(Me.LabelX7)
        Me.Panel1.Controls.Add(Me.txtAcNumber)
        Me.Panel1.Controls.Add(Me.txtTYmd)
        Me.Panel1.Controls.Add(Me.LabelX6)
        Me.Panel1.Controls.Add(Me.txtSChasu)
        Me.Panel1.Controls.Add(Me.LabelX3)
        Me.Panel1.Controls.Add(Me.LabelX2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1084, 31)
        Me.Panel1.TabIndex = 14
        '
        'txtChungguNO
        '
        Me.txtChungguNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtChungguNO.Border.Class = "TextBoxBorder"
        Me.txtChungguNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChungguNO.Location = New System.Drawing.Point(809, 5)
        Me.txtChungguNO.Name = "txtChungguNO"
        Me.txtChungguNO.PreventEnterBeep = True
        Me.txtChungguNO.ReadOnly = True
        Me.txtChungguNO.Size = New System.Drawing.Size(95, 21)
        Me.txtChungguNO.TabIndex = 70
        Me.txtChungguNO.TabStop = False
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX9.Location = New System.Drawing.Point(733, 7)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(84, 19)
        Me.LabelX9.Symbol = Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 69
        Me.LabelX9.Text = "청구번호"
        '
        'txtCilyun
        '
        Me.txtCilyun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtCilyun.Border.Class = "TextBoxBorder"
        Me.txtCilyun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCilyun.Location = New System.Drawing.Point(696, 5)
        Me.txtCilyun.Name = "txtCilyun"
        Me.txtCilyun.PreventEnterBeep = True
        Me.txtCilyun.ReadOnly = True
        Me.txtCilyun.Size = New System.Drawing.Size(31, 21)
        Me.txtCilyun.TabIndex = 68
        Me.txtCilyun.TabStop = False
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(582, 7)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(124, 19)
        Me.LabelX8.Symbol = Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 67
        Me.LabelX8.Text = "청구서일련번호"
        '
        'txtMcNumber
        '
        Me.txtMcNumber.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtMcNumber.Border.Class = "TextBoxBorder"
        Me.txtMcNumber.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMcNumber.Location = New System.Drawing.Point(524, 5)
        Me.txtMcNumber.Name = "txtMcNumber"
        Me.txtMcNumber.PreventEnterBeep = True
        Me.txtMcNumber.ReadOnly = True
        Me.txtMcNumber.Size = New System.Drawing.Size(52, 21)
        Me.txtMcNumber.TabIndex = 66
        Me.txtMcNumber.TabStop = False
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(449, 7)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(84, 19)
        Me.LabelX7.Symbol = Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 65
        Me.LabelX7.Text = "묶음번호"
        '
        'txtAcNumber
        '
        Me.txtAcNumber.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtAcNumber.Border.Class = "TextBoxBorder"
        Me.txtAcNumber.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtAcNumber.Location = New System.Drawing.Point(374, 5)
        Me.txtAcNumber.Name = "txtAcNumber"
        Me.txtAcNumber.PreventEnterBeep = True
        Me.txtAcNumber.ReadOnly = True
        Me.txtAcNumber.Size = New System.Drawing.Size(69, 21)
        Me.txtAcNumber.TabIndex = 64
        Me.txtAcNumber.TabStop = False
        '
        'txtTYmd
        '
        Me.txtTYmd.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtTYmd.Border.Class = "TextBoxBorder"
        Me.txtTYmd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtTYmd.Location = New System.Drawing.Point(231, 5)
        Me.txtTYmd.Name = "txtTYmd"
        Me.txtTYmd.PreventEnterBeep = True
        Me.txtTYmd.ReadOnly = True
        Me.txtTYmd.Size = New System.Drawing.Size(62, 21)
        Me.txtTYmd.TabIndex = 63
        Me.txtTYmd.TabStop = False
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(155, 7)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(84, 19)
        Me.LabelX6.Symbol = Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 62
        Me.LabelX6.Text = "통보일자"
        '
        'txtSChasu
        '
        Me.txtSChasu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtSChasu.Border.Class = "TextBoxBorder"
        Me.txtSChasu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSChasu.Location = New System.Drawing.Point(77, 5)
        Me.txtSChasu.Name = "txtSChasu"
        Me.txtSChasu.PreventEnterBeep = True
        Me.txtSChasu.ReadOnly = True
        Me.txtSChasu.Size = New System.Drawing.Size(72, 21)
        Me.txtSChasu.TabIndex = 61
        Me.txtSChasu.TabStop = False
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(299, 7)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(84, 19)
        Me.LabelX3.Symbol = Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 57
        Me.LabelX3.Text = "접수번호"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(2, 7)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(84, 19)
        Me.LabelX2.Symbol = Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 55
        Me.LabelX2.Text = "심사차수"
        '
        'txtJaboKiho
        '
        Me.txtJaboKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtJaboKiho.Border.Class = "TextBoxBorder"
        Me.txtJaboKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJaboKiho.Location = New System.Drawing.Point(231, 5)
        Me.txtJaboKiho.Name = "txtJaboKiho"
        Me.txtJaboKiho.PreventEnterBeep = True
        Me.txtJaboKiho.ReadOnly = True
        Me.txtJaboKiho.Size = New System.Drawing.Size(140, 21)
        Me.txtJaboKiho.TabIndex = 5
        Me.txtJaboKiho.TabStop = False
        '
        'txtYoyangKiho
        '
        Me.txtYoyangKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtYoyangKiho.Border.Class = "TextBoxBorder"
        Me.txtYoyangKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYoyangKiho.Location = New System.Drawing.Point(76, 5)
        Me.txtYoyangKiho.Name = "txtYoyangKiho"
        Me.txtYoyangKiho.PreventEnterBeep = True
        Me.txtYoyangKiho.ReadOnly = True
        Me.txtYoyangKiho.Size = New System.Drawing.Size(70, 21)
        Me.txtYoyangKiho.TabIndex = 4
        Me.txtYoyangKiho.TabStop = False
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(152, 7)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(84, 19)
        Me.LabelX1.Symbol = Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 53
        Me.LabelX1.Text = "보험회사"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(2, 7)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(84, 19)
        Me.LabelX5.Symbol = Global.Microsoft.VisualBasic.ChrW(61658)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 51
        Me.LabelX5.Text = "요양기관"
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.btnStart)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.btnExcel)
        Me.pnlTop.Controls.Add(Me.txtYoyangKiho)
        Me.pnlTop.Controls.Add(Me.txtJaboKiho)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Controls.Add(Me.LabelX5)
        Me.pnlTop.Controls.Add(Me.LabelX1)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1084, 32)
        '
        '
        '
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 13
        '
        'btnStart
        '
        Me.btnStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnStart.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnStart.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStart.Location = New System.Drawing.Point(744, 0)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(85, 32)
        Me.btnStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnStart.Symbol = Global.Microsoft.VisualBasic.ChrW(61469)
        Me.btnStart.SymbolSize = 15.0!
        Me.btnStart.TabIndex = 75
        Me.btnStart.Text = "시작(&S)"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrint.Location = New System.Drawing.Point(829, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 32)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = Global.Microsoft.VisualBasic.ChrW(61487)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 76
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExcel.Location = New System.Drawing.Point(914, 0)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(85, 32)
        Me.btnExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExcel.Symbol = Global.Microsoft.VisualBasic.ChrW(61891)
        Me.btnExcel.SymbolSize = 15.0!
        Me.btnExcel.TabIndex = 74
        Me.btnExcel.Text = "엑셀(&E)"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(999, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(85, 32)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = Global.Microsoft.VisualBasic.ChrW(61457)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "종료(&X)"
        '
        'tabEDI
        '
        '
        '
        '
        Me.tabEDI.AutoSelectAttachedControl = False
        '
        '
        '
        Me.tabEDI.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tabEDI.ContainerControlProcessDialogKey = True
        '
        '
        '
        Me.tabEDI.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.tabEDI.ControlBox.MenuBox.Name = ""
        Me.tabEDI.ControlBox.Name = ""
        Me.tabEDI.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.tabEDI.ControlBox.MenuBox, Me.tabEDI.ControlBox.CloseBox})
        Me.tabEDI.ControlBox.Visible = False
        Me.tabEDI.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabEDI.Location = New System.Drawing.Point(0, 63)
        Me.tabEDI.Name = "tabEDI"
        Me.tabEDI.ReorderTabsEnabled = False
        Me.tabEDI.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tabEDI.SelectedTabIndex = 0
        Me.tabEDI.Size = New System.Drawing.Size(1084, 28)
        Me.tabEDI.TabCloseButtonHot = Nothing
        Me.tabEDI.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tabEDI.TabIndex = 49
        Me.tabEDI.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3, Me.SuperTabItem4})
        Me.tabEDI.Text = "SuperTabStrip1"
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "심결현황"
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "심결명단"
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "심결내역"
        '
        'SuperTabItem4
        '
        Me.SuperTabItem4.GlobalItem = False
        Me.SuperTabItem4.Name = "SuperTabItem4"
        Me.SuperTabItem4.Text = "심결원외처방"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "FpSpread1, 심결현황, Row 0, Column 0, "
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.FocusRenderer = EnhancedFocusIndicatorRenderer2
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        Me.sprList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprList.Location = New System.Drawing.Point(0, 91)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_심결현황, Me.sprList_심결명단, Me.sprList_심결내역, Me.sprList_심결원외처방})
        Me.sprList.Size = New System.Drawing.Size(1084, 670)
        Me.sprList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprList.TabIndex = 53
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        Me.sprList.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer4
        Me.sprList.SetViewportLeftColumn(0, 0, 1)
        '
        'sprList_심결현황
        '
        Me.sprList_심결현황.Reset()
        Me.sprList_심결현황.SheetName = "심결현황"
        Me.sprList_심결현황.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_심결현황.ColumnCount = 20
        Me.sprList_심결현황.ColumnHeader.RowCount = 2
        Me.sprList_심결현황.RowCount = 1
        Me.sprList_심결현황.RowHeader.ColumnCount = 0
        Me.sprList_심결현황.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_심결현황.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결현황.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_심결현황.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList_심결현황.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결현황.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결현황.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_심결현황.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_심결현황.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결현황.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 5
        Me.sprList_심결현황.ColumnHeader.Cells.Get(0, 0).Value = "청구사항"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 7
        Me.sprList_심결현황.ColumnHeader.Cells.Get(0, 5).Value = "심사결정사항"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(0, 12).ColumnSpan = 4
        Me.sprList_심결현황.ColumnHeader.Cells.Get(0, 12).Value = "심사불능사항"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(0, 16).ColumnSpan = 4
        Me.sprList_심결현황.ColumnHeader.Cells.Get(0, 16).Value = "심사조정사항"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 0).Value = "건수"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 1).Value = "약제상한" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "차액총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 2).Value = "진료비총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 3).Value = "환자납부" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 4).Value = "심사결정액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 5).Value = "건수"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 6).Value = "수탁기관" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "지급액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 7).Value = "약제상한" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "차액총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 8).Value = "진료비총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 9).Value = "환자납부" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 10).Value = "심사결정액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 11).Value = "약제상한차액조정금액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 12).Value = "건수"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 13).Value = "진료비총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 14).Value = "환자납부" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 15).Value = "청구액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 16).Value = "건수"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 17).Value = "진료비총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 18).Value = "환자납부" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_심결현황.ColumnHeader.Cells.Get(1, 19).Value = "심사조정액"
        Me.sprList_심결현황.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결현황.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_심결현황.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList_심결현황.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결현황.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.sprList_심결현황.ColumnHeader.Rows.Get(1).Height = 30.0!
        Me.sprList_심결현황.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(0).Label = "건수"
        Me.sprList_심결현황.Columns.Get(0).Locked = True
        Me.sprList_심결현황.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(0).Width = 40.0!
        Me.sprList_심결현황.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(1).Label = "약제상한" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "차액총액"
        Me.sprList_심결현황.Columns.Get(1).Locked = True
        Me.sprList_심결현황.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(1).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(2).Label = "진료비총액"
        Me.sprList_심결현황.Columns.Get(2).Locked = True
        Me.sprList_심결현황.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(2).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(3).Label = "환자납부" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_심결현황.Columns.Get(3).Locked = True
        Me.sprList_심결현황.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(3).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(4).Label = "심사결정액"
        Me.sprList_심결현황.Columns.Get(4).Locked = True
        Me.sprList_심결현황.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(4).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(5).Label = "건수"
        Me.sprList_심결현황.Columns.Get(5).Locked = True
        Me.sprList_심결현황.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(5).Width = 40.0!
        Me.sprList_심결현황.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(6).Label = "수탁기관" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "지급액"
        Me.sprList_심결현황.Columns.Get(6).Locked = True
        Me.sprList_심결현황.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(6).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(7).Label = "약제상한" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "차액총액"
        Me.sprList_심결현황.Columns.Get(7).Locked = True
        Me.sprList_심결현황.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(7).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(8).Label = "진료비총액"
        Me.sprList_심결현황.Columns.Get(8).Locked = True
        Me.sprList_심결현황.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(8).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(9).Label = "환자납부" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_심결현황.Columns.Get(9).Locked = True
        Me.sprList_심결현황.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(9).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(10).Label = "심사결정액"
        Me.sprList_심결현황.Columns.Get(10).Locked = True
        Me.sprList_심결현황.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(10).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(11).Label = "약제상한차액조정금액"
        Me.sprList_심결현황.Columns.Get(11).Locked = True
        Me.sprList_심결현황.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(11).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(12).Label = "건수"
        Me.sprList_심결현황.Columns.Get(12).Locked = True
        Me.sprList_심결현황.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(12).Width = 40.0!
        Me.sprList_심결현황.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(13).Label = "진료비총액"
        Me.sprList_심결현황.Columns.Get(13).Locked = True
        Me.sprList_심결현황.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(13).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(14).Label = "환자납부" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_심결현황.Columns.Get(14).Locked = True
        Me.sprList_심결현황.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(14).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(15).Label = "청구액"
        Me.sprList_심결현황.Columns.Get(15).Locked = True
        Me.sprList_심결현황.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(15).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(16).Label = "건수"
        Me.sprList_심결현황.Columns.Get(16).Locked = True
        Me.sprList_심결현황.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(16).Width = 40.0!
        Me.sprList_심결현황.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(17).Label = "진료비총액"
        Me.sprList_심결현황.Columns.Get(17).Locked = True
        Me.sprList_심결현황.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(17).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(18).Label = "환자납부" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_심결현황.Columns.Get(18).Locked = True
        Me.sprList_심결현황.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(18).Width = 75.0!
        Me.sprList_심결현황.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결현황.Columns.Get(19).Label = "심사조정액"
        Me.sprList_심결현황.Columns.Get(19).Locked = True
        Me.sprList_심결현황.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결현황.Columns.Get(19).Width = 75.0!
        Me.sprList_심결현황.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.DefaultStyle.Locked = False
        Me.sprList_심결현황.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_심결현황.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결현황.FilterBar.DefaultStyle.Locked = False
        Me.sprList_심결현황.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList_심결현황.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결현황.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결현황.FilterBarHeaderStyle.Locked = False
        Me.sprList_심결현황.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_심결현황.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결현황.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_심결현황.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_심결현황.Protect = True
        Me.sprList_심결현황.RowHeader.Columns.Default.Resizable = False
        Me.sprList_심결현황.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결현황.RowHeader.DefaultStyle.Locked = False
        Me.sprList_심결현황.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_심결현황.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결현황.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결현황.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결현황.SheetCornerStyle.Locked = False
        Me.sprList_심결현황.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_심결현황.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결현황.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결현황.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprList_심결명단
        '
        Me.sprList_심결명단.Reset()
        Me.sprList_심결명단.SheetName = "심결명단"
        Me.sprList_심결명단.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_심결명단.ColumnCount = 26
        Me.sprList_심결명단.ColumnHeader.RowCount = 2
        Me.sprList_심결명단.RowCount = 1
        Me.sprList_심결명단.RowHeader.ColumnCount = 0
        Me.sprList_심결명단.ActiveColumnIndex = 25
        Me.sprList_심결명단.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_심결명단.Cells.Get(0, 25).Value = ""
        Me.sprList_심결명단.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결명단.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_심결명단.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList_심결명단.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결명단.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결명단.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_심결명단.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_심결명단.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결명단.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 0).Value = "명세서일련번호"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 1).Value = "환자성명"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 2).Value = "사고접수번호"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 3).Value = "진료형태"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 4).Value = "초진료"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 5).Value = "재진료"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 6).Value = "진료개시일"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 7).Value = "상병분류기호"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 8).ColumnSpan = 4
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 8).Value = "청구사항"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 12).ColumnSpan = 6
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 12).Value = "심사결정사항"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 18).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 18).Value = "초진횟수"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 19).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 19).Value = "초진가산횟수"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 20).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 20).Value = "재진횟수"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 21).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 21).Value = "재진가산횟수"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 22).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 22).Value = "입원(내원)일수"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 23).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 23).Value = "진료일수"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 24).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 24).Value = "처방횟수"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 25).RowSpan = 2
        Me.sprList_심결명단.ColumnHeader.Cells.Get(0, 25).Value = "비고"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 8).Value = "약제상한차액총액"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 9).Value = "진료비총액"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 10).Value = "환자납부총액"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 11).Value = "청구액"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 12).Value = "정액/행위별"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 13).Value = "수탁기관지급액"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 14).Value = "약제상한차액총액"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 15).Value = "진료비총액"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 16).Value = "환자납부총액"
        Me.sprList_심결명단.ColumnHeader.Cells.Get(1, 17).Value = "심사결정액"
        Me.sprList_심결명단.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결명단.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_심결명단.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList_심결명단.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결명단.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.sprList_심결명단.ColumnHeader.Rows.Get(1).Height = 30.0!
        Me.sprList_심결명단.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결명단.Columns.Get(0).Locked = True
        Me.sprList_심결명단.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(0).Width = 45.0!
        Me.sprList_심결명단.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결명단.Columns.Get(1).Locked = True
        Me.sprList_심결명단.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결명단.Columns.Get(2).Locked = True
        Me.sprList_심결명단.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(2).Width = 125.0!
        Me.sprList_심결명단.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결명단.Columns.Get(3).Locked = True
        Me.sprList_심결명단.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(3).Width = 30.0!
        Me.sprList_심결명단.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(4).Locked = True
        Me.sprList_심결명단.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(5).Locked = True
        Me.sprList_심결명단.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결명단.Columns.Get(6).Locked = True
        Me.sprList_심결명단.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(6).Width = 70.0!
        Me.sprList_심결명단.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결명단.Columns.Get(7).Locked = True
        Me.sprList_심결명단.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(7).Width = 50.0!
        Me.sprList_심결명단.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(8).Label = "약제상한차액총액"
        Me.sprList_심결명단.Columns.Get(8).Locked = True
        Me.sprList_심결명단.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(8).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(9).Label = "진료비총액"
        Me.sprList_심결명단.Columns.Get(9).Locked = True
        Me.sprList_심결명단.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(9).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(10).Label = "환자납부총액"
        Me.sprList_심결명단.Columns.Get(10).Locked = True
        Me.sprList_심결명단.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(10).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(11).Label = "청구액"
        Me.sprList_심결명단.Columns.Get(11).Locked = True
        Me.sprList_심결명단.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(11).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결명단.Columns.Get(12).Label = "정액/행위별"
        Me.sprList_심결명단.Columns.Get(12).Locked = True
        Me.sprList_심결명단.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(12).Width = 42.0!
        Me.sprList_심결명단.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(13).Label = "수탁기관지급액"
        Me.sprList_심결명단.Columns.Get(13).Locked = True
        Me.sprList_심결명단.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(13).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(14).Label = "약제상한차액총액"
        Me.sprList_심결명단.Columns.Get(14).Locked = True
        Me.sprList_심결명단.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(14).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(15).Label = "진료비총액"
        Me.sprList_심결명단.Columns.Get(15).Locked = True
        Me.sprList_심결명단.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(15).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(16).Label = "환자납부총액"
        Me.sprList_심결명단.Columns.Get(16).Locked = True
        Me.sprList_심결명단.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(16).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(17).Label = "심사결정액"
        Me.sprList_심결명단.Columns.Get(17).Locked = True
        Me.sprList_심결명단.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(17).Width = 67.0!
        Me.sprList_심결명단.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(18).Locked = True
        Me.sprList_심결명단.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(18).Width = 30.0!
        Me.sprList_심결명단.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(19).Locked = True
        Me.sprList_심결명단.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(19).Width = 30.0!
        Me.sprList_심결명단.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(20).Locked = True
        Me.sprList_심결명단.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(20).Width = 30.0!
        Me.sprList_심결명단.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(21).Locked = True
        Me.sprList_심결명단.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(21).Width = 30.0!
        Me.sprList_심결명단.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(22).Locked = True
        Me.sprList_심결명단.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(22).Width = 35.0!
        Me.sprList_심결명단.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(23).Locked = True
        Me.sprList_심결명단.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(23).Width = 30.0!
        Me.sprList_심결명단.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결명단.Columns.Get(24).Locked = True
        Me.sprList_심결명단.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(24).Width = 30.0!
        GeneralCellType1.Multiline = True
        GeneralCellType1.ReadOnly = True
        GeneralCellType1.WordWrap = True
        Me.sprList_심결명단.Columns.Get(25).CellType = GeneralCellType1
        Me.sprList_심결명단.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결명단.Columns.Get(25).Locked = True
        Me.sprList_심결명단.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결명단.Columns.Get(25).Width = 180.0!
        Me.sprList_심결명단.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.DefaultStyle.Locked = False
        Me.sprList_심결명단.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_심결명단.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결명단.FilterBar.DefaultStyle.Locked = False
        Me.sprList_심결명단.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList_심결명단.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결명단.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결명단.FilterBarHeaderStyle.Locked = False
        Me.sprList_심결명단.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_심결명단.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결명단.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_심결명단.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_심결명단.Protect = True
        Me.sprList_심결명단.RowHeader.Columns.Default.Resizable = False
        Me.sprList_심결명단.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결명단.RowHeader.DefaultStyle.Locked = False
        Me.sprList_심결명단.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_심결명단.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결명단.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결명단.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결명단.SheetCornerStyle.Locked = False
        Me.sprList_심결명단.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_심결명단.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결명단.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결명단.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprList_심결내역
        '
        Me.sprList_심결내역.Reset()
        Me.sprList_심결내역.SheetName = "심결내역"
        Me.sprList_심결내역.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_심결내역.ColumnCount = 14
        Me.sprList_심결내역.RowCount = 1
        Me.sprList_심결내역.ActiveColumnIndex = 4
        Me.sprList_심결내역.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_심결내역.Cells.Get(0, 5).Value = ""
        Me.sprList_심결내역.Cells.Get(0, 13).Value = ""
        Me.sprList_심결내역.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결내역.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_심결내역.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList_심결내역.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결내역.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결내역.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_심결내역.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_심결내역.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결내역.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 0).Value = "명세서일련번호"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 1).Value = "환자성명"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 2).Value = "줄번호"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 3).Value = "코드"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 4).Value = "명칭"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 5).Value = "사유"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 6).Value = "일투여"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 7).Value = "총투"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 8).Value = "1회투약"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 9).Value = "단가"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 10).Value = "조정금액"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 11).Value = "상한단가"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 12).Value = "약제상한차액조정금액"
        Me.sprList_심결내역.ColumnHeader.Cells.Get(0, 13).Value = "비고"
        Me.sprList_심결내역.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결내역.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_심결내역.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList_심결내역.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결내역.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.sprList_심결내역.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결내역.Columns.Get(0).Label = "명세서일련번호"
        Me.sprList_심결내역.Columns.Get(0).Locked = True
        Me.sprList_심결내역.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(0).Width = 55.0!
        Me.sprList_심결내역.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결내역.Columns.Get(1).Label = "환자성명"
        Me.sprList_심결내역.Columns.Get(1).Locked = True
        Me.sprList_심결내역.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결내역.Columns.Get(2).Label = "줄번호"
        Me.sprList_심결내역.Columns.Get(2).Locked = True
        Me.sprList_심결내역.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(2).Width = 30.0!
        Me.sprList_심결내역.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결내역.Columns.Get(3).Label = "코드"
        Me.sprList_심결내역.Columns.Get(3).Locked = True
        Me.sprList_심결내역.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(3).Width = 70.0!
        Me.sprList_심결내역.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결내역.Columns.Get(4).Label = "명칭"
        Me.sprList_심결내역.Columns.Get(4).Locked = True
        Me.sprList_심결내역.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(4).Width = 200.0!
        GeneralCellType2.Multiline = True
        GeneralCellType2.ReadOnly = True
        GeneralCellType2.WordWrap = True
        Me.sprList_심결내역.Columns.Get(5).CellType = GeneralCellType2
        Me.sprList_심결내역.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결내역.Columns.Get(5).Label = "사유"
        Me.sprList_심결내역.Columns.Get(5).Locked = True
        Me.sprList_심결내역.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(5).Width = 180.0!
        Me.sprList_심결내역.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결내역.Columns.Get(6).Label = "일투여"
        Me.sprList_심결내역.Columns.Get(6).Locked = True
        Me.sprList_심결내역.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(6).Width = 50.0!
        Me.sprList_심결내역.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결내역.Columns.Get(7).Label = "총투"
        Me.sprList_심결내역.Columns.Get(7).Locked = True
        Me.sprList_심결내역.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(7).Width = 30.0!
        Me.sprList_심결내역.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결내역.Columns.Get(8).Label = "1회투약"
        Me.sprList_심결내역.Columns.Get(8).Locked = True
        Me.sprList_심결내역.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(8).Width = 50.0!
        Me.sprList_심결내역.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결내역.Columns.Get(9).Label = "단가"
        Me.sprList_심결내역.Columns.Get(9).Locked = True
        Me.sprList_심결내역.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(9).Width = 70.0!
        Me.sprList_심결내역.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결내역.Columns.Get(10).Label = "조정금액"
        Me.sprList_심결내역.Columns.Get(10).Locked = True
        Me.sprList_심결내역.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(10).Width = 70.0!
        Me.sprList_심결내역.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결내역.Columns.Get(11).Label = "상한단가"
        Me.sprList_심결내역.Columns.Get(11).Locked = True
        Me.sprList_심결내역.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(11).Width = 70.0!
        Me.sprList_심결내역.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_심결내역.Columns.Get(12).Label = "약제상한차액조정금액"
        Me.sprList_심결내역.Columns.Get(12).Locked = True
        Me.sprList_심결내역.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(12).Width = 70.0!
        Me.sprList_심결내역.Columns.Get(13).CellType = GeneralCellType2
        Me.sprList_심결내역.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결내역.Columns.Get(13).Label = "비고"
        Me.sprList_심결내역.Columns.Get(13).Locked = True
        Me.sprList_심결내역.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결내역.Columns.Get(13).Width = 292.0!
        Me.sprList_심결내역.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.DefaultStyle.Locked = False
        Me.sprList_심결내역.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_심결내역.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결내역.FilterBar.DefaultStyle.Locked = False
        Me.sprList_심결내역.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList_심결내역.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결내역.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결내역.FilterBarHeaderStyle.Locked = False
        Me.sprList_심결내역.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_심결내역.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결내역.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_심결내역.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_심결내역.Protect = True
        Me.sprList_심결내역.RowHeader.Columns.Default.Resizable = False
        Me.sprList_심결내역.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결내역.RowHeader.DefaultStyle.Locked = False
        Me.sprList_심결내역.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_심결내역.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결내역.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결내역.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결내역.SheetCornerStyle.Locked = False
        Me.sprList_심결내역.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_심결내역.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결내역.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결내역.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprList_심결원외처방
        '
        Me.sprList_심결원외처방.Reset()
        Me.sprList_심결원외처방.SheetName = "심결원외처방"
        Me.sprList_심결원외처방.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_심결원외처방.ColumnCount = 7
        Me.sprList_심결원외처방.RowCount = 1
        Me.sprList_심결원외처방.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_심결원외처방.Cells.Get(0, 5).Value = ""
        Me.sprList_심결원외처방.Cells.Get(0, 6).Value = ""
        Me.sprList_심결원외처방.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결원외처방.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_심결원외처방.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList_심결원외처방.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결원외처방.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결원외처방.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_심결원외처방.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_심결원외처방.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결원외처방.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.ColumnHeader.Cells.Get(0, 0).Value = "명세서일련번호"
        Me.sprList_심결원외처방.ColumnHeader.Cells.Get(0, 1).Value = "환자성명"
        Me.sprList_심결원외처방.ColumnHeader.Cells.Get(0, 2).Value = "처방전발급번호"
        Me.sprList_심결원외처방.ColumnHeader.Cells.Get(0, 3).Value = "줄번호"
        Me.sprList_심결원외처방.ColumnHeader.Cells.Get(0, 4).Value = "조정횟수"
        Me.sprList_심결원외처방.ColumnHeader.Cells.Get(0, 5).Value = "사유"
        Me.sprList_심결원외처방.ColumnHeader.Cells.Get(0, 6).Value = "비고"
        Me.sprList_심결원외처방.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결원외처방.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_심결원외처방.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList_심결원외처방.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결원외처방.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.sprList_심결원외처방.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결원외처방.Columns.Get(0).Label = "명세서일련번호"
        Me.sprList_심결원외처방.Columns.Get(0).Locked = True
        Me.sprList_심결원외처방.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결원외처방.Columns.Get(0).Width = 55.0!
        Me.sprList_심결원외처방.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결원외처방.Columns.Get(1).Label = "환자성명"
        Me.sprList_심결원외처방.Columns.Get(1).Locked = True
        Me.sprList_심결원외처방.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결원외처방.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결원외처방.Columns.Get(2).Label = "처방전발급번호"
        Me.sprList_심결원외처방.Columns.Get(2).Locked = True
        Me.sprList_심결원외처방.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결원외처방.Columns.Get(2).Width = 100.0!
        Me.sprList_심결원외처방.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결원외처방.Columns.Get(3).Label = "줄번호"
        Me.sprList_심결원외처방.Columns.Get(3).Locked = True
        Me.sprList_심결원외처방.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결원외처방.Columns.Get(3).Width = 30.0!
        Me.sprList_심결원외처방.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_심결원외처방.Columns.Get(4).Label = "조정횟수"
        Me.sprList_심결원외처방.Columns.Get(4).Locked = True
        Me.sprList_심결원외처방.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결원외처방.Columns.Get(4).Width = 55.0!
        GeneralCellType3.Multiline = True
        GeneralCellType3.ReadOnly = True
        GeneralCellType3.WordWrap = True
        Me.sprList_심결원외처방.Columns.Get(5).CellType = GeneralCellType3
        Me.sprList_심결원외처방.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결원외처방.Columns.Get(5).Label = "사유"
        Me.sprList_심결원외처방.Columns.Get(5).Locked = True
        Me.sprList_심결원외처방.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결원외처방.Columns.Get(5).Width = 230.0!
        Me.sprList_심결원외처방.Columns.Get(6).CellType = GeneralCellType3
        Me.sprList_심결원외처방.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_심결원외처방.Columns.Get(6).Label = "비고"
        Me.sprList_심결원외처방.Columns.Get(6).Locked = True
        Me.sprList_심결원외처방.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_심결원외처방.Columns.Get(6).Width = 500.0!
        Me.sprList_심결원외처방.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.DefaultStyle.Locked = False
        Me.sprList_심결원외처방.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_심결원외처방.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결원외처방.FilterBar.DefaultStyle.Locked = False
        Me.sprList_심결원외처방.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList_심결원외처방.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결원외처방.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결원외처방.FilterBarHeaderStyle.Locked = False
        Me.sprList_심결원외처방.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_심결원외처방.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결원외처방.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_심결원외처방.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_심결원외처방.Protect = True
        Me.sprList_심결원외처방.RowHeader.Columns.Default.Resizable = False
        Me.sprList_심결원외처방.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결원외처방.RowHeader.DefaultStyle.Locked = False
        Me.sprList_심결원외처방.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_심결원외처방.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결원외처방.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_심결원외처방.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_심결원외처방.SheetCornerStyle.Locked = False
        Me.sprList_심결원외처방.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_심결원외처방.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_심결원외처방.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_심결원외처방.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEDICARResultPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1084, 761)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.tabEDI)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlTop)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDICARResultPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "자동차보험 심사결과통보서 출력"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.tabEDI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_심결현황, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_심결명단, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_심결내역, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_심결원외처방, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtChungguNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtCilyun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtMcNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtAcNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtTYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJaboKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents tabEDI As DevComponents.DotNetBar.SuperTabStrip
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_심결현황 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_심결명단 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_심결내역 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_심결원외처방 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
End Class
