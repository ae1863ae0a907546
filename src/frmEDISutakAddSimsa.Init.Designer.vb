Partial Class frmEDISutakAddSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Red), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Red), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLineExtraWide, System.Drawing.Color.Red), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Red), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim GeneralCellType3 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType4 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim EnhancedScrollBarRenderer4 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer5 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDISutakAddSimsa))
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Me.spr = New FarPoint.Win.Spread.FpSpread()
        Me.spr_원외처방내역 = New FarPoint.Win.Spread.SheetView()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.tabF080 = New DevComponents.DotNetBar.SuperTabStrip()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.sprF0803 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF0803_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprF0802 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF0802_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblJungno = New DevComponents.DotNetBar.LabelX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.lblWorkName = New DevComponents.DotNetBar.LabelX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangNumber = New DevComponents.DotNetBar.LabelX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangJo = New DevComponents.DotNetBar.LabelX()
        Me.lblYeonNO = New DevComponents.DotNetBar.LabelX()
        Me.lblChungguNO = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.lblJongbl = New DevComponents.DotNetBar.LabelX()
        Me.lblSuname = New DevComponents.DotNetBar.LabelX()
        Me.lblSaupKiho = New DevComponents.DotNetBar.LabelX()
        Me.lblJilyun = New DevComponents.DotNetBar.LabelX()
        Me.lblMilyun = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangTel = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangJa = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangBuseo = New DevComponents.DotNetBar.LabelX()
        Me.lblJChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblChungDanwi = New DevComponents.DotNetBar.LabelX()
        Me.lblChilyun = New DevComponents.DotNetBar.LabelX()
        Me.lblJupsuNO = New DevComponents.DotNetBar.LabelX()
        Me.lblMcNumber = New DevComponents.DotNetBar.LabelX()
        Me.lblJiwoncode = New DevComponents.DotNetBar.LabelX()
        Me.lblChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblSaup = New DevComponents.DotNetBar.LabelX()
        Me.lblBoGubun = New DevComponents.DotNetBar.LabelX()
        Me.lblTYmd = New DevComponents.DotNetBar.LabelX()
        Me.lblSimsaChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.LabelX()
        Me.lblVersion = New DevComponents.DotNetBar.LabelX()
        Me.lblSeosik = New DevComponents.DotNetBar.LabelX()
        Me.txtBigo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.Line2 = New DevComponents.DotNetBar.Controls.Line()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.Line1 = New DevComponents.DotNetBar.Controls.Line()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprJungsanList = New FarPoint.Win.Spread.FpSpread()
        Me.sprJungsanList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.dtpYm = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        CType(Me.spr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_원외처방내역, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabF080, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.sprF0803, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF0803_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF0802, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF0802_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsanList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsanList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.dtpYm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'spr
        Me.spr.AccessibleDescription = "spr, 원외처방내역, Row 0, Column 0, "
        Me.spr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spr.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.spr.Font = New System.Drawing.Font("돋움", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.spr.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr.HorizontalScrollBar.Name = ""
        Me.spr.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.spr.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.spr.Location = New System.Drawing.Point(0, 509)
        Me.spr.Name = "spr"
        Me.spr.RetainSelectionBlock = False
        Me.spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_원외처방내역, Me.SheetView1})
        Me.spr.Size = New System.Drawing.Size(1136, 200)
        Me.spr.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.spr.TabIndex = 49
        Me.spr.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
        'spr_원외처방내역
        Me.spr_원외처방내역.Reset()
        Me.spr_원외처방내역.SheetName = "원외처방내역"
        Me.spr_원외처방내역.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_원외처방내역.ColumnCount = 15
        Me.spr_원외처방내역.RowCount = 1
        Me.spr_원외처방내역.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.Locked = False
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.Locked = False
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 0).Value = "교부번호"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 1).Value = "줄번호"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 2).Value = "사유"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 3).Value = "세부"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 4).Value = "코드"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 5).Value = "일회"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 6).Value = "일투"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 7).Value = "총"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 8).Value = "환수금액"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 9).Value = "약국기호"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 10).Value = "약국명칭"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 11).Value = "접수NO"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 12).Value = "접수년도"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 13).Value = "명일련"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 14).Value = "비고"
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.Locked = False
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.spr_원외처방내역.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(0).Label = "교부번호"
        Me.spr_원외처방내역.Columns.Get(0).Locked = True
        Me.spr_원외처방내역.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(0).Width = 90.0!
        Me.spr_원외처방내역.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(1).Label = "줄번호"
        Me.spr_원외처방내역.Columns.Get(1).Locked = True
        Me.spr_원외처방내역.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(1).Width = 40.0!
        Me.spr_원외처방내역.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(2).Label = "사유"
        Me.spr_원외처방내역.Columns.Get(2).Locked = True
        Me.spr_원외처방내역.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(2).Width = 25.0!
        Me.spr_원외처방내역.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(3).Label = "세부"
        Me.spr_원외처방내역.Columns.Get(3).Locked = True
        Me.spr_원외처방내역.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(3).Width = 25.0!
        Me.spr_원외처방내역.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(4).Label = "코드"
        Me.spr_원외처방내역.Columns.Get(4).Locked = True
        Me.spr_원외처방내역.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(4).Width = 70.0!
        Me.spr_원외처방내역.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(5).Label = "일회"
        Me.spr_원외처방내역.Columns.Get(5).Locked = True
        Me.spr_원외처방내역.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(5).Width = 35.0!
        Me.spr_원외처방내역.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(6).Label = "일투"
        Me.spr_원외처방내역.Columns.Get(6).Locked = True
        Me.spr_원외처방내역.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(6).Width = 35.0!
        Me.spr_원외처방내역.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(7).Label = "총"
        Me.spr_원외처방내역.Columns.Get(7).Locked = True
        Me.spr_원외처방내역.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(7).Width = 20.0!
        Me.spr_원외처방내역.Columns.Get(8).Border = ComplexBorder6
        Me.spr_원외처방내역.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(8).Label = "환수금액"
        Me.spr_원외처방내역.Columns.Get(8).Locked = True
        Me.spr_원외처방내역.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_원외처방내역.Columns.Get(9).Label = "약국기호"
        Me.spr_원외처방내역.Columns.Get(9).Locked = True
        Me.spr_원외처방내역.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_원외처방내역.Columns.Get(10).Label = "약국명칭"
        Me.spr_원외처방내역.Columns.Get(10).Locked = True
        Me.spr_원외처방내역.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(10).Width = 110.0!
        Me.spr_원외처방내역.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_원외처방내역.Columns.Get(11).Label = "접수NO"
        Me.spr_원외처방내역.Columns.Get(11).Locked = True
        Me.spr_원외처방내역.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(11).Width = 50.0!
        Me.spr_원외처방내역.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(12).Label = "접수년도"
        Me.spr_원외처방내역.Columns.Get(12).Locked = True
        Me.spr_원외처방내역.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(12).Width = 50.0!
        Me.spr_원외처방내역.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(13).Label = "명일련"
        Me.spr_원외처방내역.Columns.Get(13).Locked = True
        Me.spr_원외처방내역.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(13).Width = 45.0!
        GeneralCellType3.Multiline = True
        GeneralCellType3.WordWrap = True
        Me.spr_원외처방내역.Columns.Get(14).CellType = GeneralCellType3
        Me.spr_원외처방내역.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_원외처방내역.Columns.Get(14).Label = "비고"
        Me.spr_원외처방내역.Columns.Get(14).Locked = True
        Me.spr_원외처방내역.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(14).Width = 350.0!
        Me.spr_원외처방내역.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.DefaultStyle.Locked = False
        Me.spr_원외처방내역.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_원외처방내역.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.FilterBar.DefaultStyle.Locked = False
        Me.spr_원외처방내역.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.spr_원외처방내역.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.FilterBarHeaderStyle.Locked = False
        Me.spr_원외처방내역.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.spr_원외처방내역.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.GrayAreaBackColor = System.Drawing.Color.White
        Me.spr_원외처방내역.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.spr_원외처방내역.RowHeader.Columns.Default.Resizable = False
        Me.spr_원외처방내역.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.RowHeader.DefaultStyle.Locked = False
        Me.spr_원외처방내역.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.spr_원외처방내역.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.SheetCornerStyle.Locked = False
        Me.spr_원외처방내역.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.spr_원외처방내역.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'SheetView1
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "본인부담률 변경내역"
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.ColumnCount = 16
        Me.SheetView1.RowCount = 1
        Me.SheetView1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.SheetView1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SheetView1.ColumnFooter.DefaultStyle.Locked = False
        Me.SheetView1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.SheetView1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SheetView1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SheetView1.ColumnFooterSheetCornerStyle.Locked = False
        Me.SheetView1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.SheetView1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SheetView1.ColumnHeader.Cells.Get(0, 0).Value = "교부번호"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 1).Value = "줄번호"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 2).Value = "사유"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 3).Value = "코드"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 4).Value = "약품명칭"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 5).Value = "일회"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 6).Value = "일투"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 7).Value = "총"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 8).Value = "조정금액"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 9).Value = "약국기호"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 10).Value = "약국명칭"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 11).Value = "접수NO"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 12).Value = "접수년도"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 13).Value = "명일련"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 14).Value = "비고"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 15).Value = "교부번호"
        Me.SheetView1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SheetView1.ColumnHeader.DefaultStyle.Locked = False
        Me.SheetView1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.SheetView1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SheetView1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.SheetView1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(0).Label = "교부번호"
        Me.SheetView1.Columns.Get(0).Locked = True
        Me.SheetView1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(0).Width = 85.0!
        Me.SheetView1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(1).Label = "줄번호"
        Me.SheetView1.Columns.Get(1).Locked = True
        Me.SheetView1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(1).Width = 45.0!
        Me.SheetView1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(2).Label = "사유"
        Me.SheetView1.Columns.Get(2).Locked = True
        Me.SheetView1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(2).Width = 40.0!
        Me.SheetView1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView1.Columns.Get(3).Label = "코드"
        Me.SheetView1.Columns.Get(3).Locked = True
        Me.SheetView1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        TextCellType9.Multiline = True
        TextCellType9.ReadOnly = True
        Me.SheetView1.Columns.Get(4).CellType = TextCellType9
        Me.SheetView1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView1.Columns.Get(4).Label = "약품명칭"
        Me.SheetView1.Columns.Get(4).Locked = True
        Me.SheetView1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(4).Width = 100.0!
        Me.SheetView1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(5).Label = "일회"
        Me.SheetView1.Columns.Get(5).Locked = True
        Me.SheetView1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(5).Width = 35.0!
        Me.SheetView1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(6).Label = "일투"
        Me.SheetView1.Columns.Get(6).Locked = True
        Me.SheetView1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(6).Width = 35.0!
        Me.SheetView1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(7).Label = "총"
        Me.SheetView1.Columns.Get(7).Locked = True
        Me.SheetView1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(7).Width = 20.0!
        Me.SheetView1.Columns.Get(8).Border = ComplexBorder6
        Me.SheetView1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(8).Label = "조정금액"
        Me.SheetView1.Columns.Get(8).Locked = True
        Me.SheetView1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView1.Columns.Get(9).Label = "약국기호"
        Me.SheetView1.Columns.Get(9).Locked = True
        Me.SheetView1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        TextCellType10.Multiline = True
        TextCellType10.ReadOnly = True
        Me.SheetView1.Columns.Get(10).CellType = TextCellType10
        Me.SheetView1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(10).Label = "약국명칭"
        Me.SheetView1.Columns.Get(10).Locked = True
        Me.SheetView1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(10).Width = 90.0!
        Me.SheetView1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(11).Label = "접수NO"
        Me.SheetView1.Columns.Get(11).Locked = True
        Me.SheetView1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(11).Width = 50.0!
        Me.SheetView1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(12).Label = "접수년도"
        Me.SheetView1.Columns.Get(12).Locked = True
        Me.SheetView1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(12).Width = 35.0!
        Me.SheetView1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(13).Label = "명일련"
        Me.SheetView1.Columns.Get(13).Locked = True
        Me.SheetView1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(13).Width = 35.0!
        GeneralCellType4.Multiline = True
        GeneralCellType4.ReadOnly = True
        GeneralCellType4.WordWrap = True
        Me.SheetView1.Columns.Get(14).CellType = GeneralCellType4
        Me.SheetView1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView1.Columns.Get(14).Label = "비고"
        Me.SheetView1.Columns.Get(14).Locked = True
        Me.SheetView1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(14).Width = 350.0!
        Me.SheetView1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(15).Label = "교부번호"
        Me.SheetView1.Columns.Get(15).Locked = True
        Me.SheetView1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView1.Columns.Get(15).Width = 80.0!
        Me.SheetView1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.DefaultStyle.Locked = False
        Me.SheetView1.DefaultStyle.Parent = "DataAreaDefault"
        Me.SheetView1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SheetView1.FilterBar.DefaultStyle.Locked = False
        Me.SheetView1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.SheetView1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SheetView1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SheetView1.FilterBarHeaderStyle.Locked = False
        Me.SheetView1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.SheetView1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SheetView1.GrayAreaBackColor = System.Drawing.Color.White
        Me.SheetView1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.SheetView1.RowHeader.Columns.Default.Resizable = False
        Me.SheetView1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SheetView1.RowHeader.DefaultStyle.Locked = False
        Me.SheetView1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.SheetView1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SheetView1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SheetView1.SheetCornerStyle.Locked = False
        Me.SheetView1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.SheetView1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'tabF080
        Me.tabF080.AutoSelectAttachedControl = False
        Me.tabF080.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tabF080.ContainerControlProcessDialogKey = True
        Me.tabF080.ControlBox.CloseBox.Name = ""
        Me.tabF080.ControlBox.MenuBox.Name = ""
        Me.tabF080.ControlBox.Name = ""
        Me.tabF080.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.tabF080.ControlBox.MenuBox, Me.tabF080.ControlBox.CloseBox})
        Me.tabF080.ControlBox.Visible = False
        Me.tabF080.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabF080.Location = New System.Drawing.Point(0, 481)
        Me.tabF080.Name = "tabF080"
        Me.tabF080.ReorderTabsEnabled = False
        Me.tabF080.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tabF080.SelectedTabIndex = 0
        Me.tabF080.Size = New System.Drawing.Size(1136, 28)
        Me.tabF080.TabCloseButtonHot = Nothing
        Me.tabF080.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tabF080.TabIndex = 48
        Me.tabF080.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2})
        Me.tabF080.Text = "SuperTabStrip1"
        'SuperTabItem1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "원외처방내역"
        'SuperTabItem2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "본인부담률 변경내역"
        'PanelEx1
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.sprF0803)
        Me.PanelEx1.Controls.Add(Me.sprF0802)
        Me.PanelEx1.Controls.Add(Me.lblJungno)
        Me.PanelEx1.Controls.Add(Me.LabelX39)
        Me.PanelEx1.Controls.Add(Me.lblWorkName)
        Me.PanelEx1.Controls.Add(Me.LabelX37)
        Me.PanelEx1.Controls.Add(Me.lblDamdangNumber)
        Me.PanelEx1.Controls.Add(Me.LabelX35)
        Me.PanelEx1.Controls.Add(Me.lblDamdangJo)
        Me.PanelEx1.Controls.Add(Me.lblYeonNO)
        Me.PanelEx1.Controls.Add(Me.lblChungguNO)
        Me.PanelEx1.Controls.Add(Me.LabelX29)
        Me.PanelEx1.Controls.Add(Me.LabelX28)
        Me.PanelEx1.Controls.Add(Me.lblJongbl)
        Me.PanelEx1.Controls.Add(Me.lblSuname)
        Me.PanelEx1.Controls.Add(Me.lblSaupKiho)
        Me.PanelEx1.Controls.Add(Me.lblJilyun)
        Me.PanelEx1.Controls.Add(Me.lblMilyun)
        Me.PanelEx1.Controls.Add(Me.lblDamdangTel)
        Me.PanelEx1.Controls.Add(Me.lblDamdangJa)
        Me.PanelEx1.Controls.Add(Me.lblDamdangBuseo)
        Me.PanelEx1.Controls.Add(Me.lblJChasu)
        Me.PanelEx1.Controls.Add(Me.lblChungDanwi)
        Me.PanelEx1.Controls.Add(Me.lblChilyun)
        Me.PanelEx1.Controls.Add(Me.lblJupsuNO)
        Me.PanelEx1.Controls.Add(Me.lblMcNumber)
        Me.PanelEx1.Controls.Add(Me.lblJiwoncode)
        Me.PanelEx1.Controls.Add(Me.lblChasu)
        Me.PanelEx1.Controls.Add(Me.lblSaup)
        Me.PanelEx1.Controls.Add(Me.lblBoGubun)
        Me.PanelEx1.Controls.Add(Me.lblTYmd)
        Me.PanelEx1.Controls.Add(Me.lblSimsaChasu)
        Me.PanelEx1.Controls.Add(Me.lblYoyangKiho)
        Me.PanelEx1.Controls.Add(Me.lblVersion)
        Me.PanelEx1.Controls.Add(Me.lblSeosik)
        Me.PanelEx1.Controls.Add(Me.txtBigo)
        Me.PanelEx1.Controls.Add(Me.LabelX27)
        Me.PanelEx1.Controls.Add(Me.LabelX26)
        Me.PanelEx1.Controls.Add(Me.LabelX25)
        Me.PanelEx1.Controls.Add(Me.LabelX24)
        Me.PanelEx1.Controls.Add(Me.LabelX23)
        Me.PanelEx1.Controls.Add(Me.LabelX22)
        Me.PanelEx1.Controls.Add(Me.Line2)
        Me.PanelEx1.Controls.Add(Me.txtChamgo)
        Me.PanelEx1.Controls.Add(Me.LabelX20)
        Me.PanelEx1.Controls.Add(Me.LabelX19)
        Me.PanelEx1.Controls.Add(Me.LabelX18)
        Me.PanelEx1.Controls.Add(Me.LabelX17)
        Me.PanelEx1.Controls.Add(Me.LabelX16)
        Me.PanelEx1.Controls.Add(Me.Line1)
        Me.PanelEx1.Controls.Add(Me.LabelX14)
        Me.PanelEx1.Controls.Add(Me.LabelX15)
        Me.PanelEx1.Controls.Add(Me.LabelX7)
        Me.PanelEx1.Controls.Add(Me.LabelX8)
        Me.PanelEx1.Controls.Add(Me.LabelX9)
        Me.PanelEx1.Controls.Add(Me.LabelX11)
        Me.PanelEx1.Controls.Add(Me.LabelX12)
        Me.PanelEx1.Controls.Add(Me.LabelX13)
        Me.PanelEx1.Controls.Add(Me.LabelX6)
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.Controls.Add(Me.LabelX3)
        Me.PanelEx1.Controls.Add(Me.LabelX2)
        Me.PanelEx1.Controls.Add(Me.LabelX5)
        Me.PanelEx1.Controls.Add(Me.LabelX10)
        Me.PanelEx1.Controls.Add(Me.sprList)
        Me.PanelEx1.Controls.Add(Me.sprJungsanList)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 32)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1136, 449)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 47
        'sprF0803
        Me.sprF0803.AccessibleDescription = ""
        Me.sprF0803.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprF0803.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprF0803.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprF0803.HorizontalScrollBar.Name = ""
        Me.sprF0803.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer4
        Me.sprF0803.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprF0803.Location = New System.Drawing.Point(829, 287)
        Me.sprF0803.Name = "sprF0803"
        Me.sprF0803.RetainSelectionBlock = False
        Me.sprF0803.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF0803_Sheet1})
        Me.sprF0803.Size = New System.Drawing.Size(302, 162)
        Me.sprF0803.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprF0803.TabIndex = 146
        Me.sprF0803.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        'sprF0803_Sheet1
        Me.sprF0803_Sheet1.Reset()
        Me.sprF0803_Sheet1.SheetName = "Sheet1"
        Me.sprF0803_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF0803_Sheet1.ColumnCount = 2
        Me.sprF0803_Sheet1.RowCount = 7
        Me.sprF0803_Sheet1.RowHeader.ColumnCount = 0
        Me.sprF0803_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprF0803_Sheet1.Cells.Get(0, 0).Value = "본인환급금1"
        Me.sprF0803_Sheet1.Cells.Get(1, 0).Value = "본인환급금2"
        Me.sprF0803_Sheet1.Cells.Get(2, 0).Value = "보훈본인부담환급금"
        Me.sprF0803_Sheet1.Cells.Get(3, 0).Value = "요양기관환수금"
        Me.sprF0803_Sheet1.Cells.Get(4, 0).Value = "보험자부담금"
        Me.sprF0803_Sheet1.Cells.Get(5, 0).Value = "보훈부담금"
        Me.sprF0803_Sheet1.Cells.Get(6, 0).Value = "결정금액"
        Me.sprF0803_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0803_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF0803_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF0803_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0803_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0803_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF0803_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF0803_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0803_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.sprF0803_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "심사결정"
        Me.sprF0803_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0803_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF0803_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF0803_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0803_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.sprF0803_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF0803_Sheet1.Columns.Get(0).Label = " "
        Me.sprF0803_Sheet1.Columns.Get(0).Locked = True
        Me.sprF0803_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF0803_Sheet1.Columns.Get(0).Width = 140.0!
        Me.sprF0803_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF0803_Sheet1.Columns.Get(1).Label = "심사결정"
        Me.sprF0803_Sheet1.Columns.Get(1).Locked = True
        Me.sprF0803_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF0803_Sheet1.Columns.Get(1).Width = 160.0!
        Me.sprF0803_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.DefaultStyle.Locked = False
        Me.sprF0803_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprF0803_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0803_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprF0803_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF0803_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0803_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF0803_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF0803_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF0803_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprF0803_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprF0803_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF0803_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF0803_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF0803_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprF0803_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0803_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprF0803_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF0803_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0803_Sheet1.Rows.Default.Height = 18.0!
        Me.sprF0803_Sheet1.Rows.Get(0).Height = 20.0!
        Me.sprF0803_Sheet1.Rows.Get(1).Height = 20.0!
        Me.sprF0803_Sheet1.Rows.Get(2).Height = 20.0!
        Me.sprF0803_Sheet1.Rows.Get(3).Height = 20.0!
        Me.sprF0803_Sheet1.Rows.Get(4).Height = 20.0!
        Me.sprF0803_Sheet1.Rows.Get(5).Height = 20.0!
        Me.sprF0803_Sheet1.Rows.Get(6).Height = 20.0!
        Me.sprF0803_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0803_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0803_Sheet1.SheetCornerStyle.Locked = False
        Me.sprF0803_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF0803_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0803_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'sprF0802
        Me.sprF0802.AccessibleDescription = "sprF0802, Sheet1, Row 0, Column 0, 본인부담환급금1"
        Me.sprF0802.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprF0802.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprF0802.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprF0802.HorizontalScrollBar.Name = ""
        Me.sprF0802.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer5
        Me.sprF0802.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprF0802.Location = New System.Drawing.Point(829, 84)
        Me.sprF0802.Name = "sprF0802"
        Me.sprF0802.RetainSelectionBlock = False
        Me.sprF0802.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF0802_Sheet1})
        Me.sprF0802.Size = New System.Drawing.Size(302, 203)
        Me.sprF0802.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprF0802.TabIndex = 145
        Me.sprF0802.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        'sprF0802_Sheet1
        Me.sprF0802_Sheet1.Reset()
        Me.sprF0802_Sheet1.SheetName = "Sheet1"
        Me.sprF0802_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF0802_Sheet1.ColumnCount = 2
        Me.sprF0802_Sheet1.RowCount = 9
        Me.sprF0802_Sheet1.RowHeader.ColumnCount = 0
        Me.sprF0802_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprF0802_Sheet1.Cells.Get(0, 0).Value = "본인부담환급금1"
        Me.sprF0802_Sheet1.Cells.Get(1, 0).Value = "본인부담환급금2"
        Me.sprF0802_Sheet1.Cells.Get(2, 0).Value = "보훈본인부담환급금"
        Me.sprF0802_Sheet1.Cells.Get(3, 0).Value = "환수금액"
        Me.sprF0802_Sheet1.Cells.Get(4, 0).Value = "요양기관환수금"
        Me.sprF0802_Sheet1.Cells.Get(5, 0).Value = "보험자부담금"
        Me.sprF0802_Sheet1.Cells.Get(6, 0).Value = "보훈부담금"
        Me.sprF0802_Sheet1.Cells.Get(7, 0).Value = "심사결정액"
        Me.sprF0802_Sheet1.Cells.Get(8, 0).Value = "건수"
        Me.sprF0802_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0802_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF0802_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF0802_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0802_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0802_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF0802_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF0802_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0802_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.sprF0802_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "심사결정"
        Me.sprF0802_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0802_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF0802_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF0802_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0802_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.sprF0802_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF0802_Sheet1.Columns.Get(0).Label = " "
        Me.sprF0802_Sheet1.Columns.Get(0).Locked = True
        Me.sprF0802_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF0802_Sheet1.Columns.Get(0).Width = 140.0!
        Me.sprF0802_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF0802_Sheet1.Columns.Get(1).Label = "심사결정"
        Me.sprF0802_Sheet1.Columns.Get(1).Locked = True
        Me.sprF0802_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF0802_Sheet1.Columns.Get(1).Width = 160.0!
        Me.sprF0802_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.DefaultStyle.Locked = False
        Me.sprF0802_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprF0802_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0802_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprF0802_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF0802_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0802_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF0802_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF0802_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF0802_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprF0802_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprF0802_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF0802_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprF0802_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF0802_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprF0802_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0802_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprF0802_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF0802_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0802_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF0802_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF0802_Sheet1.SheetCornerStyle.Locked = False
        Me.sprF0802_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF0802_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprF0802_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'lblJungno
        Me.lblJungno.BackColor = System.Drawing.Color.White
        Me.lblJungno.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJungno.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJungno.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblJungno.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJungno.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJungno.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJungno.BackgroundStyle.BorderRightWidth = 1
        Me.lblJungno.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJungno.BackgroundStyle.BorderTopWidth = 1
        Me.lblJungno.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJungno.Location = New System.Drawing.Point(441, 345)
        Me.lblJungno.Name = "lblJungno"
        Me.lblJungno.Size = New System.Drawing.Size(91, 21)
        Me.lblJungno.TabIndex = 144
        'LabelX39
        Me.LabelX39.BackColor = System.Drawing.Color.Transparent
        Me.LabelX39.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX39.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX39.Location = New System.Drawing.Point(360, 345)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(80, 19)
        Me.LabelX39.Symbol = ChrW(&HF0DA)
        Me.LabelX39.SymbolSize = 10.0!
        Me.LabelX39.TabIndex = 143
        Me.LabelX39.Text = "증번호"
        Me.LabelX39.TextAlignment = System.Drawing.StringAlignment.Far
        'lblWorkName
        Me.lblWorkName.BackColor = System.Drawing.Color.White
        Me.lblWorkName.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblWorkName.BackgroundStyle.BorderBottomWidth = 1
        Me.lblWorkName.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblWorkName.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblWorkName.BackgroundStyle.BorderLeftWidth = 1
        Me.lblWorkName.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblWorkName.BackgroundStyle.BorderRightWidth = 1
        Me.lblWorkName.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblWorkName.BackgroundStyle.BorderTopWidth = 1
        Me.lblWorkName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblWorkName.Location = New System.Drawing.Point(435, 169)
        Me.lblWorkName.Name = "lblWorkName"
        Me.lblWorkName.Size = New System.Drawing.Size(305, 21)
        Me.lblWorkName.TabIndex = 142
        'LabelX37
        Me.LabelX37.BackColor = System.Drawing.Color.Transparent
        Me.LabelX37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX37.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX37.Location = New System.Drawing.Point(360, 169)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(74, 19)
        Me.LabelX37.Symbol = ChrW(&HF0DA)
        Me.LabelX37.SymbolSize = 10.0!
        Me.LabelX37.TabIndex = 141
        Me.LabelX37.Text = "담당업무"
        Me.LabelX37.TextAlignment = System.Drawing.StringAlignment.Far
        'lblDamdangNumber
        Me.lblDamdangNumber.BackColor = System.Drawing.Color.White
        Me.lblDamdangNumber.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangNumber.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDamdangNumber.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblDamdangNumber.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangNumber.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDamdangNumber.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangNumber.BackgroundStyle.BorderRightWidth = 1
        Me.lblDamdangNumber.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangNumber.BackgroundStyle.BorderTopWidth = 1
        Me.lblDamdangNumber.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangNumber.Location = New System.Drawing.Point(628, 119)
        Me.lblDamdangNumber.Name = "lblDamdangNumber"
        Me.lblDamdangNumber.Size = New System.Drawing.Size(112, 21)
        Me.lblDamdangNumber.TabIndex = 140
        'LabelX35
        Me.LabelX35.BackColor = System.Drawing.Color.Transparent
        Me.LabelX35.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX35.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX35.Location = New System.Drawing.Point(553, 119)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(74, 19)
        Me.LabelX35.Symbol = ChrW(&HF0DA)
        Me.LabelX35.SymbolSize = 10.0!
        Me.LabelX35.TabIndex = 139
        Me.LabelX35.Text = "담당번호"
        Me.LabelX35.TextAlignment = System.Drawing.StringAlignment.Far
        'lblDamdangJo
        Me.lblDamdangJo.BackColor = System.Drawing.Color.White
        Me.lblDamdangJo.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJo.BackgroundStyle.BorderBottomColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblDamdangJo.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDamdangJo.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblDamdangJo.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJo.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDamdangJo.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJo.BackgroundStyle.BorderRightWidth = 1
        Me.lblDamdangJo.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJo.BackgroundStyle.BorderTopWidth = 1
        Me.lblDamdangJo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangJo.Location = New System.Drawing.Point(435, 119)
        Me.lblDamdangJo.Name = "lblDamdangJo"
        Me.lblDamdangJo.Size = New System.Drawing.Size(112, 21)
        Me.lblDamdangJo.TabIndex = 138
        'lblYeonNO
        Me.lblYeonNO.BackColor = System.Drawing.Color.White
        Me.lblYeonNO.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYeonNO.BackgroundStyle.BorderBottomWidth = 1
        Me.lblYeonNO.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblYeonNO.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYeonNO.BackgroundStyle.BorderLeftWidth = 1
        Me.lblYeonNO.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYeonNO.BackgroundStyle.BorderRightWidth = 1
        Me.lblYeonNO.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYeonNO.BackgroundStyle.BorderTopWidth = 1
        Me.lblYeonNO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYeonNO.Location = New System.Drawing.Point(809, 56)
        Me.lblYeonNO.Name = "lblYeonNO"
        Me.lblYeonNO.Size = New System.Drawing.Size(101, 21)
        Me.lblYeonNO.TabIndex = 135
        'lblChungguNO
        Me.lblChungguNO.BackColor = System.Drawing.Color.White
        Me.lblChungguNO.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungguNO.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChungguNO.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblChungguNO.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungguNO.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChungguNO.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungguNO.BackgroundStyle.BorderRightWidth = 1
        Me.lblChungguNO.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungguNO.BackgroundStyle.BorderTopWidth = 1
        Me.lblChungguNO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChungguNO.Font = New System.Drawing.Font("굴림", 8.25!)
        Me.lblChungguNO.Location = New System.Drawing.Point(978, 56)
        Me.lblChungguNO.Name = "lblChungguNO"
        Me.lblChungguNO.Size = New System.Drawing.Size(101, 21)
        Me.lblChungguNO.TabIndex = 134
        'LabelX29
        Me.LabelX29.BackColor = System.Drawing.Color.Transparent
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX29.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX29.Location = New System.Drawing.Point(916, 57)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(61, 19)
        Me.LabelX29.Symbol = ChrW(&HF0DA)
        Me.LabelX29.SymbolSize = 10.0!
        Me.LabelX29.TabIndex = 133
        Me.LabelX29.Text = "연번호"
        Me.LabelX29.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX28
        Me.LabelX28.BackColor = System.Drawing.Color.Transparent
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX28.Location = New System.Drawing.Point(734, 57)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(74, 19)
        Me.LabelX28.Symbol = ChrW(&HF0DA)
        Me.LabelX28.SymbolSize = 10.0!
        Me.LabelX28.TabIndex = 132
        Me.LabelX28.Text = "청구번호"
        Me.LabelX28.TextAlignment = System.Drawing.StringAlignment.Far
        'lblJongbl
        Me.lblJongbl.BackColor = System.Drawing.Color.White
        Me.lblJongbl.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJongbl.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJongbl.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblJongbl.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJongbl.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJongbl.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJongbl.BackgroundStyle.BorderRightWidth = 1
        Me.lblJongbl.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJongbl.BackgroundStyle.BorderTopWidth = 1
        Me.lblJongbl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJongbl.Location = New System.Drawing.Point(649, 345)
        Me.lblJongbl.Name = "lblJongbl"
        Me.lblJongbl.Size = New System.Drawing.Size(91, 21)
        Me.lblJongbl.TabIndex = 131
        'lblSuname
        Me.lblSuname.BackColor = System.Drawing.Color.White
        Me.lblSuname.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSuname.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSuname.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblSuname.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSuname.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSuname.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSuname.BackgroundStyle.BorderRightWidth = 1
        Me.lblSuname.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSuname.BackgroundStyle.BorderTopWidth = 1
        Me.lblSuname.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSuname.Location = New System.Drawing.Point(441, 320)
        Me.lblSuname.Name = "lblSuname"
        Me.lblSuname.Size = New System.Drawing.Size(91, 21)
        Me.lblSuname.TabIndex = 130
        'lblSaupKiho
        Me.lblSaupKiho.BackColor = System.Drawing.Color.White
        Me.lblSaupKiho.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaupKiho.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSaupKiho.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblSaupKiho.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaupKiho.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSaupKiho.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaupKiho.BackgroundStyle.BorderRightWidth = 1
        Me.lblSaupKiho.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaupKiho.BackgroundStyle.BorderTopWidth = 1
        Me.lblSaupKiho.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaupKiho.Location = New System.Drawing.Point(649, 320)
        Me.lblSaupKiho.Name = "lblSaupKiho"
        Me.lblSaupKiho.Size = New System.Drawing.Size(91, 21)
        Me.lblSaupKiho.TabIndex = 129
        'lblJilyun
        Me.lblJilyun.BackColor = System.Drawing.Color.White
        Me.lblJilyun.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJilyun.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJilyun.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblJilyun.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJilyun.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJilyun.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJilyun.BackgroundStyle.BorderRightWidth = 1
        Me.lblJilyun.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJilyun.BackgroundStyle.BorderTopWidth = 1
        Me.lblJilyun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJilyun.Location = New System.Drawing.Point(441, 295)
        Me.lblJilyun.Name = "lblJilyun"
        Me.lblJilyun.Size = New System.Drawing.Size(91, 21)
        Me.lblJilyun.TabIndex = 128
        'lblMilyun
        Me.lblMilyun.BackColor = System.Drawing.Color.White
        Me.lblMilyun.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMilyun.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMilyun.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblMilyun.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMilyun.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMilyun.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMilyun.BackgroundStyle.BorderRightWidth = 1
        Me.lblMilyun.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMilyun.BackgroundStyle.BorderTopWidth = 1
        Me.lblMilyun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMilyun.Location = New System.Drawing.Point(649, 295)
        Me.lblMilyun.Name = "lblMilyun"
        Me.lblMilyun.Size = New System.Drawing.Size(48, 21)
        Me.lblMilyun.TabIndex = 127
        'lblDamdangTel
        Me.lblDamdangTel.BackColor = System.Drawing.Color.White
        Me.lblDamdangTel.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangTel.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDamdangTel.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblDamdangTel.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangTel.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDamdangTel.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangTel.BackgroundStyle.BorderRightWidth = 1
        Me.lblDamdangTel.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangTel.BackgroundStyle.BorderTopWidth = 1
        Me.lblDamdangTel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangTel.Location = New System.Drawing.Point(628, 144)
        Me.lblDamdangTel.Name = "lblDamdangTel"
        Me.lblDamdangTel.Size = New System.Drawing.Size(112, 21)
        Me.lblDamdangTel.TabIndex = 125
        'lblDamdangJa
        Me.lblDamdangJa.BackColor = System.Drawing.Color.White
        Me.lblDamdangJa.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJa.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDamdangJa.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblDamdangJa.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJa.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDamdangJa.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJa.BackgroundStyle.BorderRightWidth = 1
        Me.lblDamdangJa.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJa.BackgroundStyle.BorderTopWidth = 1
        Me.lblDamdangJa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangJa.Location = New System.Drawing.Point(435, 144)
        Me.lblDamdangJa.Name = "lblDamdangJa"
        Me.lblDamdangJa.Size = New System.Drawing.Size(112, 21)
        Me.lblDamdangJa.TabIndex = 124
        'lblDamdangBuseo
        Me.lblDamdangBuseo.BackColor = System.Drawing.Color.White
        Me.lblDamdangBuseo.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangBuseo.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDamdangBuseo.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblDamdangBuseo.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangBuseo.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDamdangBuseo.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangBuseo.BackgroundStyle.BorderRightWidth = 1
        Me.lblDamdangBuseo.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangBuseo.BackgroundStyle.BorderTopWidth = 1
        Me.lblDamdangBuseo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangBuseo.Location = New System.Drawing.Point(435, 94)
        Me.lblDamdangBuseo.Name = "lblDamdangBuseo"
        Me.lblDamdangBuseo.Size = New System.Drawing.Size(112, 21)
        Me.lblDamdangBuseo.TabIndex = 122
        'lblJChasu
        Me.lblJChasu.BackColor = System.Drawing.Color.White
        Me.lblJChasu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJChasu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJChasu.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblJChasu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJChasu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJChasu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJChasu.BackgroundStyle.BorderRightWidth = 1
        Me.lblJChasu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJChasu.BackgroundStyle.BorderTopWidth = 1
        Me.lblJChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJChasu.Location = New System.Drawing.Point(666, 56)
        Me.lblJChasu.Name = "lblJChasu"
        Me.lblJChasu.Size = New System.Drawing.Size(67, 21)
        Me.lblJChasu.TabIndex = 121
        'lblChungDanwi
        Me.lblChungDanwi.BackColor = System.Drawing.Color.White
        Me.lblChungDanwi.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungDanwi.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChungDanwi.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblChungDanwi.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungDanwi.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChungDanwi.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungDanwi.BackgroundStyle.BorderRightWidth = 1
        Me.lblChungDanwi.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungDanwi.BackgroundStyle.BorderTopWidth = 1
        Me.lblChungDanwi.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChungDanwi.Location = New System.Drawing.Point(435, 56)
        Me.lblChungDanwi.Name = "lblChungDanwi"
        Me.lblChungDanwi.Size = New System.Drawing.Size(112, 21)
        Me.lblChungDanwi.TabIndex = 120
        'lblChilyun
        Me.lblChilyun.BackColor = System.Drawing.Color.White
        Me.lblChilyun.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChilyun.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChilyun.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblChilyun.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChilyun.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChilyun.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChilyun.BackgroundStyle.BorderRightWidth = 1
        Me.lblChilyun.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChilyun.BackgroundStyle.BorderTopWidth = 1
        Me.lblChilyun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChilyun.Location = New System.Drawing.Point(1095, 31)
        Me.lblChilyun.Name = "lblChilyun"
        Me.lblChilyun.Size = New System.Drawing.Size(36, 21)
        Me.lblChilyun.TabIndex = 119
        'lblJupsuNO
        Me.lblJupsuNO.BackColor = System.Drawing.Color.White
        Me.lblJupsuNO.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJupsuNO.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJupsuNO.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblJupsuNO.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJupsuNO.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJupsuNO.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJupsuNO.BackgroundStyle.BorderRightWidth = 1
        Me.lblJupsuNO.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJupsuNO.BackgroundStyle.BorderTopWidth = 1
        Me.lblJupsuNO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJupsuNO.Location = New System.Drawing.Point(951, 31)
        Me.lblJupsuNO.Name = "lblJupsuNO"
        Me.lblJupsuNO.Size = New System.Drawing.Size(77, 21)
        Me.lblJupsuNO.TabIndex = 118
        'lblMcNumber
        Me.lblMcNumber.BackColor = System.Drawing.Color.White
        Me.lblMcNumber.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMcNumber.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMcNumber.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblMcNumber.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMcNumber.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMcNumber.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMcNumber.BackgroundStyle.BorderRightWidth = 1
        Me.lblMcNumber.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMcNumber.BackgroundStyle.BorderTopWidth = 1
        Me.lblMcNumber.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMcNumber.Location = New System.Drawing.Point(809, 31)
        Me.lblMcNumber.Name = "lblMcNumber"
        Me.lblMcNumber.Size = New System.Drawing.Size(67, 21)
        Me.lblMcNumber.TabIndex = 117
        'lblJiwoncode
        Me.lblJiwoncode.BackColor = System.Drawing.Color.White
        Me.lblJiwoncode.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJiwoncode.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJiwoncode.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblJiwoncode.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJiwoncode.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJiwoncode.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJiwoncode.BackgroundStyle.BorderRightWidth = 1
        Me.lblJiwoncode.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJiwoncode.BackgroundStyle.BorderTopWidth = 1
        Me.lblJiwoncode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJiwoncode.Location = New System.Drawing.Point(666, 31)
        Me.lblJiwoncode.Name = "lblJiwoncode"
        Me.lblJiwoncode.Size = New System.Drawing.Size(67, 21)
        Me.lblJiwoncode.TabIndex = 116
        'lblChasu
        Me.lblChasu.BackColor = System.Drawing.Color.White
        Me.lblChasu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChasu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChasu.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblChasu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChasu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChasu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChasu.BackgroundStyle.BorderRightWidth = 1
        Me.lblChasu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChasu.BackgroundStyle.BorderTopWidth = 1
        Me.lblChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChasu.Location = New System.Drawing.Point(553, 31)
        Me.lblChasu.Name = "lblChasu"
        Me.lblChasu.Size = New System.Drawing.Size(37, 21)
        Me.lblChasu.TabIndex = 115
        'lblSaup
        Me.lblSaup.BackColor = System.Drawing.Color.White
        Me.lblSaup.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaup.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSaup.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblSaup.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaup.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSaup.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaup.BackgroundStyle.BorderRightWidth = 1
        Me.lblSaup.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaup.BackgroundStyle.BorderTopWidth = 1
        Me.lblSaup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaup.Location = New System.Drawing.Point(435, 31)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.Size = New System.Drawing.Size(37, 21)
        Me.lblSaup.TabIndex = 114
        'lblBoGubun
        Me.lblBoGubun.BackColor = System.Drawing.Color.White
        Me.lblBoGubun.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblBoGubun.BackgroundStyle.BorderBottomWidth = 1
        Me.lblBoGubun.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblBoGubun.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblBoGubun.BackgroundStyle.BorderLeftWidth = 1
        Me.lblBoGubun.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblBoGubun.BackgroundStyle.BorderRightWidth = 1
        Me.lblBoGubun.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblBoGubun.BackgroundStyle.BorderTopWidth = 1
        Me.lblBoGubun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBoGubun.Location = New System.Drawing.Point(1095, 6)
        Me.lblBoGubun.Name = "lblBoGubun"
        Me.lblBoGubun.Size = New System.Drawing.Size(36, 21)
        Me.lblBoGubun.TabIndex = 113
        'lblTYmd
        Me.lblTYmd.BackColor = System.Drawing.Color.White
        Me.lblTYmd.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTYmd.BackgroundStyle.BorderBottomWidth = 1
        Me.lblTYmd.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblTYmd.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTYmd.BackgroundStyle.BorderLeftWidth = 1
        Me.lblTYmd.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTYmd.BackgroundStyle.BorderRightWidth = 1
        Me.lblTYmd.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTYmd.BackgroundStyle.BorderTopWidth = 1
        Me.lblTYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTYmd.Font = New System.Drawing.Font("굴림", 8.25!)
        Me.lblTYmd.Location = New System.Drawing.Point(951, 6)
        Me.lblTYmd.Name = "lblTYmd"
        Me.lblTYmd.Size = New System.Drawing.Size(77, 21)
        Me.lblTYmd.TabIndex = 112
        'lblSimsaChasu
        Me.lblSimsaChasu.BackColor = System.Drawing.Color.White
        Me.lblSimsaChasu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSimsaChasu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSimsaChasu.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblSimsaChasu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSimsaChasu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSimsaChasu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSimsaChasu.BackgroundStyle.BorderRightWidth = 1
        Me.lblSimsaChasu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSimsaChasu.BackgroundStyle.BorderTopWidth = 1
        Me.lblSimsaChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSimsaChasu.Location = New System.Drawing.Point(809, 6)
        Me.lblSimsaChasu.Name = "lblSimsaChasu"
        Me.lblSimsaChasu.Size = New System.Drawing.Size(67, 21)
        Me.lblSimsaChasu.TabIndex = 111
        'lblYoyangKiho
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        Me.lblYoyangKiho.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangKiho.BackgroundStyle.BorderBottomWidth = 1
        Me.lblYoyangKiho.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblYoyangKiho.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangKiho.BackgroundStyle.BorderLeftWidth = 1
        Me.lblYoyangKiho.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangKiho.BackgroundStyle.BorderRightWidth = 1
        Me.lblYoyangKiho.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangKiho.BackgroundStyle.BorderTopWidth = 1
        Me.lblYoyangKiho.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangKiho.Location = New System.Drawing.Point(666, 6)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.Size = New System.Drawing.Size(67, 21)
        Me.lblYoyangKiho.TabIndex = 110
        'lblVersion
        Me.lblVersion.BackColor = System.Drawing.Color.White
        Me.lblVersion.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblVersion.BackgroundStyle.BorderBottomWidth = 1
        Me.lblVersion.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblVersion.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblVersion.BackgroundStyle.BorderLeftWidth = 1
        Me.lblVersion.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblVersion.BackgroundStyle.BorderRightWidth = 1
        Me.lblVersion.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblVersion.BackgroundStyle.BorderTopWidth = 1
        Me.lblVersion.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblVersion.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Blue
        Me.lblVersion.Location = New System.Drawing.Point(553, 6)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(37, 21)
        Me.lblVersion.TabIndex = 109
        'lblSeosik
        Me.lblSeosik.BackColor = System.Drawing.Color.White
        Me.lblSeosik.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSeosik.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSeosik.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.lblSeosik.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSeosik.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSeosik.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSeosik.BackgroundStyle.BorderRightWidth = 1
        Me.lblSeosik.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSeosik.BackgroundStyle.BorderTopWidth = 1
        Me.lblSeosik.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSeosik.Location = New System.Drawing.Point(435, 6)
        Me.lblSeosik.Name = "lblSeosik"
        Me.lblSeosik.Size = New System.Drawing.Size(37, 21)
        Me.lblSeosik.TabIndex = 108
        'txtBigo
        Me.txtBigo.BackColorRichTextBox = System.Drawing.Color.White
        Me.txtBigo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtBigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBigo.ForeColor = System.Drawing.Color.Blue
        Me.txtBigo.Location = New System.Drawing.Point(441, 369)
        Me.txtBigo.Name = "txtBigo"
        Me.txtBigo.ReadOnly = True
        Me.txtBigo.Rtf = resources.GetString("txtBigo.Rtf")
        Me.txtBigo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtBigo.Size = New System.Drawing.Size(299, 69)
        Me.txtBigo.TabIndex = 106
        'LabelX27
        Me.LabelX27.BackColor = System.Drawing.Color.Transparent
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX27.Location = New System.Drawing.Point(560, 345)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(88, 19)
        Me.LabelX27.Symbol = ChrW(&HF0DA)
        Me.LabelX27.SymbolSize = 10.0!
        Me.LabelX27.TabIndex = 100
        Me.LabelX27.Text = "종별"
        Me.LabelX27.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX26
        Me.LabelX26.BackColor = System.Drawing.Color.Transparent
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX26.Location = New System.Drawing.Point(560, 320)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(88, 19)
        Me.LabelX26.Symbol = ChrW(&HF0DA)
        Me.LabelX26.SymbolSize = 10.0!
        Me.LabelX26.TabIndex = 99
        Me.LabelX26.Text = "사업기호"
        Me.LabelX26.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX25
        Me.LabelX25.BackColor = System.Drawing.Color.Transparent
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX25.Location = New System.Drawing.Point(560, 295)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(88, 19)
        Me.LabelX25.Symbol = ChrW(&HF0DA)
        Me.LabelX25.SymbolSize = 10.0!
        Me.LabelX25.TabIndex = 98
        Me.LabelX25.Text = "명일련번호"
        Me.LabelX25.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX24
        Me.LabelX24.BackColor = System.Drawing.Color.Transparent
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX24.Location = New System.Drawing.Point(360, 370)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(80, 19)
        Me.LabelX24.Symbol = ChrW(&HF0DA)
        Me.LabelX24.SymbolSize = 10.0!
        Me.LabelX24.TabIndex = 96
        Me.LabelX24.Text = "일련비고"
        Me.LabelX24.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX23
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX23.Location = New System.Drawing.Point(360, 320)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(80, 19)
        Me.LabelX23.Symbol = ChrW(&HF0DA)
        Me.LabelX23.SymbolSize = 10.0!
        Me.LabelX23.TabIndex = 95
        Me.LabelX23.Text = "수진자명"
        Me.LabelX23.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX22
        Me.LabelX22.BackColor = System.Drawing.Color.Transparent
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX22.Location = New System.Drawing.Point(360, 295)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(80, 19)
        Me.LabelX22.Symbol = ChrW(&HF0DA)
        Me.LabelX22.SymbolSize = 10.0!
        Me.LabelX22.TabIndex = 94
        Me.LabelX22.Text = "정산일련"
        Me.LabelX22.TextAlignment = System.Drawing.StringAlignment.Far
        'Line2
        Me.Line2.Location = New System.Drawing.Point(358, 284)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(805, 5)
        Me.Line2.TabIndex = 92
        Me.Line2.Text = "Line2"
        Me.Line2.Thickness = 2
        'txtChamgo
        Me.txtChamgo.BackColorRichTextBox = System.Drawing.Color.White
        Me.txtChamgo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtChamgo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.ForeColor = System.Drawing.Color.Blue
        Me.txtChamgo.Location = New System.Drawing.Point(435, 194)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.ReadOnly = True
        Me.txtChamgo.Rtf = resources.GetString("txtChamgo.Rtf")
        Me.txtChamgo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtChamgo.Size = New System.Drawing.Size(305, 82)
        Me.txtChamgo.TabIndex = 90
        'LabelX20
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX20.Location = New System.Drawing.Point(360, 194)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(74, 19)
        Me.LabelX20.Symbol = ChrW(&HF0DA)
        Me.LabelX20.SymbolSize = 10.0!
        Me.LabelX20.TabIndex = 85
        Me.LabelX20.Text = "일반참고"
        Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX19
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX19.Location = New System.Drawing.Point(553, 144)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(74, 19)
        Me.LabelX19.Symbol = ChrW(&HF0DA)
        Me.LabelX19.SymbolSize = 10.0!
        Me.LabelX19.TabIndex = 84
        Me.LabelX19.Text = "전화번호"
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX18
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX18.Location = New System.Drawing.Point(360, 144)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(74, 19)
        Me.LabelX18.Symbol = ChrW(&HF0DA)
        Me.LabelX18.SymbolSize = 10.0!
        Me.LabelX18.TabIndex = 83
        Me.LabelX18.Text = "담당자"
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX17
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX17.Location = New System.Drawing.Point(360, 119)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(74, 19)
        Me.LabelX17.Symbol = ChrW(&HF0DA)
        Me.LabelX17.SymbolSize = 10.0!
        Me.LabelX17.TabIndex = 82
        Me.LabelX17.Text = "담당조"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX16
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX16.Location = New System.Drawing.Point(360, 94)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(74, 19)
        Me.LabelX16.Symbol = ChrW(&HF0DA)
        Me.LabelX16.SymbolSize = 10.0!
        Me.LabelX16.TabIndex = 81
        Me.LabelX16.Text = "담당부서"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        'Line1
        Me.Line1.Location = New System.Drawing.Point(358, 83)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(803, 5)
        Me.Line1.TabIndex = 66
        Me.Line1.Text = "Line1"
        Me.Line1.Thickness = 2
        'LabelX14
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX14.Location = New System.Drawing.Point(553, 57)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(112, 19)
        Me.LabelX14.Symbol = ChrW(&HF0DA)
        Me.LabelX14.SymbolSize = 10.0!
        Me.LabelX14.TabIndex = 65
        Me.LabelX14.Text = "정산심사차수"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX15
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX15.Location = New System.Drawing.Point(360, 58)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(74, 19)
        Me.LabelX15.Symbol = ChrW(&HF0DA)
        Me.LabelX15.SymbolSize = 10.0!
        Me.LabelX15.TabIndex = 64
        Me.LabelX15.Text = "청구단위"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX7
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(1025, 31)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(74, 19)
        Me.LabelX7.Symbol = ChrW(&HF0DA)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 63
        Me.LabelX7.Text = "청일련"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX8
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(876, 31)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(74, 19)
        Me.LabelX8.Symbol = ChrW(&HF0DA)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 62
        Me.LabelX8.Text = "접수번호"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX9
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX9.Location = New System.Drawing.Point(734, 33)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(74, 19)
        Me.LabelX9.Symbol = ChrW(&HF0DA)
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 61
        Me.LabelX9.Text = "묶음번호"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX11
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX11.Location = New System.Drawing.Point(591, 33)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(74, 19)
        Me.LabelX11.Symbol = ChrW(&HF0DA)
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 60
        Me.LabelX11.Text = "지원코드"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX12
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX12.Location = New System.Drawing.Point(474, 31)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(78, 19)
        Me.LabelX12.Symbol = ChrW(&HF0DA)
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 59
        Me.LabelX12.Text = "청구차수"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX13
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX13.Location = New System.Drawing.Point(360, 31)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(74, 19)
        Me.LabelX13.Symbol = ChrW(&HF0DA)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 58
        Me.LabelX13.Text = "사업자"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX6
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(1025, 6)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(74, 19)
        Me.LabelX6.Symbol = ChrW(&HF0DA)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 57
        Me.LabelX6.Text = "보험구분"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX1
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(876, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(74, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 56
        Me.LabelX1.Text = "통보일자"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX3
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(734, 8)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(74, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 55
        Me.LabelX3.Text = "심사차수"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX2
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(591, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(74, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 54
        Me.LabelX2.Text = "요양기관"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX5
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(474, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(78, 18)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 53
        Me.LabelX5.Text = "VERSION"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX10
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX10.Location = New System.Drawing.Point(360, 6)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(74, 19)
        Me.LabelX10.Symbol = ChrW(&HF0DA)
        Me.LabelX10.SymbolSize = 10.0!
        Me.LabelX10.TabIndex = 52
        Me.LabelX10.Text = "서식번호"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        'sprList
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, "
        Me.sprList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprList.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprList.Font = New System.Drawing.Font("돋움", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        Me.sprList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprList.Location = New System.Drawing.Point(3, 166)
        Me.sprList.Name = "sprList"
        Me.sprList.RetainSelectionBlock = False
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(355, 277)
        Me.sprList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprList.TabIndex = 1
        'sprList_Sheet1
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 9
        Me.sprList_Sheet1.RowCount = 1
        Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "정산일련"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명일련"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "차수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "통보일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "접수번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "청일련"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "정산연번"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 35.0!
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "정산일련"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 50.0!
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "명일련"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 50.0!
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 65.0!
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Label = "차수"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Label = "통보일자"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Label = "접수번호"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Label = "청일련"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 50.0!
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Label = "정산연번"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 70.0!
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'sprJungsanList
        Me.sprJungsanList.AccessibleDescription = "sprJungsanList, Sheet1, Row 0, Column 0, "
        Me.sprJungsanList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprJungsanList.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprJungsanList.Font = New System.Drawing.Font("돋움", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJungsanList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprJungsanList.HorizontalScrollBar.Name = ""
        Me.sprJungsanList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprJungsanList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprJungsanList.Location = New System.Drawing.Point(3, 3)
        Me.sprJungsanList.Name = "sprJungsanList"
        Me.sprJungsanList.RetainSelectionBlock = False
        Me.sprJungsanList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJungsanList_Sheet1})
        Me.sprJungsanList.Size = New System.Drawing.Size(355, 160)
        Me.sprJungsanList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprJungsanList.TabIndex = 0
        'sprJungsanList_Sheet1
        Me.sprJungsanList_Sheet1.Reset()
        Me.sprJungsanList_Sheet1.SheetName = "Sheet1"
        Me.sprJungsanList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsanList_Sheet1.ColumnCount = 6
        Me.sprJungsanList_Sheet1.RowCount = 1
        Me.sprJungsanList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "통보일자"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "접수번호"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "청일련"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "정산연번"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "청구번호"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "심사차수"
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(0).Label = "통보일자"
        Me.sprJungsanList_Sheet1.Columns.Get(0).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(0).Width = 65.0!
        Me.sprJungsanList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(1).Label = "접수번호"
        Me.sprJungsanList_Sheet1.Columns.Get(1).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(2).Label = "청일련"
        Me.sprJungsanList_Sheet1.Columns.Get(2).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(2).Width = 40.0!
        Me.sprJungsanList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsanList_Sheet1.Columns.Get(3).Label = "정산연번"
        Me.sprJungsanList_Sheet1.Columns.Get(3).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprJungsanList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(4).Label = "청구번호"
        Me.sprJungsanList_Sheet1.Columns.Get(4).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(4).Width = 65.0!
        Me.sprJungsanList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(5).Label = "심사차수"
        Me.sprJungsanList_Sheet1.Columns.Get(5).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(5).Width = 65.0!
        Me.sprJungsanList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsanList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJungsanList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJungsanList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsanList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlTop
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.dtpYm)
        Me.pnlTop.Controls.Add(Me.LabelX4)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.btnCancel)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1136, 32)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 46
        'dtpYm
        Me.dtpYm.AllowEmptyState = False
        Me.dtpYm.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpYm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpYm.ButtonDropDown.Visible = True
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpYm.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpYm.IsPopupCalendarOpen = False
        Me.dtpYm.Location = New System.Drawing.Point(76, 5)
        Me.dtpYm.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpYm.MonthCalendar.ClearButtonVisible = True
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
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
        Me.dtpYm.Value = New Date(2018, 4, 2, 11, 33, 58, 350)
        'LabelX4
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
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
        'btnPrint
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrint.Location = New System.Drawing.Point(881, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 32)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = ChrW(&HF02F)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 74
        Me.btnPrint.Text = "출력(&P)"
        'btnCancel
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(966, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 32)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.Symbol = ChrW(&HF01E)
        Me.btnCancel.SymbolSize = 15.0!
        Me.btnCancel.TabIndex = 72
        Me.btnCancel.Text = "취소(&C)"
        'btnExit
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(1051, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(85, 32)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 64
        Me.btnExit.Text = "종료(&X)"
        'frmEDISutakAddSimsa
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1136, 709)
        Me.Controls.Add(Me.spr)
        Me.Controls.Add(Me.tabF080)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.pnlTop)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDISutakAddSimsa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "원외처방 약제비 심사결과(추가) 통보서"
        CType(Me.spr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_원외처방내역, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabF080, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.sprF0803, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF0803_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF0802, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF0802_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsanList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsanList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.dtpYm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
