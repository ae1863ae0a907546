Partial Class frmEDICareIlsu
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.pnlSButton = New System.Windows.Forms.Panel()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.UserResizeControl1 = New UserResizeControl.UserResizeControl()
        Me.sTabCare = New DevComponents.DotNetBar.SuperTabStrip()
        Me.stiMonthly = New DevComponents.DotNetBar.SuperTabItem()
        Me.stiCareInsert = New DevComponents.DotNetBar.SuperTabItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.pnlCareInsert = New System.Windows.Forms.Panel()
        Me.txtLicense = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dtpStartymd = New System.Windows.Forms.DateTimePicker()
        Me.dtpChymd = New System.Windows.Forms.DateTimePicker()
        Me.dtpOutDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpInDate = New System.Windows.Forms.DateTimePicker()
        Me.txtJumin = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.pnlMonthly = New System.Windows.Forms.Panel()
        Me.dtpEymd = New System.Windows.Forms.DateTimePicker()
        Me.cmbCarePercent = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbNurseGrade = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.dtpYm = New System.Windows.Forms.DateTimePicker()
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtPersons = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtBedCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.dtpSymd = New System.Windows.Forms.DateTimePicker()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlTitle.SuspendLayout()
        Me.pnlSButton.SuspendLayout()
        CType(Me.sTabCare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCareInsert.SuspendLayout()
        Me.pnlMonthly.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.LabelX1)
        Me.pnlTitle.Controls.Add(Me.pnlSButton)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(901, 31)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 74
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.FontBold = True
        Me.LabelX1.Location = New System.Drawing.Point(12, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(136, 23)
        Me.LabelX1.TabIndex = 6
        Me.LabelX1.Text = "산재 간병료 산정"
        '
        'pnlSButton
        '
        Me.pnlSButton.Controls.Add(Me.btnSave)
        Me.pnlSButton.Controls.Add(Me.btnCancel)
        Me.pnlSButton.Controls.Add(Me.btnDelete)
        Me.pnlSButton.Controls.Add(Me.btnExit)
        Me.pnlSButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSButton.Location = New System.Drawing.Point(601, 0)
        Me.pnlSButton.Name = "pnlSButton"
        Me.pnlSButton.Size = New System.Drawing.Size(300, 31)
        Me.pnlSButton.TabIndex = 5
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSave.Location = New System.Drawing.Point(7, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(71, 25)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.Symbol = ChrW(&HF0C7)
        Me.btnSave.SymbolSize = 15.0!
        Me.btnSave.TabIndex = 62
        Me.btnSave.Tag = "0"
        Me.btnSave.Text = "저장"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnCancel.Location = New System.Drawing.Point(153, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 25)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.Symbol = ChrW(&HF01E)
        Me.btnCancel.SymbolSize = 15.0!
        Me.btnCancel.TabIndex = 61
        Me.btnCancel.Tag = "2"
        Me.btnCancel.Text = "취소"
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnDelete.Location = New System.Drawing.Point(80, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(71, 25)
        Me.btnDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDelete.Symbol = ChrW(&HF014)
        Me.btnDelete.SymbolSize = 15.0!
        Me.btnDelete.TabIndex = 60
        Me.btnDelete.Tag = "1"
        Me.btnDelete.Text = "삭제"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Location = New System.Drawing.Point(226, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(71, 25)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 59
        Me.btnExit.Text = "종료"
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
        Me.UserResizeControl1.Size = New System.Drawing.Size(901, 473)
        Me.UserResizeControl1.TabIndex = 76
        Me.UserResizeControl1.TabStop = False
        Me.UserResizeControl1.TopLevelSize = New System.Drawing.Size(901, 473)
        Me.UserResizeControl1.UseCtrlResize = True
        '
        'sTabCare
        '
        Me.sTabCare.AutoSelectAttachedControl = False
        '
        '
        '
        Me.sTabCare.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sTabCare.ContainerControlProcessDialogKey = True
        Me.sTabCare.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.sTabCare.ControlBox.MenuBox.Name = ""
        Me.sTabCare.ControlBox.Name = ""
        Me.sTabCare.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sTabCare.ControlBox.MenuBox, Me.sTabCare.ControlBox.CloseBox})
        Me.sTabCare.Dock = System.Windows.Forms.DockStyle.Top
        Me.sTabCare.Location = New System.Drawing.Point(0, 35)
        Me.sTabCare.Name = "sTabCare"
        Me.sTabCare.ReorderTabsEnabled = True
        Me.sTabCare.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sTabCare.SelectedTabIndex = 0
        Me.sTabCare.Size = New System.Drawing.Size(901, 26)
        Me.sTabCare.TabCloseButtonHot = Nothing
        Me.sTabCare.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sTabCare.TabIndex = 77
        Me.sTabCare.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.stiMonthly, Me.stiCareInsert})
        Me.sTabCare.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.sTabCare.Text = "SuperTabStrip1"
        '
        'stiMonthly
        '
        Me.stiMonthly.GlobalItem = False
        Me.stiMonthly.Name = "stiMonthly"
        Me.stiMonthly.Text = "월별 간병 현황"
        '
        'stiCareInsert
        '
        Me.stiCareInsert.GlobalItem = False
        Me.stiCareInsert.Name = "stiCareInsert"
        Me.stiCareInsert.Text = "간병인등록"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 61)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.sprList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlCareInsert)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlMonthly)
        Me.SplitContainer1.Size = New System.Drawing.Size(901, 412)
        Me.SplitContainer1.SplitterDistance = 467
        Me.SplitContainer1.TabIndex = 78
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, "
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(0, 0)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1, Me.sprList_Sheet2})
        Me.sprList.Size = New System.Drawing.Size(467, 412)
        Me.sprList.TabIndex = 0
        Me.sprList.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Always
        Me.sprList.TabStripInsertTab = False
        Me.sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        '
        '
        '
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 8
        Me.sprList_Sheet1.ColumnHeader.RowCount = 2
        Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Classic
        Me.sprList_Sheet1.Cells.Get(0, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(0, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(0, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(0, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(0, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(0, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(0, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(0, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 0).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 1).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 2).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 3).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 4).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 5).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(78, 0).Value = ""
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
    End Sub
End Class
