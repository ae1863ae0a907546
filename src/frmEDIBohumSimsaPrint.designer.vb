Partial Class frmEDIBohumSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDIBohumSimsaPrint))
        Me.btnExit = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrinter = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.lblTYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblJupsuNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sprF_Sheet4 = New FarPoint.Win.Spread.SheetView()
        Me.sprF_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.sprF_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.sprF_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.chkBul = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.lblSnum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.cmbJogun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.sprF = New FarPoint.Win.Spread.FpSpread()
        Me.sprF_Sheet5 = New FarPoint.Win.Spread.SheetView()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.lblSChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonItem()
        CType(Me.sprF_Sheet4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprF_Sheet5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Symbol = ""
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.Text = "종료(&X)"
        '
        'btnPrint
        '
        Me.btnPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Symbol = ""
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnPrinter
        '
        Me.btnPrinter.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPrinter.Name = "btnPrinter"
        Me.btnPrinter.Symbol = ""
        Me.btnPrinter.SymbolSize = 15.0!
        Me.btnPrinter.Text = "설정(&T)"
        '
        'btnSearch
        '
        Me.btnSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSearch.Location = New System.Drawing.Point(656, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(83, 21)
        Me.btnSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnSearch.TabIndex = 58
        Me.btnSearch.Text = "조회(&V)"
        '
        'lblTYmd
        '
        Me.lblTYmd.BackColor = System.Drawing.Color.White
        Me.lblTYmd.Border.Class = "TextBoxBorder"
        Me.lblTYmd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTYmd.Location = New System.Drawing.Point(656, 29)
        Me.lblTYmd.Name = "lblTYmd"
        Me.lblTYmd.PreventEnterBeep = True
        Me.lblTYmd.ReadOnly = True
        Me.lblTYmd.Size = New System.Drawing.Size(83, 21)
        Me.lblTYmd.TabIndex = 57
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(584, 31)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(84, 19)
        Me.LabelX2.Symbol = ""
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 56
        Me.LabelX2.Text = "통보일자"
        '
        'lblJupsuNum
        '
        Me.lblJupsuNum.BackColor = System.Drawing.Color.White
        Me.lblJupsuNum.Border.Class = "TextBoxBorder"
        Me.lblJupsuNum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJupsuNum.Location = New System.Drawing.Point(496, 29)
        Me.lblJupsuNum.Name = "lblJupsuNum"
        Me.lblJupsuNum.PreventEnterBeep = True
        Me.lblJupsuNum.ReadOnly = True
        Me.lblJupsuNum.Size = New System.Drawing.Size(83, 21)
        Me.lblJupsuNum.TabIndex = 55
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(424, 31)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(84, 19)
        Me.LabelX1.Symbol = ""
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 54
        Me.LabelX1.Text = "접수번호"
        '
        'sprF_Sheet4
        '
        Me.sprF_Sheet4.Reset()
        Me.sprF_Sheet4.SheetName = "Sheet4"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprF_Sheet4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF_Sheet4.ColumnCount = 14
        Me.sprF_Sheet4.RowCount = 10
        Me.sprF_Sheet4.ActiveColumnIndex = 11
        Me.sprF_Sheet4.ActiveRowIndex = 9
        Me.sprF_Sheet4.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprF_Sheet4.Cells.Get(0, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(1, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(2, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(3, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(4, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(5, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(6, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(7, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(8, 13).Value = ""
        Me.sprF_Sheet4.Cells.Get(9, 13).Value = ""
        '  Column Footers
        Me.sprF_Sheet4.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet4.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF_Sheet4.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF_Sheet4.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet4.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet4.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF_Sheet4.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet4.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet4.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Column Headers
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 0).Value = "접수번호"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 1).Value = "묶음번호"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 2).Value = "청일련"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 4).Value = "명일련"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 5).Value = "줄번호"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 6).Value = "사유"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 7).Value = "코드"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 8).Value = "단가"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 9).Value = "1회투약"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 10).Value = "일투"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 11).Value = "총투"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 12).Value = "인정금액"
        Me.sprF_Sheet4.ColumnHeader.Cells.Get(0, 13).Value = "조정내역"
        Me.sprF_Sheet4.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet4.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet4.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF_Sheet4.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet4.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Columns
        Me.sprF_Sheet4.Columns.Get(0).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet4.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(0).Label = "접수번호"
        Me.sprF_Sheet4.Columns.Get(0).Locked = True
        Me.sprF_Sheet4.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(0).Width = 70.0!
        Me.sprF_Sheet4.Columns.Get(1).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet4.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(1).Label = "묶음번호"
        Me.sprF_Sheet4.Columns.Get(1).Locked = True
        Me.sprF_Sheet4.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(2).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet4.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet4.Columns.Get(2).Label = "청일련"
        Me.sprF_Sheet4.Columns.Get(2).Locked = True
        Me.sprF_Sheet4.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet4.Columns.Get(3).Label = "수진자명"
        Me.sprF_Sheet4.Columns.Get(3).Locked = True
        Me.sprF_Sheet4.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(3).Width = 90.0!
        Me.sprF_Sheet4.Columns.Get(4).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet4.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(4).Label = "명일련"
        Me.sprF_Sheet4.Columns.Get(4).Locked = True
        Me.sprF_Sheet4.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(4).Width = 50.0!
        Me.sprF_Sheet4.Columns.Get(5).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet4.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(5).Label = "줄번호"
        Me.sprF_Sheet4.Columns.Get(5).Locked = True
        Me.sprF_Sheet4.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(5).Width = 50.0!
        Me.sprF_Sheet4.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet4.Columns.Get(6).Label = "사유"
        Me.sprF_Sheet4.Columns.Get(6).Locked = True
        Me.sprF_Sheet4.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(6).Width = 50.0!
        Me.sprF_Sheet4.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet4.Columns.Get(7).Label = "코드"
        Me.sprF_Sheet4.Columns.Get(7).Locked = True
        Me.sprF_Sheet4.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(7).Width = 80.0!
        Me.sprF_Sheet4.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet4.Columns.Get(8).Label = "단가"
        Me.sprF_Sheet4.Columns.Get(8).Locked = True
        Me.sprF_Sheet4.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(8).Width = 80.0!
        Me.sprF_Sheet4.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet4.Columns.Get(9).Label = "1회투약"
        Me.sprF_Sheet4.Columns.Get(9).Locked = True
        Me.sprF_Sheet4.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(9).Width = 80.0!
        Me.sprF_Sheet4.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet4.Columns.Get(10).Label = "일투"
        Me.sprF_Sheet4.Columns.Get(10).Locked = True
        Me.sprF_Sheet4.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(10).Width = 50.0!
        Me.sprF_Sheet4.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet4.Columns.Get(11).Label = "총투"
        Me.sprF_Sheet4.Columns.Get(11).Locked = True
        Me.sprF_Sheet4.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(11).Width = 50.0!
        Me.sprF_Sheet4.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet4.Columns.Get(12).Label = "인정금액"
        Me.sprF_Sheet4.Columns.Get(12).Locked = True
        Me.sprF_Sheet4.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(12).Width = 90.0!
        TextCellType7.Multiline = True
        TextCellType7.WordWrap = True
        Me.sprF_Sheet4.Columns.Get(13).CellType = TextCellType7
        Me.sprF_Sheet4.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet4.Columns.Get(13).Label = "조정내역"
        Me.sprF_Sheet4.Columns.Get(13).Locked = True
        Me.sprF_Sheet4.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet4.Columns.Get(13).Width = 600.0!
        '  Data Area
        Me.sprF_Sheet4.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.DefaultStyle.Locked = False
        Me.sprF_Sheet4.DefaultStyle.Parent = "DataAreaDefault"
        '  Filter Bar
        Me.sprF_Sheet4.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet4.FilterBar.DefaultStyle.Locked = False
        Me.sprF_Sheet4.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF_Sheet4.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet4.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF_Sheet4.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF_Sheet4.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet4.FilterBarHeaderStyle.Locked = False
        Me.sprF_Sheet4.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet4.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet4.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF_Sheet4.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprF_Sheet4.Protect = True
        Me.sprF_Sheet4.RowHeader.Columns.Default.Resizable = False
        Me.sprF_Sheet4.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet4.RowHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet4.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet4.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet4.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet4.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet4.SheetCornerStyle.Locked = False
        Me.sprF_Sheet4.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet4.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet4.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprF_Sheet3
        '
        Me.sprF_Sheet3.Reset()
        Me.sprF_Sheet3.SheetName = "Sheet3"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprF_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF_Sheet3.ColumnCount = 28
        Me.sprF_Sheet3.ColumnHeader.RowCount = 2
        Me.sprF_Sheet3.RowCount = 10
        Me.sprF_Sheet3.ActiveRowIndex = 3
        Me.sprF_Sheet3.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        '  Column Footers
        Me.sprF_Sheet3.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet3.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF_Sheet3.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF_Sheet3.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet3.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet3.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF_Sheet3.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet3.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet3.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Column Headers
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 0).Value = "접수번호"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "명일련"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 2).Value = "청구"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 3).Value = "건수"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 4).Value = "요양비용총액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 5).Value = "본인부담"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 6).Value = "장애인의료비"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 7).Value = "보험자부담"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 8).Value = "지원금"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 9).Value = "상한초과금"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 10).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 10).Value = "진료비총액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 11).Value = "보훈부담금"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 12).Value = "약제상한차액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 13).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 13).Value = "수진자비용총액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 14).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 14).Value = "보험100/100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 15).Value = "불능건수"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 16).Value = "불능총진료비"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 17).Value = "조정건수"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 18).Value = "조정소계"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 19).Value = "상한차액조정"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 20).Value = "보훈본인환급"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 21).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 21).Value = "보훈본인부담"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 22).Value = "100미만환급"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 23).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 23).Value = "100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 24).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 24).Value = "100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "본인부담"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 25).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 25).Value = "100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "청구액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 26).RowSpan = 2
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 26).Value = "100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "보훈청구액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(0, 27).Value = "상계환급금"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 0).Value = "묶음번호"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 1).Value = "청일련"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 2).Value = "심결"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 3).Value = " "
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 15).Value = "본인부담환급"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 16).Value = "본인추가부담"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 17).Value = "위탁지급금"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 18).Value = "심사결정액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 19).Value = "보훈결정액"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 20).Value = "보훈본인추가"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 22).Value = "100미만추가"
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 26).Value = " "
        Me.sprF_Sheet3.ColumnHeader.Cells.Get(1, 27).Value = "상계추가금"
        Me.sprF_Sheet3.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet3.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet3.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF_Sheet3.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet3.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Columns
        Me.sprF_Sheet3.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.sprF_Sheet3.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet3.Columns.Get(0).Label = "묶음번호"
        Me.sprF_Sheet3.Columns.Get(0).Locked = True
        Me.sprF_Sheet3.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(0).Width = 70.0!
        Me.sprF_Sheet3.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.sprF_Sheet3.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet3.Columns.Get(1).Label = "청일련"
        Me.sprF_Sheet3.Columns.Get(1).Locked = True
        Me.sprF_Sheet3.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet3.Columns.Get(2).Label = "심결"
        Me.sprF_Sheet3.Columns.Get(2).Locked = True
        Me.sprF_Sheet3.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(2).Width = 40.0!
        Me.sprF_Sheet3.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(3).Label = " "
        Me.sprF_Sheet3.Columns.Get(3).Locked = True
        Me.sprF_Sheet3.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(3).Width = 50.0!
        Me.sprF_Sheet3.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(4).Locked = True
        Me.sprF_Sheet3.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(4).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(5).Locked = True
        Me.sprF_Sheet3.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(5).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(6).Locked = True
        Me.sprF_Sheet3.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(6).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(7).Locked = True
        Me.sprF_Sheet3.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(7).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(8).Locked = True
        Me.sprF_Sheet3.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(8).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(9).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(10).Locked = True
        Me.sprF_Sheet3.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(10).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(11).Locked = True
        Me.sprF_Sheet3.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(11).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(12).Locked = True
        Me.sprF_Sheet3.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(12).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(13).Locked = True
        Me.sprF_Sheet3.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(13).Width = 90.0!
        Me.sprF_Sheet3.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(14).Locked = True
        Me.sprF_Sheet3.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(14).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(15).Label = "본인부담환급"
        Me.sprF_Sheet3.Columns.Get(15).Locked = True
        Me.sprF_Sheet3.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(15).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(16).Label = "본인추가부담"
        Me.sprF_Sheet3.Columns.Get(16).Locked = True
        Me.sprF_Sheet3.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(16).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(17).Label = "위탁지급금"
        Me.sprF_Sheet3.Columns.Get(17).Locked = True
        Me.sprF_Sheet3.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(17).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(18).Label = "심사결정액"
        Me.sprF_Sheet3.Columns.Get(18).Locked = True
        Me.sprF_Sheet3.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(18).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(19).Label = "보훈결정액"
        Me.sprF_Sheet3.Columns.Get(19).Locked = True
        Me.sprF_Sheet3.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(19).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(20).Label = "보훈본인추가"
        Me.sprF_Sheet3.Columns.Get(20).Locked = True
        Me.sprF_Sheet3.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(20).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(21).Locked = True
        Me.sprF_Sheet3.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(21).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(22).Label = "100미만추가"
        Me.sprF_Sheet3.Columns.Get(22).Locked = True
        Me.sprF_Sheet3.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(22).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(23).Locked = True
        Me.sprF_Sheet3.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(23).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(24).Locked = True
        Me.sprF_Sheet3.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(24).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(25).Locked = True
        Me.sprF_Sheet3.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(25).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(26).Label = " "
        Me.sprF_Sheet3.Columns.Get(26).Locked = True
        Me.sprF_Sheet3.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(26).Width = 80.0!
        Me.sprF_Sheet3.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet3.Columns.Get(27).Label = "상계추가금"
        Me.sprF_Sheet3.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.Columns.Get(27).Width = 80.0!
        '  Data Area
        Me.sprF_Sheet3.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.DefaultStyle.Locked = False
        Me.sprF_Sheet3.DefaultStyle.Parent = "DataAreaDefault"
        '  Filter Bar
        Me.sprF_Sheet3.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet3.FilterBar.DefaultStyle.Locked = False
        Me.sprF_Sheet3.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF_Sheet3.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet3.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF_Sheet3.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF_Sheet3.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet3.FilterBarHeaderStyle.Locked = False
        Me.sprF_Sheet3.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet3.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet3.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF_Sheet3.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprF_Sheet3.Protect = True
        Me.sprF_Sheet3.RowHeader.Columns.Default.Resizable = False
        Me.sprF_Sheet3.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet3.RowHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet3.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet3.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet3.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet3.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet3.SheetCornerStyle.Locked = False
        Me.sprF_Sheet3.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet3.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet3.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprF_Sheet2
        '
        Me.sprF_Sheet2.Reset()
        Me.sprF_Sheet2.SheetName = "Sheet2"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprF_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF_Sheet2.ColumnCount = 12
        Me.sprF_Sheet2.RowCount = 10
        Me.sprF_Sheet2.ActiveColumnIndex = 10
        Me.sprF_Sheet2.ActiveRowIndex = 2
        Me.sprF_Sheet2.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprF_Sheet2.Cells.Get(0, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(0, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(1, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(1, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(2, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(2, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(3, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(3, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(4, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(4, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(5, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(5, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(6, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(6, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(7, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(7, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(8, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(8, 11).Value = ""
        Me.sprF_Sheet2.Cells.Get(9, 10).Value = ""
        Me.sprF_Sheet2.Cells.Get(9, 11).Value = ""
        '  Column Footers
        Me.sprF_Sheet2.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF_Sheet2.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF_Sheet2.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet2.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF_Sheet2.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet2.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet2.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Column Headers
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "접수번호"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "묶음번호"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "청일련"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "명일련"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "줄번호"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "Ⅰ/Ⅱ"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 7).Value = "사유"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 8).Value = "세부"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 9).Value = "조정금액"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 10).Value = "관련근거"
        Me.sprF_Sheet2.ColumnHeader.Cells.Get(0, 11).Value = "조정내역"
        Me.sprF_Sheet2.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet2.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF_Sheet2.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet2.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Columns
        Me.sprF_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(0).Label = "접수번호"
        Me.sprF_Sheet2.Columns.Get(0).Locked = True
        Me.sprF_Sheet2.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet2.Columns.Get(0).Width = 70.0!
        Me.sprF_Sheet2.Columns.Get(1).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(1).Label = "묶음번호"
        Me.sprF_Sheet2.Columns.Get(1).Locked = True
        Me.sprF_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(2).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet2.Columns.Get(2).Label = "청일련"
        Me.sprF_Sheet2.Columns.Get(2).Locked = True
        Me.sprF_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet2.Columns.Get(3).Label = "수진자명"
        Me.sprF_Sheet2.Columns.Get(3).Locked = True
        Me.sprF_Sheet2.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(3).Width = 90.0!
        Me.sprF_Sheet2.Columns.Get(4).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(4).Label = "명일련"
        Me.sprF_Sheet2.Columns.Get(4).Locked = True
        Me.sprF_Sheet2.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(4).Width = 50.0!
        Me.sprF_Sheet2.Columns.Get(5).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(5).Label = "줄번호"
        Me.sprF_Sheet2.Columns.Get(5).Locked = True
        Me.sprF_Sheet2.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(5).Width = 50.0!
        Me.sprF_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet2.Columns.Get(6).Label = "Ⅰ/Ⅱ"
        Me.sprF_Sheet2.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(6).Width = 40.0!
        Me.sprF_Sheet2.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet2.Columns.Get(7).Label = "사유"
        Me.sprF_Sheet2.Columns.Get(7).Locked = True
        Me.sprF_Sheet2.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(7).Width = 50.0!
        Me.sprF_Sheet2.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet2.Columns.Get(8).Label = "세부"
        Me.sprF_Sheet2.Columns.Get(8).Locked = True
        Me.sprF_Sheet2.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet2.Columns.Get(9).Label = "조정금액"
        Me.sprF_Sheet2.Columns.Get(9).Locked = True
        Me.sprF_Sheet2.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(9).Width = 80.0!
        TextCellType8.Multiline = True
        TextCellType8.WordWrap = True
        Me.sprF_Sheet2.Columns.Get(10).CellType = TextCellType8
        Me.sprF_Sheet2.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet2.Columns.Get(10).Label = "관련근거"
        Me.sprF_Sheet2.Columns.Get(10).Locked = True
        Me.sprF_Sheet2.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(10).Width = 80.0!
        Me.sprF_Sheet2.Columns.Get(11).CellType = TextCellType8
        Me.sprF_Sheet2.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet2.Columns.Get(11).Label = "조정내역"
        Me.sprF_Sheet2.Columns.Get(11).Locked = True
        Me.sprF_Sheet2.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet2.Columns.Get(11).Width = 600.0!
        '  Data Area
        Me.sprF_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.DefaultStyle.Locked = False
        Me.sprF_Sheet2.DefaultStyle.Parent = "DataAreaDefault"
        '  Filter Bar
        Me.sprF_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet2.FilterBar.DefaultStyle.Locked = False
        Me.sprF_Sheet2.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF_Sheet2.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet2.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF_Sheet2.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet2.FilterBarHeaderStyle.Locked = False
        Me.sprF_Sheet2.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet2.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet2.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprF_Sheet2.Protect = True
        Me.sprF_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprF_Sheet2.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet2.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet2.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet2.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet2.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet2.SheetCornerStyle.Locked = False
        Me.sprF_Sheet2.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet2.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprF_Sheet1
        '
        Me.sprF_Sheet1.Reset()
        Me.sprF_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF_Sheet1.ColumnCount = 35
        Me.sprF_Sheet1.ColumnHeader.RowCount = 2
        Me.sprF_Sheet1.RowCount = 10
        Me.sprF_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        '  Column Footers
        Me.sprF_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Column Headers
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "접수번호"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "명일련"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "증번호"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = " 진료형태"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "내원"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "요양비용총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "본인부담"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "장애인의료비"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 10).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "보험자부담"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "지원금"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "상한초과금"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 13).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "진료비총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "100/100총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "비급여총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 16).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "보훈청구액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 17).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "약제상한차액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 18).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "수진자비용총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 19).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "보험100/100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "특수장비총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "특수재료총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "조정소계1"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "본인부담환급"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "초진료"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "초진"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "재진"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "보훈본인환급"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 28).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "보훈본인부담"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "100미만환급"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 30).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "100미만총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 31).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "본인부담"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 32).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "청구액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 33).RowSpan = 2
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "보훈청구액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "상계환급금"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "묶음번호"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "청일련"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "사업장기호"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "공상"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "진료개시일"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "요양"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "심결"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "보훈결정액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "위탁지급금"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = "심사결정액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 21).Value = "특수재료총액"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 22).Value = "조정소계2"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 23).Value = "본인부담추가"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 24).Value = "재진료"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 25).Value = "심초"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 26).Value = "심재"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 27).Value = "보훈본인추가"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 29).Value = "100미만추가"
        Me.sprF_Sheet1.ColumnHeader.Cells.Get(1, 34).Value = "상계추가금"
        Me.sprF_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Columns
        Me.sprF_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.sprF_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet1.Columns.Get(0).Label = "묶음번호"
        Me.sprF_Sheet1.Columns.Get(0).Locked = True
        Me.sprF_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(0).Width = 70.0!
        Me.sprF_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.sprF_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet1.Columns.Get(1).Label = "청일련"
        Me.sprF_Sheet1.Columns.Get(1).Locked = True
        Me.sprF_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet1.Columns.Get(2).Label = "사업장기호"
        Me.sprF_Sheet1.Columns.Get(2).Locked = True
        Me.sprF_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(2).Width = 78.0!
        Me.sprF_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet1.Columns.Get(3).Label = "공상"
        Me.sprF_Sheet1.Columns.Get(3).Locked = True
        Me.sprF_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(3).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet1.Columns.Get(4).Label = "진료개시일"
        Me.sprF_Sheet1.Columns.Get(4).Locked = True
        Me.sprF_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(4).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet1.Columns.Get(5).Label = "요양"
        Me.sprF_Sheet1.Columns.Get(5).Locked = True
        Me.sprF_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(5).Width = 40.0!
        Me.sprF_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet1.Columns.Get(6).Label = "심결"
        Me.sprF_Sheet1.Columns.Get(6).Locked = True
        Me.sprF_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(6).Width = 40.0!
        Me.sprF_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(7).Locked = True
        Me.sprF_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(7).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(8).Locked = True
        Me.sprF_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(9).Locked = True
        Me.sprF_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(9).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(10).Locked = True
        Me.sprF_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(10).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(11).Locked = True
        Me.sprF_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(11).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(12).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(13).Locked = True
        Me.sprF_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(13).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(14).Label = "보훈결정액"
        Me.sprF_Sheet1.Columns.Get(14).Locked = True
        Me.sprF_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(14).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(15).Label = "위탁지급금"
        Me.sprF_Sheet1.Columns.Get(15).Locked = True
        Me.sprF_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(15).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(16).Locked = True
        Me.sprF_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(16).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(17).Locked = True
        Me.sprF_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(17).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(18).Locked = True
        Me.sprF_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(18).Width = 90.0!
        Me.sprF_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(19).Locked = True
        Me.sprF_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(19).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(20).Label = "심사결정액"
        Me.sprF_Sheet1.Columns.Get(20).Locked = True
        Me.sprF_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(20).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(21).Label = "특수재료총액"
        Me.sprF_Sheet1.Columns.Get(21).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(22).Label = "조정소계2"
        Me.sprF_Sheet1.Columns.Get(22).Locked = True
        Me.sprF_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(22).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(23).Label = "본인부담추가"
        Me.sprF_Sheet1.Columns.Get(23).Locked = True
        Me.sprF_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(23).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(24).Label = "재진료"
        Me.sprF_Sheet1.Columns.Get(24).Locked = True
        Me.sprF_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(24).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(27).Label = "보훈본인추가"
        Me.sprF_Sheet1.Columns.Get(27).Locked = True
        Me.sprF_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(27).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(28).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(29).Label = "100미만추가"
        Me.sprF_Sheet1.Columns.Get(29).Locked = True
        Me.sprF_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(29).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(30).Locked = True
        Me.sprF_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(30).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(31).Locked = True
        Me.sprF_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(31).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(32).Locked = True
        Me.sprF_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(32).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(33).Locked = True
        Me.sprF_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(33).Width = 80.0!
        Me.sprF_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprF_Sheet1.Columns.Get(34).Label = "상계추가금"
        Me.sprF_Sheet1.Columns.Get(34).Locked = True
        Me.sprF_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.Columns.Get(34).Width = 80.0!
        '  Data Area
        Me.sprF_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.DefaultStyle.Locked = False
        Me.sprF_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        '  Filter Bar
        Me.sprF_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprF_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprF_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprF_Sheet1.Protect = True
        Me.sprF_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprF_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet1.SheetCornerStyle.Locked = False
        Me.sprF_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'chkBul
        '
        Me.chkBul.BackColor = System.Drawing.Color.Transparent
        Me.chkBul.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkBul.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkBul.Location = New System.Drawing.Point(20, 26)
        Me.chkBul.Name = "chkBul"
        Me.chkBul.Size = New System.Drawing.Size(74, 23)
        Me.chkBul.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkBul.TabIndex = 53
        Me.chkBul.Text = "불능건"
        Me.chkBul.TextColor = System.Drawing.Color.Red
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkAll.Location = New System.Drawing.Point(20, 6)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(74, 23)
        Me.chkAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkAll.TabIndex = 52
        Me.chkAll.Text = "전체출력"
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        Me.lblYoyangKiho.Border.Class = "TextBoxBorder"
        Me.lblYoyangKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangKiho.Location = New System.Drawing.Point(339, 30)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.PreventEnterBeep = True
        Me.lblYoyangKiho.ReadOnly = True
        Me.lblYoyangKiho.Size = New System.Drawing.Size(83, 21)
        Me.lblYoyangKiho.TabIndex = 51
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(267, 32)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(84, 19)
        Me.LabelX5.Symbol = ""
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 50
        Me.LabelX5.Text = "요양기호"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(424, 9)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(84, 19)
        Me.LabelX4.Symbol = ""
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 46
        Me.LabelX4.Text = "심사차수"
        '
        'lblSnum
        '
        Me.lblSnum.BackColor = System.Drawing.Color.White
        Me.lblSnum.Border.Class = "TextBoxBorder"
        Me.lblSnum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSnum.Location = New System.Drawing.Point(339, 7)
        Me.lblSnum.Name = "lblSnum"
        Me.lblSnum.PreventEnterBeep = True
        Me.lblSnum.ReadOnly = True
        Me.lblSnum.Size = New System.Drawing.Size(83, 21)
        Me.lblSnum.TabIndex = 45
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(267, 9)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(73, 19)
        Me.LabelX3.Symbol = ""
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 44
        Me.LabelX3.Text = "서식번호"
        '
        'cmbJogun
        '
        Me.cmbJogun.DisplayMember = "Text"
        Me.cmbJogun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJogun.FormattingEnabled = True
        Me.cmbJogun.ItemHeight = 15
        Me.cmbJogun.Location = New System.Drawing.Point(100, 6)
        Me.cmbJogun.Name = "cmbJogun"
        Me.cmbJogun.Size = New System.Drawing.Size(161, 21)
        Me.cmbJogun.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbJogun.TabIndex = 41
        '
        'sprF
        '
        Me.sprF.AccessibleDescription = "sprF, Sheet1, Row 0, Column 0"
        Me.sprF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprF.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprF.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprF.HorizontalScrollBar.Name = ""
        Me.sprF.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprF.Location = New System.Drawing.Point(0, 56)
        Me.sprF.Name = "sprF"
        Me.sprF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF_Sheet1, Me.sprF_Sheet2, Me.sprF_Sheet3, Me.sprF_Sheet4, Me.sprF_Sheet5})
        Me.sprF.Size = New System.Drawing.Size(1264, 806)
        Me.sprF.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprF.TabIndex = 49
        Me.sprF.TabStripInsertTab = False
        Me.sprF.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprF.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprF.VerticalScrollBar.Name = ""
        Me.sprF.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        '
        'sprF_Sheet5
        '
        Me.sprF_Sheet5.Reset()
        Me.sprF_Sheet5.SheetName = "Sheet5"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprF_Sheet5.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprF_Sheet5.ColumnCount = 10
        Me.sprF_Sheet5.RowCount = 10
        Me.sprF_Sheet5.ActiveRowIndex = 6
        Me.sprF_Sheet5.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprF_Sheet5.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet5.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet5.Cells.Get(0, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(1, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(2, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(3, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(4, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(5, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(6, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(7, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(8, 9).Value = ""
        Me.sprF_Sheet5.Cells.Get(9, 9).Value = ""
        '  Column Footers
        Me.sprF_Sheet5.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet5.ColumnFooter.DefaultStyle.Locked = False
        Me.sprF_Sheet5.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprF_Sheet5.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet5.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet5.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprF_Sheet5.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet5.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet5.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Column Headers
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 0).Value = "접수번호"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 1).Value = "묶음번호"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 2).Value = "청일련"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 4).Value = "명일련"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 5).Value = "처방전교부번호"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 6).Value = "줄번호"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 7).Value = "사유"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 8).Value = "인정횟수"
        Me.sprF_Sheet5.ColumnHeader.Cells.Get(0, 9).Value = "조정내역"
        Me.sprF_Sheet5.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet5.ColumnHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet5.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprF_Sheet5.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet5.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        '  Columns
        Me.sprF_Sheet5.Columns.Get(0).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet5.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(0).Label = "접수번호"
        Me.sprF_Sheet5.Columns.Get(0).Locked = True
        Me.sprF_Sheet5.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(0).Width = 70.0!
        Me.sprF_Sheet5.Columns.Get(1).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet5.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(1).Label = "묶음번호"
        Me.sprF_Sheet5.Columns.Get(1).Locked = True
        Me.sprF_Sheet5.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(2).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet5.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(2).Label = "청일련"
        Me.sprF_Sheet5.Columns.Get(2).Locked = True
        Me.sprF_Sheet5.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet5.Columns.Get(3).Label = "수진자명"
        Me.sprF_Sheet5.Columns.Get(3).Locked = True
        Me.sprF_Sheet5.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(3).Width = 90.0!
        Me.sprF_Sheet5.Columns.Get(4).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet5.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(4).Label = "명일련"
        Me.sprF_Sheet5.Columns.Get(4).Locked = True
        Me.sprF_Sheet5.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(4).Width = 50.0!
        Me.sprF_Sheet5.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet5.Columns.Get(5).Label = "처방전교부번호"
        Me.sprF_Sheet5.Columns.Get(5).Locked = True
        Me.sprF_Sheet5.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(5).Width = 184.0!
        Me.sprF_Sheet5.Columns.Get(6).BackColor = System.Drawing.Color.Ivory
        Me.sprF_Sheet5.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet5.Columns.Get(6).Label = "줄번호"
        Me.sprF_Sheet5.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(6).Width = 50.0!
        Me.sprF_Sheet5.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet5.Columns.Get(7).Label = "사유"
        Me.sprF_Sheet5.Columns.Get(7).Locked = True
        Me.sprF_Sheet5.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(7).Width = 50.0!
        Me.sprF_Sheet5.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet5.Columns.Get(8).Label = "인정횟수"
        Me.sprF_Sheet5.Columns.Get(8).Locked = True
        Me.sprF_Sheet5.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(8).Width = 90.0!
        TextCellType9.Multiline = True
        TextCellType9.WordWrap = True
        Me.sprF_Sheet5.Columns.Get(9).CellType = TextCellType9
        Me.sprF_Sheet5.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprF_Sheet5.Columns.Get(9).Label = "조정내역"
        Me.sprF_Sheet5.Columns.Get(9).Locked = True
        Me.sprF_Sheet5.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprF_Sheet5.Columns.Get(9).Width = 600.0!
        '  Data Area
        Me.sprF_Sheet5.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.DefaultStyle.Locked = False
        Me.sprF_Sheet5.DefaultStyle.Parent = "DataAreaDefault"
        '  Filter Bar
        Me.sprF_Sheet5.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet5.FilterBar.DefaultStyle.Locked = False
        Me.sprF_Sheet5.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprF_Sheet5.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet5.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprF_Sheet5.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprF_Sheet5.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprF_Sheet5.FilterBarHeaderStyle.Locked = False
        Me.sprF_Sheet5.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet5.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprF_Sheet5.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprF_Sheet5.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprF_Sheet5.Protect = True
        Me.sprF_Sheet5.RowHeader.Columns.Default.Resizable = False
        Me.sprF_Sheet5.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet5.RowHeader.DefaultStyle.Locked = False
        Me.sprF_Sheet5.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprF_Sheet5.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet5.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprF_Sheet5.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprF_Sheet5.SheetCornerStyle.Locked = False
        Me.sprF_Sheet5.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprF_Sheet5.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprF_Sheet5.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Automatic
        Me.sprF_Sheet5.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackColor = System.Drawing.Color.RosyBrown
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.lblSChasu)
        Me.ItemPanel1.Controls.Add(Me.btnSearch)
        Me.ItemPanel1.Controls.Add(Me.lblTYmd)
        Me.ItemPanel1.Controls.Add(Me.LabelX2)
        Me.ItemPanel1.Controls.Add(Me.lblJupsuNum)
        Me.ItemPanel1.Controls.Add(Me.LabelX1)
        Me.ItemPanel1.Controls.Add(Me.chkBul)
        Me.ItemPanel1.Controls.Add(Me.chkAll)
        Me.ItemPanel1.Controls.Add(Me.lblYoyangKiho)
        Me.ItemPanel1.Controls.Add(Me.LabelX5)
        Me.ItemPanel1.Controls.Add(Me.LabelX4)
        Me.ItemPanel1.Controls.Add(Me.lblSnum)
        Me.ItemPanel1.Controls.Add(Me.LabelX3)
        Me.ItemPanel1.Controls.Add(Me.cmbJogun)
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPrint, Me.btnPrinter, Me.btnExcel, Me.btnExit})
        Me.ItemPanel1.ItemSpacing = 0
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1264, 56)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ItemPanel1.TabIndex = 48
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'lblSChasu
        '
        Me.lblSChasu.BackColor = System.Drawing.Color.White
        Me.lblSChasu.Border.Class = "TextBoxBorder"
        Me.lblSChasu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSChasu.Location = New System.Drawing.Point(496, 6)
        Me.lblSChasu.Name = "lblSChasu"
        Me.lblSChasu.PreventEnterBeep = True
        Me.lblSChasu.ReadOnly = True
        Me.lblSChasu.Size = New System.Drawing.Size(83, 21)
        Me.lblSChasu.TabIndex = 59
        '
        'btnExcel
        '
        Me.btnExcel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Symbol = ""
        Me.btnExcel.Text = "엑셀"
        '
        'frmEDIBohumSimsaPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 862)
        Me.Controls.Add(Me.sprF)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDIBohumSimsaPrint"
        Me.Text = "요양급여비용 심사결과 통보서 출력"
        CType(Me.sprF_Sheet4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprF_Sheet5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel1.ResumeLayout(False)
        Me.ItemPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
