Partial Class frmCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    'Code Editor를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType65 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType66 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType67 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType68 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType69 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType70 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType71 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType72 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType73 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType74 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType75 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType76 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheck))
        Me.pnlLeft = New DevComponents.DotNetBar.PanelEx()
        Me.pnlChasu = New DevComponents.DotNetBar.PanelEx()
        Me.sprChasu = New FarPoint.Win.Spread.FpSpread()
        Me.sprChasu_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlList = New DevComponents.DotNetBar.PanelEx()
        Me.sprChart = New FarPoint.Win.Spread.FpSpread()
        Me.sprChart_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlChart = New DevComponents.DotNetBar.PanelEx()
        Me.cmbCheckEx = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lblMessage1 = New System.Windows.Forms.Label()
        Me.lblMessage2 = New System.Windows.Forms.Label()
        Me.txtSeek = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.pnlSelect = New DevComponents.DotNetBar.PanelEx()
        Me.lblTitle1 = New DevComponents.DotNetBar.LabelX()
        Me.cmdRefresh = New DevComponents.DotNetBar.ButtonX()
        Me.splitCheck = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.pnlProgress = New DevComponents.DotNetBar.PanelEx()
        Me.barCheck = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.pnlRight = New DevComponents.DotNetBar.PanelEx()
        Me.pnlCheck = New DevComponents.DotNetBar.PanelEx()
        Me.sprStatus = New FarPoint.Win.Spread.FpSpread()
        Me.sprStatus_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlCount = New DevComponents.DotNetBar.PanelEx()
        Me.txtEndCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtErrorCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblErrorCount = New DevComponents.DotNetBar.LabelX()
        Me.txtCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblCount = New DevComponents.DotNetBar.LabelX()
        Me.txtIngCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIngCount = New DevComponents.DotNetBar.LabelX()
        Me.lblPrevCount = New DevComponents.DotNetBar.LabelX()
        Me.txtTotalCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblTotalCount = New DevComponents.DotNetBar.LabelX()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.cmdMissCheck = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.mnubCheck = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuSelectMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSelect = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDeSelect = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSelectAll = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDeSelectAll = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuNotEndSelect = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuNotCheckSelect = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuCheckMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuMissCheck = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuModifyCheck = New DevComponents.DotNetBar.ButtonItem()
        Me.btnLock = New DevComponents.DotNetBar.ButtonItem()
        Me.btnChungLock = New DevComponents.DotNetBar.ButtonItem()
        Me.btnChungLockCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdEtc = New DevComponents.DotNetBar.ButtonX()
        Me.btiJaeryo = New DevComponents.DotNetBar.ButtonItem()
        Me.btiWhakin = New DevComponents.DotNetBar.ButtonItem()
        Me.btiJunyong = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdDocIlsu = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdOpenTime = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdTongwon = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdCheckHistoryList = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExErrorList = New DevComponents.DotNetBar.ButtonItem()
        Me.chkLimit = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkDRGRound = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkHersCarEx = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkOutDemTerm = New DevComponents.DotNetBar.CheckBoxItem()
        Me.cmdStart = New DevComponents.DotNetBar.ButtonX()
        Me.cmdError = New DevComponents.DotNetBar.ButtonX()
        Me.pnlListCenter = New DevExpress.XtraEditors.PanelControl()
        Me.lblChasuMessage = New DevExpress.XtraEditors.LabelControl()
        Me.pnlLeft.SuspendLayout()
        Me.pnlChasu.SuspendLayout()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlList.SuspendLayout()
        CType(Me.sprChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChart_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlChart.SuspendLayout()
        Me.pnlSelect.SuspendLayout()
        Me.pnlProgress.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlCheck.SuspendLayout()
        CType(Me.sprStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprStatus_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCount.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        CType(Me.mnubCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlListCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlListCenter.SuspendLayout()
        Me.SuspendLayout()
        'pnlLeft
        Me.pnlLeft.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlLeft.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlLeft.Controls.Add(Me.pnlChasu)
        Me.pnlLeft.Controls.Add(Me.pnlList)
        Me.pnlLeft.Controls.Add(Me.pnlSelect)
        Me.pnlLeft.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(382, 759)
        Me.pnlLeft.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlLeft.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlLeft.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlLeft.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlLeft.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlLeft.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlLeft.Style.GradientAngle = 90
        Me.pnlLeft.TabIndex = 0
        'pnlChasu
        Me.pnlChasu.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlChasu.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlChasu.Controls.Add(Me.sprChasu)
        Me.pnlChasu.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlChasu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlChasu.Location = New System.Drawing.Point(0, 48)
        Me.pnlChasu.Name = "pnlChasu"
        Me.pnlChasu.Size = New System.Drawing.Size(382, 153)
        Me.pnlChasu.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlChasu.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlChasu.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlChasu.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlChasu.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlChasu.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlChasu.Style.GradientAngle = 90
        Me.pnlChasu.TabIndex = 17
        'sprChasu
        Me.sprChasu.AccessibleDescription = "sprChasu, Sheet1, Row 0, Column 0, "
        Me.sprChasu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprChasu.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprChasu.Location = New System.Drawing.Point(0, 0)
        Me.sprChasu.Name = "sprChasu"
        Me.sprChasu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChasu_Sheet1})
        Me.sprChasu.Size = New System.Drawing.Size(382, 153)
        Me.sprChasu.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprChasu.TabIndex = 3
        Me.sprChasu.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Never
        Me.sprChasu.TabStripInsertTab = False
        'sprChasu_Sheet1
        Me.sprChasu_Sheet1.Reset()
        Me.sprChasu_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChasu_Sheet1.ColumnCount = 17
        Me.sprChasu_Sheet1.RowCount = 0
        Me.sprChasu_Sheet1.ActiveColumnIndex = -1
        Me.sprChasu_Sheet1.ActiveRowIndex = -1
        Me.sprChasu_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprChasu_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Lock"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차수"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구단위"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "청구유형"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "시작일자"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "종료일자"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "청구번호"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "접수번호"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "접수일자"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "InUser"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "InDate"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Auto"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "yuhyung"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "week"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "chunggu"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "gubun"
        Me.sprChasu_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        TextCellType35.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(0).CellType = TextCellType35
        Me.sprChasu_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Label = "Lock"
        Me.sprChasu_Sheet1.Columns.Get(0).Tag = "Lock"
        Me.sprChasu_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Width = 34.0!
        TextCellType36.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(1).CellType = TextCellType36
        Me.sprChasu_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(1).Label = "차수"
        Me.sprChasu_Sheet1.Columns.Get(1).Tag = "차수"
        Me.sprChasu_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(1).Width = 31.0!
        TextCellType37.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(2).CellType = TextCellType37
        Me.sprChasu_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprChasu_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprChasu_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(2).Width = 80.0!
        TextCellType38.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(3).CellType = TextCellType38
        Me.sprChasu_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(3).Label = "청구단위"
        Me.sprChasu_Sheet1.Columns.Get(3).Tag = "청구단위"
        Me.sprChasu_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(3).Width = 55.0!
        TextCellType39.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(4).CellType = TextCellType39
        Me.sprChasu_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(4).Label = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(4).Tag = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(4).Width = 54.0!
        TextCellType40.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(5).CellType = TextCellType40
        Me.sprChasu_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(5).Label = "시작일자"
        Me.sprChasu_Sheet1.Columns.Get(5).Tag = "시작일자"
        Me.sprChasu_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(5).Width = 71.0!
        TextCellType41.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(6).CellType = TextCellType41
        Me.sprChasu_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(6).Label = "종료일자"
        Me.sprChasu_Sheet1.Columns.Get(6).Tag = "종료일자"
        Me.sprChasu_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(6).Width = 71.0!
        TextCellType42.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(7).CellType = TextCellType42
        Me.sprChasu_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(7).Label = "청구번호"
        Me.sprChasu_Sheet1.Columns.Get(7).Tag = "청구번호"
        Me.sprChasu_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(7).Width = 70.0!
        TextCellType43.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(8).CellType = TextCellType43
        Me.sprChasu_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(8).Label = "접수번호"
        Me.sprChasu_Sheet1.Columns.Get(8).Tag = "접수번호"
        Me.sprChasu_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(8).Width = 70.0!
        TextCellType44.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(9).CellType = TextCellType44
        Me.sprChasu_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(9).Label = "접수일자"
        Me.sprChasu_Sheet1.Columns.Get(9).Tag = "접수일자"
        Me.sprChasu_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(9).Width = 71.0!
        TextCellType45.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(10).CellType = TextCellType45
        Me.sprChasu_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(10).Label = "InUser"
        Me.sprChasu_Sheet1.Columns.Get(10).Tag = "InUser"
        Me.sprChasu_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType46.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(11).CellType = TextCellType46
        Me.sprChasu_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(11).Label = "InDate"
        Me.sprChasu_Sheet1.Columns.Get(11).Tag = "InDate"
        Me.sprChasu_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType47.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(12).CellType = TextCellType47
        Me.sprChasu_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(12).Label = "Auto"
        Me.sprChasu_Sheet1.Columns.Get(12).Tag = "Auto"
        Me.sprChasu_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType48.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(13).CellType = TextCellType48
        Me.sprChasu_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(13).Label = "yuhyung"
        Me.sprChasu_Sheet1.Columns.Get(13).Tag = "yuhyung"
        Me.sprChasu_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType49.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(14).CellType = TextCellType49
        Me.sprChasu_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(14).Label = "week"
        Me.sprChasu_Sheet1.Columns.Get(14).Tag = "week"
        Me.sprChasu_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType50.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(15).CellType = TextCellType50
        Me.sprChasu_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(15).Label = "chunggu"
        Me.sprChasu_Sheet1.Columns.Get(15).Tag = "chunggu"
        Me.sprChasu_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType51.ReadOnly = True
        Me.sprChasu_Sheet1.Columns.Get(16).CellType = TextCellType51
        Me.sprChasu_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(16).Label = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(16).Tag = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.DataAutoSizeColumns = False
        Me.sprChasu_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprChasu_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprChasu_Sheet1.Protect = True
        Me.sprChasu_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChasu_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprChasu_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.sprChasu_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprChasu_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.SheetCornerStyle.Locked = False
        Me.sprChasu_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprChasu_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlList
        Me.pnlList.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlList.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlList.Controls.Add(Me.sprChart)
        Me.pnlList.Controls.Add(Me.pnlListCenter)
        Me.pnlList.Controls.Add(Me.pnlChart)
        Me.pnlList.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlList.Location = New System.Drawing.Point(0, 201)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Size = New System.Drawing.Size(382, 558)
        Me.pnlList.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlList.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlList.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.pnlList.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlList.Style.GradientAngle = 90
        Me.pnlList.TabIndex = 7
        'sprChart
        Me.sprChart.AccessibleDescription = "sprChart, Sheet1, Row 0, Column 0, "
        Me.sprChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprChart.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprChart.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChart.HorizontalScrollBar.Name = ""
        Me.sprChart.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprChart.Location = New System.Drawing.Point(0, 57)
        Me.sprChart.Name = "sprChart"
        Me.sprChart.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChart_Sheet1})
        Me.sprChart.Size = New System.Drawing.Size(382, 501)
        Me.sprChart.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprChart.TabIndex = 25
        Me.sprChart.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Never
        Me.sprChart.TabStripInsertTab = False
        'sprChart_Sheet1
        Me.sprChart_Sheet1.Reset()
        Me.sprChart_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChart_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChart_Sheet1.ColumnCount = 16
        Me.sprChart_Sheet1.RowCount = 0
        Me.sprChart_Sheet1.ActiveColumnIndex = -1
        Me.sprChart_Sheet1.ActiveRowIndex = -1
        Me.sprChart_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprChart_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChart_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprChart_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChart_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprChart_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "입원일자"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "청구시작"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구종료"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "정액"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "특정구분"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "유형"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "심사"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "검색"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "협진"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "과목"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "특정기호"
        Me.sprChart_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "상해"
        Me.sprChart_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChart_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprChart_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprChart_Sheet1.Columns.Get(0).CellType = CheckBoxCellType2
        Me.sprChart_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(0).Label = "C"
        Me.sprChart_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprChart_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(0).Width = 25.0!
        TextCellType52.ReadOnly = True
        Me.sprChart_Sheet1.Columns.Get(1).CellType = TextCellType52
        Me.sprChart_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprChart_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprChart_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(1).Width = 66.0!
        TextCellType53.ReadOnly = True
        Me.sprChart_Sheet1.Columns.Get(2).CellType = TextCellType53
        Me.sprChart_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprChart_Sheet1.Columns.Get(2).Tag = "유형명칭"
        Me.sprChart_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(2).Width = 36.0!
        TextCellType54.ReadOnly = True
        Me.sprChart_Sheet1.Columns.Get(3).CellType = TextCellType54
        Me.sprChart_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChart_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprChart_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.sprChart_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(3).Width = 77.0!
        TextCellType55.ReadOnly = True
        Me.sprChart_Sheet1.Columns.Get(4).CellType = TextCellType55
        Me.sprChart_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(4).Label = "입원일자"
        Me.sprChart_Sheet1.Columns.Get(4).Tag = "입원일자"
        Me.sprChart_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(4).Width = 74.0!
        TextCellType56.ReadOnly = True
        Me.sprChart_Sheet1.Columns.Get(5).CellType = TextCellType56
        Me.sprChart_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(5).Label = "청구시작"
        Me.sprChart_Sheet1.Columns.Get(5).Tag = "청구시작"
        Me.sprChart_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(5).Width = 74.0!
        TextCellType57.ReadOnly = True
        Me.sprChart_Sheet1.Columns.Get(6).CellType = TextCellType57
        Me.sprChart_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(6).Label = "청구종료"
        Me.sprChart_Sheet1.Columns.Get(6).Tag = "청구종료"
        Me.sprChart_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(6).Width = 74.0!
        Me.sprChart_Sheet1.Columns.Get(7).CellType = TextCellType58
        Me.sprChart_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(7).Label = "정액"
        Me.sprChart_Sheet1.Columns.Get(7).Locked = True
        Me.sprChart_Sheet1.Columns.Get(7).Tag = "정액"
        Me.sprChart_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(7).Width = 35.0!
        Me.sprChart_Sheet1.Columns.Get(8).CellType = TextCellType59
        Me.sprChart_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(8).Label = "특정구분"
        Me.sprChart_Sheet1.Columns.Get(8).Tag = "특정구분"
        Me.sprChart_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(8).Width = 66.0!
        TextCellType60.ReadOnly = True
        Me.sprChart_Sheet1.Columns.Get(9).CellType = TextCellType60
        Me.sprChart_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(9).Label = "유형"
        Me.sprChart_Sheet1.Columns.Get(9).Tag = "유형"
        Me.sprChart_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(9).Width = 34.0!
        Me.sprChart_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(10).Label = "심사"
        Me.sprChart_Sheet1.Columns.Get(10).Tag = "심사"
        Me.sprChart_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(10).Width = 31.0!
        Me.sprChart_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(11).Label = "검색"
        Me.sprChart_Sheet1.Columns.Get(11).Tag = "검색"
        Me.sprChart_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(11).Width = 31.0!
        Me.sprChart_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(12).Label = "협진"
        Me.sprChart_Sheet1.Columns.Get(12).Tag = "협진"
        Me.sprChart_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(12).Width = 32.0!
        Me.sprChart_Sheet1.Columns.Get(13).CellType = TextCellType61
        Me.sprChart_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(13).Label = "과목"
        Me.sprChart_Sheet1.Columns.Get(13).Locked = True
        Me.sprChart_Sheet1.Columns.Get(13).Tag = "과목"
        Me.sprChart_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(13).Width = 37.0!
        Me.sprChart_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(14).Label = "특정기호"
        Me.sprChart_Sheet1.Columns.Get(14).Tag = "특정기호"
        Me.sprChart_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(14).Width = 58.0!
        Me.sprChart_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(15).Label = "상해"
        Me.sprChart_Sheet1.Columns.Get(15).Tag = "상해"
        Me.sprChart_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.Columns.Get(15).Width = 33.0!
        Me.sprChart_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.DefaultStyle.Locked = False
        Me.sprChart_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprChart_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChart_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprChart_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprChart_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChart_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprChart_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprChart_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprChart_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprChart_Sheet1.Protect = True
        Me.sprChart_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChart_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprChart_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprChart_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprChart_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprChart_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprChart_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChart_Sheet1.SheetCornerStyle.Locked = False
        Me.sprChart_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprChart_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChart_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChart_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlChart
        Me.pnlChart.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlChart.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlChart.Controls.Add(Me.cmbCheckEx)
        Me.pnlChart.Controls.Add(Me.LabelX3)
        Me.pnlChart.Controls.Add(Me.lblMessage1)
        Me.pnlChart.Controls.Add(Me.lblMessage2)
        Me.pnlChart.Controls.Add(Me.txtSeek)
        Me.pnlChart.Controls.Add(Me.LabelX1)
        Me.pnlChart.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlChart.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlChart.Location = New System.Drawing.Point(0, 0)
        Me.pnlChart.Name = "pnlChart"
        Me.pnlChart.Size = New System.Drawing.Size(382, 34)
        Me.pnlChart.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlChart.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlChart.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlChart.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlChart.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlChart.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlChart.Style.GradientAngle = 90
        Me.pnlChart.TabIndex = 23
        'cmbCheckEx
        Me.cmbCheckEx.DisplayMember = "Text"
        Me.cmbCheckEx.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbCheckEx.DropDownWidth = 120
        Me.cmbCheckEx.FormattingEnabled = True
        Me.cmbCheckEx.ItemHeight = 15
        Me.cmbCheckEx.Location = New System.Drawing.Point(234, 6)
        Me.cmbCheckEx.Name = "cmbCheckEx"
        Me.cmbCheckEx.Size = New System.Drawing.Size(93, 21)
        Me.cmbCheckEx.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbCheckEx.TabIndex = 199
        'LabelX3
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX3.Location = New System.Drawing.Point(94, 8)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(53, 16)
        Me.LabelX3.Symbol = ChrW(&HF002)
        Me.LabelX3.SymbolColor = System.Drawing.Color.DarkCyan
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 198
        Me.LabelX3.Text = "조회"
        'lblMessage1
        Me.lblMessage1.BackColor = System.Drawing.Color.White
        Me.lblMessage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMessage1.Font = New System.Drawing.Font("굴림", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMessage1.ForeColor = System.Drawing.Color.Blue
        Me.lblMessage1.Location = New System.Drawing.Point(329, 2)
        Me.lblMessage1.Name = "lblMessage1"
        Me.lblMessage1.Size = New System.Drawing.Size(51, 14)
        Me.lblMessage1.TabIndex = 197
        Me.lblMessage1.Text = "검색완료"
        Me.lblMessage1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblMessage2
        Me.lblMessage2.BackColor = System.Drawing.Color.White
        Me.lblMessage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMessage2.Font = New System.Drawing.Font("굴림", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMessage2.ForeColor = System.Drawing.Color.Red
        Me.lblMessage2.Location = New System.Drawing.Point(329, 17)
        Me.lblMessage2.Name = "lblMessage2"
        Me.lblMessage2.Size = New System.Drawing.Size(51, 14)
        Me.lblMessage2.TabIndex = 196
        Me.lblMessage2.Text = "심사완료"
        Me.lblMessage2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'txtSeek
        Me.txtSeek.Border.Class = "TextBoxBorder"
        Me.txtSeek.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSeek.Location = New System.Drawing.Point(147, 6)
        Me.txtSeek.Name = "txtSeek"
        Me.txtSeek.PreventEnterBeep = True
        Me.txtSeek.Size = New System.Drawing.Size(85, 21)
        Me.txtSeek.TabIndex = 195
        Me.txtSeek.WatermarkText = "환자조회"
        'LabelX1
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX1.Location = New System.Drawing.Point(2, 8)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(90, 16)
        Me.LabelX1.Symbol = ChrW(&HF00B)
        Me.LabelX1.SymbolColor = System.Drawing.Color.Blue
        Me.LabelX1.SymbolSize = 14.0!
        Me.LabelX1.TabIndex = 194
        Me.LabelX1.Text = "대상환자"
        'pnlSelect
        Me.pnlSelect.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSelect.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlSelect.Controls.Add(Me.lblTitle1)
        Me.pnlSelect.Controls.Add(Me.cmdRefresh)
        Me.pnlSelect.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSelect.Location = New System.Drawing.Point(0, 0)
        Me.pnlSelect.Name = "pnlSelect"
        Me.pnlSelect.Size = New System.Drawing.Size(382, 48)
        Me.pnlSelect.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSelect.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlSelect.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlSelect.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlSelect.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSelect.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSelect.Style.GradientAngle = 90
        Me.pnlSelect.TabIndex = 0
        'lblTitle1
        Me.lblTitle1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTitle1.Location = New System.Drawing.Point(2, 27)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(140, 16)
        Me.lblTitle1.Symbol = ChrW(&HF00B)
        Me.lblTitle1.SymbolColor = System.Drawing.Color.Blue
        Me.lblTitle1.SymbolSize = 14.0!
        Me.lblTitle1.TabIndex = 193
        Me.lblTitle1.Text = "차수리스트"
        'cmdRefresh
        Me.cmdRefresh.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdRefresh.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdRefresh.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdRefresh.Location = New System.Drawing.Point(353, 17)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdRefresh.Size = New System.Drawing.Size(26, 26)
        Me.cmdRefresh.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdRefresh.Symbol = ChrW(&HF021)
        Me.cmdRefresh.SymbolColor = System.Drawing.Color.DarkCyan
        Me.cmdRefresh.SymbolSize = 16.0!
        Me.cmdRefresh.TabIndex = 192
        'splitCheck
        Me.splitCheck.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.splitCheck.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.splitCheck.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.splitCheck.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.splitCheck.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.splitCheck.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.splitCheck.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitCheck.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.splitCheck.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitCheck.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.splitCheck.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.splitCheck.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.splitCheck.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.splitCheck.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.splitCheck.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.splitCheck.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.splitCheck.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.splitCheck.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.splitCheck.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitCheck.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.splitCheck.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.splitCheck.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.splitCheck.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.splitCheck.Location = New System.Drawing.Point(382, 0)
        Me.splitCheck.Name = "splitCheck"
        Me.splitCheck.Size = New System.Drawing.Size(6, 759)
        Me.splitCheck.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.splitCheck.TabIndex = 30
        Me.splitCheck.TabStop = False
        'pnlProgress
        Me.pnlProgress.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlProgress.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlProgress.Controls.Add(Me.barCheck)
        Me.pnlProgress.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlProgress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlProgress.Location = New System.Drawing.Point(388, 739)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(821, 20)
        Me.pnlProgress.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlProgress.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlProgress.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlProgress.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlProgress.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlProgress.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlProgress.Style.GradientAngle = 90
        Me.pnlProgress.TabIndex = 34
        Me.pnlProgress.Text = "PanelEx1"
        'barCheck
        Me.barCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.barCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.barCheck.Location = New System.Drawing.Point(0, 0)
        Me.barCheck.Name = "barCheck"
        Me.barCheck.Size = New System.Drawing.Size(821, 20)
        Me.barCheck.TabIndex = 9
        Me.barCheck.TextVisible = True
        'pnlRight
        Me.pnlRight.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlRight.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlRight.Controls.Add(Me.pnlCheck)
        Me.pnlRight.Controls.Add(Me.pnlCount)
        Me.pnlRight.Controls.Add(Me.pnlTitle)
        Me.pnlRight.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(388, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(821, 739)
        Me.pnlRight.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlRight.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlRight.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlRight.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlRight.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlRight.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlRight.Style.GradientAngle = 90
        Me.pnlRight.TabIndex = 38
        'pnlCheck
        Me.pnlCheck.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCheck.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlCheck.Controls.Add(Me.sprStatus)
        Me.pnlCheck.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCheck.Location = New System.Drawing.Point(0, 82)
        Me.pnlCheck.Name = "pnlCheck"
        Me.pnlCheck.Size = New System.Drawing.Size(821, 657)
        Me.pnlCheck.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCheck.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlCheck.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlCheck.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCheck.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlCheck.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlCheck.Style.GradientAngle = 90
        Me.pnlCheck.TabIndex = 11
        'sprStatus
        Me.sprStatus.AccessibleDescription = "sprChasu, Sheet1, Row 0, Column 0, "
        Me.sprStatus.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprStatus.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprStatus.Location = New System.Drawing.Point(0, 0)
        Me.sprStatus.Name = "sprStatus"
        Me.sprStatus.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprStatus_Sheet1})
        Me.sprStatus.Size = New System.Drawing.Size(821, 657)
        Me.sprStatus.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprStatus.TabIndex = 5
        Me.sprStatus.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Never
        Me.sprStatus.TabStripInsertTab = False
        'sprStatus_Sheet1
        Me.sprStatus_Sheet1.Reset()
        Me.sprStatus_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprStatus_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprStatus_Sheet1.ColumnCount = 15
        Me.sprStatus_Sheet1.RowCount = 0
        Me.sprStatus_Sheet1.ActiveColumnIndex = -1
        Me.sprStatus_Sheet1.ActiveRowIndex = -1
        Me.sprStatus_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprStatus_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprStatus_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprStatus_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprStatus_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprStatus_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "성"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "생년월일"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "사업장기호"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "증번호"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "보험총액"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "본인부담"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "청구액"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "보훈청구액"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "장애인기금"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "지원금액"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "율/액"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "외/입"
        Me.sprStatus_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        TextCellType62.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(0).CellType = TextCellType62
        Me.sprStatus_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprStatus_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(0).Width = 66.0!
        TextCellType63.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(1).CellType = TextCellType63
        Me.sprStatus_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprStatus_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(1).Width = 37.0!
        TextCellType64.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(2).CellType = TextCellType64
        Me.sprStatus_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprStatus_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprStatus_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(2).Width = 69.0!
        TextCellType65.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(3).CellType = TextCellType65
        Me.sprStatus_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(3).Label = "성"
        Me.sprStatus_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(3).Width = 23.0!
        TextCellType66.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(4).CellType = TextCellType66
        Me.sprStatus_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(4).Label = "생년월일"
        Me.sprStatus_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(4).Width = 76.0!
        TextCellType67.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(5).CellType = TextCellType67
        Me.sprStatus_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprStatus_Sheet1.Columns.Get(5).Label = "사업장기호"
        Me.sprStatus_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(5).Width = 89.0!
        TextCellType68.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(6).CellType = TextCellType68
        Me.sprStatus_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprStatus_Sheet1.Columns.Get(6).Label = "증번호"
        Me.sprStatus_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(6).Width = 96.0!
        TextCellType69.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(7).CellType = TextCellType69
        Me.sprStatus_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprStatus_Sheet1.Columns.Get(7).Label = "보험총액"
        Me.sprStatus_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(7).Width = 85.0!
        TextCellType70.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(8).CellType = TextCellType70
        Me.sprStatus_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprStatus_Sheet1.Columns.Get(8).Label = "본인부담"
        Me.sprStatus_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(8).Width = 85.0!
        TextCellType71.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(9).CellType = TextCellType71
        Me.sprStatus_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprStatus_Sheet1.Columns.Get(9).Label = "청구액"
        Me.sprStatus_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(9).Width = 85.0!
        TextCellType72.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(10).CellType = TextCellType72
        Me.sprStatus_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprStatus_Sheet1.Columns.Get(10).Label = "보훈청구액"
        Me.sprStatus_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(10).Width = 85.0!
        TextCellType73.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(11).CellType = TextCellType73
        Me.sprStatus_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprStatus_Sheet1.Columns.Get(11).Label = "장애인기금"
        Me.sprStatus_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(11).Width = 85.0!
        TextCellType74.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(12).CellType = TextCellType74
        Me.sprStatus_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprStatus_Sheet1.Columns.Get(12).Label = "지원금액"
        Me.sprStatus_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(12).Width = 85.0!
        TextCellType75.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(13).CellType = TextCellType75
        Me.sprStatus_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(13).Label = "율/액"
        Me.sprStatus_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(13).Width = 40.0!
        TextCellType76.ReadOnly = True
        Me.sprStatus_Sheet1.Columns.Get(14).CellType = TextCellType76
        Me.sprStatus_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(14).Label = "외/입"
        Me.sprStatus_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(14).Width = 39.0!
        Me.sprStatus_Sheet1.DataAutoSizeColumns = False
        Me.sprStatus_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.DefaultStyle.Locked = False
        Me.sprStatus_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprStatus_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprStatus_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprStatus_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprStatus_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprStatus_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprStatus_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprStatus_Sheet1.Protect = True
        Me.sprStatus_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprStatus_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprStatus_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.sprStatus_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprStatus_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprStatus_Sheet1.SheetCornerStyle.Locked = False
        Me.sprStatus_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprStatus_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprStatus_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlCount
        Me.pnlCount.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCount.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlCount.Controls.Add(Me.txtEndCount)
        Me.pnlCount.Controls.Add(Me.txtErrorCount)
        Me.pnlCount.Controls.Add(Me.lblErrorCount)
        Me.pnlCount.Controls.Add(Me.txtCount)
        Me.pnlCount.Controls.Add(Me.lblCount)
        Me.pnlCount.Controls.Add(Me.txtIngCount)
        Me.pnlCount.Controls.Add(Me.lblIngCount)
        Me.pnlCount.Controls.Add(Me.lblPrevCount)
        Me.pnlCount.Controls.Add(Me.txtTotalCount)
        Me.pnlCount.Controls.Add(Me.lblTotalCount)
        Me.pnlCount.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlCount.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCount.Location = New System.Drawing.Point(0, 48)
        Me.pnlCount.Name = "pnlCount"
        Me.pnlCount.Size = New System.Drawing.Size(821, 34)
        Me.pnlCount.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCount.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlCount.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlCount.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCount.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlCount.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlCount.Style.GradientAngle = 90
        Me.pnlCount.TabIndex = 7
        'txtEndCount
        Me.txtEndCount.Border.Class = "TextBoxBorder"
        Me.txtEndCount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtEndCount.DisabledBackColor = System.Drawing.Color.White
        Me.txtEndCount.Location = New System.Drawing.Point(270, 6)
        Me.txtEndCount.Name = "txtEndCount"
        Me.txtEndCount.PreventEnterBeep = True
        Me.txtEndCount.Size = New System.Drawing.Size(61, 21)
        Me.txtEndCount.TabIndex = 50
        Me.txtEndCount.Text = "0"
        Me.txtEndCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtErrorCount
        Me.txtErrorCount.Border.Class = "TextBoxBorder"
        Me.txtErrorCount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtErrorCount.DisabledBackColor = System.Drawing.Color.White
        Me.txtErrorCount.ForeColor = System.Drawing.Color.Red
        Me.txtErrorCount.Location = New System.Drawing.Point(729, 6)
        Me.txtErrorCount.Name = "txtErrorCount"
        Me.txtErrorCount.PreventEnterBeep = True
        Me.txtErrorCount.Size = New System.Drawing.Size(61, 21)
        Me.txtErrorCount.TabIndex = 49
        Me.txtErrorCount.Text = "0"
        Me.txtErrorCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblErrorCount
        Me.lblErrorCount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblErrorCount.Location = New System.Drawing.Point(662, 6)
        Me.lblErrorCount.Name = "lblErrorCount"
        Me.lblErrorCount.Size = New System.Drawing.Size(67, 18)
        Me.lblErrorCount.TabIndex = 48
        Me.lblErrorCount.Text = "오류건수"
        Me.lblErrorCount.TextAlignment = System.Drawing.StringAlignment.Far
        'txtCount
        Me.txtCount.Border.Class = "TextBoxBorder"
        Me.txtCount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCount.DisabledBackColor = System.Drawing.Color.White
        Me.txtCount.Location = New System.Drawing.Point(586, 6)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.PreventEnterBeep = True
        Me.txtCount.Size = New System.Drawing.Size(61, 21)
        Me.txtCount.TabIndex = 47
        Me.txtCount.Text = "0"
        Me.txtCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblCount
        Me.lblCount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCount.Location = New System.Drawing.Point(519, 6)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(67, 18)
        Me.lblCount.TabIndex = 46
        Me.lblCount.Text = "청구건수"
        Me.lblCount.TextAlignment = System.Drawing.StringAlignment.Far
        'txtIngCount
        Me.txtIngCount.Border.Class = "TextBoxBorder"
        Me.txtIngCount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtIngCount.DisabledBackColor = System.Drawing.Color.White
        Me.txtIngCount.Location = New System.Drawing.Point(428, 6)
        Me.txtIngCount.Name = "txtIngCount"
        Me.txtIngCount.PreventEnterBeep = True
        Me.txtIngCount.Size = New System.Drawing.Size(61, 21)
        Me.txtIngCount.TabIndex = 45
        Me.txtIngCount.Text = "0"
        Me.txtIngCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblIngCount
        Me.lblIngCount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblIngCount.Location = New System.Drawing.Point(361, 6)
        Me.lblIngCount.Name = "lblIngCount"
        Me.lblIngCount.Size = New System.Drawing.Size(67, 18)
        Me.lblIngCount.TabIndex = 44
        Me.lblIngCount.Text = "진행인원수"
        Me.lblIngCount.TextAlignment = System.Drawing.StringAlignment.Far
        'lblPrevCount
        Me.lblPrevCount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblPrevCount.Location = New System.Drawing.Point(201, 6)
        Me.lblPrevCount.Name = "lblPrevCount"
        Me.lblPrevCount.Size = New System.Drawing.Size(67, 18)
        Me.lblPrevCount.TabIndex = 43
        Me.lblPrevCount.Text = "기심사건수"
        Me.lblPrevCount.TextAlignment = System.Drawing.StringAlignment.Far
        'txtTotalCount
        Me.txtTotalCount.Border.Class = "TextBoxBorder"
        Me.txtTotalCount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtTotalCount.DisabledBackColor = System.Drawing.Color.White
        Me.txtTotalCount.Location = New System.Drawing.Point(104, 6)
        Me.txtTotalCount.Name = "txtTotalCount"
        Me.txtTotalCount.PreventEnterBeep = True
        Me.txtTotalCount.Size = New System.Drawing.Size(61, 21)
        Me.txtTotalCount.TabIndex = 42
        Me.txtTotalCount.Text = "0"
        Me.txtTotalCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblTotalCount
        Me.lblTotalCount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTotalCount.Location = New System.Drawing.Point(36, 6)
        Me.lblTotalCount.Name = "lblTotalCount"
        Me.lblTotalCount.Size = New System.Drawing.Size(67, 18)
        Me.lblTotalCount.TabIndex = 41
        Me.lblTotalCount.Text = "대상인원수"
        Me.lblTotalCount.TextAlignment = System.Drawing.StringAlignment.Far
        'pnlTitle
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.cmdMissCheck)
        Me.pnlTitle.Controls.Add(Me.LabelX2)
        Me.pnlTitle.Controls.Add(Me.mnubCheck)
        Me.pnlTitle.Controls.Add(Me.cmdEtc)
        Me.pnlTitle.Controls.Add(Me.cmdStart)
        Me.pnlTitle.Controls.Add(Me.cmdError)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(821, 48)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 0
        'cmdMissCheck
        Me.cmdMissCheck.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdMissCheck.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdMissCheck.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdMissCheck.Location = New System.Drawing.Point(639, 10)
        Me.cmdMissCheck.Name = "cmdMissCheck"
        Me.cmdMissCheck.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdMissCheck.Size = New System.Drawing.Size(94, 30)
        Me.cmdMissCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdMissCheck.Symbol = ChrW(&HF00C)
        Me.cmdMissCheck.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdMissCheck.SymbolSize = 15.0!
        Me.cmdMissCheck.TabIndex = 198
        Me.cmdMissCheck.Text = "누락청구"
        'LabelX2
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX2.Location = New System.Drawing.Point(3, 26)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(140, 16)
        Me.LabelX2.Symbol = ChrW(&HF00B)
        Me.LabelX2.SymbolColor = System.Drawing.Color.Blue
        Me.LabelX2.SymbolSize = 14.0!
        Me.LabelX2.TabIndex = 197
        Me.LabelX2.Text = "검색진행상황"
        'mnubCheck
        Me.mnubCheck.AntiAlias = True
        Me.mnubCheck.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.mnubCheck.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.mnubCheck.IsMaximized = False
        Me.mnubCheck.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuSelectMenu, Me.mnuCheckMenu, Me.btnLock})
        Me.mnubCheck.Location = New System.Drawing.Point(139, 10)
        Me.mnubCheck.Name = "mnubCheck"
        Me.mnubCheck.Size = New System.Drawing.Size(289, 27)
        Me.mnubCheck.Stretch = True
        Me.mnubCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.mnubCheck.TabIndex = 196
        Me.mnubCheck.TabStop = False
        Me.mnubCheck.Text = "ContextMenuBar1"
        'mnuSelectMenu
        Me.mnuSelectMenu.AutoExpandOnClick = True
        Me.mnuSelectMenu.Name = "mnuSelectMenu"
        Me.mnuSelectMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuSelect, Me.mnuDeSelect, Me.mnuSelectAll, Me.mnuDeSelectAll, Me.mnuNotEndSelect, Me.mnuNotCheckSelect})
        Me.mnuSelectMenu.Text = "선택"
        'mnuSelect
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Text = "선택"
        'mnuDeSelect
        Me.mnuDeSelect.Name = "mnuDeSelect"
        Me.mnuDeSelect.Text = "선택취소"
        'mnuSelectAll
        Me.mnuSelectAll.BeginGroup = True
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Text = "전체선택"
        'mnuDeSelectAll
        Me.mnuDeSelectAll.Name = "mnuDeSelectAll"
        Me.mnuDeSelectAll.Text = "전체선택취소"
        'mnuNotEndSelect
        Me.mnuNotEndSelect.BeginGroup = True
        Me.mnuNotEndSelect.Name = "mnuNotEndSelect"
        Me.mnuNotEndSelect.Text = "미완료자료만 선택"
        'mnuNotCheckSelect
        Me.mnuNotCheckSelect.BeginGroup = True
        Me.mnuNotCheckSelect.Name = "mnuNotCheckSelect"
        Me.mnuNotCheckSelect.Text = "미검색자료만 선택"
        'mnuCheckMenu
        Me.mnuCheckMenu.AutoExpandOnClick = True
        Me.mnuCheckMenu.Name = "mnuCheckMenu"
        Me.mnuCheckMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuMissCheck, Me.mnuModifyCheck})
        Me.mnuCheckMenu.Text = "검색메뉴"
        'mnuMissCheck
        Me.mnuMissCheck.Name = "mnuMissCheck"
        Me.mnuMissCheck.Text = "누락검색"
        Me.mnuMissCheck.Visible = False
        'mnuModifyCheck
        Me.mnuModifyCheck.Name = "mnuModifyCheck"
        Me.mnuModifyCheck.Text = "보완검색"
        'btnLock
        Me.btnLock.AutoExpandOnClick = True
        Me.btnLock.Name = "btnLock"
        Me.btnLock.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnChungLock, Me.btnChungLockCancel})
        Me.btnLock.Text = "청구완료"
        'btnChungLock
        Me.btnChungLock.Name = "btnChungLock"
        Me.btnChungLock.Tag = "1"
        Me.btnChungLock.Text = "청구완료"
        'btnChungLockCancel
        Me.btnChungLockCancel.Name = "btnChungLockCancel"
        Me.btnChungLockCancel.Tag = "0"
        Me.btnChungLockCancel.Text = "청구완료취소"
        'cmdEtc
        Me.cmdEtc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdEtc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdEtc.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdEtc.Location = New System.Drawing.Point(734, 10)
        Me.cmdEtc.Name = "cmdEtc"
        Me.cmdEtc.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdEtc.Size = New System.Drawing.Size(78, 30)
        Me.cmdEtc.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdEtc.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btiJaeryo, Me.btiWhakin, Me.btiJunyong, Me.cmdDocIlsu, Me.cmdOpenTime, Me.cmdTongwon, Me.cmdCheckHistoryList, Me.btnExErrorList, Me.chkLimit, Me.chkDRGRound, Me.chkHersCarEx, Me.chkOutDemTerm})
        Me.cmdEtc.SubItemsExpandWidth = 15
        Me.cmdEtc.Symbol = ChrW(&HF00B)
        Me.cmdEtc.SymbolSize = 15.0!
        Me.cmdEtc.TabIndex = 195
        Me.cmdEtc.Text = "기타"
        'btiJaeryo
        Me.btiJaeryo.GlobalItem = False
        Me.btiJaeryo.Name = "btiJaeryo"
        Me.btiJaeryo.Text = "치료재료"
        'btiWhakin
        Me.btiWhakin.GlobalItem = False
        Me.btiWhakin.Name = "btiWhakin"
        Me.btiWhakin.Text = "확인코드"
        'btiJunyong
        Me.btiJunyong.GlobalItem = False
        Me.btiJunyong.Name = "btiJunyong"
        Me.btiJunyong.Text = "준용코드"
        'cmdDocIlsu
        Me.cmdDocIlsu.BeginGroup = True
        Me.cmdDocIlsu.GlobalItem = False
        Me.cmdDocIlsu.Name = "cmdDocIlsu"
        Me.cmdDocIlsu.Text = "의사진료일수등록"
        'cmdOpenTime
        Me.cmdOpenTime.GlobalItem = False
        Me.cmdOpenTime.Name = "cmdOpenTime"
        Me.cmdOpenTime.Text = "개문시각등록"
        'cmdTongwon
        Me.cmdTongwon.BeginGroup = True
        Me.cmdTongwon.GlobalItem = False
        Me.cmdTongwon.Name = "cmdTongwon"
        Me.cmdTongwon.Text = "통원종료일등록"
        'cmdCheckHistoryList
        Me.cmdCheckHistoryList.BeginGroup = True
        Me.cmdCheckHistoryList.GlobalItem = False
        Me.cmdCheckHistoryList.Name = "cmdCheckHistoryList"
        Me.cmdCheckHistoryList.Text = "검색과거내역"
        'btnExErrorList
        Me.btnExErrorList.BeginGroup = True
        Me.btnExErrorList.GlobalItem = False
        Me.btnExErrorList.Name = "btnExErrorList"
        Me.btnExErrorList.Text = "오류제외리스트"
        'chkLimit
        Me.chkLimit.BeginGroup = True
        Me.chkLimit.GlobalItem = False
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Text = "상한제분리 적용안함"
        'chkDRGRound
        Me.chkDRGRound.GlobalItem = False
        Me.chkDRGRound.Name = "chkDRGRound"
        Me.chkDRGRound.Text = "DRG청구 행위료 종별가산시 절사안함"
        Me.chkDRGRound.Visible = False
        'chkHersCarEx
        Me.chkHersCarEx.GlobalItem = False
        Me.chkHersCarEx.Name = "chkHersCarEx"
        Me.chkHersCarEx.Text = "자동차보험 첩약 제출 오류제외"
        'chkOutDemTerm
        Me.chkOutDemTerm.GlobalItem = False
        Me.chkOutDemTerm.Name = "chkOutDemTerm"
        Me.chkOutDemTerm.Text = "외래치매검사결과 조회기간 1년적용"
        'cmdStart
        Me.cmdStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdStart.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdStart.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdStart.Location = New System.Drawing.Point(481, 10)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdStart.Size = New System.Drawing.Size(78, 30)
        Me.cmdStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdStart.Symbol = ChrW(&HF0A9)
        Me.cmdStart.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdStart.SymbolSize = 15.0!
        Me.cmdStart.TabIndex = 191
        Me.cmdStart.Text = "검색"
        'cmdError
        Me.cmdError.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdError.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdError.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdError.Location = New System.Drawing.Point(560, 10)
        Me.cmdError.Name = "cmdError"
        Me.cmdError.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(6)
        Me.cmdError.Size = New System.Drawing.Size(78, 30)
        Me.cmdError.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdError.Symbol = ChrW(&HF02C)
        Me.cmdError.SymbolColor = System.Drawing.Color.IndianRed
        Me.cmdError.SymbolSize = 15.0!
        Me.cmdError.TabIndex = 192
        Me.cmdError.Text = "오류"
        'pnlListCenter
        Me.pnlListCenter.Controls.Add(Me.lblChasuMessage)
        Me.pnlListCenter.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlListCenter.Location = New System.Drawing.Point(0, 34)
        Me.pnlListCenter.Name = "pnlListCenter"
        Me.pnlListCenter.Size = New System.Drawing.Size(382, 23)
        Me.pnlListCenter.TabIndex = 24
        Me.pnlListCenter.Visible = False
        'lblChasuMessage
        Me.lblChasuMessage.Appearance.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChasuMessage.Appearance.ForeColor = System.Drawing.Color.Purple
        Me.lblChasuMessage.Appearance.Options.UseFont = True
        Me.lblChasuMessage.Appearance.Options.UseForeColor = True
        Me.lblChasuMessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblChasuMessage.Location = New System.Drawing.Point(10, 5)
        Me.lblChasuMessage.Name = "lblChasuMessage"
        Me.lblChasuMessage.Size = New System.Drawing.Size(361, 12)
        Me.lblChasuMessage.TabIndex = 29
        'frmCheck
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1209, 759)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.splitCheck)
        Me.Controls.Add(Me.pnlLeft)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCheck"
        Me.Text = "청구검색"
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlChasu.ResumeLayout(False)
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlList.ResumeLayout(False)
        CType(Me.sprChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChart_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlChart.ResumeLayout(False)
        Me.pnlSelect.ResumeLayout(False)
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlCheck.ResumeLayout(False)
        CType(Me.sprStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprStatus_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCount.ResumeLayout(False)
        Me.pnlTitle.ResumeLayout(False)
        CType(Me.mnubCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlListCenter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlListCenter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
