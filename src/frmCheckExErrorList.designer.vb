<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckExErrorList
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
        Dim FocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckExErrorList))
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.cmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdStart = New DevComponents.DotNetBar.ButtonX()
        Me.barCheck = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.sprExList = New FarPoint.Win.Spread.FpSpread()
        Me.sprExList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTitle.SuspendLayout()
        CType(Me.sprExList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprExList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.pnlTitle.Controls.Add(Me.cmdSave)
        Me.pnlTitle.Controls.Add(Me.cmdPrinter)
        Me.pnlTitle.Controls.Add(Me.cmdPrint)
        Me.pnlTitle.Controls.Add(Me.cmdExit)
        Me.pnlTitle.Controls.Add(Me.cmdStart)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1042, 48)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 14
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSave.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdSave.Location = New System.Drawing.Point(758, 9)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdSave.Size = New System.Drawing.Size(70, 30)
        Me.cmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdSave.Symbol = ChrW(&HF0C7)
        Me.cmdSave.SymbolColor = System.Drawing.Color.Brown
        Me.cmdSave.SymbolSize = 15.0!
        Me.cmdSave.TabIndex = 202
        Me.cmdSave.Text = "저장"
        '
        'cmdPrinter
        '
        Me.cmdPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdPrinter.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdPrinter.Location = New System.Drawing.Point(900, 9)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdPrinter.Size = New System.Drawing.Size(70, 30)
        Me.cmdPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdPrinter.Symbol = ChrW(&HF013)
        Me.cmdPrinter.SymbolSize = 15.0!
        Me.cmdPrinter.TabIndex = 201
        Me.cmdPrinter.Text = "설정"
        '
        'cmdPrint
        '
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdPrint.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdPrint.Location = New System.Drawing.Point(829, 9)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdPrint.Size = New System.Drawing.Size(70, 30)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.SymbolSize = 15.0!
        Me.cmdPrint.TabIndex = 200
        Me.cmdPrint.Text = "출력"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdExit.Location = New System.Drawing.Point(971, 9)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdExit.Size = New System.Drawing.Size(67, 30)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 198
        Me.cmdExit.Text = "종료"
        '
        'cmdStart
        '
        Me.cmdStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdStart.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdStart.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdStart.Location = New System.Drawing.Point(687, 9)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdStart.Size = New System.Drawing.Size(70, 30)
        Me.cmdStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdStart.Symbol = ChrW(&HF002)
        Me.cmdStart.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdStart.SymbolSize = 15.0!
        Me.cmdStart.TabIndex = 191
        Me.cmdStart.Text = "조회"
        '
        'barCheck
        '
        Me.barCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.barCheck.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barCheck.Location = New System.Drawing.Point(0, 616)
        Me.barCheck.Name = "barCheck"
        Me.barCheck.Size = New System.Drawing.Size(1042, 20)
        Me.barCheck.TabIndex = 17
        Me.barCheck.Text = "ProgressBarX1"
        '
        'sprExList
        '
        Me.sprExList.AccessibleDescription = "sprExList, Sheet1, Row 0, Column 0"
        Me.sprExList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprExList.FocusRenderer = FocusIndicatorRenderer1
        Me.sprExList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprExList.HorizontalScrollBar.Name = ""
        Me.sprExList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprExList.Location = New System.Drawing.Point(0, 48)
        Me.sprExList.Name = "sprExList"
        Me.sprExList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprExList_Sheet1})
        Me.sprExList.Size = New System.Drawing.Size(1042, 568)
        Me.sprExList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprExList.TabIndex = 19
        Me.sprExList.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.HideAll
        Me.sprExList.TabStripInsertTab = False
        Me.sprExList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprExList.VerticalScrollBar.Name = ""
        Me.sprExList.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        '
        'sprExList_Sheet1
        '
        Me.sprExList_Sheet1.Reset()
        Me.sprExList_Sheet1.SheetName = "Sheet1"
        Me.sprExList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '데이터 관리에서 데이터를 수정하면 다음 코드가 변경될 수 있습니다.
        '열 및 셀 크기를 추정하여 너무 길거나 큰 데이터를 확인하십시오. 예를 들어, 모든
        '텍스트가 하나의 셀에 포함되도록 열 또는 셀 너비를 조정해야 할 수 있습니다.
        Me.sprExList_Sheet1.ColumnCount = 10
        Me.sprExList_Sheet1.RowCount = 10
        Me.sprExList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprExList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprExList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprExList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprExList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprExList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "제외취소"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "에러코드"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "에러내용"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "약수가코드"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "약수가명칭"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "사용자"
        Me.sprExList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "일시"
        Me.sprExList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprExList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprExList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        TextCellType1.ReadOnly = True
        Me.sprExList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprExList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprExList_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprExList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(0).Width = 66.0!
        TextCellType2.ReadOnly = True
        Me.sprExList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprExList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprExList_Sheet1.Columns.Get(1).Tag = "유형"
        Me.sprExList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(1).Width = 37.0!
        TextCellType3.ReadOnly = True
        Me.sprExList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprExList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprExList_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprExList_Sheet1.Columns.Get(2).Tag = "수진자명"
        Me.sprExList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(2).Width = 65.0!
        Me.sprExList_Sheet1.Columns.Get(3).CellType = CheckBoxCellType1
        Me.sprExList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(3).Label = "제외취소"
        Me.sprExList_Sheet1.Columns.Get(3).Tag = "제외취소"
        Me.sprExList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(3).Width = 35.0!
        TextCellType4.ReadOnly = True
        Me.sprExList_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprExList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(4).Label = "에러코드"
        Me.sprExList_Sheet1.Columns.Get(4).Locked = True
        Me.sprExList_Sheet1.Columns.Get(4).Tag = "에러코드"
        Me.sprExList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(4).Width = 53.0!
        TextCellType5.Multiline = True
        TextCellType5.ReadOnly = True
        TextCellType5.WordWrap = True
        Me.sprExList_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprExList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprExList_Sheet1.Columns.Get(5).Label = "에러내용"
        Me.sprExList_Sheet1.Columns.Get(5).Tag = "에러내용"
        Me.sprExList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprExList_Sheet1.Columns.Get(5).Width = 363.0!
        TextCellType6.ReadOnly = True
        Me.sprExList_Sheet1.Columns.Get(6).CellType = TextCellType6
        Me.sprExList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(6).Label = "약수가코드"
        Me.sprExList_Sheet1.Columns.Get(6).Tag = "약수가코드"
        Me.sprExList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(6).Width = 82.0!
        TextCellType7.Multiline = True
        TextCellType7.ReadOnly = True
        TextCellType7.WordWrap = True
        Me.sprExList_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.sprExList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprExList_Sheet1.Columns.Get(7).Label = "약수가명칭"
        Me.sprExList_Sheet1.Columns.Get(7).Tag = "약수가명칭"
        Me.sprExList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprExList_Sheet1.Columns.Get(7).Width = 217.0!
        TextCellType8.ReadOnly = True
        Me.sprExList_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.sprExList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprExList_Sheet1.Columns.Get(8).Label = "사용자"
        Me.sprExList_Sheet1.Columns.Get(8).Tag = "사용자"
        Me.sprExList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(8).Width = 72.0!
        TextCellType9.ReadOnly = True
        Me.sprExList_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.sprExList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(9).Label = "일시"
        Me.sprExList_Sheet1.Columns.Get(9).Tag = "일시"
        Me.sprExList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.Columns.Get(9).Width = 123.0!
        Me.sprExList_Sheet1.DataAutoSizeColumns = False
        Me.sprExList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.DefaultStyle.Locked = False
        Me.sprExList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprExList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprExList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprExList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprExList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprExList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprExList_Sheet1.Protect = True
        Me.sprExList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprExList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprExList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprExList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprExList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprExList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprExList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprExList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprExList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprExList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmCheckExErrorList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1042, 636)
        Me.Controls.Add(Me.sprExList)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.barCheck)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCheckExErrorList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "청구에러제외리스트"
        Me.pnlTitle.ResumeLayout(False)
        CType(Me.sprExList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprExList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents barCheck As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprExList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprExList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmdPrinter As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSave As DevComponents.DotNetBar.ButtonX
End Class
