<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDocIlsu
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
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
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocIlsu))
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
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtDoctor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblInfo = New System.Windows.Forms.TextBox()
        Me.txtMoveSu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmbWeek1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txtJinilsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.txtDoctorNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDoctorJumin = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmbJinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbWeek = New DevComponents.DotNetBar.Controls.ComboBoxEx()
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
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.cmdDelete)
        Me.pnlTitle.Controls.Add(Me.cmdCancel)
        Me.pnlTitle.Controls.Add(Me.cmdSave)
        Me.pnlTitle.Controls.Add(Me.cmdExit)
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(751, 38)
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
        Me.cmdDelete.Location = New System.Drawing.Point(608, 4)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.cmdDelete.Size = New System.Drawing.Size(69, 29)
        Me.cmdDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdDelete.Symbol = ChrW(&HF014)
        Me.cmdDelete.SymbolSize = 15.0!
        Me.cmdDelete.TabIndex = 25
        Me.cmdDelete.Tag = "삭제"
        Me.cmdDelete.Text = "삭제(&D)"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdCancel.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.cmdCancel.Location = New System.Drawing.Point(536, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.cmdCancel.Size = New System.Drawing.Size(69, 29)
        Me.cmdCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCancel.Symbol = ChrW(&HF01E)
        Me.cmdCancel.SymbolSize = 15.0!
        Me.cmdCancel.TabIndex = 27
        Me.cmdCancel.Text = "취소(&C)"
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSave.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.cmdSave.Location = New System.Drawing.Point(464, 4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.cmdSave.Size = New System.Drawing.Size(69, 29)
        Me.cmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdSave.Symbol = ChrW(&HF0C7)
        Me.cmdSave.SymbolSize = 15.0!
        Me.cmdSave.TabIndex = 24
        Me.cmdSave.Tag = "저장"
        Me.cmdSave.Text = "저장(&S)"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.cmdExit.Location = New System.Drawing.Point(680, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.cmdExit.Size = New System.Drawing.Size(69, 29)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 26
        Me.cmdExit.Text = "종료(&X)"
        '
        'lblTitle
        '
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(5, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(265, 31)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "차등지수 관련등록"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, "
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprList.Location = New System.Drawing.Point(0, 38)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(454, 385)
        Me.sprList.TabIndex = 5
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '데이터 스프레드시트 칼럼 수 설정'
        Me.sprList_Sheet1.ColumnCount = 11
        Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Classic
        Me.sprList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "청구월"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "사업"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "청구단위"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "진료실"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "면허번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "의사수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "변동일수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "진료일수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "년월"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "사"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "단위"
        Me.sprList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).Height = 37.0!
        Me.sprList_Sheet1.Columns.Get(0).CellType = TextCellType7
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "청구월"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "청구월"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 71.0!
        Me.sprList_Sheet1.Columns.Get(1).CellType = TextCellType8
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "사업"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "사업"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 32.0!
        Me.sprList_Sheet1.Columns.Get(2).CellType = TextCellType9
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "청구단위"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "청구단위"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 75.0!
        Me.sprList_Sheet1.Columns.Get(3).CellType = TextCellType10
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(3).Label = "진료실"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "진료실"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 99.0!
        Me.sprList_Sheet1.Columns.Get(4).CellType = TextCellType11
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(4).Label = "면허번호"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "면허번호"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).CellType = TextCellType12
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(5).Label = "의사수"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "의사수"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Visible = False
        Me.sprList_Sheet1.Columns.Get(6).CellType = TextCellType13
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(6).Label = "변동일수"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "변동일수"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Visible = False
        Me.sprList_Sheet1.Columns.Get(7).CellType = TextCellType14
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(7).Label = "진료일수"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Tag = "진료일수"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).CellType = TextCellType15
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Label = "년월"
        Me.sprList_Sheet1.Columns.Get(8).Tag = "년월"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Visible = False
        Me.sprList_Sheet1.Columns.Get(8).Width = 71.0!
        Me.sprList_Sheet1.Columns.Get(9).CellType = TextCellType16
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Label = "사"
        Me.sprList_Sheet1.Columns.Get(9).Tag = "사"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Visible = False
        Me.sprList_Sheet1.Columns.Get(9).Width = 43.0!
        Me.sprList_Sheet1.Columns.Get(10).CellType = TextCellType17
        Me.sprList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Label = "단위"
        Me.sprList_Sheet1.Columns.Get(10).Tag = "단위"
        Me.sprList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Visible = False
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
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
        Me.sprCal.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprCal.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCal.Location = New System.Drawing.Point(454, 38)
        Me.sprCal.Name = "sprCal"
        Me.sprCal.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCal_Sheet1})
        Me.sprCal.Size = New System.Drawing.Size(297, 142)
        Me.sprCal.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprCal.TabIndex = 6
        Me.sprCal.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprCal_Sheet1
        '
        Me.sprCal_Sheet1.Reset()
        Me.sprCal_Sheet1.SheetName = "Sheet1"
        Me.sprCal_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '데이터 스프레드시트 칼럼 수 설정'
        Me.sprCal_Sheet1.ColumnCount = 7
        Me.sprCal_Sheet1.RowCount = 6
        Me.sprCal_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.[Default]
        Me.sprCal_Sheet1.Cells.Get(0, 0).Border = ComplexBorder5
        Me.sprCal_Sheet1.Cells.Get(0, 1).Border = ComplexBorder5
        Me.sprCal_Sheet1.Cells.Get(0, 2).Border = ComplexBorder5
        Me.sprCal_Sheet1.Cells.Get(0, 3).Border = ComplexBorder5
        Me.sprCal_Sheet1.Cells.Get(0, 4).Border = ComplexBorder5
        Me.sprCal_Sheet1.Cells.Get(0, 5).Border = ComplexBorder5
        Me.sprCal_Sheet1.Cells.Get(1, 0).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(1, 1).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(1, 2).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(1, 3).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(1, 4).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(1, 5).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(1, 6).Border = ComplexBorder7
        Me.sprCal_Sheet1.Cells.Get(2, 0).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(2, 1).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(2, 2).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(2, 3).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(2, 4).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(2, 5).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(2, 6).Border = ComplexBorder7
        Me.sprCal_Sheet1.Cells.Get(3, 0).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(3, 1).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(3, 2).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(3, 3).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(3, 4).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(3, 5).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(3, 6).Border = ComplexBorder7
        Me.sprCal_Sheet1.Cells.Get(4, 0).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(4, 1).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(4, 2).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(4, 3).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(4, 4).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(4, 5).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(4, 6).Border = ComplexBorder7
        Me.sprCal_Sheet1.Cells.Get(5, 0).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(5, 1).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(5, 2).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(5, 3).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(5, 4).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(5, 5).Border = ComplexBorder6
        Me.sprCal_Sheet1.Cells.Get(5, 6).Border = ComplexBorder7
        Me.sprCal_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprCal_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprCal_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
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
        Me.sprCal_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprCal_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.Columns.Get(0).Border = ComplexBorder8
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
        Me.sprCal_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprCal_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprCal_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprCal_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCal_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCal_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprCal_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCal_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprCal_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprCal_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCal_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprCal_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.RowHeader.Visible = False
        Me.sprCal_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCal_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCal_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCal_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprCal_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[Default]
        Me.sprCal_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprCal_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprCal_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'dtpYm
        '
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYm.Location = New System.Drawing.Point(558, 194)
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(92, 21)
        Me.dtpYm.TabIndex = 8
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
        Me.cmbSaup.Location = New System.Drawing.Point(558, 221)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(89, 23)
        Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSaup.TabIndex = 140
        Me.cmbSaup.ValueMember = "doctor_saup"
        '
        'txtDoctor
        '
        Me.txtDoctor.Border.Class = "TextBoxBorder"
        Me.txtDoctor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDoctor.Enabled = False
        Me.txtDoctor.Location = New System.Drawing.Point(526, 469)
        Me.txtDoctor.Name = "txtDoctor"
        Me.txtDoctor.PreventEnterBeep = True
        Me.txtDoctor.ReadOnly = True
        Me.txtDoctor.Size = New System.Drawing.Size(38, 21)
        Me.txtDoctor.TabIndex = 142
        Me.txtDoctor.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblInfo)
        Me.GroupBox1.Location = New System.Drawing.Point(464, 344)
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
        'txtMoveSu
        '
        Me.txtMoveSu.Border.Class = "TextBoxBorder"
        Me.txtMoveSu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMoveSu.Enabled = False
        Me.txtMoveSu.Location = New System.Drawing.Point(526, 493)
        Me.txtMoveSu.Name = "txtMoveSu"
        Me.txtMoveSu.PreventEnterBeep = True
        Me.txtMoveSu.Size = New System.Drawing.Size(38, 21)
        Me.txtMoveSu.TabIndex = 150
        Me.txtMoveSu.Visible = False
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(433, 493)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(79, 18)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 157
        Me.LabelX4.Text = "변동일수"
        Me.LabelX4.Visible = False
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(433, 469)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(67, 18)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 156
        Me.LabelX3.Text = "의사수"
        Me.LabelX3.Visible = False
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(472, 221)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(67, 18)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 155
        Me.LabelX2.Text = "사업자"
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX9.ForeColor = System.Drawing.Color.Black
        Me.LabelX9.Location = New System.Drawing.Point(472, 194)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(84, 18)
        Me.LabelX9.Symbol = ChrW(&HF0DA)
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 154
        Me.LabelX9.Text = "청구 년월"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(472, 245)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(79, 18)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 159
        Me.LabelX1.Text = "청구단위"
        '
        'cmbWeek1
        '
        Me.cmbWeek1.DisplayMember = "saup"
        Me.cmbWeek1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWeek1.DropDownColumns = "saup"
        Me.cmbWeek1.DropDownColumnsHeaders = "사업자"
        Me.cmbWeek1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbWeek1.FormattingEnabled = True
        Me.cmbWeek1.ItemHeight = 17
        Me.cmbWeek1.Location = New System.Drawing.Point(653, 221)
        Me.cmbWeek1.Name = "cmbWeek1"
        Me.cmbWeek1.Size = New System.Drawing.Size(111, 23)
        Me.cmbWeek1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbWeek1.TabIndex = 158
        Me.cmbWeek1.ValueMember = "doctor_saup"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(472, 317)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(79, 18)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 161
        Me.LabelX5.Text = "진료일수"
        '
        'txtJinilsu
        '
        Me.txtJinilsu.Border.Class = "TextBoxBorder"
        Me.txtJinilsu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJinilsu.Location = New System.Drawing.Point(558, 317)
        Me.txtJinilsu.Name = "txtJinilsu"
        Me.txtJinilsu.PreventEnterBeep = True
        Me.txtJinilsu.Size = New System.Drawing.Size(38, 21)
        Me.txtJinilsu.TabIndex = 160
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(472, 269)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(67, 18)
        Me.LabelX6.Symbol = ChrW(&HF0DA)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 163
        Me.LabelX6.Text = "진료실"
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(472, 293)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(79, 18)
        Me.LabelX7.Symbol = ChrW(&HF0DA)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 168
        Me.LabelX7.Text = "면허번호"
        '
        'txtDoctorNO
        '
        Me.txtDoctorNO.Border.Class = "TextBoxBorder"
        Me.txtDoctorNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDoctorNO.Location = New System.Drawing.Point(558, 293)
        Me.txtDoctorNO.Name = "txtDoctorNO"
        Me.txtDoctorNO.PreventEnterBeep = True
        Me.txtDoctorNO.Size = New System.Drawing.Size(74, 21)
        Me.txtDoctorNO.TabIndex = 167
        '
        'txtDoctorJumin
        '
        Me.txtDoctorJumin.Border.Class = "TextBoxBorder"
        Me.txtDoctorJumin.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDoctorJumin.Location = New System.Drawing.Point(633, 293)
        Me.txtDoctorJumin.Name = "txtDoctorJumin"
        Me.txtDoctorJumin.PreventEnterBeep = True
        Me.txtDoctorJumin.Size = New System.Drawing.Size(111, 21)
        Me.txtDoctorJumin.TabIndex = 169
        Me.txtDoctorJumin.Visible = False
        '
        'cmbJinchal
        '
        Me.cmbJinchal.DisplayMember = "Text"
        Me.cmbJinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJinchal.FormattingEnabled = True
        Me.cmbJinchal.ItemHeight = 15
        Me.cmbJinchal.Location = New System.Drawing.Point(558, 270)
        Me.cmbJinchal.Name = "cmbJinchal"
        Me.cmbJinchal.Size = New System.Drawing.Size(134, 21)
        Me.cmbJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbJinchal.TabIndex = 173
        '
        'cmbWeek
        '
        Me.cmbWeek.DisplayMember = "Text"
        Me.cmbWeek.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWeek.FormattingEnabled = True
        Me.cmbWeek.ItemHeight = 15
        Me.cmbWeek.Location = New System.Drawing.Point(558, 246)
        Me.cmbWeek.Name = "cmbWeek"
        Me.cmbWeek.Size = New System.Drawing.Size(112, 21)
        Me.cmbWeek.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbWeek.TabIndex = 177
        '
        'frmDocIlsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 423)
        Me.Controls.Add(Me.cmbWeek)
        Me.Controls.Add(Me.cmbJinchal)
        Me.Controls.Add(Me.txtDoctorJumin)
        Me.Controls.Add(Me.LabelX7)
        Me.Controls.Add(Me.txtDoctorNO)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.txtJinilsu)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.cmbWeek1)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX9)
        Me.Controls.Add(Me.txtMoveSu)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDoctor)
        Me.Controls.Add(Me.dtpYm)
        Me.Controls.Add(Me.cmbSaup)
        Me.Controls.Add(Me.sprCal)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.pnlTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDocIlsu"
        Me.Text = "차등지수 관련등록"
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
    Friend WithEvents dtpYm As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtDoctor As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMoveSu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblInfo As System.Windows.Forms.TextBox
    Friend WithEvents cmdDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbWeek1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtJinilsu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtDoctorNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDoctorJumin As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbJinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmbWeek As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
