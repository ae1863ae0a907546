Partial Class frmEDISutakAddSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType3 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDISutakAddSimsaPrint))
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.dtpYm = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.btnStart = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblYoyangKiho = New System.Windows.Forms.Label()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lblTYmd = New System.Windows.Forms.Label()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblJChasu = New System.Windows.Forms.Label()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmbGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.sprJungsan = New FarPoint.Win.Spread.FpSpread()
        Me.sprJungsan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprJungsan_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.sprJungsan_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.sprJungsan_Sheet4 = New FarPoint.Win.Spread.SheetView()
        Me.sprJungsan_Sheet5 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dtpYm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.sprJungsan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.dtpYm)
        Me.pnlTop.Controls.Add(Me.LabelX4)
        Me.pnlTop.Controls.Add(Me.btnStart)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.btnExcel)
        Me.pnlTop.Controls.Add(Me.btnCancel)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1084, 32)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 16
        '
        'dtpYm
        '
        Me.dtpYm.AllowEmptyState = False
        '
        '
        '
        Me.dtpYm.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpYm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpYm.ButtonDropDown.Visible = True
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpYm.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        Me.dtpYm.IsPopupCalendarOpen = False
        Me.dtpYm.Location = New System.Drawing.Point(76, 5)
        '
        '
        '
        Me.dtpYm.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpYm.MonthCalendar.ClearButtonVisible = True
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.MonthCalendar.DisplayMonth = New Date(2018, 3, 1, 0, 0, 0, 0)
        Me.dtpYm.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpYm.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYm.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpYm.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.MonthCalendar.TodayButtonVisible = True
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(118, 21)
        Me.dtpYm.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpYm.TabIndex = 77
        Me.dtpYm.Value = New Date(2018, 4, 2, 11, 44, 12, 709)
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(2, 7)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(84, 19)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 76
        Me.LabelX4.Text = "해당년월"
        '
        'btnStart
        '
        Me.btnStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnStart.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnStart.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStart.Location = New System.Drawing.Point(659, 0)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(85, 32)
        Me.btnStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnStart.Symbol = ChrW(&HF01D)
        Me.btnStart.SymbolSize = 15.0!
        Me.btnStart.TabIndex = 75
        Me.btnStart.Text = "시작(&S)"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrint.Location = New System.Drawing.Point(744, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 32)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = ChrW(&HF02F)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 74
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExcel.Location = New System.Drawing.Point(829, 0)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(85, 32)
        Me.btnExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExcel.Symbol = ChrW(&HF1C3)
        Me.btnExcel.SymbolSize = 15.0!
        Me.btnExcel.TabIndex = 73
        Me.btnExcel.Text = "엑셀(&E)"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(914, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 32)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.Symbol = ChrW(&HF01E)
        Me.btnCancel.SymbolSize = 15.0!
        Me.btnCancel.TabIndex = 72
        Me.btnCancel.Text = "취소(&C)"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(999, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(85, 32)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 64
        Me.btnExit.Text = "종료(&X)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblYoyangKiho)
        Me.Panel1.Controls.Add(Me.LabelX3)
        Me.Panel1.Controls.Add(Me.lblTYmd)
        Me.Panel1.Controls.Add(Me.LabelX2)
        Me.Panel1.Controls.Add(Me.lblJChasu)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Controls.Add(Me.cmbGubun)
        Me.Panel1.Controls.Add(Me.LabelX5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1084, 31)
        Me.Panel1.TabIndex = 17
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        Me.lblYoyangKiho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYoyangKiho.Location = New System.Drawing.Point(835, 4)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.Size = New System.Drawing.Size(200, 21)
        Me.lblYoyangKiho.TabIndex = 58
        Me.lblYoyangKiho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.LabelX3.Location = New System.Drawing.Point(761, 6)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(84, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 57
        Me.LabelX3.Text = "요양기관"
        '
        'lblTYmd
        '
        Me.lblTYmd.BackColor = System.Drawing.Color.White
        Me.lblTYmd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTYmd.Location = New System.Drawing.Point(605, 4)
        Me.lblTYmd.Name = "lblTYmd"
        Me.lblTYmd.Size = New System.Drawing.Size(100, 21)
        Me.lblTYmd.TabIndex = 56
        Me.lblTYmd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.LabelX2.Location = New System.Drawing.Point(531, 6)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(84, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 55
        Me.LabelX2.Text = "통보일자"
        '
        'lblJChasu
        '
        Me.lblJChasu.BackColor = System.Drawing.Color.White
        Me.lblJChasu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJChasu.Location = New System.Drawing.Point(377, 4)
        Me.lblJChasu.Name = "lblJChasu"
        Me.lblJChasu.Size = New System.Drawing.Size(100, 21)
        Me.lblJChasu.TabIndex = 54
        Me.lblJChasu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.LabelX1.Location = New System.Drawing.Point(303, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(84, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 53
        Me.LabelX1.Text = "심사차수"
        '
        'cmbGubun
        '
        Me.cmbGubun.DisplayMember = "Text"
        Me.cmbGubun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGubun.FormattingEnabled = True
        Me.cmbGubun.ItemHeight = 15
        Me.cmbGubun.Location = New System.Drawing.Point(76, 4)
        Me.cmbGubun.Name = "cmbGubun"
        Me.cmbGubun.Size = New System.Drawing.Size(166, 21)
        Me.cmbGubun.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbGubun.TabIndex = 52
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
        Me.LabelX5.Location = New System.Drawing.Point(2, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(84, 19)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 51
        Me.LabelX5.Text = "출력구분"
        '
        'sprJungsan
        '
        Me.sprJungsan.AccessibleDescription = "sprJungsan, 총합계리스트, Row 0, Column 0"
        Me.sprJungsan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprJungsan.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprJungsan.Font = New System.Drawing.Font("돋움", 8.0!)
        Me.sprJungsan.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprJungsan.HorizontalScrollBar.Name = ""
        Me.sprJungsan.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprJungsan.Location = New System.Drawing.Point(0, 63)
        Me.sprJungsan.Name = "sprJungsan"
        Me.sprJungsan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJungsan_Sheet1, Me.sprJungsan_Sheet2, Me.sprJungsan_Sheet3, Me.sprJungsan_Sheet4, Me.sprJungsan_Sheet5})
        Me.sprJungsan.Size = New System.Drawing.Size(1084, 698)
        Me.sprJungsan.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprJungsan.TabIndex = 22
        Me.sprJungsan.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprJungsan.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprJungsan.VerticalScrollBar.Name = ""
        Me.sprJungsan.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        '
        'sprJungsan_Sheet1
        '
        Me.sprJungsan_Sheet1.Reset()
        Me.sprJungsan_Sheet1.SheetName = "총합계리스트"
        Me.sprJungsan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsan_Sheet1.ColumnCount = 14
        Me.sprJungsan_Sheet1.RowCount = 1
        Me.sprJungsan_Sheet1.RowHeader.ColumnCount = 0
        Me.sprJungsan_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsan_Sheet1.Cells.Get(0, 13).Value = ""
        Me.sprJungsan_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "심사차수"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "접수번호"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "통보일자"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구서일련"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "정산연번"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "결정건수"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "본인부담환급금1"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "본인부담환급금2"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "환수금액"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "요양기관환수금"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "보험자부담환수금"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "보훈부담환수금"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "심사결정액"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "참고사항"
        Me.sprJungsan_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(0).Label = "심사차수"
        Me.sprJungsan_Sheet1.Columns.Get(0).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(0).Tag = "심사차수"
        Me.sprJungsan_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(0).Width = 65.0!
        Me.sprJungsan_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(1).Label = "접수번호"
        Me.sprJungsan_Sheet1.Columns.Get(1).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(1).Tag = "접수번호"
        Me.sprJungsan_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(1).Width = 65.0!
        Me.sprJungsan_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(2).Label = "통보일자"
        Me.sprJungsan_Sheet1.Columns.Get(2).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(2).Tag = "통보일자"
        Me.sprJungsan_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(2).Width = 65.0!
        Me.sprJungsan_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(3).Label = "청구서일련"
        Me.sprJungsan_Sheet1.Columns.Get(3).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(3).Tag = "청구서일련"
        Me.sprJungsan_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(3).Width = 65.0!
        Me.sprJungsan_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(4).Label = "정산연번"
        Me.sprJungsan_Sheet1.Columns.Get(4).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(4).Tag = "정산연번"
        Me.sprJungsan_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(4).Width = 65.0!
        Me.sprJungsan_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(5).Label = "결정건수"
        Me.sprJungsan_Sheet1.Columns.Get(5).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(5).Tag = "결정건수"
        Me.sprJungsan_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(5).Width = 65.0!
        Me.sprJungsan_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(6).Label = "본인부담환급금1"
        Me.sprJungsan_Sheet1.Columns.Get(6).Tag = "본인부담환급금1"
        Me.sprJungsan_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(6).Width = 100.0!
        Me.sprJungsan_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(7).Label = "본인부담환급금2"
        Me.sprJungsan_Sheet1.Columns.Get(7).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(7).Tag = "본인부담환급금2"
        Me.sprJungsan_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(7).Width = 100.0!
        Me.sprJungsan_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(8).Label = "환수금액"
        Me.sprJungsan_Sheet1.Columns.Get(8).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(8).Tag = "환수금액"
        Me.sprJungsan_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(8).Width = 70.0!
        Me.sprJungsan_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(9).Label = "요양기관환수금"
        Me.sprJungsan_Sheet1.Columns.Get(9).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(9).Tag = "요양기관환수금"
        Me.sprJungsan_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(9).Width = 100.0!
        Me.sprJungsan_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(10).Label = "보험자부담환수금"
        Me.sprJungsan_Sheet1.Columns.Get(10).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(10).Tag = "보험자부담환수금"
        Me.sprJungsan_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(10).Width = 100.0!
        Me.sprJungsan_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(11).Label = "보훈부담환수금"
        Me.sprJungsan_Sheet1.Columns.Get(11).Tag = "보훈부담환수금"
        Me.sprJungsan_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(11).Width = 100.0!
        Me.sprJungsan_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(12).Label = "심사결정액"
        Me.sprJungsan_Sheet1.Columns.Get(12).Tag = "심사결정액"
        Me.sprJungsan_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.Columns.Get(12).Width = 100.0!
        GeneralCellType1.Multiline = True
        GeneralCellType1.ReadOnly = True
        GeneralCellType1.WordWrap = True
        Me.sprJungsan_Sheet1.Columns.Get(13).CellType = GeneralCellType1
        Me.sprJungsan_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet1.Columns.Get(13).Label = "참고사항"
        Me.sprJungsan_Sheet1.Columns.Get(13).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(13).Tag = "참고사항"
        Me.sprJungsan_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(13).Width = 244.0!
        Me.sprJungsan_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJungsan_Sheet1.Protect = True
        Me.sprJungsan_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsan_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.Rows.Default.Height = 18.0!
        Me.sprJungsan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprJungsan_Sheet2
        '
        Me.sprJungsan_Sheet2.Reset()
        Me.sprJungsan_Sheet2.SheetName = "환자별리스트"
        Me.sprJungsan_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsan_Sheet2.ColumnCount = 18
        Me.sprJungsan_Sheet2.RowCount = 1
        Me.sprJungsan_Sheet2.RowHeader.ColumnCount = 0
        Me.sprJungsan_Sheet2.ActiveColumnIndex = 17
        Me.sprJungsan_Sheet2.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsan_Sheet2.Cells.Get(0, 17).Value = ""
        Me.sprJungsan_Sheet2.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "심사차수"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "접수번호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "통보일자"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "청구서일련"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "정산연번"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "정일련"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "명일련"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 7).Value = "수진자"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 8).Value = "사업기호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 9).Value = "증번호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 10).Value = "종별"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 11).Value = "본인부담환급금1"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 12).Value = "본인부담환급금2"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 13).Value = "요양기관환수금"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 14).Value = "보험자부담금"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 15).Value = "보훈부담금"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 16).Value = "결정금액"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 17).Value = "비고"
        Me.sprJungsan_Sheet2.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(0).Label = "심사차수"
        Me.sprJungsan_Sheet2.Columns.Get(0).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(0).Tag = "심사차수"
        Me.sprJungsan_Sheet2.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(0).Width = 65.0!
        Me.sprJungsan_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(1).Label = "접수번호"
        Me.sprJungsan_Sheet2.Columns.Get(1).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(1).Tag = "접수번호"
        Me.sprJungsan_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(1).Width = 65.0!
        Me.sprJungsan_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(2).Label = "통보일자"
        Me.sprJungsan_Sheet2.Columns.Get(2).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(2).Tag = "통보일자"
        Me.sprJungsan_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(2).Width = 65.0!
        Me.sprJungsan_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(3).Label = "청구서일련"
        Me.sprJungsan_Sheet2.Columns.Get(3).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(3).Tag = "청구서일련"
        Me.sprJungsan_Sheet2.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(3).Width = 65.0!
        Me.sprJungsan_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(4).Label = "정산연번"
        Me.sprJungsan_Sheet2.Columns.Get(4).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(4).Tag = "정산연번"
        Me.sprJungsan_Sheet2.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(4).Width = 65.0!
        Me.sprJungsan_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(5).Label = "정일련"
        Me.sprJungsan_Sheet2.Columns.Get(5).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(5).Tag = "정일련"
        Me.sprJungsan_Sheet2.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(5).Width = 40.0!
        Me.sprJungsan_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(6).Label = "명일련"
        Me.sprJungsan_Sheet2.Columns.Get(6).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(6).Tag = "명일련"
        Me.sprJungsan_Sheet2.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(6).Width = 40.0!
        Me.sprJungsan_Sheet2.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet2.Columns.Get(7).Label = "수진자"
        Me.sprJungsan_Sheet2.Columns.Get(7).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(7).Tag = "수진자"
        Me.sprJungsan_Sheet2.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(7).Width = 50.0!
        Me.sprJungsan_Sheet2.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet2.Columns.Get(8).Label = "사업기호"
        Me.sprJungsan_Sheet2.Columns.Get(8).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(8).Tag = "사업기호"
        Me.sprJungsan_Sheet2.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(8).Width = 58.0!
        Me.sprJungsan_Sheet2.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet2.Columns.Get(9).Label = "증번호"
        Me.sprJungsan_Sheet2.Columns.Get(9).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(9).Tag = "증번호"
        Me.sprJungsan_Sheet2.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(9).Width = 85.0!
        Me.sprJungsan_Sheet2.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(10).Label = "종별"
        Me.sprJungsan_Sheet2.Columns.Get(10).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(10).Tag = "종별"
        Me.sprJungsan_Sheet2.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(10).Width = 47.0!
        Me.sprJungsan_Sheet2.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet2.Columns.Get(11).Label = "본인부담환급금1"
        Me.sprJungsan_Sheet2.Columns.Get(11).Tag = "본인부담환급금1"
        Me.sprJungsan_Sheet2.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(11).Width = 100.0!
        Me.sprJungsan_Sheet2.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet2.Columns.Get(12).Label = "본인부담환급금2"
        Me.sprJungsan_Sheet2.Columns.Get(12).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(12).Tag = "본인부담환급금2"
        Me.sprJungsan_Sheet2.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(12).Width = 100.0!
        Me.sprJungsan_Sheet2.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet2.Columns.Get(13).Label = "요양기관환수금"
        Me.sprJungsan_Sheet2.Columns.Get(13).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(13).Tag = "요양기관환수금"
        Me.sprJungsan_Sheet2.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(13).Width = 100.0!
        Me.sprJungsan_Sheet2.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet2.Columns.Get(14).Label = "보험자부담금"
        Me.sprJungsan_Sheet2.Columns.Get(14).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(14).Tag = "보험자부담금"
        Me.sprJungsan_Sheet2.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(14).Width = 80.0!
        Me.sprJungsan_Sheet2.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet2.Columns.Get(15).Label = "보훈부담금"
        Me.sprJungsan_Sheet2.Columns.Get(15).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(15).Tag = "보훈부담금"
        Me.sprJungsan_Sheet2.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(15).Width = 80.0!
        Me.sprJungsan_Sheet2.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet2.Columns.Get(16).Label = "결정금액"
        Me.sprJungsan_Sheet2.Columns.Get(16).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(16).Tag = "결정금액"
        Me.sprJungsan_Sheet2.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(16).Width = 80.0!
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprJungsan_Sheet2.Columns.Get(17).CellType = TextCellType1
        Me.sprJungsan_Sheet2.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet2.Columns.Get(17).Label = "비고"
        Me.sprJungsan_Sheet2.Columns.Get(17).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(17).Tag = "비고"
        Me.sprJungsan_Sheet2.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(17).Width = 171.0!
        Me.sprJungsan_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.Locked = False
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsan_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJungsan_Sheet2.Protect = True
        Me.sprJungsan_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsan_Sheet2.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.Rows.Default.Height = 18.0!
        Me.sprJungsan_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.SheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet2.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprJungsan_Sheet3
        '
        Me.sprJungsan_Sheet3.Reset()
        Me.sprJungsan_Sheet3.SheetName = "환자별내역리스트"
        Me.sprJungsan_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsan_Sheet3.ColumnCount = 23
        Me.sprJungsan_Sheet3.RowCount = 1
        Me.sprJungsan_Sheet3.RowHeader.ColumnCount = 0
        Me.sprJungsan_Sheet3.ActiveColumnIndex = 22
        Me.sprJungsan_Sheet3.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsan_Sheet3.Cells.Get(0, 12).Value = ""
        Me.sprJungsan_Sheet3.Cells.Get(0, 22).Value = ""
        Me.sprJungsan_Sheet3.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet3.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet3.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsan_Sheet3.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet3.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet3.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet3.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet3.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet3.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 0).Value = "심사차수"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "접수번호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 2).Value = "통보일자"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 3).Value = "청일련"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 4).Value = "정산연번"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 5).Value = "정일련"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 6).Value = "명일련"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 7).Value = "수진자"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 8).Value = "교부번호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 9).Value = "줄번호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 10).Value = "코드"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 11).Value = "약품명칭"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 12).Value = "사유"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 13).Value = "회투약"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 14).Value = "일투여"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 15).Value = "총투"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 16).Value = "환수금액"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 17).Value = "약국기호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 18).Value = "약국명칭"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 19).Value = "접수번호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 20).Value = "접수년도"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 21).Value = "명일련"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 22).Value = "비고"
        Me.sprJungsan_Sheet3.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet3.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet3.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsan_Sheet3.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet3.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(0).Label = "심사차수"
        Me.sprJungsan_Sheet3.Columns.Get(0).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(0).Width = 65.0!
        Me.sprJungsan_Sheet3.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(1).Label = "접수번호"
        Me.sprJungsan_Sheet3.Columns.Get(1).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(1).Width = 65.0!
        Me.sprJungsan_Sheet3.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(2).Label = "통보일자"
        Me.sprJungsan_Sheet3.Columns.Get(2).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(2).Width = 65.0!
        Me.sprJungsan_Sheet3.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(3).Label = "청일련"
        Me.sprJungsan_Sheet3.Columns.Get(3).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(3).Width = 45.0!
        Me.sprJungsan_Sheet3.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(4).Label = "정산연번"
        Me.sprJungsan_Sheet3.Columns.Get(4).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(4).Width = 65.0!
        Me.sprJungsan_Sheet3.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(5).Label = "정일련"
        Me.sprJungsan_Sheet3.Columns.Get(5).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(5).Width = 45.0!
        Me.sprJungsan_Sheet3.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(6).Label = "명일련"
        Me.sprJungsan_Sheet3.Columns.Get(6).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(6).Width = 45.0!
        Me.sprJungsan_Sheet3.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet3.Columns.Get(7).Label = "수진자"
        Me.sprJungsan_Sheet3.Columns.Get(7).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(7).Width = 45.0!
        Me.sprJungsan_Sheet3.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(8).Label = "교부번호"
        Me.sprJungsan_Sheet3.Columns.Get(8).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(8).Width = 85.0!
        Me.sprJungsan_Sheet3.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(9).Label = "줄번호"
        Me.sprJungsan_Sheet3.Columns.Get(9).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(9).Width = 40.0!
        Me.sprJungsan_Sheet3.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(10).Label = "코드"
        Me.sprJungsan_Sheet3.Columns.Get(10).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(10).Width = 65.0!
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprJungsan_Sheet3.Columns.Get(11).CellType = TextCellType2
        Me.sprJungsan_Sheet3.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet3.Columns.Get(11).Label = "약품명칭"
        Me.sprJungsan_Sheet3.Columns.Get(11).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(11).Width = 115.0!
        GeneralCellType2.Multiline = True
        GeneralCellType2.ReadOnly = True
        GeneralCellType2.WordWrap = True
        Me.sprJungsan_Sheet3.Columns.Get(12).CellType = GeneralCellType2
        Me.sprJungsan_Sheet3.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet3.Columns.Get(12).Label = "사유"
        Me.sprJungsan_Sheet3.Columns.Get(12).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(12).Width = 170.0!
        Me.sprJungsan_Sheet3.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet3.Columns.Get(13).Label = "회투약"
        Me.sprJungsan_Sheet3.Columns.Get(13).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(13).Width = 45.0!
        Me.sprJungsan_Sheet3.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet3.Columns.Get(14).Label = "일투여"
        Me.sprJungsan_Sheet3.Columns.Get(14).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(14).Width = 45.0!
        Me.sprJungsan_Sheet3.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet3.Columns.Get(15).Label = "총투"
        Me.sprJungsan_Sheet3.Columns.Get(15).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(15).Width = 30.0!
        Me.sprJungsan_Sheet3.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet3.Columns.Get(16).Label = "환수금액"
        Me.sprJungsan_Sheet3.Columns.Get(16).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet3.Columns.Get(17).Label = "약국기호"
        Me.sprJungsan_Sheet3.Columns.Get(17).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprJungsan_Sheet3.Columns.Get(18).CellType = TextCellType3
        Me.sprJungsan_Sheet3.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet3.Columns.Get(18).Label = "약국명칭"
        Me.sprJungsan_Sheet3.Columns.Get(18).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(18).Width = 150.0!
        Me.sprJungsan_Sheet3.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(19).Label = "접수번호"
        Me.sprJungsan_Sheet3.Columns.Get(19).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet3.Columns.Get(20).Label = "접수년도"
        Me.sprJungsan_Sheet3.Columns.Get(20).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet3.Columns.Get(21).Label = "명일련"
        Me.sprJungsan_Sheet3.Columns.Get(21).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(21).Width = 50.0!
        Me.sprJungsan_Sheet3.Columns.Get(22).CellType = GeneralCellType2
        Me.sprJungsan_Sheet3.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet3.Columns.Get(22).Label = "비고"
        Me.sprJungsan_Sheet3.Columns.Get(22).Locked = True
        Me.sprJungsan_Sheet3.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet3.Columns.Get(22).Width = 180.0!
        Me.sprJungsan_Sheet3.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet3.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsan_Sheet3.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet3.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet3.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsan_Sheet3.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet3.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet3.FilterBarHeaderStyle.Locked = False
        Me.sprJungsan_Sheet3.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet3.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet3.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsan_Sheet3.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJungsan_Sheet3.Protect = True
        Me.sprJungsan_Sheet3.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsan_Sheet3.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet3.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet3.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet3.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet3.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.Rows.Default.Height = 18.0!
        Me.sprJungsan_Sheet3.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet3.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet3.SheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet3.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet3.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet3.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprJungsan_Sheet4
        '
        Me.sprJungsan_Sheet4.Reset()
        Me.sprJungsan_Sheet4.SheetName = "약품별통계"
        Me.sprJungsan_Sheet4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsan_Sheet4.ColumnCount = 10
        Me.sprJungsan_Sheet4.RowCount = 1
        Me.sprJungsan_Sheet4.RowHeader.ColumnCount = 0
        Me.sprJungsan_Sheet4.ActiveColumnIndex = 7
        Me.sprJungsan_Sheet4.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsan_Sheet4.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet4.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet4.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsan_Sheet4.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet4.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet4.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet4.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet4.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet4.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 0).Value = "심사차수"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 1).Value = "접수번호"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 2).Value = "통보일자"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 3).Value = "청구서일련"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 4).Value = "제약회사"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 5).Value = "제약회사이름"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 6).Value = "약품코드"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 7).Value = "약품명칭"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 8).Value = "조정횟수"
        Me.sprJungsan_Sheet4.ColumnHeader.Cells.Get(0, 9).Value = "조정금액"
        Me.sprJungsan_Sheet4.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet4.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet4.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsan_Sheet4.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet4.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet4.Columns.Get(0).Label = "심사차수"
        Me.sprJungsan_Sheet4.Columns.Get(0).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(0).Width = 65.0!
        Me.sprJungsan_Sheet4.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet4.Columns.Get(1).Label = "접수번호"
        Me.sprJungsan_Sheet4.Columns.Get(1).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(1).Width = 65.0!
        Me.sprJungsan_Sheet4.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet4.Columns.Get(2).Label = "통보일자"
        Me.sprJungsan_Sheet4.Columns.Get(2).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(2).Width = 65.0!
        Me.sprJungsan_Sheet4.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet4.Columns.Get(3).Label = "청구서일련"
        Me.sprJungsan_Sheet4.Columns.Get(3).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(3).Width = 65.0!
        Me.sprJungsan_Sheet4.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet4.Columns.Get(4).Label = "제약회사"
        Me.sprJungsan_Sheet4.Columns.Get(4).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet4.Columns.Get(5).Label = "제약회사이름"
        Me.sprJungsan_Sheet4.Columns.Get(5).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(5).Width = 160.0!
        Me.sprJungsan_Sheet4.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet4.Columns.Get(6).Label = "약품코드"
        Me.sprJungsan_Sheet4.Columns.Get(6).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(6).Width = 70.0!
        Me.sprJungsan_Sheet4.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet4.Columns.Get(7).Label = "약품명칭"
        Me.sprJungsan_Sheet4.Columns.Get(7).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(7).Width = 250.0!
        Me.sprJungsan_Sheet4.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet4.Columns.Get(8).Label = "조정횟수"
        Me.sprJungsan_Sheet4.Columns.Get(8).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(8).Width = 70.0!
        Me.sprJungsan_Sheet4.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet4.Columns.Get(9).Label = "조정금액"
        Me.sprJungsan_Sheet4.Columns.Get(9).Locked = True
        Me.sprJungsan_Sheet4.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet4.Columns.Get(9).Width = 70.0!
        Me.sprJungsan_Sheet4.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet4.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsan_Sheet4.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet4.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet4.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsan_Sheet4.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet4.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet4.FilterBarHeaderStyle.Locked = False
        Me.sprJungsan_Sheet4.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet4.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet4.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsan_Sheet4.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJungsan_Sheet4.Protect = True
        Me.sprJungsan_Sheet4.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsan_Sheet4.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet4.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet4.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet4.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet4.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.Rows.Default.Height = 18.0!
        Me.sprJungsan_Sheet4.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet4.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet4.SheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet4.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet4.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet4.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprJungsan_Sheet5
        '
        Me.sprJungsan_Sheet5.Reset()
        Me.sprJungsan_Sheet5.SheetName = "본인부담률 변경리스트"
        Me.sprJungsan_Sheet5.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsan_Sheet5.ColumnCount = 23
        Me.sprJungsan_Sheet5.RowCount = 1
        Me.sprJungsan_Sheet5.RowHeader.ColumnCount = 0
        Me.sprJungsan_Sheet5.ActiveColumnIndex = 22
        Me.sprJungsan_Sheet5.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsan_Sheet5.Cells.Get(0, 22).Value = ""
        Me.sprJungsan_Sheet5.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet5.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet5.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsan_Sheet5.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet5.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet5.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet5.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet5.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet5.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 0).Value = "심사차수"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 1).Value = "접수번호"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 2).Value = "통보일자"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 3).Value = "청일련"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 4).Value = "정산연번"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 5).Value = "정일련"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 6).Value = "명일련"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 7).Value = "수진자"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 8).Value = "교부번호"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 9).Value = "줄번호"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 10).Value = "사유"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 11).Value = "코드"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 12).Value = "약품명칭"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 13).Value = "1회투약"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 14).Value = "일투여"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 15).Value = "총투"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 16).Value = "인정금액"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 17).Value = "약국기호"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 18).Value = "약국명칭"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 19).Value = "접수번호"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 20).Value = "접수년도"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 21).Value = "명일련"
        Me.sprJungsan_Sheet5.ColumnHeader.Cells.Get(0, 22).Value = "비고"
        Me.sprJungsan_Sheet5.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet5.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet5.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsan_Sheet5.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet5.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(0).Label = "심사차수"
        Me.sprJungsan_Sheet5.Columns.Get(0).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(0).Width = 65.0!
        Me.sprJungsan_Sheet5.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(1).Label = "접수번호"
        Me.sprJungsan_Sheet5.Columns.Get(1).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(1).Width = 65.0!
        Me.sprJungsan_Sheet5.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(2).Label = "통보일자"
        Me.sprJungsan_Sheet5.Columns.Get(2).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(2).Width = 65.0!
        Me.sprJungsan_Sheet5.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(3).Label = "청일련"
        Me.sprJungsan_Sheet5.Columns.Get(3).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(3).Width = 45.0!
        Me.sprJungsan_Sheet5.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(4).Label = "정산연번"
        Me.sprJungsan_Sheet5.Columns.Get(4).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(4).Width = 65.0!
        Me.sprJungsan_Sheet5.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(5).Label = "정일련"
        Me.sprJungsan_Sheet5.Columns.Get(5).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(5).Width = 45.0!
        Me.sprJungsan_Sheet5.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(6).Label = "명일련"
        Me.sprJungsan_Sheet5.Columns.Get(6).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(6).Width = 45.0!
        Me.sprJungsan_Sheet5.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet5.Columns.Get(7).Label = "수진자"
        Me.sprJungsan_Sheet5.Columns.Get(7).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(7).Width = 45.0!
        Me.sprJungsan_Sheet5.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(8).Label = "교부번호"
        Me.sprJungsan_Sheet5.Columns.Get(8).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(8).Width = 85.0!
        Me.sprJungsan_Sheet5.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(9).Label = "줄번호"
        Me.sprJungsan_Sheet5.Columns.Get(9).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(9).Width = 40.0!
        Me.sprJungsan_Sheet5.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet5.Columns.Get(10).Label = "사유"
        Me.sprJungsan_Sheet5.Columns.Get(10).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(10).Width = 30.0!
        Me.sprJungsan_Sheet5.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(11).Label = "코드"
        Me.sprJungsan_Sheet5.Columns.Get(11).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(11).Width = 65.0!
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprJungsan_Sheet5.Columns.Get(12).CellType = TextCellType4
        Me.sprJungsan_Sheet5.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet5.Columns.Get(12).Label = "약품명칭"
        Me.sprJungsan_Sheet5.Columns.Get(12).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(12).Width = 115.0!
        Me.sprJungsan_Sheet5.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet5.Columns.Get(13).Label = "1회투약"
        Me.sprJungsan_Sheet5.Columns.Get(13).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(13).Width = 55.0!
        Me.sprJungsan_Sheet5.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet5.Columns.Get(14).Label = "일투여"
        Me.sprJungsan_Sheet5.Columns.Get(14).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(14).Width = 45.0!
        Me.sprJungsan_Sheet5.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet5.Columns.Get(15).Label = "총투"
        Me.sprJungsan_Sheet5.Columns.Get(15).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(15).Width = 30.0!
        Me.sprJungsan_Sheet5.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet5.Columns.Get(16).Label = "인정금액"
        Me.sprJungsan_Sheet5.Columns.Get(16).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet5.Columns.Get(17).Label = "약국기호"
        Me.sprJungsan_Sheet5.Columns.Get(17).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        Me.sprJungsan_Sheet5.Columns.Get(18).CellType = TextCellType5
        Me.sprJungsan_Sheet5.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet5.Columns.Get(18).Label = "약국명칭"
        Me.sprJungsan_Sheet5.Columns.Get(18).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(18).Width = 150.0!
        Me.sprJungsan_Sheet5.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(19).Label = "접수번호"
        Me.sprJungsan_Sheet5.Columns.Get(19).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet5.Columns.Get(20).Label = "접수년도"
        Me.sprJungsan_Sheet5.Columns.Get(20).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet5.Columns.Get(21).Label = "명일련"
        Me.sprJungsan_Sheet5.Columns.Get(21).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(21).Width = 50.0!
        GeneralCellType3.Multiline = True
        GeneralCellType3.ReadOnly = True
        GeneralCellType3.WordWrap = True
        Me.sprJungsan_Sheet5.Columns.Get(22).CellType = GeneralCellType3
        Me.sprJungsan_Sheet5.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet5.Columns.Get(22).Label = "비고"
        Me.sprJungsan_Sheet5.Columns.Get(22).Locked = True
        Me.sprJungsan_Sheet5.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet5.Columns.Get(22).Width = 180.0!
        Me.sprJungsan_Sheet5.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet5.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsan_Sheet5.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet5.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet5.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsan_Sheet5.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet5.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet5.FilterBarHeaderStyle.Locked = False
        Me.sprJungsan_Sheet5.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet5.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet5.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsan_Sheet5.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJungsan_Sheet5.Protect = True
        Me.sprJungsan_Sheet5.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsan_Sheet5.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet5.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet5.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet5.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet5.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.Rows.Default.Height = 18.0!
        Me.sprJungsan_Sheet5.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet5.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet5.SheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet5.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet5.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet5.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet5.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEDISutakAddSimsaPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 761)
        Me.Controls.Add(Me.sprJungsan)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlTop)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDISutakAddSimsaPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "원외처방 약제비(추가) 심사결과 출력"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.dtpYm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprJungsan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
