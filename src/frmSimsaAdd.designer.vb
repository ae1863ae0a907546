Partial Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer5 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer6 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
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
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlLeft = New DevComponents.DotNetBar.PanelEx()
        Me.pnlList2 = New DevComponents.DotNetBar.PanelEx()
        Me.sprListOfAdd = New FarPoint.Win.Spread.FpSpread()
        Me.sprListOfAdd_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlKumak = New DevComponents.DotNetBar.PanelEx()
        Me.sprKumak = New FarPoint.Win.Spread.FpSpread()
        Me.sprKumak_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlSeek2 = New DevComponents.DotNetBar.PanelEx()
        Me.cmbAddChasu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmdRefresh = New DevComponents.DotNetBar.ButtonX()
        Me.lblAddChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblSeekOfAdd = New DevComponents.DotNetBar.LabelX()
        Me.txtSeekOfAdd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblAddList = New DevComponents.DotNetBar.LabelX()
        Me.pnlList1 = New DevComponents.DotNetBar.PanelEx()
        Me.sprListOfBase = New FarPoint.Win.Spread.FpSpread()
        Me.sprListOfBase_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlSeek1 = New DevComponents.DotNetBar.PanelEx()
        Me.chkHemo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkDrugMangement = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblSeekOfBase = New DevComponents.DotNetBar.LabelX()
        Me.txtSeekOfBase = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblBaseList = New DevComponents.DotNetBar.LabelX()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.txtJupsuno = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtGongsang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJongbl = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJungno = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtIlyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtPiboname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtBirthday = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSaupkihoMyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtSaupkiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSaupKiho = New DevComponents.DotNetBar.LabelX()
        Me.lblJupsuno = New DevComponents.DotNetBar.LabelX()
        Me.lblIlyun = New DevComponents.DotNetBar.LabelX()
        Me.lblGongsang = New DevComponents.DotNetBar.LabelX()
        Me.lblJongbl = New DevComponents.DotNetBar.LabelX()
        Me.lblJungno = New DevComponents.DotNetBar.LabelX()
        Me.lblPiboname = New DevComponents.DotNetBar.LabelX()
        Me.lblBirthday = New DevComponents.DotNetBar.LabelX()
        Me.lblSuname = New DevComponents.DotNetBar.LabelX()
        Me.lblChart = New DevComponents.DotNetBar.LabelX()
        Me.pnlTotal = New DevComponents.DotNetBar.PanelEx()
        Me.sprTotal = New FarPoint.Win.Spread.FpSpread()
        Me.sprTotal_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlChamgo = New DevComponents.DotNetBar.PanelEx()
        Me.sprChamgo = New FarPoint.Win.Spread.FpSpread()
        Me.sprChamgo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlChamgoTitle = New DevComponents.DotNetBar.PanelEx()
        Me.cmdChamgo = New DevComponents.DotNetBar.ButtonX()
        Me.lblChamgo = New DevComponents.DotNetBar.LabelX()
        Me.pnlOutCode = New DevComponents.DotNetBar.PanelEx()
        Me.sprGyobu = New FarPoint.Win.Spread.FpSpread()
        Me.sprGyobu_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlOutTitle = New DevComponents.DotNetBar.PanelEx()
        Me.cmbGyobu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblGyobu = New DevComponents.DotNetBar.LabelX()
        Me.lblGyobuTitle = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.cmdCheckBatch = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCheckAll = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCancel = New DevComponents.DotNetBar.ButtonX()
        Me.txtEymd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSymd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblKigan = New DevComponents.DotNetBar.LabelX()
        Me.txtIlsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblIlsu = New DevComponents.DotNetBar.LabelX()
        Me.cmdMissCheck = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCheck = New DevComponents.DotNetBar.ButtonX()
        Me.cmdDelete = New DevComponents.DotNetBar.ButtonX()
        Me.lblSk = New DevComponents.DotNetBar.LabelX()
        Me.pnlSelect = New DevComponents.DotNetBar.PanelEx()
        Me.sprSk = New FarPoint.Win.Spread.FpSpread()
        Me.sprSk_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.mnubSimsa = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuMeonheo = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuChamgo = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuJabo = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDp01 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDp04 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDp05 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDp06 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSkMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSkMeonheo = New DevComponents.DotNetBar.ButtonItem()
        Me.cmbYmd = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblDate = New DevComponents.DotNetBar.LabelX()
        Me.lblCode = New DevComponents.DotNetBar.LabelX()
        Me.pnlInCode = New DevComponents.DotNetBar.PanelEx()
        Me.sprCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.popList = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.mnuSelect = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuDeSelect = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.pnlLeft.SuspendLayout()
        Me.pnlList2.SuspendLayout()
        CType(Me.sprListOfAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprListOfAdd_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKumak.SuspendLayout()
        CType(Me.sprKumak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprKumak_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSeek2.SuspendLayout()
        Me.pnlList1.SuspendLayout()
        CType(Me.sprListOfBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprListOfBase_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSeek1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlTotal.SuspendLayout()
        CType(Me.sprTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTotal_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlChamgo.SuspendLayout()
        CType(Me.sprChamgo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChamgo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlChamgoTitle.SuspendLayout()
        Me.pnlOutCode.SuspendLayout()
        CType(Me.sprGyobu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprGyobu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOutTitle.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.pnlSelect.SuspendLayout()
        CType(Me.sprSk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSk_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        CType(Me.mnubSimsa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInCode.SuspendLayout()
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlLeft.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlLeft.Controls.Add(Me.pnlList2)
        Me.pnlLeft.Controls.Add(Me.pnlKumak)
        Me.pnlLeft.Controls.Add(Me.pnlSeek2)
        Me.pnlLeft.Controls.Add(Me.pnlList1)
        Me.pnlLeft.Controls.Add(Me.pnlSeek1)
        Me.pnlLeft.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(479, 922)
        Me.pnlLeft.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlLeft.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlLeft.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlLeft.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlLeft.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlLeft.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlLeft.Style.GradientAngle = 90
        Me.pnlLeft.TabIndex = 7
        '
        'pnlList2
        '
        Me.pnlList2.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlList2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlList2.Controls.Add(Me.sprListOfAdd)
        Me.pnlList2.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlList2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlList2.Location = New System.Drawing.Point(0, 391)
        Me.pnlList2.Name = "pnlList2"
        Me.pnlList2.Size = New System.Drawing.Size(479, 352)
        Me.pnlList2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlList2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlList2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlList2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlList2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlList2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlList2.Style.GradientAngle = 90
        Me.pnlList2.TabIndex = 232
        '
        'sprListOfAdd
        '
        Me.sprListOfAdd.AccessibleDescription = ""
        Me.sprListOfAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprListOfAdd.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprListOfAdd.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer5.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer5.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer5.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprListOfAdd.HorizontalScrollBar.Renderer = FlatScrollBarRenderer5
        Me.sprListOfAdd.Location = New System.Drawing.Point(0, 0)
        Me.sprListOfAdd.Name = "sprListOfAdd"
        Me.sprListOfAdd.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprListOfAdd_Sheet1})
        Me.sprListOfAdd.Size = New System.Drawing.Size(479, 352)
        Me.sprListOfAdd.TabIndex = 13
        Me.sprListOfAdd.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprListOfAdd.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer6.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer6.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer6.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprListOfAdd.VerticalScrollBar.Renderer = FlatScrollBarRenderer6
        '
        'sprListOfAdd_Sheet1
        '
        Me.sprListOfAdd_Sheet1.Reset()
        Me.sprListOfAdd_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprListOfAdd_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprListOfAdd_Sheet1.ColumnCount = 21
        Me.sprListOfAdd_Sheet1.RowCount = 0
        Me.sprListOfAdd_Sheet1.ActiveColumnIndex = -1
        Me.sprListOfAdd_Sheet1.ActiveRowIndex = -1
        Me.sprListOfAdd_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprListOfAdd_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprListOfAdd_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprListOfAdd_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprListOfAdd_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "구분"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "명일련"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "율/액"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "생년월일"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "피보성명"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "사업장기호"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "증번호"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Week"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Saup"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Weibgu"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Inymd"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "ackGubun"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Dup"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "입원일자"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "시작일자"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "종료일자"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "협진"
        Me.sprListOfAdd_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "특정기호"
        Me.sprListOfAdd_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprListOfAdd_Sheet1.Columns.Get(0).CellType = TextCellType7
        Me.sprListOfAdd_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprListOfAdd_Sheet1.Columns.Get(0).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprListOfAdd_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(0).Width = 65.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(1).CellType = TextCellType8
        Me.sprListOfAdd_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprListOfAdd_Sheet1.Columns.Get(1).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(1).Tag = "유형"
        Me.sprListOfAdd_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(1).Width = 34.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(2).CellType = TextCellType9
        Me.sprListOfAdd_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprListOfAdd_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprListOfAdd_Sheet1.Columns.Get(2).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(2).Tag = "수진자명"
        Me.sprListOfAdd_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(2).Width = 70.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(3).CellType = TextCellType10
        Me.sprListOfAdd_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(3).Label = "구분"
        Me.sprListOfAdd_Sheet1.Columns.Get(3).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(3).Tag = "구분"
        Me.sprListOfAdd_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(4).CellType = TextCellType11
        Me.sprListOfAdd_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(4).Label = "명일련"
        Me.sprListOfAdd_Sheet1.Columns.Get(4).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(4).Tag = "명일련"
        Me.sprListOfAdd_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(5).CellType = TextCellType12
        Me.sprListOfAdd_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(5).Label = "율/액"
        Me.sprListOfAdd_Sheet1.Columns.Get(5).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(5).Tag = "율액"
        Me.sprListOfAdd_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(5).Width = 40.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(6).CellType = TextCellType13
        Me.sprListOfAdd_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(6).Label = "생년월일"
        Me.sprListOfAdd_Sheet1.Columns.Get(6).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(6).Tag = "생년월일"
        Me.sprListOfAdd_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(6).Width = 75.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(7).CellType = TextCellType14
        Me.sprListOfAdd_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprListOfAdd_Sheet1.Columns.Get(7).Label = "피보성명"
        Me.sprListOfAdd_Sheet1.Columns.Get(7).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(7).Tag = "피보성명"
        Me.sprListOfAdd_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(7).Width = 73.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(8).CellType = TextCellType15
        Me.sprListOfAdd_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprListOfAdd_Sheet1.Columns.Get(8).Label = "사업장기호"
        Me.sprListOfAdd_Sheet1.Columns.Get(8).Tag = "사업장기호"
        Me.sprListOfAdd_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(8).Width = 91.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(9).CellType = TextCellType16
        Me.sprListOfAdd_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprListOfAdd_Sheet1.Columns.Get(9).Label = "증번호"
        Me.sprListOfAdd_Sheet1.Columns.Get(9).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(9).Tag = "증번호"
        Me.sprListOfAdd_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(9).Width = 100.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(10).CellType = TextCellType17
        Me.sprListOfAdd_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(10).Label = "Week"
        Me.sprListOfAdd_Sheet1.Columns.Get(10).Tag = "Week"
        Me.sprListOfAdd_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(10).Visible = False
        Me.sprListOfAdd_Sheet1.Columns.Get(11).CellType = TextCellType18
        Me.sprListOfAdd_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(11).Label = "Saup"
        Me.sprListOfAdd_Sheet1.Columns.Get(11).Tag = "Saup"
        Me.sprListOfAdd_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(11).Visible = False
        Me.sprListOfAdd_Sheet1.Columns.Get(12).CellType = TextCellType19
        Me.sprListOfAdd_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(12).Label = "Weibgu"
        Me.sprListOfAdd_Sheet1.Columns.Get(12).Tag = "Weibgu"
        Me.sprListOfAdd_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(12).Visible = False
        Me.sprListOfAdd_Sheet1.Columns.Get(13).CellType = TextCellType20
        Me.sprListOfAdd_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(13).Label = "Inymd"
        Me.sprListOfAdd_Sheet1.Columns.Get(13).Tag = "Inymd"
        Me.sprListOfAdd_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(13).Visible = False
        Me.sprListOfAdd_Sheet1.Columns.Get(14).CellType = TextCellType21
        Me.sprListOfAdd_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(14).Label = "ackGubun"
        Me.sprListOfAdd_Sheet1.Columns.Get(14).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(14).Tag = "ackGubun"
        Me.sprListOfAdd_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(14).Visible = False
        Me.sprListOfAdd_Sheet1.Columns.Get(15).CellType = TextCellType22
        Me.sprListOfAdd_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(15).Label = "Dup"
        Me.sprListOfAdd_Sheet1.Columns.Get(15).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(15).Tag = "Dup"
        Me.sprListOfAdd_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(15).Visible = False
        Me.sprListOfAdd_Sheet1.Columns.Get(16).CellType = TextCellType23
        Me.sprListOfAdd_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(16).Label = "입원일자"
        Me.sprListOfAdd_Sheet1.Columns.Get(16).TabStop = True
        Me.sprListOfAdd_Sheet1.Columns.Get(16).Tag = "입원일자"
        Me.sprListOfAdd_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(16).Width = 75.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(17).CellType = TextCellType24
        Me.sprListOfAdd_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(17).Label = "시작일자"
        Me.sprListOfAdd_Sheet1.Columns.Get(17).TabStop = True
        Me.sprListOfAdd_Sheet1.Columns.Get(17).Tag = "시작일자"
        Me.sprListOfAdd_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(17).Width = 75.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(18).CellType = TextCellType25
        Me.sprListOfAdd_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(18).Label = "종료일자"
        Me.sprListOfAdd_Sheet1.Columns.Get(18).TabStop = True
        Me.sprListOfAdd_Sheet1.Columns.Get(18).Tag = "종료일자"
        Me.sprListOfAdd_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(18).Width = 75.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(19).CellType = TextCellType26
        Me.sprListOfAdd_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(19).Label = "협진"
        Me.sprListOfAdd_Sheet1.Columns.Get(19).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(19).Tag = "협진"
        Me.sprListOfAdd_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(19).Width = 34.0!
        Me.sprListOfAdd_Sheet1.Columns.Get(20).CellType = TextCellType26
        Me.sprListOfAdd_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfAdd_Sheet1.Columns.Get(20).Label = "특정기호"
        Me.sprListOfAdd_Sheet1.Columns.Get(20).Locked = True
        Me.sprListOfAdd_Sheet1.Columns.Get(20).Tag = "특정기호"
        Me.sprListOfAdd_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.DefaultStyle.Locked = False
        Me.sprListOfAdd_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprListOfAdd_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprListOfAdd_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprListOfAdd_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprListOfAdd_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprListOfAdd_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprListOfAdd_Sheet1.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
        Me.sprListOfAdd_Sheet1.Protect = True
        Me.sprListOfAdd_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprListOfAdd_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprListOfAdd_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfAdd_Sheet1.SheetCornerStyle.Locked = False
        Me.sprListOfAdd_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfAdd_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlKumak
        '
        Me.pnlKumak.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlKumak.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlKumak.Controls.Add(Me.sprKumak)
        Me.pnlKumak.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlKumak.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlKumak.Location = New System.Drawing.Point(0, 743)
        Me.pnlKumak.Name = "pnlKumak"
        Me.pnlKumak.Size = New System.Drawing.Size(479, 179)
        Me.pnlKumak.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlKumak.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlKumak.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlKumak.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlKumak.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlKumak.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlKumak.Style.GradientAngle = 90
        Me.pnlKumak.TabIndex = 225
        '
        'sprKumak
        '
        Me.sprKumak.AccessibleDescription = "sprKumak, Sheet1, Row 0, Column 0, 요양급여비용총액"
        Me.sprKumak.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprKumak.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKumak.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprKumak.HorizontalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprKumak.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprKumak.Location = New System.Drawing.Point(0, 0)
        Me.sprKumak.Name = "sprKumak"
        Me.sprKumak.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprKumak_Sheet1})
        Me.sprKumak.Size = New System.Drawing.Size(479, 179)
        Me.sprKumak.TabIndex = 15
        Me.sprKumak.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKumak.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprKumak.VerticalScrollBar.Renderer = FlatScrollBarRenderer3
        '
        'sprKumak_Sheet1
        '
        Me.sprKumak_Sheet1.Reset()
        Me.sprKumak_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprKumak_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprKumak_Sheet1.ColumnCount = 4
        Me.sprKumak_Sheet1.RowCount = 8
        Me.sprKumak_Sheet1.RowHeader.ColumnCount = 0
        Me.sprKumak_Sheet1.Cells.Get(0, 0).Value = "요양급여비용총액"
        Me.sprKumak_Sheet1.Cells.Get(0, 2).Value = "본인일부부담금"
        Me.sprKumak_Sheet1.Cells.Get(1, 0).Value = "장애인의료비"
        Me.sprKumak_Sheet1.Cells.Get(1, 2).Value = "지원금"
        Me.sprKumak_Sheet1.Cells.Get(2, 0).Value = "청구액"
        Me.sprKumak_Sheet1.Cells.Get(2, 2).Value = "본인부담상한초과금"
        Me.sprKumak_Sheet1.Cells.Get(3, 0).Value = "진료비총액"
        Me.sprKumak_Sheet1.Cells.Get(3, 2).Value = "100/100본인부담"
        Me.sprKumak_Sheet1.Cells.Get(4, 0).Value = "보훈부담금"
        Me.sprKumak_Sheet1.Cells.Get(4, 2).Value = "보훈청구액"
        Me.sprKumak_Sheet1.Cells.Get(5, 0).Value = "행위별진료비총액"
        Me.sprKumak_Sheet1.Cells.Get(6, 0).Value = "100/100미만총액"
        Me.sprKumak_Sheet1.Cells.Get(6, 2).Value = "100/100미만본인부담금"
        Me.sprKumak_Sheet1.Cells.Get(7, 0).Value = "100/100미만청구액"
        Me.sprKumak_Sheet1.Cells.Get(7, 2).Value = "100/100미만보훈청구액"
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "명칭"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "금액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명칭"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "금액"
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprKumak_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(0).Label = "명칭"
        Me.sprKumak_Sheet1.Columns.Get(0).Locked = True
        Me.sprKumak_Sheet1.Columns.Get(0).Tag = "명칭1"
        Me.sprKumak_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(0).Width = 132.0!
        Me.sprKumak_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprKumak_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(1).Label = "금액"
        Me.sprKumak_Sheet1.Columns.Get(1).Locked = True
        Me.sprKumak_Sheet1.Columns.Get(1).Tag = "금액1"
        Me.sprKumak_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(1).Width = 95.0!
        Me.sprKumak_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprKumak_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(2).Label = "명칭"
        Me.sprKumak_Sheet1.Columns.Get(2).Locked = True
        Me.sprKumak_Sheet1.Columns.Get(2).Tag = "명칭"
        Me.sprKumak_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(2).Width = 132.0!
        Me.sprKumak_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprKumak_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(3).Label = "금액"
        Me.sprKumak_Sheet1.Columns.Get(3).Locked = True
        Me.sprKumak_Sheet1.Columns.Get(3).Tag = "금액2"
        Me.sprKumak_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(3).Width = 95.0!
        Me.sprKumak_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprKumak_Sheet1.Protect = True
        Me.sprKumak_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.SheetCornerStyle.Locked = False
        Me.sprKumak_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlSeek2
        '
        Me.pnlSeek2.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSeek2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlSeek2.Controls.Add(Me.cmbAddChasu)
        Me.pnlSeek2.Controls.Add(Me.cmdRefresh)
        Me.pnlSeek2.Controls.Add(Me.lblAddChasu)
        Me.pnlSeek2.Controls.Add(Me.lblSeekOfAdd)
        Me.pnlSeek2.Controls.Add(Me.txtSeekOfAdd)
        Me.pnlSeek2.Controls.Add(Me.lblAddList)
        Me.pnlSeek2.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSeek2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSeek2.Location = New System.Drawing.Point(0, 361)
        Me.pnlSeek2.Name = "pnlSeek2"
        Me.pnlSeek2.Size = New System.Drawing.Size(479, 30)
        Me.pnlSeek2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSeek2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlSeek2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlSeek2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlSeek2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSeek2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSeek2.Style.GradientAngle = 90
        Me.pnlSeek2.TabIndex = 213
        '
        'cmbAddChasu
        '
        Me.cmbAddChasu.DisplayMember = "Text"
        Me.cmbAddChasu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbAddChasu.DropDownWidth = 80
        Me.cmbAddChasu.FormattingEnabled = True
        Me.cmbAddChasu.ItemHeight = 15
        Me.cmbAddChasu.Location = New System.Drawing.Point(368, 4)
        Me.cmbAddChasu.Name = "cmbAddChasu"
        Me.cmbAddChasu.Size = New System.Drawing.Size(72, 21)
        Me.cmbAddChasu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbAddChasu.TabIndex = 216
        '
        'cmdRefresh
        '
        Me.cmdRefresh.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdRefresh.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdRefresh.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdRefresh.Location = New System.Drawing.Point(444, 3)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdRefresh.Size = New System.Drawing.Size(30, 23)
        Me.cmdRefresh.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdRefresh.Symbol = ChrW(&HF021)
        Me.cmdRefresh.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdRefresh.SymbolSize = 13.0!
        Me.cmdRefresh.TabIndex = 215
        '
        'lblAddChasu
        '
        Me.lblAddChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAddChasu.Location = New System.Drawing.Point(303, 6)
        Me.lblAddChasu.Name = "lblAddChasu"
        Me.lblAddChasu.Size = New System.Drawing.Size(61, 18)
        Me.lblAddChasu.TabIndex = 213
        Me.lblAddChasu.Text = "추가차수"
        Me.lblAddChasu.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblSeekOfAdd
        '
        Me.lblSeekOfAdd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSeekOfAdd.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblSeekOfAdd.Location = New System.Drawing.Point(150, 6)
        Me.lblSeekOfAdd.Name = "lblSeekOfAdd"
        Me.lblSeekOfAdd.Size = New System.Drawing.Size(53, 16)
        Me.lblSeekOfAdd.Symbol = ChrW(&HF002)
        Me.lblSeekOfAdd.SymbolColor = System.Drawing.Color.DarkCyan
        Me.lblSeekOfAdd.SymbolSize = 10.0!
        Me.lblSeekOfAdd.TabIndex = 204
        Me.lblSeekOfAdd.Text = "조회"
        '
        'txtSeekOfAdd
        '
        Me.txtSeekOfAdd.Border.Class = "TextBoxBorder"
        Me.txtSeekOfAdd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSeekOfAdd.Location = New System.Drawing.Point(203, 4)
        Me.txtSeekOfAdd.Name = "txtSeekOfAdd"
        Me.txtSeekOfAdd.PreventEnterBeep = True
        Me.txtSeekOfAdd.Size = New System.Drawing.Size(93, 21)
        Me.txtSeekOfAdd.TabIndex = 203
        Me.txtSeekOfAdd.WatermarkText = "환자조회"
        '
        'lblAddList
        '
        Me.lblAddList.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAddList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblAddList.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblAddList.Location = New System.Drawing.Point(3, 7)
        Me.lblAddList.Name = "lblAddList"
        Me.lblAddList.Size = New System.Drawing.Size(146, 16)
        Me.lblAddList.Symbol = ChrW(&HF00B)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
