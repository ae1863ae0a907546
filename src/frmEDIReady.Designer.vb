Partial Class frmEDIReady
    Inherits System.Windows.Forms.Form

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    'Windows Form 디자이너를 사용하여 수정하십시오.  
    'Windows Form 디자이너에서는 코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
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
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDIReady))
        Me.sprChasu = New FarPoint.Win.Spread.FpSpread()
        Me.sprChasu_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan = New FarPoint.Win.Spread.FpSpread()
        Me.sprMyungdan_외래 = New FarPoint.Win.Spread.SheetView()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReadyDel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnLock = New DevComponents.DotNetBar.ButtonItem()
        Me.btnChungLock = New DevComponents.DotNetBar.ButtonItem()
        Me.btnChungLockCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.pnlEDIChasu = New DevComponents.DotNetBar.PanelEx()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnEDIChasu = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sprChasuList = New FarPoint.Win.Spread.FpSpread()
        Me.sprChasuList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlRButton = New System.Windows.Forms.Panel()
        Me.btnPrevReady = New DevComponents.DotNetBar.ButtonX()
        Me.btnDivide = New DevComponents.DotNetBar.ButtonX()
        Me.btnReady = New DevComponents.DotNetBar.ButtonX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.chkTest = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnWorkingIlsu = New DevComponents.DotNetBar.ButtonX()
        Me.btnGajung = New DevComponents.DotNetBar.ButtonX()
        Me.btnChasu = New DevComponents.DotNetBar.ButtonX()
        Me.btnDocIlsu = New DevComponents.DotNetBar.ButtonX()
        Me.btnAdmissionList = New DevComponents.DotNetBar.ButtonX()
        Me.cmdLDRGSubmit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdGh = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCareIlsu = New DevComponents.DotNetBar.ButtonX()
        Me.cmdWDRGList = New DevComponents.DotNetBar.ButtonX()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMyungdan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMyungdan_외래, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.pnlEDIChasu.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.sprChasuList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChasuList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRButton.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'sprChasu
        '
        Me.sprChasu.AccessibleDescription = "sprChasu, Sheet1, Row 0, Column 0, "
        Me.sprChasu.Dock = System.Windows.Forms.DockStyle.Top
        Me.sprChasu.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprChasu.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChasu.HorizontalScrollBar.Name = ""
        Me.sprChasu.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprChasu.Location = New System.Drawing.Point(0, 0)
        Me.sprChasu.Name = "sprChasu"
        Me.sprChasu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChasu_Sheet1})
        Me.sprChasu.Size = New System.Drawing.Size(1098, 146)
        Me.sprChasu.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprChasu.TabIndex = 2
        Me.sprChasu.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.ShowNeeded
        Me.sprChasu.TabStripInsertTab = False
        '
        'sprChasu_Sheet1
        '
        Me.sprChasu_Sheet1.Reset()
        Me.sprChasu_Sheet1.SheetName = "Sheet1"
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChasu_Sheet1.ColumnCount = 17
        Me.sprChasu_Sheet1.RowCount = 10
        Me.sprChasu_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprChasu_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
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
        Me.sprChasu_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprChasu_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Label = "Lock"
        Me.sprChasu_Sheet1.Columns.Get(0).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Width = 36.0!
        Me.sprChasu_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprChasu_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(1).Label = "차수"
        Me.sprChasu_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(1).Width = 37.0!
        Me.sprChasu_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprChasu_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprChasu_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprChasu_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(3).Label = "청구단위"
        Me.sprChasu_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(3).Width = 57.0!
        Me.sprChasu_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprChasu_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(4).Label = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(4).Width = 66.0!
        Me.sprChasu_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprChasu_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(5).Label = "시작일자"
        Me.sprChasu_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(5).Width = 71.0!
        Me.sprChasu_Sheet1.Columns.Get(6).CellType = TextCellType6
        Me.sprChasu_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(6).Label = "종료일자"
        Me.sprChasu_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(6).Width = 71.0!
        Me.sprChasu_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.sprChasu_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(7).Label = "청구번호"
        Me.sprChasu_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(7).Width = 70.0!
        Me.sprChasu_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.sprChasu_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(8).Label = "접수번호"
        Me.sprChasu_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(8).Width = 70.0!
        Me.sprChasu_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.sprChasu_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(9).Label = "접수일자"
        Me.sprChasu_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(9).Width = 110.0!
        Me.sprChasu_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.sprChasu_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(10).Label = "InUser"
        Me.sprChasu_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(11).CellType = TextCellType11
        Me.sprChasu_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(11).Label = "InDate"
        Me.sprChasu_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(11).Width = 170.0!
        Me.sprChasu_Sheet1.Columns.Get(12).CellType = TextCellType12
        Me.sprChasu_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(12).Label = "Auto"
        Me.sprChasu_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(12).Width = 46.0!
        Me.sprChasu_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(13).Label = "yuhyung"
        Me.sprChasu_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(14).CellType = TextCellType14
        Me.sprChasu_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(14).Label = "week"
        Me.sprChasu_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(15).CellType = TextCellType15
        Me.sprChasu_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(15).Label = "chunggu"
        Me.sprChasu_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(16).CellType = TextCellType16
        Me.sprChasu_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(16).Label = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.DataAutoSizeColumns = False
        Me.sprChasu_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.CellType = TextCellType17
        Me.sprChasu_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.DefaultStyle.Locked = True
        Me.sprChasu_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprChasu_Sheet1.DefaultStyle.Renderer = TextCellType17
        Me.sprChasu_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprChasu_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprChasu_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChasu_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprChasu_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.sprChasu_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprChasu_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.SheetCornerStyle.Locked = False
        Me.sprChasu_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprChasu_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprMyungdan
        '
        Me.sprMyungdan.AccessibleDescription = "sprMyungdan, 준비작업, Row 0, Column 0"
        Me.sprMyungdan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprMyungdan.EditModeReplace = True
        Me.sprMyungdan.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprMyungdan.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprMyungdan.HorizontalScrollBar.Name = ""
        Me.sprMyungdan.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprMyungdan.Location = New System.Drawing.Point(0, 180)
        Me.sprMyungdan.Name = "sprMyungdan"
        Me.sprMyungdan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMyungdan_외래})
        Me.sprMyungdan.Size = New System.Drawing.Size(1098, 431)
        Me.sprMyungdan.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprMyungdan.TabIndex = 67
        Me.sprMyungdan.TabStripInsertTab = False
        Me.sprMyungdan.TabStripRatio = 0.80958230958231R
        '
        'sprMyungdan_외래
        '
        Me.sprMyungdan_외래.Reset()
        Me.sprMyungdan_외래.SheetName = "준비작업"
        Me.sprMyungdan_외래.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMyungdan_외래.ColumnCount = 13
        Me.sprMyungdan_외래.RowCount = 100
        Me.sprMyungdan_외래.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin4", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer)), System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(238, Byte), Integer)), False, False, False, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.sprMyungdan_외래.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.Locked = False
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 2).Value = "성명"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 3).Value = "총진료비"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 4).Value = "본인부담"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 5).Value = "청구액"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 6).Value = "율/액"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 7).Value = "명일련"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 8).Value = "접수번호"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 9).Value = "보완사유"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 10).Value = "Dup"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 11).Value = "Ack"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 12).Value = "진료일자"
        Me.sprMyungdan_외래.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.Locked = False
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.Columns.Get(0).CellType = TextCellType22
        Me.sprMyungdan_외래.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(0).Label = "차트번호"
        Me.sprMyungdan_외래.Columns.Get(0).Locked = True
        Me.sprMyungdan_외래.Columns.Get(0).Tag = "차트번호"
        Me.sprMyungdan_외래.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(1).CellType = TextCellType23
        Me.sprMyungdan_외래.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(1).Label = "유형"
        Me.sprMyungdan_외래.Columns.Get(1).Locked = True
        Me.sprMyungdan_외래.Columns.Get(1).Tag = "유형"
        Me.sprMyungdan_외래.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(1).Width = 46.0!
        Me.sprMyungdan_외래.Columns.Get(2).CellType = TextCellType24
        Me.sprMyungdan_외래.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(2).Label = "성명"
        Me.sprMyungdan_외래.Columns.Get(2).Locked = True
        Me.sprMyungdan_외래.Columns.Get(2).Tag = "성명"
        Me.sprMyungdan_외래.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(2).Width = 107.0!
        Me.sprMyungdan_외래.Columns.Get(3).CellType = TextCellType25
        Me.sprMyungdan_외래.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMyungdan_외래.Columns.Get(3).Label = "총진료비"
        Me.sprMyungdan_외래.Columns.Get(3).Locked = True
        Me.sprMyungdan_외래.Columns.Get(3).Tag = "총진료비"
        Me.sprMyungdan_외래.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(3).Width = 119.0!
        Me.sprMyungdan_외래.Columns.Get(4).CellType = TextCellType26
        Me.sprMyungdan_외래.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMyungdan_외래.Columns.Get(4).Label = "본인부담"
        Me.sprMyungdan_외래.Columns.Get(4).Locked = True
        Me.sprMyungdan_외래.Columns.Get(4).Tag = "본인부담"
        Me.sprMyungdan_외래.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(4).Width = 100.0!
        Me.sprMyungdan_외래.Columns.Get(5).CellType = TextCellType27
        Me.sprMyungdan_외래.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMyungdan_외래.Columns.Get(5).Label = "청구액"
        Me.sprMyungdan_외래.Columns.Get(5).Locked = True
        Me.sprMyungdan_외래.Columns.Get(5).Tag = "청구액"
        Me.sprMyungdan_외래.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(5).Width = 107.0!
        Me.sprMyungdan_외래.Columns.Get(6).CellType = TextCellType28
        Me.sprMyungdan_외래.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(6).Label = "율/액"
        Me.sprMyungdan_외래.Columns.Get(6).Locked = True
        Me.sprMyungdan_외래.Columns.Get(6).Tag = "율/액"
        Me.sprMyungdan_외래.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType29.MaxLength = 5
        Me.sprMyungdan_외래.Columns.Get(7).CellType = TextCellType29
        Me.sprMyungdan_외래.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(7).Label = "명일련"
        Me.sprMyungdan_외래.Columns.Get(7).Locked = False
        Me.sprMyungdan_외래.Columns.Get(7).Tag = "명일련"
        Me.sprMyungdan_외래.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType30.MaxLength = 15
        Me.sprMyungdan_외래.Columns.Get(8).CellType = TextCellType30
        Me.sprMyungdan_외래.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(8).Label = "접수번호"
        Me.sprMyungdan_외래.Columns.Get(8).Locked = False
        Me.sprMyungdan_외래.Columns.Get(8).Tag = "접수번호"
        Me.sprMyungdan_외래.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(8).Width = 75.0!
        ComboBoxCellType1.AllowEditorVerticalAlign = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprMyungdan_외래.Columns.Get(9).CellType = ComboBoxCellType1
        Me.sprMyungdan_외래.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(9).Label = "보완사유"
        Me.sprMyungdan_외래.Columns.Get(9).Tag = "보완사유"
        Me.sprMyungdan_외래.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(9).Width = 146.0!
        Me.sprMyungdan_외래.Columns.Get(10).CellType = TextCellType31
        Me.sprMyungdan_외래.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(10).Label = "Dup"
        Me.sprMyungdan_외래.Columns.Get(10).Locked = True
        Me.sprMyungdan_외래.Columns.Get(10).Tag = "Dup"
        Me.sprMyungdan_외래.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(11).CellType = TextCellType32
        Me.sprMyungdan_외래.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(11).Label = "Ack"
        Me.sprMyungdan_외래.Columns.Get(11).Locked = True
        Me.sprMyungdan_외래.Columns.Get(11).Tag = "Ack"
        Me.sprMyungdan_외래.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(12).CellType = TextCellType33
        Me.sprMyungdan_외래.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(12).Label = "진료일자"
        Me.sprMyungdan_외래.Columns.Get(12).Locked = True
        Me.sprMyungdan_외래.Columns.Get(12).Tag = "진료일자"
        Me.sprMyungdan_외래.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.DefaultStyle.Locked = False
        Me.sprMyungdan_외래.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.Locked = False
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.FilterBarHeaderStyle.Locked = False
        Me.sprMyungdan_외래.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprMyungdan_외래.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.Protect = True
        Me.sprMyungdan_외래.RowHeader.Columns.Default.Resizable = False
        Me.sprMyungdan_외래.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.Locked = False
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.sprMyungdan_외래.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMyungdan_외래.SheetCornerStyle.Locked = False
        Me.sprMyungdan_외래.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprMyungdan_외래.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cBar
        '
        Me.cBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cBar.BackColor = System.Drawing.Color.White
        Me.cBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cBar.Location = New System.Drawing.Point(462, 223)
        Me.cBar.Name = "cBar"
        Me.cBar.ProgressTextFormat = "{0}%"
        Me.cBar.ProgressTextVisible = True
        Me.cBar.Size = New System.Drawing.Size(175, 124)
        Me.cBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.cBar.TabIndex = 68
        Me.cBar.Visible = False
        '
        'MenuBar
        '
        Me.MenuBar.AntiAlias = True
        Me.MenuBar.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.MenuBar.IsMaximized = False
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDelete, Me.btnLock})
        Me.MenuBar.Location = New System.Drawing.Point(637, 57)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Size = New System.Drawing.Size(209, 27)
        Me.MenuBar.Stretch = True
        Me.MenuBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MenuBar.TabIndex = 69
        Me.MenuBar.TabStop = False
        Me.MenuBar.Text = "ContextMenuBar1"
        '
        'mnuDelete
        '
        Me.mnuDelete.AutoExpandOnClick = True
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnReadyDel})
        Me.mnuDelete.Text = "준비작업메뉴"
        '
        'btnReadyDel
        '
        Me.btnReadyDel.Name = "btnReadyDel"
        Me.btnReadyDel.Text = "삭제"
        '
        'btnLock
        '
        Me.btnLock.AutoExpandOnClick = True
        Me.btnLock.Name = "btnLock"
        Me.btnLock.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnChungLock, Me.btnChungLockCancel})
        Me.btnLock.Text = "청구완료"
        '
        'btnChungLock
        '
        Me.btnChungLock.Name = "btnChungLock"
        Me.btnChungLock.Tag = "1"
        Me.btnChungLock.Text = "청구완료"
        '
        'btnChungLockCancel
        '
        Me.btnChungLockCancel.Name = "btnChungLockCancel"
        Me.btnChungLockCancel.Tag = "0"
        Me.btnChungLockCancel.Text = "청구완료취소"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.lblinfo)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupPanel1.Location = New System.Drawing.Point(0, 611)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(1098, 57)
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 73
        Me.GroupPanel1.Text = "안내"
        '
        'lblinfo
        '
        Me.lblinfo.AutoSize = True
        Me.lblinfo.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblinfo.Location = New System.Drawing.Point(6, 5)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(0, 13)
        Me.lblinfo.TabIndex = 0
        '
        'pnlEDIChasu
        '
        Me.pnlEDIChasu.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlEDIChasu.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlEDIChasu.Controls.Add(Me.SplitContainer1)
        Me.pnlEDIChasu.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlEDIChasu.Location = New System.Drawing.Point(171, 180)
        Me.pnlEDIChasu.Margin = New System.Windows.Forms.Padding(10)
        Me.pnlEDIChasu.Name = "pnlEDIChasu"
        Me.pnlEDIChasu.Size = New System.Drawing.Size(756, 430)
        Me.pnlEDIChasu.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlEDIChasu.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlEDIChasu.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlEDIChasu.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlEDIChasu.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlEDIChasu.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlEDIChasu.Style.GradientAngle = 90
        Me.pnlEDIChasu.Style.MarginBottom = 10
        Me.pnlEDIChasu.Style.MarginLeft = 10
        Me.pnlEDIChasu.Style.MarginRight = 10
        Me.pnlEDIChasu.Style.MarginTop = 10
        Me.pnlEDIChasu.TabIndex = 80
        Me.pnlEDIChasu.Text = "PanelEx1"
        Me.pnlEDIChasu.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnClose)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnEDIChasu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.sprChasuList)
        Me.SplitContainer1.Size = New System.Drawing.Size(756, 430)
        Me.SplitContainer1.SplitterDistance = 37
        Me.SplitContainer1.TabIndex = 5
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(670, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "닫기"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "청구번호 리스트"
        '
        'btnEDIChasu
        '
        Me.btnEDIChasu.Location = New System.Drawing.Point(659, 116)
        Me.btnEDIChasu.Name = "btnEDIChasu"
        Me.btnEDIChasu.Size = New System.Drawing.Size(86, 25)
        Me.btnEDIChasu.TabIndex = 1
        Me.btnEDIChasu.Text = "닫기"
        Me.btnEDIChasu.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("굴림", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(23, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "차 수 리 스 트 "
        '
        'sprChasuList
        '
        Me.sprChasuList.AccessibleDescription = "sprChasuList, Sheet1, Row 0, Column 0, "
        Me.sprChasuList.Location = New System.Drawing.Point(5, 0)
        Me.sprChasuList.Name = "sprChasuList"
        Me.sprChasuList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChasuList_Sheet1})
        Me.sprChasuList.Size = New System.Drawing.Size(745, 383)
        Me.sprChasuList.TabIndex = 0
        Me.sprChasuList.TabStripInsertTab = False
        Me.sprChasuList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        '
        'sprChasuList_Sheet1
        '
        Me.sprChasuList_Sheet1.Reset()
        Me.sprChasuList_Sheet1.SheetName = "Sheet1"
        Me.sprChasuList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChasuList_Sheet1.ColumnCount = 14
        Me.sprChasuList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChasuList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasuList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChasuList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprChasuList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "청구단위"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "청구번호"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "청구유형"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "한방여부"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "사업"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "외/입"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구차수"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "전달차수"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "청구구분"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "청구일자"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "보험유형"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "자보기호"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "참고사항"
        Me.sprChasuList_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "사전점검"
        Me.sprChasuList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChasuList_Sheet1.ColumnHeader.Rows.Get(0).Height = 26.0!
        Me.sprChasuList_Sheet1.Columns.Get(0).CellType = TextCellType34
        Me.sprChasuList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(0).Label = "청구단위"
        Me.sprChasuList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprChasuList_Sheet1.Columns.Get(1).CellType = TextCellType35
        Me.sprChasuList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(1).Label = "청구번호"
        Me.sprChasuList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(1).Width = 40.0!
        Me.sprChasuList_Sheet1.Columns.Get(2).CellType = TextCellType36
        Me.sprChasuList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(2).Label = "청구유형"
        Me.sprChasuList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(2).Width = 150.0!
        Me.sprChasuList_Sheet1.Columns.Get(3).CellType = TextCellType37
        Me.sprChasuList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(3).Label = "한방여부"
        Me.sprChasuList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(3).Width = 40.0!
        Me.sprChasuList_Sheet1.Columns.Get(4).CellType = TextCellType38
        Me.sprChasuList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(4).Label = "사업"
        Me.sprChasuList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(4).Width = 40.0!
        Me.sprChasuList_Sheet1.Columns.Get(5).CellType = TextCellType39
        Me.sprChasuList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(5).Label = "외/입"
        Me.sprChasuList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(5).Width = 40.0!
        Me.sprChasuList_Sheet1.Columns.Get(6).CellType = TextCellType40
        Me.sprChasuList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(6).Label = "청구차수"
        Me.sprChasuList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(6).Width = 40.0!
        Me.sprChasuList_Sheet1.Columns.Get(7).CellType = TextCellType41
        Me.sprChasuList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(7).Label = "전달차수"
        Me.sprChasuList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(7).Width = 40.0!
        Me.sprChasuList_Sheet1.Columns.Get(8).CellType = TextCellType42
        Me.sprChasuList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(8).Label = "청구구분"
        Me.sprChasuList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprChasuList_Sheet1.Columns.Get(9).CellType = TextCellType43
        Me.sprChasuList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(9).Label = "청구일자"
        Me.sprChasuList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(9).Width = 80.0!
        Me.sprChasuList_Sheet1.Columns.Get(10).CellType = TextCellType44
        Me.sprChasuList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(10).Label = "보험유형"
        Me.sprChasuList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(10).Width = 80.0!
        Me.sprChasuList_Sheet1.Columns.Get(11).CellType = TextCellType45
        Me.sprChasuList_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(11).Label = "자보기호"
        Me.sprChasuList_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(11).Width = 130.0!
        Me.sprChasuList_Sheet1.Columns.Get(12).CellType = TextCellType46
        Me.sprChasuList_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(12).Label = "참고사항"
        Me.sprChasuList_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(12).Width = 200.0!
        Me.sprChasuList_Sheet1.Columns.Get(13).CellType = TextCellType47
        Me.sprChasuList_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasuList_Sheet1.Columns.Get(13).Label = "사전점검"
        Me.sprChasuList_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.Columns.Get(13).Width = 40.0!
        Me.sprChasuList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.DefaultStyle.Locked = False
        Me.sprChasuList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprChasuList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasuList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprChasuList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprChasuList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasuList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChasuList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprChasuList_Sheet1.RowHeader.Visible = False
        Me.sprChasuList_Sheet1.Rows.Default.Height = 23.0!
        Me.sprChasuList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasuList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprChasuList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasuList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlRButton
        '
        Me.pnlRButton.Controls.Add(Me.btnPrevReady)
        Me.pnlRButton.Controls.Add(Me.btnDivide)
        Me.pnlRButton.Controls.Add(Me.btnReady)
        Me.pnlRButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRButton.Location = New System.Drawing.Point(909, 0)
        Me.pnlRButton.Name = "pnlRButton"
        Me.pnlRButton.Size = New System.Drawing.Size(189, 34)
        Me.pnlRButton.TabIndex = 7
        '
        'btnPrevReady
        '
        Me.btnPrevReady.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrevReady.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrevReady.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrevReady.Location = New System.Drawing.Point(125, 2)
        Me.btnPrevReady.Name = "btnPrevReady"
        Me.btnPrevReady.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnPrevReady.Size = New System.Drawing.Size(61, 29)
        Me.btnPrevReady.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrevReady.Symbol = ChrW(&HF044)
        Me.btnPrevReady.SymbolSize = 15.0!
        Me.btnPrevReady.TabIndex = 32
        Me.btnPrevReady.Text = "사전점검"
        '
        'btnDivide
        '
        Me.btnDivide.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDivide.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnDivide.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnDivide.Location = New System.Drawing.Point(3, 2)
        Me.btnDivide.Name = "btnDivide"
        Me.btnDivide.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnDivide.Size = New System.Drawing.Size(61, 29)
        Me.btnDivide.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDivide.Symbol = ChrW(&HF0C5)
        Me.btnDivide.SymbolSize = 15.0!
        Me.btnDivide.TabIndex = 31
        Me.btnDivide.Text = "분리"
        '
        'btnReady
        '
        Me.btnReady.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnReady.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnReady.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnReady.Location = New System.Drawing.Point(64, 2)
        Me.btnReady.Name = "btnReady"
        Me.btnReady.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnReady.Size = New System.Drawing.Size(61, 29)
        Me.btnReady.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnReady.Symbol = ChrW(&HF01C)
        Me.btnReady.SymbolSize = 15.0!
        Me.btnReady.TabIndex = 30
        Me.btnReady.Text = "시작"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(20, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(86, 22)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "검 색 명 단"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.chkTest)
        Me.PanelEx1.Controls.Add(Me.Panel1)
        Me.PanelEx1.Controls.Add(Me.lblTitle)
        Me.PanelEx1.Controls.Add(Me.pnlRButton)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PanelEx1.Location = New System.Drawing.Point(0, 146)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1098, 34)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 66
        '
        'chkTest
        '
        Me.chkTest.AutoSize = True
        Me.chkTest.ForeColor = System.Drawing.Color.Red
        Me.chkTest.Location = New System.Drawing.Point(12, 7)
        Me.chkTest.Name = "chkTest"
        Me.chkTest.Size = New System.Drawing.Size(63, 16)
        Me.chkTest.TabIndex = 9
        Me.chkTest.Text = "테스트"
        Me.chkTest.UseVisualStyleBackColor = True
        Me.chkTest.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnWorkingIlsu)
        Me.Panel1.Controls.Add(Me.btnGajung)
        Me.Panel1.Controls.Add(Me.btnChasu)
        Me.Panel1.Controls.Add(Me.btnDocIlsu)
        Me.Panel1.Controls.Add(Me.btnAdmissionList)
        Me.Panel1.Controls.Add(Me.cmdLDRGSubmit)
        Me.Panel1.Controls.Add(Me.cmdGh)
        Me.Panel1.Controls.Add(Me.cmdCareIlsu)
        Me.Panel1.Controls.Add(Me.cmdWDRGList)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(112, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(797, 34)
        Me.Panel1.TabIndex = 8
        '
        'btnWorkingIlsu
        '
        Me.btnWorkingIlsu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnWorkingIlsu.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnWorkingIlsu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnWorkingIlsu.Location = New System.Drawing.Point(245, 3)
        Me.btnWorkingIlsu.Name = "btnWorkingIlsu"
        Me.btnWorkingIlsu.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnWorkingIlsu.Size = New System.Drawing.Size(104, 29)
        Me.btnWorkingIlsu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnWorkingIlsu.Symbol = ChrW(&HF073)
        Me.btnWorkingIlsu.SymbolSize = 11.0!
        Me.btnWorkingIlsu.TabIndex = 48
        Me.btnWorkingIlsu.Text = "한의사공휴일  근무현황"
        Me.btnWorkingIlsu.Visible = False
        '
        'btnGajung
        '
        Me.btnGajung.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGajung.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnGajung.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnGajung.Location = New System.Drawing.Point(351, 3)
        Me.btnGajung.Name = "btnGajung"
        Me.btnGajung.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnGajung.Size = New System.Drawing.Size(81, 29)
        Me.btnGajung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnGajung.Symbol = ChrW(&HF073)
        Me.btnGajung.SymbolSize = 11.0!
        Me.btnGajung.TabIndex = 47
        Me.btnGajung.Text = "가정간호근무일수"
        '
        'btnChasu
        '
        Me.btnChasu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnChasu.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnChasu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnChasu.Location = New System.Drawing.Point(685, 2)
        Me.btnChasu.Name = "btnChasu"
        Me.btnChasu.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnChasu.Size = New System.Drawing.Size(86, 29)
        Me.btnChasu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnChasu.Symbol = ChrW(&HF00B)
        Me.btnChasu.SymbolSize = 11.0!
        Me.btnChasu.TabIndex = 46
        Me.btnChasu.Text = "청구번호 리스트"
        '
        'btnDocIlsu
        '
        Me.btnDocIlsu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDocIlsu.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnDocIlsu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnDocIlsu.Location = New System.Drawing.Point(164, 2)
        Me.btnDocIlsu.Name = "btnDocIlsu"
        Me.btnDocIlsu.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnDocIlsu.Size = New System.Drawing.Size(79, 29)
        Me.btnDocIlsu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDocIlsu.Symbol = ChrW(&HF073)
        Me.btnDocIlsu.SymbolSize = 11.0!
        Me.btnDocIlsu.TabIndex = 45
        Me.btnDocIlsu.Text = "한의사 근무일수"
        Me.btnDocIlsu.Visible = False
        '
        'btnAdmissionList
        '
        Me.btnAdmissionList.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAdmissionList.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnAdmissionList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnAdmissionList.Location = New System.Drawing.Point(592, 2)
        Me.btnAdmissionList.Name = "btnAdmissionList"
        Me.btnAdmissionList.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnAdmissionList.Size = New System.Drawing.Size(90, 29)
        Me.btnAdmissionList.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnAdmissionList.Symbol = ChrW(&HF00B)
        Me.btnAdmissionList.SymbolSize = 11.0!
        Me.btnAdmissionList.TabIndex = 43
        Me.btnAdmissionList.Text = "의료급여 승인리스트"
        Me.btnAdmissionList.Visible = False
        '
        'cmdLDRGSubmit
        '
        Me.cmdLDRGSubmit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdLDRGSubmit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdLDRGSubmit.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdLDRGSubmit.Location = New System.Drawing.Point(513, 2)
        Me.cmdLDRGSubmit.Name = "cmdLDRGSubmit"
        Me.cmdLDRGSubmit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdLDRGSubmit.Size = New System.Drawing.Size(76, 29)
        Me.cmdLDRGSubmit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdLDRGSubmit.Symbol = ChrW(&HF0EE)
        Me.cmdLDRGSubmit.SymbolSize = 11.0!
        Me.cmdLDRGSubmit.TabIndex = 42
        Me.cmdLDRGSubmit.Text = "평가표 제출"
        Me.cmdLDRGSubmit.Visible = False
        '
        'cmdGh
        '
        Me.cmdGh.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdGh.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdGh.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdGh.Location = New System.Drawing.Point(82, 2)
        Me.cmdGh.Name = "cmdGh"
        Me.cmdGh.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdGh.Size = New System.Drawing.Size(80, 29)
        Me.cmdGh.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdGh.Symbol = ChrW(&HF046)
        Me.cmdGh.SymbolSize = 11.0!
        Me.cmdGh.TabIndex = 41
        Me.cmdGh.Text = "공휴일 물리치료"
        '
        'cmdCareIlsu
        '
        Me.cmdCareIlsu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCareIlsu.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdCareIlsu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdCareIlsu.Location = New System.Drawing.Point(4, 2)
        Me.cmdCareIlsu.Name = "cmdCareIlsu"
        Me.cmdCareIlsu.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdCareIlsu.Size = New System.Drawing.Size(76, 29)
        Me.cmdCareIlsu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCareIlsu.Symbol = ChrW(&HF0CA)
        Me.cmdCareIlsu.SymbolSize = 11.0!
        Me.cmdCareIlsu.TabIndex = 40
        Me.cmdCareIlsu.Text = "산재간병기간"
        Me.cmdCareIlsu.Visible = False
        '
        'cmdWDRGList
        '
        Me.cmdWDRGList.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdWDRGList.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdWDRGList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdWDRGList.Location = New System.Drawing.Point(434, 2)
        Me.cmdWDRGList.Name = "cmdWDRGList"
        Me.cmdWDRGList.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdWDRGList.Size = New System.Drawing.Size(77, 29)
        Me.cmdWDRGList.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdWDRGList.Symbol = ChrW(&HF007)
        Me.cmdWDRGList.SymbolSize = 11.0!
        Me.cmdWDRGList.TabIndex = 39
        Me.cmdWDRGList.Text = "완화의료리스트"
        Me.cmdWDRGList.Visible = False
        '
        'frmEDIReady
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1098, 668)
        Me.Controls.Add(Me.pnlEDIChasu)
        Me.Controls.Add(Me.cBar)
        Me.Controls.Add(Me.MenuBar)
        Me.Controls.Add(Me.sprMyungdan)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.sprChasu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDIReady"
        Me.Text = "frmEDIReady"
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMyungdan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMyungdan_외래, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.pnlEDIChasu.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.sprChasuList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChasuList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRButton.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
