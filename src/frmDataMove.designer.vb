Partial Class frmDataMove
    Inherits System.Windows.Forms.Form

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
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
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataMove))
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.btnHistory = New DevComponents.DotNetBar.ButtonX()
        Me.btnOk = New DevComponents.DotNetBar.ButtonX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.lblinfo = New DevComponents.DotNetBar.LabelX()
        Me.sprDataMove = New FarPoint.Win.Spread.FpSpread()
        Me.sprDataMove_이동이력 = New FarPoint.Win.Spread.SheetView()
        Me.sprDataMove_데이터 = New FarPoint.Win.Spread.SheetView()
        Me.pnlMove = New System.Windows.Forms.Panel()
        Me.cBar1 = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.mnuMove = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuSelectMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSelect = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDeSelect = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSelectAll = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDeSelectAll = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuNotCheckSelect = New DevComponents.DotNetBar.ButtonItem()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.pnlTitle.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        CType(Me.sprDataMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDataMove_이동이력, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDataMove_데이터, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMove.SuspendLayout()
        CType(Me.mnuMove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Location = New System.Drawing.Point(140, 18)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnExit.Size = New System.Drawing.Size(65, 34)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 32
        Me.btnExit.Text = "종료"
        Me.btnExit.Visible = False
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.pnlButton)
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1167, 38)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 62
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.btnHistory)
        Me.pnlButton.Controls.Add(Me.btnOk)
        Me.pnlButton.Controls.Add(Me.btnExit)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButton.Location = New System.Drawing.Point(959, 0)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(208, 38)
        Me.pnlButton.TabIndex = 2
        '
        'btnHistory
        '
        Me.btnHistory.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnHistory.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnHistory.Location = New System.Drawing.Point(138, 2)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnHistory.Size = New System.Drawing.Size(65, 34)
        Me.btnHistory.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnHistory.Symbol = ChrW(&HF00B)
        Me.btnHistory.SymbolSize = 15.0!
        Me.btnHistory.TabIndex = 34
        Me.btnHistory.Text = "이동이력"
        '
        'btnOk
        '
        Me.btnOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOk.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnOk.Location = New System.Drawing.Point(69, 2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnOk.Size = New System.Drawing.Size(65, 34)
        Me.btnOk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnOk.Symbol = ChrW(&HF01D)
        Me.btnOk.SymbolSize = 15.0!
        Me.btnOk.TabIndex = 33
        Me.btnOk.Text = "시작"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(11, 10)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(150, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "처방자료 이동 중 ..."
        '
        'cBar
        '
        Me.cBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cBar.BackgroundStyle.WordWrap = True
        Me.cBar.Font = New System.Drawing.Font("굴림", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cBar.Location = New System.Drawing.Point(180, 3)
        Me.cBar.Name = "cBar"
        Me.cBar.ProgressColor = System.Drawing.SystemColors.HotTrack
        Me.cBar.ProgressTextVisible = True
        Me.cBar.Size = New System.Drawing.Size(97, 96)
        Me.cBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.cBar.TabIndex = 71
        Me.cBar.UseWaitCursor = True
        '
        'lblinfo
        '
        Me.lblinfo.AutoSize = True
        Me.lblinfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblinfo.Location = New System.Drawing.Point(299, 27)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(0, 0)
        Me.lblinfo.TabIndex = 3
        '
        'sprDataMove
        '
        Me.sprDataMove.AccessibleDescription = "sprDataMove, 이동이력, Row 0, Column 0"
        Me.sprDataMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprDataMove.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprDataMove.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprDataMove.HorizontalScrollBar.Name = ""
        Me.sprDataMove.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprDataMove.Location = New System.Drawing.Point(0, 38)
        Me.sprDataMove.Name = "sprDataMove"
        Me.sprDataMove.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDataMove_이동이력, Me.sprDataMove_데이터})
        Me.sprDataMove.Size = New System.Drawing.Size(1167, 465)
        Me.sprDataMove.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprDataMove.TabIndex = 63
        Me.sprDataMove.TabStripInsertTab = False
        Me.sprDataMove.SetActiveViewport(1, -1, -1)
        '
        'sprDataMove_이동이력
        '
        Me.sprDataMove_이동이력.Reset()
        Me.sprDataMove_이동이력.SheetName = "이동이력"
        Me.sprDataMove_이동이력.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDataMove_이동이력.ColumnCount = 18
        Me.sprDataMove_이동이력.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin8", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer)), False, False, False, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.sprDataMove_이동이력.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.ColumnFooter.DefaultStyle.Locked = False
        Me.sprDataMove_이동이력.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDataMove_이동이력.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprDataMove_이동이력.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprDataMove_이동이력.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 0).Value = "이동날짜"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 1).Value = "사업자"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 2).Value = "외래/입원"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 3).Value = "유형구분"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 4).Value = "시작일자"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 5).Value = "종료일자"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 6).Value = "시작차트"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 7).Value = "종료차트"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 8).Value = "심사완료자료 이동X"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 9).Value = "직장"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 10).Value = "공단"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 11).Value = "의급"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 12).Value = "일반"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 13).Value = "자보"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 14).Value = "산재"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 15).Value = "100"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 16).Value = "총계"
        Me.sprDataMove_이동이력.ColumnHeader.Cells.Get(0, 17).Value = "참고사항"
        Me.sprDataMove_이동이력.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.ColumnHeader.DefaultStyle.Locked = False
        Me.sprDataMove_이동이력.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDataMove_이동이력.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.ColumnHeader.Rows.Get(0).Height = 54.0!
        Me.sprDataMove_이동이력.Columns.Get(0).CellType = TextCellType2
        Me.sprDataMove_이동이력.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(0).Label = "이동날짜"
        Me.sprDataMove_이동이력.Columns.Get(0).Tag = "이동날짜"
        Me.sprDataMove_이동이력.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(0).Width = 75.0!
        Me.sprDataMove_이동이력.Columns.Get(1).CellType = TextCellType3
        Me.sprDataMove_이동이력.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(1).Label = "사업자"
        Me.sprDataMove_이동이력.Columns.Get(1).Tag = "사업자"
        Me.sprDataMove_이동이력.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(1).Width = 47.0!
        Me.sprDataMove_이동이력.Columns.Get(2).CellType = TextCellType4
        Me.sprDataMove_이동이력.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(2).Label = "외래/입원"
        Me.sprDataMove_이동이력.Columns.Get(2).Tag = "외래/입원"
        Me.sprDataMove_이동이력.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(2).Width = 36.0!
        Me.sprDataMove_이동이력.Columns.Get(3).CellType = TextCellType5
        Me.sprDataMove_이동이력.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDataMove_이동이력.Columns.Get(3).Label = "유형구분"
        Me.sprDataMove_이동이력.Columns.Get(3).Tag = "유형구분"
        Me.sprDataMove_이동이력.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(4).CellType = TextCellType6
        Me.sprDataMove_이동이력.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(4).Label = "시작일자"
        Me.sprDataMove_이동이력.Columns.Get(4).Tag = "시작일자"
        Me.sprDataMove_이동이력.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(4).Width = 70.0!
        Me.sprDataMove_이동이력.Columns.Get(5).CellType = TextCellType7
        Me.sprDataMove_이동이력.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(5).Label = "종료일자"
        Me.sprDataMove_이동이력.Columns.Get(5).Tag = "종료일자"
        Me.sprDataMove_이동이력.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(5).Width = 70.0!
        Me.sprDataMove_이동이력.Columns.Get(6).CellType = TextCellType8
        Me.sprDataMove_이동이력.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(6).Label = "시작차트"
        Me.sprDataMove_이동이력.Columns.Get(6).Tag = "시작차트"
        Me.sprDataMove_이동이력.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(7).CellType = TextCellType9
        Me.sprDataMove_이동이력.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(7).Label = "종료차트"
        Me.sprDataMove_이동이력.Columns.Get(7).Tag = "종료차트"
        Me.sprDataMove_이동이력.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(8).CellType = TextCellType10
        Me.sprDataMove_이동이력.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(8).Label = "심사완료자료 이동X"
        Me.sprDataMove_이동이력.Columns.Get(8).Tag = "심사완료"
        Me.sprDataMove_이동이력.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(8).Width = 40.0!
        Me.sprDataMove_이동이력.Columns.Get(9).CellType = TextCellType11
        Me.sprDataMove_이동이력.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDataMove_이동이력.Columns.Get(9).Label = "직장"
        Me.sprDataMove_이동이력.Columns.Get(9).Tag = "직장"
        Me.sprDataMove_이동이력.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(9).Visible = False
        Me.sprDataMove_이동이력.Columns.Get(9).Width = 47.0!
        Me.sprDataMove_이동이력.Columns.Get(10).CellType = TextCellType12
        Me.sprDataMove_이동이력.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDataMove_이동이력.Columns.Get(10).Label = "공단"
        Me.sprDataMove_이동이력.Columns.Get(10).Tag = "공단"
        Me.sprDataMove_이동이력.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(10).Width = 47.0!
        Me.sprDataMove_이동이력.Columns.Get(11).CellType = TextCellType13
        Me.sprDataMove_이동이력.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDataMove_이동이력.Columns.Get(11).Label = "의급"
        Me.sprDataMove_이동이력.Columns.Get(11).Tag = "의급"
        Me.sprDataMove_이동이력.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(11).Width = 47.0!
        Me.sprDataMove_이동이력.Columns.Get(12).CellType = TextCellType14
        Me.sprDataMove_이동이력.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDataMove_이동이력.Columns.Get(12).Label = "일반"
        Me.sprDataMove_이동이력.Columns.Get(12).Tag = "일반"
        Me.sprDataMove_이동이력.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(12).Width = 47.0!
        Me.sprDataMove_이동이력.Columns.Get(13).CellType = TextCellType15
        Me.sprDataMove_이동이력.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDataMove_이동이력.Columns.Get(13).Label = "자보"
        Me.sprDataMove_이동이력.Columns.Get(13).Tag = "자보"
        Me.sprDataMove_이동이력.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(13).Width = 47.0!
        Me.sprDataMove_이동이력.Columns.Get(14).CellType = TextCellType16
        Me.sprDataMove_이동이력.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDataMove_이동이력.Columns.Get(14).Label = "산재"
        Me.sprDataMove_이동이력.Columns.Get(14).Tag = "산재"
        Me.sprDataMove_이동이력.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(14).Width = 47.0!
        Me.sprDataMove_이동이력.Columns.Get(15).CellType = TextCellType17
        Me.sprDataMove_이동이력.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDataMove_이동이력.Columns.Get(15).Label = "100"
        Me.sprDataMove_이동이력.Columns.Get(15).Tag = "100"
        Me.sprDataMove_이동이력.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(15).Width = 47.0!
        Me.sprDataMove_이동이력.Columns.Get(16).CellType = TextCellType18
        Me.sprDataMove_이동이력.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDataMove_이동이력.Columns.Get(16).Label = "총계"
        Me.sprDataMove_이동이력.Columns.Get(16).Tag = "총계"
        Me.sprDataMove_이동이력.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType19.Multiline = True
        TextCellType19.ReadOnly = True
        TextCellType19.WordWrap = True
        Me.sprDataMove_이동이력.Columns.Get(17).CellType = TextCellType19
        Me.sprDataMove_이동이력.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDataMove_이동이력.Columns.Get(17).Label = "참고사항"
        Me.sprDataMove_이동이력.Columns.Get(17).Tag = "참고사항"
        Me.sprDataMove_이동이력.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.Columns.Get(17).Width = 300.0!
        Me.sprDataMove_이동이력.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.DefaultStyle.Locked = False
        Me.sprDataMove_이동이력.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprDataMove_이동이력.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.FilterBar.DefaultStyle.Locked = False
        Me.sprDataMove_이동이력.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprDataMove_이동이력.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.FilterBarHeaderStyle.Locked = False
        Me.sprDataMove_이동이력.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprDataMove_이동이력.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.OperationMode = FarPoint.Win.Spread.OperationMode.MultiSelect
        Me.sprDataMove_이동이력.Protect = True
        Me.sprDataMove_이동이력.RowHeader.Columns.Default.Resizable = False
        Me.sprDataMove_이동이력.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.RowHeader.DefaultStyle.Locked = False
        Me.sprDataMove_이동이력.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDataMove_이동이력.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.Rows.Default.Height = 25.0!
        Me.sprDataMove_이동이력.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprDataMove_이동이력.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprDataMove_이동이력.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_이동이력.SheetCornerStyle.Locked = False
        Me.sprDataMove_이동이력.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprDataMove_이동이력.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_이동이력.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_이동이력.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprDataMove_데이터
        '
        Me.sprDataMove_데이터.Reset()
        Me.sprDataMove_데이터.SheetName = "데이터"
        Me.sprDataMove_데이터.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDataMove_데이터.ColumnCount = 8
        Me.sprDataMove_데이터.RowCount = 0
        Me.sprDataMove_데이터.ActiveColumnIndex = -1
        Me.sprDataMove_데이터.ActiveRowIndex = -1
        Me.sprDataMove_데이터.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin4", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer)), System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(238, Byte), Integer)), False, False, False, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.sprDataMove_데이터.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.ColumnFooter.DefaultStyle.Locked = False
        Me.sprDataMove_데이터.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDataMove_데이터.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprDataMove_데이터.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprDataMove_데이터.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprDataMove_데이터.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprDataMove_데이터.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprDataMove_데이터.ColumnHeader.Cells.Get(0, 3).Value = "유형"
        Me.sprDataMove_데이터.ColumnHeader.Cells.Get(0, 4).Value = "유형코드"
        Me.sprDataMove_데이터.ColumnHeader.Cells.Get(0, 5).Value = "입원일자"
        Me.sprDataMove_데이터.ColumnHeader.Cells.Get(0, 6).Value = "청구시작일"
        Me.sprDataMove_데이터.ColumnHeader.Cells.Get(0, 7).Value = "청구종료일"
        Me.sprDataMove_데이터.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.ColumnHeader.DefaultStyle.Locked = False
        Me.sprDataMove_데이터.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDataMove_데이터.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.ColumnHeader.Rows.Get(0).Height = 28.0!
        Me.sprDataMove_데이터.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprDataMove_데이터.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDataMove_데이터.Columns.Get(0).Label = "C"
        Me.sprDataMove_데이터.Columns.Get(0).Tag = "C"
        Me.sprDataMove_데이터.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_데이터.Columns.Get(0).Width = 23.0!
        Me.sprDataMove_데이터.Columns.Get(1).CellType = TextCellType20
        Me.sprDataMove_데이터.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDataMove_데이터.Columns.Get(1).Label = "차트번호"
        Me.sprDataMove_데이터.Columns.Get(1).Locked = True
        Me.sprDataMove_데이터.Columns.Get(1).Tag = "차트번호"
        Me.sprDataMove_데이터.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_데이터.Columns.Get(2).CellType = TextCellType21
        Me.sprDataMove_데이터.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDataMove_데이터.Columns.Get(2).Label = "수진자명"
        Me.sprDataMove_데이터.Columns.Get(2).Locked = True
        Me.sprDataMove_데이터.Columns.Get(2).Tag = "수진자명"
        Me.sprDataMove_데이터.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_데이터.Columns.Get(3).CellType = TextCellType22
        Me.sprDataMove_데이터.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDataMove_데이터.Columns.Get(3).Label = "유형"
        Me.sprDataMove_데이터.Columns.Get(3).Locked = True
        Me.sprDataMove_데이터.Columns.Get(3).Tag = "유형"
        Me.sprDataMove_데이터.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_데이터.Columns.Get(4).CellType = TextCellType23
        Me.sprDataMove_데이터.Columns.Get(4).Label = "유형코드"
        Me.sprDataMove_데이터.Columns.Get(4).Tag = "유형코드"
        Me.sprDataMove_데이터.Columns.Get(4).Visible = False
        Me.sprDataMove_데이터.Columns.Get(5).Label = "입원일자"
        Me.sprDataMove_데이터.Columns.Get(5).Locked = True
        Me.sprDataMove_데이터.Columns.Get(5).Tag = "입원일자"
        Me.sprDataMove_데이터.Columns.Get(5).Width = 80.0!
        Me.sprDataMove_데이터.Columns.Get(6).Label = "청구시작일"
        Me.sprDataMove_데이터.Columns.Get(6).Locked = True
        Me.sprDataMove_데이터.Columns.Get(6).Tag = "청구시작일"
        Me.sprDataMove_데이터.Columns.Get(6).Width = 80.0!
        Me.sprDataMove_데이터.Columns.Get(7).Label = "청구종료일"
        Me.sprDataMove_데이터.Columns.Get(7).Locked = True
        Me.sprDataMove_데이터.Columns.Get(7).Tag = "청구종료일"
        Me.sprDataMove_데이터.Columns.Get(7).Width = 80.0!
        Me.sprDataMove_데이터.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.DefaultStyle.Locked = False
        Me.sprDataMove_데이터.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprDataMove_데이터.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.FilterBar.DefaultStyle.Locked = False
        Me.sprDataMove_데이터.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprDataMove_데이터.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.FilterBarHeaderStyle.Locked = False
        Me.sprDataMove_데이터.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprDataMove_데이터.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprDataMove_데이터.Protect = True
        Me.sprDataMove_데이터.RowHeader.Columns.Default.Resizable = False
        Me.sprDataMove_데이터.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.RowHeader.DefaultStyle.Locked = False
        Me.sprDataMove_데이터.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDataMove_데이터.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.sprDataMove_데이터.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprDataMove_데이터.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.sprDataMove_데이터.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprDataMove_데이터.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDataMove_데이터.SheetCornerStyle.Locked = False
        Me.sprDataMove_데이터.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprDataMove_데이터.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDataMove_데이터.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprDataMove_데이터.Visible = False
        Me.sprDataMove_데이터.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlMove
        '
        Me.pnlMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMove.BackColor = System.Drawing.Color.White
        Me.pnlMove.Controls.Add(Me.cBar)
        Me.pnlMove.Controls.Add(Me.lblinfo)
        Me.pnlMove.Controls.Add(Me.cBar1)
        Me.pnlMove.Location = New System.Drawing.Point(0, 205)
        Me.pnlMove.Name = "pnlMove"
        Me.pnlMove.Size = New System.Drawing.Size(1166, 101)
        Me.pnlMove.TabIndex = 71
        Me.pnlMove.Visible = False
        '
        'cBar1
        '
        Me.cBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cBar1.Location = New System.Drawing.Point(569, -11)
        Me.cBar1.Name = "cBar1"
        Me.cBar1.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.cBar1.ProgressColor = System.Drawing.Color.SkyBlue
        Me.cBar1.Size = New System.Drawing.Size(154, 123)
        Me.cBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.cBar1.TabIndex = 72
        Me.cBar1.Visible = False
        '
        'mnuMove
        '
        Me.mnuMove.AntiAlias = True
        Me.mnuMove.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.mnuMove.IsMaximized = False
        Me.mnuMove.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuSelectMenu})
        Me.mnuMove.Location = New System.Drawing.Point(299, 226)
        Me.mnuMove.Name = "mnuMove"
        Me.mnuMove.Size = New System.Drawing.Size(289, 27)
        Me.mnuMove.Stretch = True
        Me.mnuMove.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.mnuMove.TabIndex = 197
        Me.mnuMove.TabStop = False
        Me.mnuMove.Text = "ContextMenuBar1"
        '
        'mnuSelectMenu
        '
        Me.mnuSelectMenu.AutoExpandOnClick = True
        Me.mnuSelectMenu.Name = "mnuSelectMenu"
        Me.mnuSelectMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuSelect, Me.mnuDeSelect, Me.mnuSelectAll, Me.mnuDeSelectAll, Me.mnuNotCheckSelect})
        Me.mnuSelectMenu.Text = "선택"
        '
        'mnuSelect
        '
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Text = "선택"
        '
        'mnuDeSelect
        '
        Me.mnuDeSelect.Name = "mnuDeSelect"
        Me.mnuDeSelect.Text = "선택취소"
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.BeginGroup = True
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Text = "전체선택"
        '
        'mnuDeSelectAll
        '
        Me.mnuDeSelectAll.Name = "mnuDeSelectAll"
        Me.mnuDeSelectAll.Text = "전체선택취소"
        '
        'mnuNotCheckSelect
        '
        Me.mnuNotCheckSelect.BeginGroup = True
        Me.mnuNotCheckSelect.Name = "mnuNotCheckSelect"
        Me.mnuNotCheckSelect.Text = "미검색자료만 선택"
        '
        'txtSuname
        '
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Location = New System.Drawing.Point(139, 50)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.Size = New System.Drawing.Size(108, 21)
        Me.txtSuname.TabIndex = 201
        Me.txtSuname.Visible = False
        '
        'txtChart
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Location = New System.Drawing.Point(289, 50)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.Size = New System.Drawing.Size(108, 21)
        Me.txtChart.TabIndex = 202
        Me.txtChart.Visible = False
        '
        'frmDataMove
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1167, 503)
        Me.Controls.Add(Me.txtChart)
        Me.Controls.Add(Me.txtSuname)
        Me.Controls.Add(Me.mnuMove)
        Me.Controls.Add(Me.pnlMove)
        Me.Controls.Add(Me.sprDataMove)
        Me.Controls.Add(Me.pnlTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDataMove"
        Me.Text = "frmDataMove"
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.pnlButton.ResumeLayout(False)
        CType(Me.sprDataMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDataMove_이동이력, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDataMove_데이터, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMove.ResumeLayout(False)
        Me.pnlMove.PerformLayout()
        CType(Me.mnuMove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
