<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckHistoryList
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
        Dim EnhancedFocusIndicatorRenderer7 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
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
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckHistoryList))
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.pnlWeibgu = New System.Windows.Forms.Panel()
        Me.optAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optWe = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optIb = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlHanbang = New System.Windows.Forms.Panel()
        Me.optHanbang = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optYangbang = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.lblYm = New DevComponents.DotNetBar.LabelX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.barCheck = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTitle.SuspendLayout()
        Me.pnlWeibgu.SuspendLayout()
        Me.pnlHanbang.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlTitle.Controls.Add(Me.pnlWeibgu)
        Me.pnlTitle.Controls.Add(Me.pnlHanbang)
        Me.pnlTitle.Controls.Add(Me.LabelX2)
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.lblYm)
        Me.pnlTitle.Controls.Add(Me.cmdExit)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1170, 36)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 14
        '
        'pnlWeibgu
        '
        Me.pnlWeibgu.Controls.Add(Me.optAll)
        Me.pnlWeibgu.Controls.Add(Me.optWe)
        Me.pnlWeibgu.Controls.Add(Me.optIb)
        Me.pnlWeibgu.Location = New System.Drawing.Point(817, 6)
        Me.pnlWeibgu.Name = "pnlWeibgu"
        Me.pnlWeibgu.Size = New System.Drawing.Size(171, 23)
        Me.pnlWeibgu.TabIndex = 206
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optAll.Location = New System.Drawing.Point(117, 2)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(51, 18)
        Me.optAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optAll.TabIndex = 207
        Me.optAll.Text = "전체"
        '
        'optWe
        '
        Me.optWe.AutoSize = True
        Me.optWe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optWe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optWe.Checked = True
        Me.optWe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optWe.CheckValue = "Y"
        Me.optWe.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optWe.Location = New System.Drawing.Point(63, 2)
        Me.optWe.Name = "optWe"
        Me.optWe.Size = New System.Drawing.Size(51, 18)
        Me.optWe.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optWe.TabIndex = 206
        Me.optWe.Text = "외래"
        '
        'optIb
        '
        Me.optIb.AutoSize = True
        Me.optIb.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optIb.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optIb.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optIb.Location = New System.Drawing.Point(9, 2)
        Me.optIb.Name = "optIb"
        Me.optIb.Size = New System.Drawing.Size(51, 18)
        Me.optIb.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optIb.TabIndex = 205
        Me.optIb.Text = "입원"
        '
        'pnlHanbang
        '
        Me.pnlHanbang.Controls.Add(Me.optHanbang)
        Me.pnlHanbang.Controls.Add(Me.optYangbang)
        Me.pnlHanbang.Location = New System.Drawing.Point(39, 6)
        Me.pnlHanbang.Name = "pnlHanbang"
        Me.pnlHanbang.Size = New System.Drawing.Size(128, 23)
        Me.pnlHanbang.TabIndex = 205
        '
        'optHanbang
        '
        Me.optHanbang.AutoSize = True
        Me.optHanbang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optHanbang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optHanbang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optHanbang.Location = New System.Drawing.Point(67, 3)
        Me.optHanbang.Name = "optHanbang"
        Me.optHanbang.Size = New System.Drawing.Size(51, 18)
        Me.optHanbang.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optHanbang.TabIndex = 1
        Me.optHanbang.Text = "한방"
        '
        'optYangbang
        '
        Me.optYangbang.AutoSize = True
        Me.optYangbang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optYangbang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optYangbang.Checked = True
        Me.optYangbang.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optYangbang.CheckValue = "Y"
        Me.optYangbang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optYangbang.Location = New System.Drawing.Point(9, 3)
        Me.optYangbang.Name = "optYangbang"
        Me.optYangbang.Size = New System.Drawing.Size(51, 18)
        Me.optYangbang.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optYangbang.TabIndex = 0
        Me.optYangbang.Text = "양방"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(728, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(90, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 201
        Me.LabelX2.Text = "외래/입원"
        '
        'lblTitle
        '
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblTitle.Location = New System.Drawing.Point(414, 7)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(226, 23)
        Me.lblTitle.TabIndex = 200
        Me.lblTitle.Text = "검 색 과 거 내역"
        '
        'lblYm
        '
        Me.lblYm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYm.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYm.ForeColor = System.Drawing.Color.Purple
        Me.lblYm.Location = New System.Drawing.Point(289, 7)
        Me.lblYm.Name = "lblYm"
        Me.lblYm.Size = New System.Drawing.Size(105, 23)
        Me.lblYm.TabIndex = 199
        Me.lblYm.Text = "2020년 01월"
        Me.lblYm.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdExit.Location = New System.Drawing.Point(1104, 5)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdExit.Size = New System.Drawing.Size(62, 26)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 198
        Me.cmdExit.Text = "종료"
        '
        'barCheck
        '
        Me.barCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.barCheck.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barCheck.Location = New System.Drawing.Point(0, 616)
        Me.barCheck.Name = "barCheck"
        Me.barCheck.Size = New System.Drawing.Size(1170, 20)
        Me.barCheck.TabIndex = 17
        Me.barCheck.Text = "ProgressBarX1"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.FocusRenderer = EnhancedFocusIndicatorRenderer7
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        Me.sprList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(0, 36)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(1170, 580)
        Me.sprList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprList.TabIndex = 19
        Me.sprList.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprList.TabStripInsertTab = False
        Me.sprList.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.FloatingOnOverflow
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        Me.sprList.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprList.SetViewportLeftColumn(0, 0, 2)
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 24
        Me.sprList_Sheet1.RowCount = 1
        Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_Sheet1.Cells.Get(0, 23).Value = ""
        Me.sprList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "청구유형"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "차수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구단위"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "청구일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "검색일시"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구구분"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "사업자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "유형구분"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "보험유형"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "시작차트"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "종료차트"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "대상건수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "진행건수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "청구건수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "에러건수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "주민체크"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "심사체크"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "삭제체크"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "상병체크"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "의급체크"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "시작일시"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "종료일시"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "검색차트"
        Me.sprList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.sprList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "구분"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 30.0!
        Me.sprList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "청구유형"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "청구유형"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 66.0!
        Me.sprList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "차수"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "차수"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 36.0!
        Me.sprList_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Label = "청구단위"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "청구단위"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 74.0!
        Me.sprList_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Label = "청구일자"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "청구일자"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 71.0!
        Me.sprList_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Label = "검색일시"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "검색일시"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 122.0!
        Me.sprList_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Label = "청구구분"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "청구구분"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 63.0!
        Me.sprList_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Label = "사업자"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Tag = "사업자"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 44.0!
        Me.sprList_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Label = "유형구분"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Tag = "유형구분"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 134.0!
        Me.sprList_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Label = "보험유형"
        Me.sprList_Sheet1.Columns.Get(9).Locked = True
        Me.sprList_Sheet1.Columns.Get(9).Tag = "보험유형"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Width = 67.0!
        Me.sprList_Sheet1.Columns.Get(10).CellType = TextCellType11
        Me.sprList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Label = "시작차트"
        Me.sprList_Sheet1.Columns.Get(10).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Tag = "시작차트"
        Me.sprList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Width = 63.0!
        Me.sprList_Sheet1.Columns.Get(11).CellType = TextCellType12
        Me.sprList_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(11).Label = "종료차트"
        Me.sprList_Sheet1.Columns.Get(11).Locked = True
        Me.sprList_Sheet1.Columns.Get(11).Tag = "종료차트"
        Me.sprList_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(11).Width = 63.0!
        Me.sprList_Sheet1.Columns.Get(12).CellType = TextCellType13
        Me.sprList_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(12).Label = "대상건수"
        Me.sprList_Sheet1.Columns.Get(12).Locked = True
        Me.sprList_Sheet1.Columns.Get(12).Tag = "대상건수"
        Me.sprList_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(13).CellType = TextCellType14
        Me.sprList_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(13).Label = "진행건수"
        Me.sprList_Sheet1.Columns.Get(13).Locked = True
        Me.sprList_Sheet1.Columns.Get(13).Tag = "진행건수"
        Me.sprList_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(14).CellType = TextCellType15
        Me.sprList_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(14).Label = "청구건수"
        Me.sprList_Sheet1.Columns.Get(14).Locked = True
        Me.sprList_Sheet1.Columns.Get(14).Tag = "청구건수"
        Me.sprList_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(15).CellType = TextCellType16
        Me.sprList_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(15).Label = "에러건수"
        Me.sprList_Sheet1.Columns.Get(15).Locked = True
        Me.sprList_Sheet1.Columns.Get(15).Tag = "에러건수"
        Me.sprList_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(16).CellType = TextCellType17
        Me.sprList_Sheet1.Columns.Get(16).Label = "주민체크"
        Me.sprList_Sheet1.Columns.Get(16).Locked = True
        Me.sprList_Sheet1.Columns.Get(16).Tag = "주민체크"
        Me.sprList_Sheet1.Columns.Get(16).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(17).CellType = TextCellType18
        Me.sprList_Sheet1.Columns.Get(17).Label = "심사체크"
        Me.sprList_Sheet1.Columns.Get(17).Locked = True
        Me.sprList_Sheet1.Columns.Get(17).Tag = "심사체크"
        Me.sprList_Sheet1.Columns.Get(17).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(18).CellType = TextCellType19
        Me.sprList_Sheet1.Columns.Get(18).Label = "삭제체크"
        Me.sprList_Sheet1.Columns.Get(18).Locked = True
        Me.sprList_Sheet1.Columns.Get(18).Tag = "삭제체크"
        Me.sprList_Sheet1.Columns.Get(18).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(19).CellType = TextCellType20
        Me.sprList_Sheet1.Columns.Get(19).Label = "상병체크"
        Me.sprList_Sheet1.Columns.Get(19).Locked = True
        Me.sprList_Sheet1.Columns.Get(19).Tag = "상병체크"
        Me.sprList_Sheet1.Columns.Get(19).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(20).CellType = TextCellType21
        Me.sprList_Sheet1.Columns.Get(20).Label = "의급체크"
        Me.sprList_Sheet1.Columns.Get(20).Tag = "의급체크"
        Me.sprList_Sheet1.Columns.Get(20).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(21).CellType = TextCellType22
        Me.sprList_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(21).Label = "시작일시"
        Me.sprList_Sheet1.Columns.Get(21).Tag = "시작일시"
        Me.sprList_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(21).Width = 122.0!
        Me.sprList_Sheet1.Columns.Get(22).CellType = TextCellType23
        Me.sprList_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(22).Label = "종료일시"
        Me.sprList_Sheet1.Columns.Get(22).Tag = "종료일시"
        Me.sprList_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(22).Width = 122.0!
        TextCellType24.Multiline = True
        Me.sprList_Sheet1.Columns.Get(23).CellType = TextCellType24
        Me.sprList_Sheet1.Columns.Get(23).Label = "검색차트"
        Me.sprList_Sheet1.Columns.Get(23).Locked = True
        Me.sprList_Sheet1.Columns.Get(23).Tag = "검색차트"
        Me.sprList_Sheet1.Columns.Get(23).Width = 148.0!
        Me.sprList_Sheet1.DataAutoSizeColumns = False
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.sprList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmCheckHistoryList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 636)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.barCheck)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCheckHistoryList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "청구에러리스트"
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.pnlWeibgu.ResumeLayout(False)
        Me.pnlWeibgu.PerformLayout()
        Me.pnlHanbang.ResumeLayout(False)
        Me.pnlHanbang.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents barCheck As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYm As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlWeibgu As Panel
    Public WithEvents optAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optWe As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optIb As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnlHanbang As Panel
    Public WithEvents optHanbang As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optYangbang As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
