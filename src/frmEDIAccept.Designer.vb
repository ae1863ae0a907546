Partial Class frmEDIAccept
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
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
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDIAccept))
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.sprPrint = New FarPoint.Win.Spread.FpSpread()
        Me.sprPrint_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.sprF2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.OptJinryo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.dtpYM = New System.Windows.Forms.DateTimePicker()
        Me.optJupsu = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblSinGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJupsuYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblYuhyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.lblGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.lblChung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblGunsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.lblSutakKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.lblJupsuGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblChunggu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.lblWeibgu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblWeek = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.lblSaup = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJinryoYm = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblChungguNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJupsuNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.sprF3 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.PanelEx1.SuspendLayout()
        CType(Me.sprPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPrint_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.sprF2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.sprF3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.Controls.Add(Me.btnPrinter)
        Me.PanelEx1.Controls.Add(Me.btnPrint)
        Me.PanelEx1.Controls.Add(Me.lblTitle)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1170, 34)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 66
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExit.Location = New System.Drawing.Point(1102, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnExit.Size = New System.Drawing.Size(65, 27)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnExit.Symbol = ""
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 38
        Me.btnExit.Text = "종료"
        '
        'btnPrinter
        '
        Me.btnPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrinter.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrinter.Location = New System.Drawing.Point(1035, 3)
        Me.btnPrinter.Name = "btnPrinter"
        Me.btnPrinter.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnPrinter.Size = New System.Drawing.Size(65, 27)
        Me.btnPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnPrinter.Symbol = ""
        Me.btnPrinter.SymbolSize = 15.0!
        Me.btnPrinter.TabIndex = 36
        Me.btnPrinter.Text = "설정"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(968, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnPrint.Size = New System.Drawing.Size(65, 27)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnPrint.Symbol = ""
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 37
        Me.btnPrint.Text = "출력"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        '
        '
        '
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(20, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(306, 22)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "요양급여 비용 청구 명세서등 접수(반송)증"
        '
        'sprPrint
        '
        Me.sprPrint.AccessibleDescription = "sprPrint, Sheet1, Row 0, Column 0, "
        Me.sprPrint.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprPrint.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPrint.HorizontalScrollBar.Name = ""
        Me.sprPrint.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprPrint.Location = New System.Drawing.Point(70, 312)
        Me.sprPrint.Name = "sprPrint"
        Me.sprPrint.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPrint_Sheet1})
        Me.sprPrint.Size = New System.Drawing.Size(353, 233)
        Me.sprPrint.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprPrint.TabIndex = 82
        Me.sprPrint.TabStripInsertTab = False
        Me.sprPrint.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        Me.sprPrint.Visible = False
        '
        'sprPrint_Sheet1
        '
        Me.sprPrint_Sheet1.Reset()
        Me.sprPrint_Sheet1.SheetName = "Sheet1"
        Me.sprPrint_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPrint_Sheet1.ColumnCount = 16
        Me.sprPrint_Sheet1.RowCount = 10
        Me.sprPrint_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprPrint_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "접수일자"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "신청구분"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "요양기호"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "참고사항"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "구분"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "접수번호"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구번호"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "진료월"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "청구"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "유형"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "접수구분"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "건수"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "청구금액"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "일련"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "사유"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "비고"
        Me.sprPrint_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprPrint_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(0).Label = "접수일자"
        Me.sprPrint_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(0).Width = 80.0!
        Me.sprPrint_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprPrint_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPrint_Sheet1.Columns.Get(1).Label = "신청구분"
        Me.sprPrint_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(1).Width = 71.0!
        Me.sprPrint_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprPrint_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPrint_Sheet1.Columns.Get(2).Label = "요양기호"
        Me.sprPrint_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(2).Width = 78.0!
        Me.sprPrint_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprPrint_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPrint_Sheet1.Columns.Get(3).Label = "참고사항"
        Me.sprPrint_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(3).Width = 193.0!
        Me.sprPrint_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprPrint_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(4).Label = "구분"
        Me.sprPrint_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprPrint_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(5).Label = "접수번호"
        Me.sprPrint_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprPrint_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprPrint_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(6).Label = "청구번호"
        Me.sprPrint_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(6).Width = 79.0!
        Me.sprPrint_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprPrint_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(7).Label = "진료월"
        Me.sprPrint_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprPrint_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPrint_Sheet1.Columns.Get(8).Label = "청구"
        Me.sprPrint_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(8).Width = 52.0!
        Me.sprPrint_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprPrint_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(9).Label = "유형"
        Me.sprPrint_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(9).Width = 52.0!
        Me.sprPrint_Sheet1.Columns.Get(10).CellType = TextCellType11
        Me.sprPrint_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(10).Label = "접수구분"
        Me.sprPrint_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(11).CellType = TextCellType12
        Me.sprPrint_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPrint_Sheet1.Columns.Get(11).Label = "건수"
        Me.sprPrint_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(12).CellType = TextCellType13
        Me.sprPrint_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPrint_Sheet1.Columns.Get(12).Label = "청구금액"
        Me.sprPrint_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(12).Width = 108.0!
        Me.sprPrint_Sheet1.Columns.Get(13).CellType = TextCellType14
        Me.sprPrint_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPrint_Sheet1.Columns.Get(13).Label = "일련"
        Me.sprPrint_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(14).CellType = TextCellType15
        Me.sprPrint_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPrint_Sheet1.Columns.Get(14).Label = "사유"
        Me.sprPrint_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(14).Width = 108.0!
        Me.sprPrint_Sheet1.Columns.Get(15).CellType = TextCellType16
        Me.sprPrint_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPrint_Sheet1.Columns.Get(15).Label = "비고"
        Me.sprPrint_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.Columns.Get(15).Width = 140.0!
        Me.sprPrint_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer11"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer1
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPrint_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPrint_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPrint_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprPrint_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprPrint_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.sprPrint)
        Me.Panel1.Controls.Add(Me.sprF2)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(506, 675)
        Me.Panel1.TabIndex = 74
        '
        'sprF2
        '
        Me.sprF2.AccessibleDescription = "sprF2, Sheet1, Row 0, Column 0, "
        Me.sprF2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprF2.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprF2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprF2.HorizontalScrollBar.Name = ""
        Me.sprF2.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprF2.Location = New System.Drawing.Point(0, 41)
        Me.sprF2.Name = "sprF2"
        Me.sprF2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF2_Sheet1})
        Me.sprF2.Size = New System.Drawing.Size(506, 634)
        Me.sprF2.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprF2.TabIndex = 75
        Me.sprF2.TabStripInsertTab = False
        Me.sprF2.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        '
        'sprF2_Sheet1
        '
        Me.sprF2_Sheet1.Reset()
        Me.sprF2_Sheet1.SheetName = "Sheet1"
        Me.sprF2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF2_Sheet1.ColumnCount = 16
        Me.sprF2_Sheet1.RowCount = 10
        Me.sprF2_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprF2_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF2_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF2_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF2_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF2_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF2_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF2_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF2_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "접수번호"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "청구번호"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "진료월"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "단위"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "청구구분"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "보험유형"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "사업자"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "외/입"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "접수구분"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "접수일자"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "신청구분"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "의뢰기관"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "건수"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "청구금액"
        Me.sprF2_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "요양기호"
        Me.sprF2_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF2_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF2_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF2_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF2_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        TextCellType17.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(0).CellType = TextCellType17
        Me.sprF2_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprF2_Sheet1.Columns.Get(0).Locked = True
        Me.sprF2_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(0).Width = 36.0!
        TextCellType18.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(1).CellType = TextCellType18
        Me.sprF2_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(1).Label = "접수번호"
        Me.sprF2_Sheet1.Columns.Get(1).Locked = True
        Me.sprF2_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(1).Width = 69.0!
        TextCellType19.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(2).CellType = TextCellType19
        Me.sprF2_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(2).Label = "청구번호"
        Me.sprF2_Sheet1.Columns.Get(2).Locked = True
        Me.sprF2_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(2).Width = 70.0!
        TextCellType20.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(3).CellType = TextCellType20
        Me.sprF2_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(3).Label = "진료월"
        Me.sprF2_Sheet1.Columns.Get(3).Locked = True
        Me.sprF2_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(3).Width = 58.0!
        TextCellType21.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(4).CellType = TextCellType21
        Me.sprF2_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(4).Label = "단위"
        Me.sprF2_Sheet1.Columns.Get(4).Locked = True
        Me.sprF2_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(4).Width = 47.0!
        TextCellType22.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(5).CellType = TextCellType22
        Me.sprF2_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(5).Label = "청구구분"
        Me.sprF2_Sheet1.Columns.Get(5).Locked = True
        Me.sprF2_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType23.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(6).CellType = TextCellType23
        Me.sprF2_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(6).Label = "보험유형"
        Me.sprF2_Sheet1.Columns.Get(6).Locked = True
        Me.sprF2_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType24.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(7).CellType = TextCellType24
        Me.sprF2_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(7).Label = "사업자"
        Me.sprF2_Sheet1.Columns.Get(7).Locked = True
        Me.sprF2_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(7).Width = 42.0!
        TextCellType25.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(8).CellType = TextCellType25
        Me.sprF2_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF2_Sheet1.Columns.Get(8).Label = "외/입"
        Me.sprF2_Sheet1.Columns.Get(8).Locked = True
        Me.sprF2_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(8).Width = 40.0!
        TextCellType26.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(9).CellType = TextCellType26
        Me.sprF2_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF2_Sheet1.Columns.Get(9).Label = "접수구분"
        Me.sprF2_Sheet1.Columns.Get(9).Locked = True
        Me.sprF2_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(9).Width = 150.0!
        TextCellType27.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(10).CellType = TextCellType27
        Me.sprF2_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF2_Sheet1.Columns.Get(10).Label = "접수일자"
        Me.sprF2_Sheet1.Columns.Get(10).Locked = True
        Me.sprF2_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType28.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(11).CellType = TextCellType28
        Me.sprF2_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF2_Sheet1.Columns.Get(11).Label = "신청구분"
        Me.sprF2_Sheet1.Columns.Get(11).Locked = True
        Me.sprF2_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(11).Width = 150.0!
        TextCellType29.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(12).CellType = TextCellType29
        Me.sprF2_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF2_Sheet1.Columns.Get(12).Label = "의뢰기관"
        Me.sprF2_Sheet1.Columns.Get(12).Locked = True
        Me.sprF2_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(12).Width = 120.0!
        TextCellType30.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(13).CellType = TextCellType30
        Me.sprF2_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF2_Sheet1.Columns.Get(13).Label = "건수"
        Me.sprF2_Sheet1.Columns.Get(13).Locked = True
        Me.sprF2_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType31.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(14).CellType = TextCellType31
        Me.sprF2_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF2_Sheet1.Columns.Get(14).Label = "청구금액"
        Me.sprF2_Sheet1.Columns.Get(14).Locked = True
        Me.sprF2_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(14).Width = 120.0!
        TextCellType32.ReadOnly = True
        Me.sprF2_Sheet1.Columns.Get(15).CellType = TextCellType32
        Me.sprF2_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF2_Sheet1.Columns.Get(15).Label = "요양기호"
        Me.sprF2_Sheet1.Columns.Get(15).Locked = True
        Me.sprF2_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.Columns.Get(15).Width = 80.0!
        Me.sprF2_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.DefaultStyle.Locked = False
        Me.sprF2_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprF2_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF2_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprF2_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF2_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF2_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF2_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF2_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF2_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprF2_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer2.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer12"
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer2.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprF2_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer2
        Me.sprF2_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF2_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF2_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprF2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprF2_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF2_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprF2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF2_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF2_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.RowHeader.Visible = False
        Me.sprF2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF2_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF2_Sheet1.SheetCornerStyle.Locked = False
        Me.sprF2_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF2_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF2_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.OptJinryo)
        Me.Panel8.Controls.Add(Me.dtpYM)
        Me.Panel8.Controls.Add(Me.optJupsu)
        Me.Panel8.Controls.Add(Me.LabelX1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(506, 41)
        Me.Panel8.TabIndex = 76
        '
        'OptJinryo
        '
        '
        '
        '
        Me.OptJinryo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptJinryo.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptJinryo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OptJinryo.Location = New System.Drawing.Point(110, 1)
        Me.OptJinryo.Name = "OptJinryo"
        Me.OptJinryo.Size = New System.Drawing.Size(100, 36)
        Me.OptJinryo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.OptJinryo.TabIndex = 1
        Me.OptJinryo.Text = "진료월기준"
        '
        'dtpYM
        '
        Me.dtpYM.CustomFormat = "yyyy-MM"
        Me.dtpYM.Font = New System.Drawing.Font("돋움", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYM.Location = New System.Drawing.Point(312, 8)
        Me.dtpYM.MaxDate = New Date(9998, 12, 1, 0, 0, 0, 0)
        Me.dtpYM.Name = "dtpYM"
        Me.dtpYM.Size = New System.Drawing.Size(111, 24)
        Me.dtpYM.TabIndex = 3
        '
        'optJupsu
        '
        '
        '
        '
        Me.optJupsu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optJupsu.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optJupsu.Checked = True
        Me.optJupsu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optJupsu.CheckValue = "Y"
        Me.optJupsu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optJupsu.Location = New System.Drawing.Point(21, 1)
        Me.optJupsu.Name = "optJupsu"
        Me.optJupsu.Size = New System.Drawing.Size(100, 36)
        Me.optJupsu.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optJupsu.TabIndex = 0
        Me.optJupsu.Text = "접수월기준"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Navy
        Me.LabelX1.Location = New System.Drawing.Point(226, 11)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(91, 21)
        Me.LabelX1.Symbol = ""
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 35
        Me.LabelX1.Text = "해당년월"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 142)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(664, 137)
        Me.Panel2.TabIndex = 76
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtChamgo)
        Me.Panel3.Controls.Add(Me.lblSinGubun)
        Me.Panel3.Controls.Add(Me.lblJupsuYmd)
        Me.Panel3.Controls.Add(Me.lblYoyangKiho)
        Me.Panel3.Controls.Add(Me.LabelX6)
        Me.Panel3.Controls.Add(Me.LabelX4)
        Me.Panel3.Controls.Add(Me.LabelX3)
        Me.Panel3.Controls.Add(Me.LabelX5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(662, 110)
        Me.Panel3.TabIndex = 1
        '
        'txtChamgo
        '
        '
        '
        '
        Me.txtChamgo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtChamgo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtChamgo.ForeColor = System.Drawing.Color.Blue
        Me.txtChamgo.Location = New System.Drawing.Point(93, 51)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.ReadOnly = True
        Me.txtChamgo.Rtf = resources.GetString("txtChamgo.Rtf")
        Me.txtChamgo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtChamgo.Size = New System.Drawing.Size(556, 53)
        Me.txtChamgo.TabIndex = 58
        '
        'lblSinGubun
        '
        Me.lblSinGubun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSinGubun.Border.Class = "TextBoxBorder"
        Me.lblSinGubun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSinGubun.Location = New System.Drawing.Point(300, 26)
        Me.lblSinGubun.Name = "lblSinGubun"
        Me.lblSinGubun.PreventEnterBeep = True
        Me.lblSinGubun.ReadOnly = True
        Me.lblSinGubun.Size = New System.Drawing.Size(182, 21)
        Me.lblSinGubun.TabIndex = 37
        '
        'lblJupsuYmd
        '
        Me.lblJupsuYmd.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJupsuYmd.Border.Class = "TextBoxBorder"
        Me.lblJupsuYmd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJupsuYmd.Location = New System.Drawing.Point(93, 26)
        Me.lblJupsuYmd.Name = "lblJupsuYmd"
        Me.lblJupsuYmd.PreventEnterBeep = True
        Me.lblJupsuYmd.ReadOnly = True
        Me.lblJupsuYmd.Size = New System.Drawing.Size(95, 21)
        Me.lblJupsuYmd.TabIndex = 36
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYoyangKiho.Border.Class = "TextBoxBorder"
        Me.lblYoyangKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangKiho.Location = New System.Drawing.Point(92, 3)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.PreventEnterBeep = True
        Me.lblYoyangKiho.ReadOnly = True
        Me.lblYoyangKiho.Size = New System.Drawing.Size(95, 21)
        Me.lblYoyangKiho.TabIndex = 35
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(20, 51)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(84, 19)
        Me.LabelX6.Symbol = ""
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 34
        Me.LabelX6.Text = "참고사항"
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
        Me.LabelX4.Location = New System.Drawing.Point(228, 30)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(84, 19)
        Me.LabelX4.Symbol = ""
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 33
        Me.LabelX4.Text = "신청구분"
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
        Me.LabelX3.Location = New System.Drawing.Point(20, 30)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(84, 19)
        Me.LabelX3.Symbol = ""
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 32
        Me.LabelX3.Text = "접수일자"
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
        Me.LabelX5.Location = New System.Drawing.Point(19, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(84, 19)
        Me.LabelX5.Symbol = ""
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 31
        Me.LabelX5.Text = "요양기관"
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX2.Location = New System.Drawing.Point(12, 6)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(100, 20)
        Me.LabelX2.TabIndex = 0
        Me.LabelX2.Text = "일반사항"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.LabelX11)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(664, 142)
        Me.Panel4.TabIndex = 77
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lblYuhyung)
        Me.Panel5.Controls.Add(Me.LabelX16)
        Me.Panel5.Controls.Add(Me.lblGubun)
        Me.Panel5.Controls.Add(Me.LabelX20)
        Me.Panel5.Controls.Add(Me.lblChung)
        Me.Panel5.Controls.Add(Me.lblGunsu)
        Me.Panel5.Controls.Add(Me.LabelX17)
        Me.Panel5.Controls.Add(Me.LabelX18)
        Me.Panel5.Controls.Add(Me.lblSutakKiho)
        Me.Panel5.Controls.Add(Me.LabelX19)
        Me.Panel5.Controls.Add(Me.lblJupsuGubun)
        Me.Panel5.Controls.Add(Me.lblChunggu)
        Me.Panel5.Controls.Add(Me.LabelX14)
        Me.Panel5.Controls.Add(Me.LabelX15)
        Me.Panel5.Controls.Add(Me.lblWeibgu)
        Me.Panel5.Controls.Add(Me.lblWeek)
        Me.Panel5.Controls.Add(Me.LabelX12)
        Me.Panel5.Controls.Add(Me.LabelX13)
        Me.Panel5.Controls.Add(Me.lblSaup)
        Me.Panel5.Controls.Add(Me.lblJinryoYm)
        Me.Panel5.Controls.Add(Me.lblChungguNO)
        Me.Panel5.Controls.Add(Me.lblJupsuNO)
        Me.Panel5.Controls.Add(Me.LabelX7)
        Me.Panel5.Controls.Add(Me.LabelX8)
        Me.Panel5.Controls.Add(Me.LabelX9)
        Me.Panel5.Controls.Add(Me.LabelX10)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 26)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(662, 114)
        Me.Panel5.TabIndex = 1
        '
        'lblYuhyung
        '
        Me.lblYuhyung.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYuhyung.Border.Class = "TextBoxBorder"
        Me.lblYuhyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYuhyung.Location = New System.Drawing.Point(94, 59)
        Me.lblYuhyung.Name = "lblYuhyung"
        Me.lblYuhyung.PreventEnterBeep = True
        Me.lblYuhyung.ReadOnly = True
        Me.lblYuhyung.Size = New System.Drawing.Size(73, 21)
        Me.lblYuhyung.TabIndex = 44
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX16.Location = New System.Drawing.Point(21, 61)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(84, 19)
        Me.LabelX16.Symbol = ""
        Me.LabelX16.SymbolSize = 10.0!
        Me.LabelX16.TabIndex = 43
        Me.LabelX16.Text = "보험유형"
        '
        'lblGubun
        '
        Me.lblGubun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblGubun.Border.Class = "TextBoxBorder"
        Me.lblGubun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGubun.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblGubun.Location = New System.Drawing.Point(607, 4)
        Me.lblGubun.Name = "lblGubun"
        Me.lblGubun.PreventEnterBeep = True
        Me.lblGubun.ReadOnly = True
        Me.lblGubun.Size = New System.Drawing.Size(43, 21)
        Me.lblGubun.TabIndex = 56
        '
        'LabelX20
        '
        Me.LabelX20.AutoSize = True
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX20.ForeColor = System.Drawing.Color.Blue
        Me.LabelX20.Location = New System.Drawing.Point(529, 7)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(90, 19)
        Me.LabelX20.Symbol = ""
        Me.LabelX20.SymbolSize = 10.0!
        Me.LabelX20.TabIndex = 55
        Me.LabelX20.Text = "접수/반송"
        '
        'lblChung
        '
        Me.lblChung.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChung.Border.Class = "TextBoxBorder"
        Me.lblChung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChung.Location = New System.Drawing.Point(461, 86)
        Me.lblChung.Name = "lblChung"
        Me.lblChung.PreventEnterBeep = True
        Me.lblChung.ReadOnly = True
        Me.lblChung.Size = New System.Drawing.Size(189, 21)
        Me.lblChung.TabIndex = 54
        Me.lblChung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGunsu
        '
        Me.lblGunsu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblGunsu.Border.Class = "TextBoxBorder"
        Me.lblGunsu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGunsu.Location = New System.Drawing.Point(280, 86)
        Me.lblGunsu.Name = "lblGunsu"
        Me.lblGunsu.PreventEnterBeep = True
        Me.lblGunsu.ReadOnly = True
        Me.lblGunsu.Size = New System.Drawing.Size(73, 21)
        Me.lblGunsu.TabIndex = 53
        Me.lblGunsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX17
        '
        Me.LabelX17.AutoSize = True
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX17.Location = New System.Drawing.Point(389, 88)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(84, 19)
        Me.LabelX17.Symbol = ""
        Me.LabelX17.SymbolSize = 10.0!
        Me.LabelX17.TabIndex = 52
        Me.LabelX17.Text = "청구금액"
        '
        'LabelX18
        '
        Me.LabelX18.AutoSize = True
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX18.Location = New System.Drawing.Point(207, 88)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(84, 19)
        Me.LabelX18.Symbol = ""
        Me.LabelX18.SymbolSize = 10.0!
        Me.LabelX18.TabIndex = 51
        Me.LabelX18.Text = "청구건수"
        '
        'lblSutakKiho
        '
        Me.lblSutakKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSutakKiho.Border.Class = "TextBoxBorder"
        Me.lblSutakKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSutakKiho.Location = New System.Drawing.Point(93, 86)
        Me.lblSutakKiho.Name = "lblSutakKiho"
        Me.lblSutakKiho.PreventEnterBeep = True
        Me.lblSutakKiho.ReadOnly = True
        Me.lblSutakKiho.Size = New System.Drawing.Size(73, 21)
        Me.lblSutakKiho.TabIndex = 50
        '
        'LabelX19
        '
        Me.LabelX19.AutoSize = True
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX19.Location = New System.Drawing.Point(21, 86)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(84, 19)
        Me.LabelX19.Symbol = ""
        Me.LabelX19.SymbolSize = 10.0!
        Me.LabelX19.TabIndex = 49
        Me.LabelX19.Text = "의뢰기관"
        '
        'lblJupsuGubun
        '
        Me.lblJupsuGubun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJupsuGubun.Border.Class = "TextBoxBorder"
        Me.lblJupsuGubun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJupsuGubun.Location = New System.Drawing.Point(461, 59)
        Me.lblJupsuGubun.Name = "lblJupsuGubun"
        Me.lblJupsuGubun.PreventEnterBeep = True
        Me.lblJupsuGubun.ReadOnly = True
        Me.lblJupsuGubun.Size = New System.Drawing.Size(189, 21)
        Me.lblJupsuGubun.TabIndex = 48
        '
        'lblChunggu
        '
        Me.lblChunggu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChunggu.Border.Class = "TextBoxBorder"
        Me.lblChunggu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChunggu.Location = New System.Drawing.Point(280, 59)
        Me.lblChunggu.Name = "lblChunggu"
        Me.lblChunggu.PreventEnterBeep = True
        Me.lblChunggu.ReadOnly = True
        Me.lblChunggu.Size = New System.Drawing.Size(73, 21)
        Me.lblChunggu.TabIndex = 47
        '
        'LabelX14
        '
        Me.LabelX14.AutoSize = True
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX14.Location = New System.Drawing.Point(389, 61)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(84, 19)
        Me.LabelX14.Symbol = ""
        Me.LabelX14.SymbolSize = 10.0!
        Me.LabelX14.TabIndex = 46
        Me.LabelX14.Text = "접수구분"
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX15.Location = New System.Drawing.Point(207, 61)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(84, 19)
        Me.LabelX15.Symbol = ""
        Me.LabelX15.SymbolSize = 10.0!
        Me.LabelX15.TabIndex = 45
        Me.LabelX15.Text = "청구구분"
        '
        'lblWeibgu
        '
        Me.lblWeibgu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblWeibgu.Border.Class = "TextBoxBorder"
        Me.lblWeibgu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblWeibgu.Location = New System.Drawing.Point(462, 32)
        Me.lblWeibgu.Name = "lblWeibgu"
        Me.lblWeibgu.PreventEnterBeep = True
        Me.lblWeibgu.ReadOnly = True
        Me.lblWeibgu.Size = New System.Drawing.Size(188, 21)
        Me.lblWeibgu.TabIndex = 42
        '
        'lblWeek
        '
        Me.lblWeek.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblWeek.Border.Class = "TextBoxBorder"
        Me.lblWeek.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblWeek.Location = New System.Drawing.Point(281, 32)
        Me.lblWeek.Name = "lblWeek"
        Me.lblWeek.PreventEnterBeep = True
        Me.lblWeek.ReadOnly = True
        Me.lblWeek.Size = New System.Drawing.Size(73, 21)
        Me.lblWeek.TabIndex = 41
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX12.Location = New System.Drawing.Point(390, 34)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(84, 19)
        Me.LabelX12.Symbol = ""
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 40
        Me.LabelX12.Text = "외래입원"
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX13.Location = New System.Drawing.Point(208, 34)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(84, 19)
        Me.LabelX13.Symbol = ""
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 39
        Me.LabelX13.Text = "청구단위"
        '
        'lblSaup
        '
        Me.lblSaup.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSaup.Border.Class = "TextBoxBorder"
        Me.lblSaup.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaup.Location = New System.Drawing.Point(94, 32)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.PreventEnterBeep = True
        Me.lblSaup.ReadOnly = True
        Me.lblSaup.Size = New System.Drawing.Size(73, 21)
        Me.lblSaup.TabIndex = 38
        '
        'lblJinryoYm
        '
        Me.lblJinryoYm.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJinryoYm.Border.Class = "TextBoxBorder"
        Me.lblJinryoYm.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJinryoYm.Location = New System.Drawing.Point(462, 4)
        Me.lblJinryoYm.Name = "lblJinryoYm"
        Me.lblJinryoYm.PreventEnterBeep = True
        Me.lblJinryoYm.ReadOnly = True
        Me.lblJinryoYm.Size = New System.Drawing.Size(64, 21)
        Me.lblJinryoYm.TabIndex = 37
        '
        'lblChungguNO
        '
        Me.lblChungguNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChungguNO.Border.Class = "TextBoxBorder"
        Me.lblChungguNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChungguNO.Location = New System.Drawing.Point(281, 4)
        Me.lblChungguNO.Name = "lblChungguNO"
        Me.lblChungguNO.PreventEnterBeep = True
        Me.lblChungguNO.ReadOnly = True
        Me.lblChungguNO.Size = New System.Drawing.Size(73, 21)
        Me.lblChungguNO.TabIndex = 36
        '
        'lblJupsuNO
        '
        Me.lblJupsuNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJupsuNO.Border.Class = "TextBoxBorder"
        Me.lblJupsuNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJupsuNO.Location = New System.Drawing.Point(94, 4)
        Me.lblJupsuNO.Name = "lblJupsuNO"
        Me.lblJupsuNO.PreventEnterBeep = True
        Me.lblJupsuNO.ReadOnly = True
        Me.lblJupsuNO.Size = New System.Drawing.Size(73, 21)
        Me.lblJupsuNO.TabIndex = 35
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(21, 34)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(70, 19)
        Me.LabelX7.Symbol = ""
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 34
        Me.LabelX7.Text = "사업자"
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(390, 7)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(84, 19)
        Me.LabelX8.Symbol = ""
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 33
        Me.LabelX8.Text = "진료년월"
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX9.Location = New System.Drawing.Point(208, 7)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(84, 19)
        Me.LabelX9.Symbol = ""
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 32
        Me.LabelX9.Text = "청구번호"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX10.Location = New System.Drawing.Point(21, 7)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(84, 19)
        Me.LabelX10.Symbol = ""
        Me.LabelX10.SymbolSize = 10.0!
        Me.LabelX10.TabIndex = 31
        Me.LabelX10.Text = "접수번호"
        '
        'LabelX11
        '
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX11.Location = New System.Drawing.Point(12, 6)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(100, 20)
        Me.LabelX11.TabIndex = 0
        Me.LabelX11.Text = "접수사항"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.LabelX32)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 279)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(664, 396)
        Me.Panel6.TabIndex = 78
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.sprF3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 32)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(662, 362)
        Me.Panel7.TabIndex = 1
        '
        'sprF3
        '
        Me.sprF3.AccessibleDescription = "sprF3, Sheet1, Row 0, Column 0, "
        Me.sprF3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprF3.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprF3.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprF3.HorizontalScrollBar.Name = ""
        Me.sprF3.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprF3.Location = New System.Drawing.Point(0, 0)
        Me.sprF3.Name = "sprF3"
        Me.sprF3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF3_Sheet1})
        Me.sprF3.Size = New System.Drawing.Size(660, 360)
        Me.sprF3.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprF3.TabIndex = 0
        Me.sprF3.TabStripInsertTab = False
        Me.sprF3.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        '
        'sprF3_Sheet1
        '
        Me.sprF3_Sheet1.Reset()
        Me.sprF3_Sheet1.SheetName = "Sheet1"
        Me.sprF3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF3_Sheet1.ColumnCount = 4
        Me.sprF3_Sheet1.RowCount = 10
        Me.sprF3_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprF3_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF3_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF3_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF3_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF3_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF3_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF3_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF3_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF3_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "명일련"
        Me.sprF3_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.sprF3_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "사유"
        Me.sprF3_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "비고"
        Me.sprF3_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF3_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF3_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF3_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF3_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.Columns.Get(0).CellType = TextCellType33
        Me.sprF3_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF3_Sheet1.Columns.Get(0).Label = "명일련"
        Me.sprF3_Sheet1.Columns.Get(0).Locked = True
        Me.sprF3_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF3_Sheet1.Columns.Get(1).CellType = TextCellType34
        Me.sprF3_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF3_Sheet1.Columns.Get(1).Label = "코드"
        Me.sprF3_Sheet1.Columns.Get(1).Locked = True
        Me.sprF3_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType35.Multiline = True
        Me.sprF3_Sheet1.Columns.Get(2).CellType = TextCellType35
        Me.sprF3_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF3_Sheet1.Columns.Get(2).Label = "사유"
        Me.sprF3_Sheet1.Columns.Get(2).Locked = True
        Me.sprF3_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF3_Sheet1.Columns.Get(2).Width = 265.0!
        TextCellType36.Multiline = True
        Me.sprF3_Sheet1.Columns.Get(3).CellType = TextCellType36
        Me.sprF3_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF3_Sheet1.Columns.Get(3).Label = "비고"
        Me.sprF3_Sheet1.Columns.Get(3).Locked = True
        Me.sprF3_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF3_Sheet1.Columns.Get(3).Width = 391.0!
        Me.sprF3_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.DefaultStyle.Locked = False
        Me.sprF3_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprF3_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF3_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprF3_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF3_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF3_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF3_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF3_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF3_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprF3_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer3.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer3.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer3.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer13"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer3.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprF3_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer3
        Me.sprF3_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF3_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF3_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprF3_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprF3_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF3_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprF3_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF3_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF3_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.RowHeader.Visible = False
        Me.sprF3_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF3_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF3_Sheet1.SheetCornerStyle.Locked = False
        Me.sprF3_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF3_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF3_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LabelX32
        '
        '
        '
        '
        Me.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX32.Font = New System.Drawing.Font("돋움", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX32.Location = New System.Drawing.Point(12, 6)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(100, 20)
        Me.LabelX32.TabIndex = 0
        Me.LabelX32.Text = "안내사항"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Panel6)
        Me.Panel9.Controls.Add(Me.Panel2)
        Me.Panel9.Controls.Add(Me.Panel4)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(506, 34)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(664, 675)
        Me.Panel9.TabIndex = 82
        '
        'frmEDIAccept
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1170, 709)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDIAccept"
        Me.Text = "수신_접수증"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.sprPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPrint_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.sprF2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.sprF3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
