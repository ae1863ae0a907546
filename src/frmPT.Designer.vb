<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPT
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
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Solid), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Solid), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Solid), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Solid), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPT))
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.cmdDelete = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCancel = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprCal = New FarPoint.Win.Spread.FpSpread()
        Me.sprCal_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.dtpYm = New System.Windows.Forms.DateTimePicker()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblInfo = New System.Windows.Forms.TextBox()
        Me.txtInwon = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.pnlTitle.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCal_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.pnlTitle.Controls.Add(Me.cmdDelete)
        Me.pnlTitle.Controls.Add(Me.cmdCancel)
        Me.pnlTitle.Controls.Add(Me.cmdSave)
        Me.pnlTitle.Controls.Add(Me.cmdExit)
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(668, 38)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 4
        '
        'cmdDelete
        '
        Me.cmdDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdDelete.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.cmdDelete.Location = New System.Drawing.Point(519, 4)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.cmdDelete.Size = New System.Drawing.Size(69, 29)
        Me.cmdDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmdDelete.Symbol = ChrW(&HF014)
        Me.cmdDelete.SymbolSize = 15.0!
        Me.cmdDelete.TabIndex = 21
        Me.cmdDelete.Tag = "삭제"
        Me.cmdDelete.Text = "삭제(&D)"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdCancel.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.cmdCancel.Location = New System.Drawing.Point(447, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.cmdCancel.Size = New System.Drawing.Size(69, 29)
        Me.cmdCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmdCancel.Symbol = ChrW(&HF01E)
        Me.cmdCancel.SymbolSize = 15.0!
        Me.cmdCancel.TabIndex = 23
        Me.cmdCancel.Text = "취소(&C)"
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSave.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.cmdSave.Location = New System.Drawing.Point(375, 4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.cmdSave.Size = New System.Drawing.Size(69, 29)
        Me.cmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmdSave.Symbol = ChrW(&HF0C7)
        Me.cmdSave.SymbolSize = 15.0!
        Me.cmdSave.TabIndex = 20
        Me.cmdSave.Tag = "저장"
        Me.cmdSave.Text = "저장(&S)"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.cmdExit.Location = New System.Drawing.Point(591, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.cmdExit.Size = New System.Drawing.Size(69, 29)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 22
        Me.cmdExit.Text = "종료(&X)"
        '
        'lblTitle
        '
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(265, 31)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "물리치료사 공휴일 근무현황"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, "
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprList.Location = New System.Drawing.Point(0, 38)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(372, 360)
        Me.sprList.TabIndex = 5
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 5
        Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Classic
        Me.sprList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "청구월"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "사업"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "근무일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "근무인원수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "사업"
        Me.sprList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "청구월"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 77.0!
        Me.sprList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "사업"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 66.0!
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "근무일자"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 93.0!
        Me.sprList_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(3).Label = "근무인원수"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 75.0!
        Me.sprList_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Label = "사업"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprCal
        '
        Me.sprCal.AccessibleDescription = "sprCal, Sheet1, Row 0, Column 0, "
        Me.sprCal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCal.Dock = System.Windows.Forms.DockStyle.Top
        Me.sprCal.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprCal.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprCal.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCal.HorizontalScrollBar.Name = ""
        Me.sprCal.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprCal.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCal.Location = New System.Drawing.Point(372, 38)
        Me.sprCal.Name = "sprCal"
        Me.sprCal.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCal_Sheet1})
        Me.sprCal.Size = New System.Drawing.Size(296, 142)
        Me.sprCal.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprCal.TabIndex = 6
        Me.sprCal.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprCal_Sheet1
        '
        Me.sprCal_Sheet1.Reset()
        Me.sprCal_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprCal_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCal_Sheet1.ColumnCount = 7
        Me.sprCal_Sheet1.RowCount = 6
        Me.sprCal_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprCal_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
        Me.sprCal_Sheet1.Cells.Get(0, 1).Border = ComplexBorder1
        Me.sprCal_Sheet1.Cells.Get(0, 2).Border = ComplexBorder1
        Me.sprCal_Sheet1.Cells.Get(0, 3).Border = ComplexBorder1
        Me.sprCal_Sheet1.Cells.Get(0, 4).Border = ComplexBorder1
        Me.sprCal_Sheet1.Cells.Get(0, 5).Border = ComplexBorder1
        Me.sprCal_Sheet1.Cells.Get(1, 0).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(1, 1).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(1, 2).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(1, 3).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(1, 4).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(1, 5).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(1, 6).Border = ComplexBorder3
        Me.sprCal_Sheet1.Cells.Get(2, 0).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(2, 1).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(2, 2).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(2, 3).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(2, 4).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(2, 5).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(2, 6).Border = ComplexBorder3
        Me.sprCal_Sheet1.Cells.Get(3, 0).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(3, 1).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(3, 2).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(3, 3).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(3, 4).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(3, 5).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(3, 6).Border = ComplexBorder3
        Me.sprCal_Sheet1.Cells.Get(4, 0).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(4, 1).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(4, 2).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(4, 3).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(4, 4).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(4, 5).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(4, 6).Border = ComplexBorder3
        Me.sprCal_Sheet1.Cells.Get(5, 0).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(5, 1).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(5, 2).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(5, 3).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(5, 4).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(5, 5).Border = ComplexBorder2
        Me.sprCal_Sheet1.Cells.Get(5, 6).Border = ComplexBorder3
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = Nothing
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Red
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "일"
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "월"
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "화"
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수"
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "목"
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "금"
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = Nothing
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 6).ForeColor = System.Drawing.Color.Blue
        Me.sprCal_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "토"
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCal_Sheet1.Columns.Get(0).Border = ComplexBorder4
        Me.sprCal_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCal_Sheet1.Columns.Get(0).Label = "일"
        Me.sprCal_Sheet1.Columns.Get(0).Locked = True
        Me.sprCal_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.Columns.Get(0).Width = 42.0!
        Me.sprCal_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCal_Sheet1.Columns.Get(1).Label = "월"
        Me.sprCal_Sheet1.Columns.Get(1).Locked = True
        Me.sprCal_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.Columns.Get(1).Width = 42.0!
        Me.sprCal_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCal_Sheet1.Columns.Get(2).Label = "화"
        Me.sprCal_Sheet1.Columns.Get(2).Locked = True
        Me.sprCal_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.Columns.Get(2).Width = 42.0!
        Me.sprCal_Sheet1.Columns.Get(3).ForeColor = System.Drawing.Color.Blue
        Me.sprCal_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCal_Sheet1.Columns.Get(3).Label = "수"
        Me.sprCal_Sheet1.Columns.Get(3).Locked = True
        Me.sprCal_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.Columns.Get(3).Width = 42.0!
        Me.sprCal_Sheet1.Columns.Get(4).ForeColor = System.Drawing.Color.Blue
        Me.sprCal_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCal_Sheet1.Columns.Get(4).Label = "목"
        Me.sprCal_Sheet1.Columns.Get(4).Locked = True
        Me.sprCal_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.Columns.Get(4).Width = 42.0!
        Me.sprCal_Sheet1.Columns.Get(5).ForeColor = System.Drawing.Color.Blue
        Me.sprCal_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCal_Sheet1.Columns.Get(5).Label = "금"
        Me.sprCal_Sheet1.Columns.Get(5).Locked = True
        Me.sprCal_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.Columns.Get(5).Width = 42.0!
        Me.sprCal_Sheet1.Columns.Get(6).ForeColor = System.Drawing.Color.Blue
        Me.sprCal_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCal_Sheet1.Columns.Get(6).Label = "토"
        Me.sprCal_Sheet1.Columns.Get(6).Locked = True
        Me.sprCal_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.Columns.Get(6).Width = 42.0!
        Me.sprCal_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.DefaultStyle.Locked = False
        Me.sprCal_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprCal_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprCal_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprCal_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCal_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprCal_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprCal_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCal_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCal_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprCal_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprCal_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprCal_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprCal_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCal_Sheet1.RowHeader.Visible = False
        Me.sprCal_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCal_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprCal_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCal_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprCal_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'dtpYm
        '
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYm.Location = New System.Drawing.Point(481, 194)
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(133, 21)
        Me.dtpYm.TabIndex = 8
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX9.ForeColor = System.Drawing.Color.Black
        Me.LabelX9.Location = New System.Drawing.Point(395, 197)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(84, 18)
        Me.LabelX9.Symbol = ChrW(&HF0DA)
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 138
        Me.LabelX9.Text = "청구 년월"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(395, 226)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(67, 18)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 139
        Me.LabelX2.Text = "사업자"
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
        Me.cmbSaup.Location = New System.Drawing.Point(481, 221)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(133, 23)
        Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmbSaup.TabIndex = 140
        Me.cmbSaup.ValueMember = "doctor_saup"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(395, 256)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(79, 18)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 141
        Me.LabelX3.Text = "근무일자"
        '
        'txtYmd
        '
        '
        '
        '
        Me.txtYmd.Border.Class = "TextBoxBorder"
        Me.txtYmd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYmd.Location = New System.Drawing.Point(481, 253)
        Me.txtYmd.Name = "txtYmd"
        Me.txtYmd.PreventEnterBeep = True
        Me.txtYmd.ReadOnly = True
        Me.txtYmd.Size = New System.Drawing.Size(133, 21)
        Me.txtYmd.TabIndex = 142
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(395, 288)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(67, 18)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 143
        Me.LabelX4.Text = "인원수"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblInfo)
        Me.GroupBox1.Location = New System.Drawing.Point(380, 317)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 72)
        Me.GroupBox1.TabIndex = 145
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "안   내"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(8, 15)
        Me.lblInfo.Multiline = True
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.ReadOnly = True
        Me.lblInfo.Size = New System.Drawing.Size(265, 51)
        Me.lblInfo.TabIndex = 0
        '
        'txtInwon
        '
        '
        '
        '
        Me.txtInwon.Border.Class = "TextBoxBorder"
        Me.txtInwon.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtInwon.Location = New System.Drawing.Point(481, 285)
        Me.txtInwon.Name = "txtInwon"
        Me.txtInwon.PreventEnterBeep = True
        Me.txtInwon.Size = New System.Drawing.Size(133, 21)
        Me.txtInwon.TabIndex = 150
        '
        'frmPT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 398)
        Me.Controls.Add(Me.txtInwon)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.txtYmd)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.dtpYm)
        Me.Controls.Add(Me.cmbSaup)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX9)
        Me.Controls.Add(Me.sprCal)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.pnlTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPT"
        Me.Text = "물리치료사 공휴일 근무현황"
        Me.pnlTitle.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCal_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprCal As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCal_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmdDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents dtpYm As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtInwon As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblInfo As TextBox
End Class
