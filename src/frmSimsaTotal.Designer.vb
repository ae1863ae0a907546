Partial Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimsaTotal))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.TongGraph1 = New cspControls.TongGraph()
        Me.dtpSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.dtpPrintYmd = New System.Windows.Forms.DateTimePicker()
        Me.pnlSaup = New System.Windows.Forms.Panel()
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.cmbJogun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnStart = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.btnGraph = New DevComponents.DotNetBar.ButtonX()
        Me.btnSetup = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.saveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.sprChasu = New FarPoint.Win.Spread.FpSpread()
        Me.sprChasu_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.PanelEx1.SuspendLayout()
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSaup.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.TongGraph1)
        Me.PanelEx1.Controls.Add(Me.dtpSymd)
        Me.PanelEx1.Controls.Add(Me.dtpEymd)
        Me.PanelEx1.Controls.Add(Me.LabelX2)
        Me.PanelEx1.Controls.Add(Me.dtpPrintYmd)
        Me.PanelEx1.Controls.Add(Me.pnlSaup)
        Me.PanelEx1.Controls.Add(Me.LabelX5)
        Me.PanelEx1.Controls.Add(Me.cmbJogun)
        Me.PanelEx1.Controls.Add(Me.LabelX3)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(489, 141)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 48
        '
        'TongGraph1
        '
        Me.TongGraph1.BackColor = System.Drawing.Color.White
        Me.TongGraph1.Location = New System.Drawing.Point(21, 66)
        Me.TongGraph1.Name = "TongGraph1"
        Me.TongGraph1.SharedChkChecked = False
        Me.TongGraph1.SharedCmbGubun = ""
        Me.TongGraph1.SharedCmbGubunVisible = True
        Me.TongGraph1.SharedCmbOptionTxt = ""
        Me.TongGraph1.SharedCmbOptionVisible = True
        Me.TongGraph1.SharedCmbTxt = ""
        Me.TongGraph1.SharedCmkTxt = ""
        Me.TongGraph1.SharedCmkVisible = True
        Me.TongGraph1.SharedTxt = ""
        Me.TongGraph1.Size = New System.Drawing.Size(384, 56)
        Me.TongGraph1.TabIndex = 63
        '
        'dtpSymd
        '
        Me.dtpSymd.AutoAdvance = True
        Me.dtpSymd.AutoSelectDate = True
        '
        '
        '
        Me.dtpSymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpSymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpSymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpSymd.ButtonDropDown.Visible = True
        Me.dtpSymd.CustomFormat = "yyyy-MM"
        Me.dtpSymd.Format = DevComponents.Editors.eDateTimePickerFormat.CustomFormat
        Me.dtpSymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpSymd.IsPopupCalendarOpen = False
        Me.dtpSymd.Location = New System.Drawing.Point(317, 35)
        '
        '
        '
        Me.dtpSymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpSymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpSymd.Name = "dtpSymd"
        Me.dtpSymd.Size = New System.Drawing.Size(82, 21)
        Me.dtpSymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpSymd.TabIndex = 61
        Me.dtpSymd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'dtpEymd
        '
        Me.dtpEymd.AutoAdvance = True
        Me.dtpEymd.AutoSelectDate = True
        '
        '
        '
        Me.dtpEymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpEymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEymd.ButtonDropDown.Visible = True
        Me.dtpEymd.CustomFormat = "yyyy-MM"
        Me.dtpEymd.Format = DevComponents.Editors.eDateTimePickerFormat.CustomFormat
        Me.dtpEymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpEymd.IsPopupCalendarOpen = False
        Me.dtpEymd.Location = New System.Drawing.Point(404, 35)
        '
        '
        '
        Me.dtpEymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(82, 21)
        Me.dtpEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpEymd.TabIndex = 62
        Me.dtpEymd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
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
        Me.LabelX2.Location = New System.Drawing.Point(230, 37)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(86, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 51
        Me.LabelX2.Text = "조회월"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dtpPrintYmd
        '
        Me.dtpPrintYmd.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpPrintYmd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPrintYmd.Location = New System.Drawing.Point(107, 37)
        Me.dtpPrintYmd.Name = "dtpPrintYmd"
        Me.dtpPrintYmd.Size = New System.Drawing.Size(96, 22)
        Me.dtpPrintYmd.TabIndex = 41
        '
        'pnlSaup
        '
        Me.pnlSaup.Controls.Add(Me.cmbSaup)
        Me.pnlSaup.Controls.Add(Me.LabelX1)
        Me.pnlSaup.Location = New System.Drawing.Point(12, 9)
        Me.pnlSaup.Name = "pnlSaup"
        Me.pnlSaup.Size = New System.Drawing.Size(200, 26)
        Me.pnlSaup.TabIndex = 40
        '
        'cmbSaup
        '
        Me.cmbSaup.DisplayMember = "saup"
        Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSaup.DropDownColumns = "saup"
        Me.cmbSaup.DropDownColumnsHeaders = "사업자"
        Me.cmbSaup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaup.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbSaup.FormattingEnabled = True
        Me.cmbSaup.ItemHeight = 17
        Me.cmbSaup.Location = New System.Drawing.Point(95, 2)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(101, 23)
        Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSaup.TabIndex = 4
        Me.cmbSaup.ValueMember = "doctor_saup"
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
        Me.LabelX1.Location = New System.Drawing.Point(9, 5)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(81, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 3
        Me.LabelX1.Text = "사업자"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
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
        Me.LabelX5.Location = New System.Drawing.Point(19, 41)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(86, 19)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 49
        Me.LabelX5.Text = "출력일자"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbJogun
        '
        Me.cmbJogun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJogun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJogun.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbJogun.FormattingEnabled = True
        Me.cmbJogun.ItemHeight = 17
        Me.cmbJogun.Location = New System.Drawing.Point(318, 8)
        Me.cmbJogun.Name = "cmbJogun"
        Me.cmbJogun.Size = New System.Drawing.Size(140, 23)
        Me.cmbJogun.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbJogun.TabIndex = 45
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
        Me.LabelX3.Location = New System.Drawing.Point(230, 12)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(86, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 44
        Me.LabelX3.Text = "조회구분"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.Panel1)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Font = New System.Drawing.Font("돋움", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1121, 40)
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 47
        Me.pnlTitle.Text = "심사결과 현황"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnStart)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnExcel)
        Me.Panel1.Controls.Add(Me.btnGraph)
        Me.Panel1.Controls.Add(Me.btnSetup)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(622, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(499, 40)
        Me.Panel1.TabIndex = 2
        '
        'btnStart
        '
        Me.btnStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnStart.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnStart.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStart.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnStart.Location = New System.Drawing.Point(60, 0)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(73, 40)
        Me.btnStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnStart.Symbol = ChrW(&HF01D)
        Me.btnStart.SymbolSize = 15.0!
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "조회"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrint.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(133, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(73, 40)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = ChrW(&HF02F)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "출력"
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExcel.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExcel.Location = New System.Drawing.Point(206, 0)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(73, 40)
        Me.btnExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExcel.Symbol = ChrW(&HF1C3)
        Me.btnExcel.SymbolSize = 15.0!
        Me.btnExcel.TabIndex = 2
        Me.btnExcel.Text = "엑셀"
        '
        'btnGraph
        '
        Me.btnGraph.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGraph.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnGraph.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnGraph.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnGraph.Location = New System.Drawing.Point(279, 0)
        Me.btnGraph.Name = "btnGraph"
        Me.btnGraph.Size = New System.Drawing.Size(90, 40)
        Me.btnGraph.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnGraph.Symbol = ChrW(&HF080)
        Me.btnGraph.SymbolColor = System.Drawing.Color.Green
        Me.btnGraph.SymbolSize = 15.0!
        Me.btnGraph.TabIndex = 39
        Me.btnGraph.Text = "그래프"
        Me.btnGraph.Visible = False
        '
        'btnSetup
        '
        Me.btnSetup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSetup.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSetup.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSetup.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSetup.Location = New System.Drawing.Point(369, 0)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSetup.Size = New System.Drawing.Size(65, 40)
        Me.btnSetup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSetup.Symbol = ChrW(&HF013)
        Me.btnSetup.SymbolSize = 15.0!
        Me.btnSetup.TabIndex = 37
        Me.btnSetup.Text = "설정"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExit.Location = New System.Drawing.Point(434, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnExit.Size = New System.Drawing.Size(65, 40)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 38
        Me.btnExit.Text = "종료"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet3, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(0, 181)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(1121, 631)
        Me.sprList.TabIndex = 49
        Me.sprList.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet3"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 11
        Me.sprList_Sheet1.RowCount = 10
        Me.sprList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "구 분"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "청구액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "100/100미만청구액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "심사결정액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "100/100미만심사결정액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "조정금액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "조정비율"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "심사보류액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "본인환급금"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "본인추가금"
        Me.sprList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.OldLace
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).Height = 25.0!
        Me.sprList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(0).Label = " "
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 107.0!
        Me.sprList_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.AliceBlue
        Me.sprList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "구 분"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "구분"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(2).Label = "청구액"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "청구액"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 105.0!
        Me.sprList_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(3).Label = "100/100미만청구액"
        Me.sprList_Sheet1.Columns.Get(3).Tag = "100/100미만청구액"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 105.0!
        Me.sprList_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(4).Label = "심사결정액"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "심사결정액"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 105.0!
        Me.sprList_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(5).Label = "100/100미만심사결정액"
        Me.sprList_Sheet1.Columns.Get(5).Tag = "100/100미만심사결정액"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 105.0!
        Me.sprList_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(6).Label = "조정금액"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "조정금액"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 105.0!
        Me.sprList_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Label = "조정비율"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Tag = "조정비율"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 56.0!
        Me.sprList_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(8).Label = "심사보류액"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Tag = "심사보류액"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 105.0!
        Me.sprList_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(9).Label = "본인환급금"
        Me.sprList_Sheet1.Columns.Get(9).Locked = True
        Me.sprList_Sheet1.Columns.Get(9).Tag = "본인환급금"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Width = 105.0!
        Me.sprList_Sheet1.Columns.Get(10).CellType = TextCellType11
        Me.sprList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(10).Label = "본인추가금"
        Me.sprList_Sheet1.Columns.Get(10).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Tag = "본인추가금"
        Me.sprList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Width = 104.0!
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.OldLace
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.sprList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.OldLace
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprChasu
        '
        Me.sprChasu.AccessibleDescription = "sprChasu, Sheet1, Row 0, Column 0"
        Me.sprChasu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprChasu.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChasu.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprChasu.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprChasu.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.[Never]
        Me.sprChasu.Location = New System.Drawing.Point(489, 0)
        Me.sprChasu.Name = "sprChasu"
        Me.sprChasu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChasu_Sheet1})
        Me.sprChasu.Size = New System.Drawing.Size(632, 141)
        Me.sprChasu.TabIndex = 53
        Me.sprChasu.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprChasu.TabStripInsertTab = False
        Me.sprChasu.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChasu.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprChasu.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprChasu.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprChasu_Sheet1.Reset()
        Me.sprChasu_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChasu_Sheet1.ColumnCount = 17
        Me.sprChasu_Sheet1.RowCount = 10
        Me.sprChasu_Sheet1.Cells.Get(0, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 16).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 13).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 14).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 15).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 16).Value = ""
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "진료월"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "외/입"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "유형"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "차수"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "청구단위"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구유형"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "청구번호"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "접수번호"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "접수일자"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "sde"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "청구유형구분"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "한방"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "자보기호"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "chunggu"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "gubun"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "사업"
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprChasu_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprChasu_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Label = "C"
        Me.sprChasu_Sheet1.Columns.Get(0).Locked = False
        Me.sprChasu_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprChasu_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Width = 25.0!
        Me.sprChasu_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprChasu_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(1).Label = "진료월"
        Me.sprChasu_Sheet1.Columns.Get(1).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(1).Tag = "진료월"
        Me.sprChasu_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(2).Label = "외/입"
        Me.sprChasu_Sheet1.Columns.Get(2).Tag = "외/입"
        Me.sprChasu_Sheet1.Columns.Get(2).Width = 36.0!
        Me.sprChasu_Sheet1.Columns.Get(3).Label = "유형"
        Me.sprChasu_Sheet1.Columns.Get(3).Tag = "유형"
        Me.sprChasu_Sheet1.Columns.Get(3).Width = 88.0!
        Me.sprChasu_Sheet1.Columns.Get(4).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(4).Label = "차수"
        Me.sprChasu_Sheet1.Columns.Get(4).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(4).Tag = "차수"
        Me.sprChasu_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(4).Width = 37.0!
        Me.sprChasu_Sheet1.Columns.Get(5).CellType = TextCellType14
        Me.sprChasu_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(5).Label = "청구단위"
        Me.sprChasu_Sheet1.Columns.Get(5).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(5).Tag = "청구단위"
        Me.sprChasu_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(6).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(6).Label = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(6).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(6).Tag = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(6).Width = 66.0!
        Me.sprChasu_Sheet1.Columns.Get(7).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(7).Label = "청구번호"
        Me.sprChasu_Sheet1.Columns.Get(7).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(7).Tag = "청구번호"
        Me.sprChasu_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(7).Width = 84.0!
        Me.sprChasu_Sheet1.Columns.Get(8).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(8).Label = "접수번호"
        Me.sprChasu_Sheet1.Columns.Get(8).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(8).Tag = "접수번호"
        Me.sprChasu_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(8).Width = 67.0!
        Me.sprChasu_Sheet1.Columns.Get(9).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(9).Label = "접수일자"
        Me.sprChasu_Sheet1.Columns.Get(9).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(9).Tag = "접수일자"
        Me.sprChasu_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(9).Width = 98.0!
        Me.sprChasu_Sheet1.Columns.Get(10).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(10).Label = "sde"
        Me.sprChasu_Sheet1.Columns.Get(10).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(10).Tag = "sde"
        Me.sprChasu_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(10).Width = 40.0!
        Me.sprChasu_Sheet1.Columns.Get(11).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(11).Label = "청구유형구분"
        Me.sprChasu_Sheet1.Columns.Get(11).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(11).Tag = "청구유형구분"
        Me.sprChasu_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(11).Width = 34.0!
        Me.sprChasu_Sheet1.Columns.Get(12).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(12).Label = "한방"
        Me.sprChasu_Sheet1.Columns.Get(12).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(12).Tag = "한방"
        Me.sprChasu_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(13).Label = "자보기호"
        Me.sprChasu_Sheet1.Columns.Get(13).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(13).Tag = "자보기호"
        Me.sprChasu_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(14).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(14).Label = "chunggu"
        Me.sprChasu_Sheet1.Columns.Get(14).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(14).Tag = "chunggu"
        Me.sprChasu_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(15).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(15).Label = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(15).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(15).Tag = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(16).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(16).Label = "사업"
        Me.sprChasu_Sheet1.Columns.Get(16).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(16).Tag = "사업"
        Me.sprChasu_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(16).Width = 37.0!
        Me.sprChasu_Sheet1.DataAutoSizeColumns = False
        Me.sprChasu_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.CellType = TextCellType15
        Me.sprChasu_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprChasu_Sheet1.DefaultStyle.Locked = True
        Me.sprChasu_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprChasu_Sheet1.DefaultStyle.Renderer = TextCellType15
        Me.sprChasu_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprChasu_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprChasu_Sheet1.Protect = True
        Me.sprChasu_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprChasu_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprChasu_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprChasu_Sheet1.SheetCornerStyle.Locked = False
        Me.sprChasu_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprChasu_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlTop
        '
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlTop.Controls.Add(Me.sprChasu)
        Me.pnlTop.Controls.Add(Me.PanelEx1)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 40)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1121, 141)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnlTop.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 59
        '
        'Bar
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar.Location = New System.Drawing.Point(0, 794)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1121, 18)
        Me.Bar.TabIndex = 66
        Me.Bar.Text = "ProgressBarX1"
        '
        'frmSimsaTotal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1121, 812)
        Me.Controls.Add(Me.Bar)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSimsaTotal"
        Me.Text = "심사결과 현황"
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSaup.ResumeLayout(False)
        Me.pnlTitle.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
