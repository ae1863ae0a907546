<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkAdd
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
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkAdd))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.sprHistory = New FarPoint.Win.Spread.FpSpread()
        Me.sprHistory_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprHistory_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.pnlCode = New DevExpress.XtraEditors.PanelControl()
        Me.optName = New System.Windows.Forms.RadioButton()
        Me.optCode = New System.Windows.Forms.RadioButton()
        Me.txtCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.pnlHistory = New DevExpress.XtraEditors.PanelControl()
        Me.btnSeek = New DevComponents.DotNetBar.ButtonX()
        Me.dtpEymd = New System.Windows.Forms.DateTimePicker()
        Me.dtpSymd = New System.Windows.Forms.DateTimePicker()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.chkYangHan = New System.Windows.Forms.CheckBox()
        Me.sTabSk = New DevComponents.DotNetBar.SuperTabStrip()
        Me.stiHis = New DevComponents.DotNetBar.SuperTabItem()
        Me.stiAll = New DevComponents.DotNetBar.SuperTabItem()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btnCheck = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFirstsk = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDel = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuLicenseExchange = New DevComponents.DotNetBar.ButtonItem()
        Me.sprSKAdd = New FarPoint.Win.Spread.FpSpread()
        Me.sprSKAdd_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtEymd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSymd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.UserResizeControl1 = New UserResizeControl.UserResizeControl()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.sprHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHistory_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHistory_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCode.SuspendLayout()
        CType(Me.pnlHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHistory.SuspendLayout()
        CType(Me.sTabSk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSKAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSKAdd_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.sprHistory)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlCode)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlHistory)
        Me.SplitContainer1.Panel1.Controls.Add(Me.sTabSk)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.MenuBar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.sprSKAdd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1128, 515)
        Me.SplitContainer1.SplitterDistance = 444
        Me.SplitContainer1.TabIndex = 0
        '
        'sprHistory
        '
        Me.sprHistory.AccessibleDescription = "sprHistory, Sheet1, Row 0, Column 0"
        Me.sprHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprHistory.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprHistory.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprHistory.HorizontalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprHistory.Location = New System.Drawing.Point(0, 80)
        Me.sprHistory.Name = "sprHistory"
        Me.sprHistory.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHistory_Sheet1, Me.sprHistory_Sheet2})
        Me.sprHistory.Size = New System.Drawing.Size(444, 435)
        Me.sprHistory.TabIndex = 1
        Me.sprHistory.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprHistory.TabStripInsertTab = False
        Me.sprHistory.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprHistory.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprHistory.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprHistory.VerticalScrollBar.Renderer = FlatScrollBarRenderer1
        '
        'sprHistory_Sheet1
        '
        Me.sprHistory_Sheet1.Reset()
        Me.sprHistory_Sheet1.SheetName = "Sheet1"
        Me.sprHistory_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHistory_Sheet1.ColumnCount = 7
        Me.sprHistory_Sheet1.RowCount = 10
        Me.sprHistory_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "개시일자"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "상병코드"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "상병명"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "P"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "과"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "결"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "일자"
        Me.sprHistory_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.sprHistory_Sheet1.Columns.Get(0).CellType = TextCellType3
        Me.sprHistory_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(0).Label = "개시일자"
        Me.sprHistory_Sheet1.Columns.Get(0).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(0).Tag = "개시일자"
        Me.sprHistory_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(0).Width = 83.0!
        Me.sprHistory_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.sprHistory_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHistory_Sheet1.Columns.Get(1).Label = "상병코드"
        Me.sprHistory_Sheet1.Columns.Get(1).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(1).Tag = "상병코드"
        Me.sprHistory_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(1).Width = 61.0!
        Me.sprHistory_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprHistory_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHistory_Sheet1.Columns.Get(2).Label = "상병명"
        Me.sprHistory_Sheet1.Columns.Get(2).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(2).Tag = "상병명칭"
        Me.sprHistory_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(2).Width = 209.0!
        Me.sprHistory_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(3).Label = "P"
        Me.sprHistory_Sheet1.Columns.Get(3).Tag = "P"
        Me.sprHistory_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(3).Width = 25.0!
        Me.sprHistory_Sheet1.Columns.Get(4).CellType = TextCellType6
        Me.sprHistory_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(4).Label = "과"
        Me.sprHistory_Sheet1.Columns.Get(4).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(4).Tag = "과목"
        Me.sprHistory_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(4).Width = 32.0!
        Me.sprHistory_Sheet1.Columns.Get(5).CellType = TextCellType7
        Me.sprHistory_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHistory_Sheet1.Columns.Get(5).Label = "결"
        Me.sprHistory_Sheet1.Columns.Get(5).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(5).Tag = "결과"
        Me.sprHistory_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(5).Width = 32.0!
        Me.sprHistory_Sheet1.Columns.Get(6).CellType = TextCellType8
        Me.sprHistory_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(6).Label = "일자"
        Me.sprHistory_Sheet1.Columns.Get(6).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(6).Tag = "일자"
        Me.sprHistory_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(6).Width = 109.0!
        Me.sprHistory_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprHistory_Sheet1.Protect = True
        Me.sprHistory_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprHistory_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.Rows.Default.Height = 24.0!
        Me.sprHistory_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.SheetCornerStyle.Locked = False
        Me.sprHistory_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprHistory_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprHistory_Sheet2
        '
        Me.sprHistory_Sheet2.Reset()
        Me.sprHistory_Sheet2.SheetName = "Sheet2"
        Me.sprHistory_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHistory_Sheet2.ColumnCount = 3
        Me.sprHistory_Sheet2.RowCount = 10
        Me.sprHistory_Sheet2.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin4", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer)), System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(238, Byte), Integer)), False, False, False, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.sprHistory_Sheet2.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        Me.sprHistory_Sheet2.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprHistory_Sheet2.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet2.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprHistory_Sheet2.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprHistory_Sheet2.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet2.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "상병코드"
        Me.sprHistory_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "상병명"
        Me.sprHistory_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "과"
        Me.sprHistory_Sheet2.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.sprHistory_Sheet2.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprHistory_Sheet2.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet2.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.sprHistory_Sheet2.Columns.Get(0).CellType = TextCellType9
        Me.sprHistory_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHistory_Sheet2.Columns.Get(0).Label = "상병코드"
        Me.sprHistory_Sheet2.Columns.Get(0).Locked = True
        Me.sprHistory_Sheet2.Columns.Get(0).Tag = "상병코드"
        Me.sprHistory_Sheet2.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet2.Columns.Get(0).Width = 68.0!
        Me.sprHistory_Sheet2.Columns.Get(1).CellType = TextCellType2
        Me.sprHistory_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHistory_Sheet2.Columns.Get(1).Label = "상병명"
        Me.sprHistory_Sheet2.Columns.Get(1).Locked = True
        Me.sprHistory_Sheet2.Columns.Get(1).Tag = "상병명칭"
        Me.sprHistory_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet2.Columns.Get(1).Width = 320.0!
        Me.sprHistory_Sheet2.Columns.Get(2).CellType = TextCellType15
        Me.sprHistory_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHistory_Sheet2.Columns.Get(2).Label = "과"
        Me.sprHistory_Sheet2.Columns.Get(2).Locked = True
        Me.sprHistory_Sheet2.Columns.Get(2).Tag = "과목"
        Me.sprHistory_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet2.Columns.Get(2).Width = 46.0!
        Me.sprHistory_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.DefaultStyle.Locked = False
        Me.sprHistory_Sheet2.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprHistory_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet2.FilterBar.DefaultStyle.Locked = False
        Me.sprHistory_Sheet2.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprHistory_Sheet2.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet2.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet2.FilterBarHeaderStyle.Locked = False
        Me.sprHistory_Sheet2.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprHistory_Sheet2.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet2.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprHistory_Sheet2.Protect = True
        Me.sprHistory_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprHistory_Sheet2.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.sprHistory_Sheet2.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprHistory_Sheet2.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet2.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.Rows.Default.Height = 24.0!
        Me.sprHistory_Sheet2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.sprHistory_Sheet2.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.[Single]
        Me.sprHistory_Sheet2.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprHistory_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet2.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet2.SheetCornerStyle.Locked = False
        Me.sprHistory_Sheet2.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprHistory_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet2.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHistory_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlCode
        '
        Me.pnlCode.Appearance.BackColor = System.Drawing.Color.White
        Me.pnlCode.Appearance.Options.UseBackColor = True
        Me.pnlCode.Controls.Add(Me.optName)
        Me.pnlCode.Controls.Add(Me.optCode)
        Me.pnlCode.Controls.Add(Me.txtCode)
        Me.pnlCode.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCode.Location = New System.Drawing.Point(0, 53)
        Me.pnlCode.Name = "pnlCode"
        Me.pnlCode.Size = New System.Drawing.Size(444, 27)
        Me.pnlCode.TabIndex = 97
        '
        'optName
        '
        Me.optName.AutoSize = True
        Me.optName.Checked = True
        Me.optName.Location = New System.Drawing.Point(80, 5)
        Me.optName.Name = "optName"
        Me.optName.Size = New System.Drawing.Size(47, 16)
        Me.optName.TabIndex = 63
        Me.optName.TabStop = True
        Me.optName.Text = "명칭"
        Me.optName.UseVisualStyleBackColor = True
        '
        'optCode
        '
        Me.optCode.AutoSize = True
        Me.optCode.Location = New System.Drawing.Point(27, 6)
        Me.optCode.Name = "optCode"
        Me.optCode.Size = New System.Drawing.Size(47, 16)
        Me.optCode.TabIndex = 62
        Me.optCode.Text = "코드"
        Me.optCode.UseVisualStyleBackColor = True
        '
        'txtCode
        '
        Me.txtCode.Border.Class = "TextBoxBorder"
        Me.txtCode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCode.Location = New System.Drawing.Point(132, 3)
        Me.txtCode.MaxLength = 0
        Me.txtCode.Name = "txtCode"
        Me.txtCode.PreventEnterBeep = True
        Me.txtCode.Size = New System.Drawing.Size(196, 21)
        Me.txtCode.TabIndex = 61
        '
        'pnlHistory
        '
        Me.pnlHistory.Appearance.BackColor = System.Drawing.Color.White
        Me.pnlHistory.Appearance.Options.UseBackColor = True
        Me.pnlHistory.Controls.Add(Me.btnSeek)
        Me.pnlHistory.Controls.Add(Me.dtpEymd)
        Me.pnlHistory.Controls.Add(Me.dtpSymd)
        Me.pnlHistory.Controls.Add(Me.LabelX2)
        Me.pnlHistory.Controls.Add(Me.chkYangHan)
        Me.pnlHistory.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHistory.Location = New System.Drawing.Point(0, 26)
        Me.pnlHistory.Name = "pnlHistory"
        Me.pnlHistory.Size = New System.Drawing.Size(444, 27)
        Me.pnlHistory.TabIndex = 96
        '
        'btnSeek
        '
        Me.btnSeek.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSeek.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnSeek.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSeek.Location = New System.Drawing.Point(224, 3)
        Me.btnSeek.Name = "btnSeek"
        Me.btnSeek.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSeek.Size = New System.Drawing.Size(55, 20)
        Me.btnSeek.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnSeek.Symbol = ChrW(&HF002)
        Me.btnSeek.SymbolSize = 9.0!
        Me.btnSeek.TabIndex = 204
        Me.btnSeek.Text = "조회"
        '
        'dtpEymd
        '
        Me.dtpEymd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEymd.Location = New System.Drawing.Point(132, 3)
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(86, 21)
        Me.dtpEymd.TabIndex = 203
        '
        'dtpSymd
        '
        Me.dtpSymd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpSymd.Location = New System.Drawing.Point(43, 3)
        Me.dtpSymd.Name = "dtpSymd"
        Me.dtpSymd.Size = New System.Drawing.Size(86, 21)
        Me.dtpSymd.TabIndex = 202
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(5, 4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(36, 17)
        Me.LabelX2.TabIndex = 201
        Me.LabelX2.Text = "기간"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'chkYangHan
        '
        Me.chkYangHan.AutoSize = True
        Me.chkYangHan.BackColor = System.Drawing.Color.Transparent
        Me.chkYangHan.Location = New System.Drawing.Point(305, 5)
        Me.chkYangHan.Name = "chkYangHan"
        Me.chkYangHan.Size = New System.Drawing.Size(48, 16)
        Me.chkYangHan.TabIndex = 95
        Me.chkYangHan.Text = "한방"
        Me.chkYangHan.UseVisualStyleBackColor = False
        Me.chkYangHan.Visible = False
        '
        'sTabSk
        '
        Me.sTabSk.AutoSelectAttachedControl = False
        Me.sTabSk.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sTabSk.ContainerControlProcessDialogKey = True
        Me.sTabSk.ControlBox.CloseBox.Name = ""
        Me.sTabSk.ControlBox.MenuBox.Name = ""
        Me.sTabSk.ControlBox.Name = ""
        Me.sTabSk.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sTabSk.ControlBox.MenuBox, Me.sTabSk.ControlBox.CloseBox})
        Me.sTabSk.Dock = System.Windows.Forms.DockStyle.Top
        Me.sTabSk.Location = New System.Drawing.Point(0, 0)
        Me.sTabSk.Name = "sTabSk"
        Me.sTabSk.ReorderTabsEnabled = True
        Me.sTabSk.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sTabSk.SelectedTabIndex = 0
        Me.sTabSk.Size = New System.Drawing.Size(444, 26)
        Me.sTabSk.TabCloseButtonHot = Nothing
        Me.sTabSk.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sTabSk.TabIndex = 0
        Me.sTabSk.TabLayoutType = DevComponents.DotNetBar.eSuperTabLayoutType.SingleLine
        Me.sTabSk.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.stiHis, Me.stiAll})
        Me.sTabSk.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Flat
        Me.sTabSk.Text = "SuperTabStrip1"
        '
        'stiHis
        '
        Me.stiHis.GlobalItem = False
        Me.stiHis.Name = "stiHis"
        Me.stiHis.Text = "과거력"
        '
        'stiAll
        '
        Me.stiAll.GlobalItem = False
        Me.stiAll.Name = "stiAll"
        Me.stiAll.Text = "전체"
        '
        'MenuBar
        '
        Me.MenuBar.AntiAlias = True
        Me.MenuBar.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.MenuBar.IsMaximized = False
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnCheck})
        Me.MenuBar.Location = New System.Drawing.Point(140, 214)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Size = New System.Drawing.Size(209, 27)
        Me.MenuBar.Stretch = True
        Me.MenuBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.MenuBar.TabIndex = 92
        Me.MenuBar.TabStop = False
        Me.MenuBar.Text = "ContextMenuBar1"
        '
        'btnCheck
        '
        Me.btnCheck.AutoExpandOnClick = True
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuFirstsk, Me.mnuDel, Me.mnuLicenseExchange})
        Me.btnCheck.Text = "상병관리"
        '
        'mnuFirstsk
        '
        Me.mnuFirstsk.Name = "mnuFirstsk"
        Me.mnuFirstsk.Text = "주상병으로 이동"
        '
        'mnuDel
        '
        Me.mnuDel.Name = "mnuDel"
        Me.mnuDel.Text = "줄삭제"
        '
        'mnuLicenseExchange
        '
        Me.mnuLicenseExchange.BeginGroup = True
        Me.mnuLicenseExchange.Name = "mnuLicenseExchange"
        Me.mnuLicenseExchange.Text = "면허번호변경"
        '
        'sprSKAdd
        '
        Me.sprSKAdd.AccessibleDescription = "sprSKAdd, Sheet1, Row 0, Column 0"
        Me.sprSKAdd.AllowDragDrop = True
        Me.sprSKAdd.AllowDrop = True
        Me.sprSKAdd.AllowRowMove = True
        Me.sprSKAdd.AllowRowMoveDataAllowAddNew = True
        Me.sprSKAdd.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprSKAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSKAdd.EditModeReplace = True
        Me.sprSKAdd.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprSKAdd.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprSKAdd.HorizontalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprSKAdd.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.sprSKAdd.Location = New System.Drawing.Point(0, 34)
        Me.sprSKAdd.Name = "sprSKAdd"
        Me.sprSKAdd.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSKAdd_Sheet1})
        Me.sprSKAdd.Size = New System.Drawing.Size(680, 481)
        Me.sprSKAdd.TabIndex = 0
        Me.sprSKAdd.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprSKAdd.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprSKAdd.VerticalScrollBar.Renderer = FlatScrollBarRenderer3
        '
        'sprSKAdd_Sheet1
        '
        Me.sprSKAdd_Sheet1.Reset()
        Me.sprSKAdd_Sheet1.SheetName = "Sheet1"
        Me.sprSKAdd_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSKAdd_Sheet1.ColumnCount = 12
        Me.sprSKAdd_Sheet1.Cells.Get(0, 3).Value = ""
        Me.sprSKAdd_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSKAdd_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprSKAdd_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprSKAdd_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSKAdd_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSKAdd_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprSKAdd_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprSKAdd_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSKAdd_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "상병코드"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "상병명"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "P"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "과목"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "개시일"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "결"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "상해"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "특정"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "주"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "면허종류"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "면허번호"
        Me.sprSKAdd_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "진찰"
        Me.sprSKAdd_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSKAdd_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprSKAdd_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprSKAdd_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSKAdd_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.sprSKAdd_Sheet1.Columns.Get(0).CellType = TextCellType10
        Me.sprSKAdd_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(0).Label = "상병코드"
        Me.sprSKAdd_Sheet1.Columns.Get(0).Tag = "상병코드"
        Me.sprSKAdd_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(0).Width = 61.0!
        Me.sprSKAdd_Sheet1.Columns.Get(1).CellType = TextCellType11
        Me.sprSKAdd_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(1).Label = "상병명"
        Me.sprSKAdd_Sheet1.Columns.Get(1).Tag = "상병명칭"
        Me.sprSKAdd_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(1).Width = 180.0!
        ComboBoxCellType5.AllowEditorVerticalAlign = True
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Editable = True
        Me.sprSKAdd_Sheet1.Columns.Get(2).CellType = ComboBoxCellType5
        Me.sprSKAdd_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(2).Label = "P"
        Me.sprSKAdd_Sheet1.Columns.Get(2).Tag = "P"
        Me.sprSKAdd_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(2).Width = 26.0!
        ComboBoxCellType6.AllowEditorVerticalAlign = True
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Editable = True
        Me.sprSKAdd_Sheet1.Columns.Get(3).CellType = ComboBoxCellType6
        Me.sprSKAdd_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(3).Label = "과목"
        Me.sprSKAdd_Sheet1.Columns.Get(3).Tag = "과목"
        Me.sprSKAdd_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(3).Width = 39.0!
        Me.sprSKAdd_Sheet1.Columns.Get(4).CellType = TextCellType12
        Me.sprSKAdd_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(4).Label = "개시일"
        Me.sprSKAdd_Sheet1.Columns.Get(4).Tag = "개시일"
        Me.sprSKAdd_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(4).Width = 77.0!
        ComboBoxCellType1.AllowEditorVerticalAlign = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        Me.sprSKAdd_Sheet1.Columns.Get(5).CellType = ComboBoxCellType1
        Me.sprSKAdd_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(5).Label = "결"
        Me.sprSKAdd_Sheet1.Columns.Get(5).Tag = "결과"
        Me.sprSKAdd_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(5).Width = 32.0!
        ComboBoxCellType2.AllowEditorVerticalAlign = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Editable = True
        Me.sprSKAdd_Sheet1.Columns.Get(6).CellType = ComboBoxCellType2
        Me.sprSKAdd_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(6).Label = "상해"
        Me.sprSKAdd_Sheet1.Columns.Get(6).Tag = "상해외인"
        Me.sprSKAdd_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(6).Width = 33.0!
        ComboBoxCellType3.AllowEditorVerticalAlign = True
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Editable = True
        Me.sprSKAdd_Sheet1.Columns.Get(7).CellType = ComboBoxCellType3
        Me.sprSKAdd_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(7).Label = "특정"
        Me.sprSKAdd_Sheet1.Columns.Get(7).Tag = "특정기호"
        Me.sprSKAdd_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(7).Width = 45.0!
        ComboBoxCellType4.AllowEditorVerticalAlign = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Editable = True
        Me.sprSKAdd_Sheet1.Columns.Get(8).CellType = ComboBoxCellType4
        Me.sprSKAdd_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(8).Label = "주"
        Me.sprSKAdd_Sheet1.Columns.Get(8).Tag = "주상병"
        Me.sprSKAdd_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(8).Width = 34.0!
        Me.sprSKAdd_Sheet1.Columns.Get(9).CellType = TextCellType1
        Me.sprSKAdd_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(9).Label = "면허종류"
        Me.sprSKAdd_Sheet1.Columns.Get(9).Locked = True
        Me.sprSKAdd_Sheet1.Columns.Get(9).Tag = "면허종류"
        Me.sprSKAdd_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(9).Width = 30.0!
        Me.sprSKAdd_Sheet1.Columns.Get(10).CellType = TextCellType13
        Me.sprSKAdd_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(10).Label = "면허번호"
        Me.sprSKAdd_Sheet1.Columns.Get(10).Locked = True
        Me.sprSKAdd_Sheet1.Columns.Get(10).Tag = "면허번호"
        Me.sprSKAdd_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.Columns.Get(10).Width = 64.0!
        Me.sprSKAdd_Sheet1.Columns.Get(11).CellType = TextCellType14
        Me.sprSKAdd_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSKAdd_Sheet1.Columns.Get(11).Label = "진찰"
        Me.sprSKAdd_Sheet1.Columns.Get(11).Tag = "진찰실"
        Me.sprSKAdd_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSKAdd_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.DefaultStyle.Locked = False
        Me.sprSKAdd_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSKAdd_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprSKAdd_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprSKAdd_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSKAdd_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSKAdd_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprSKAdd_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprSKAdd_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSKAdd_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.Protect = True
        Me.sprSKAdd_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprSKAdd_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSKAdd_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprSKAdd_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprSKAdd_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSKAdd_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.Rows.Default.Height = 24.0!
        Me.sprSKAdd_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSKAdd_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSKAdd_Sheet1.SheetCornerStyle.Locked = False
        Me.sprSKAdd_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprSKAdd_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSKAdd_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprSKAdd_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtEymd)
        Me.Panel1.Controls.Add(Me.txtSymd)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(680, 34)
        Me.Panel1.TabIndex = 1
        '
        'txtEymd
        '
        Me.txtEymd.Border.Class = "TextBoxBorder"
        Me.txtEymd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtEymd.Location = New System.Drawing.Point(193, 7)
        Me.txtEymd.Name = "txtEymd"
        Me.txtEymd.PreventEnterBeep = True
        Me.txtEymd.ReadOnly = True
        Me.txtEymd.Size = New System.Drawing.Size(73, 21)
        Me.txtEymd.TabIndex = 61
        '
        'txtSymd
        '
        Me.txtSymd.Border.Class = "TextBoxBorder"
        Me.txtSymd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSymd.Location = New System.Drawing.Point(117, 7)
        Me.txtSymd.Name = "txtSymd"
        Me.txtSymd.PreventEnterBeep = True
        Me.txtSymd.ReadOnly = True
        Me.txtSymd.Size = New System.Drawing.Size(73, 21)
        Me.txtSymd.TabIndex = 60
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(36, 7)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(75, 18)
        Me.LabelX1.TabIndex = 59
        Me.LabelX1.Text = "청구기간"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnExit.Location = New System.Drawing.Point(612, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 24)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 56
        Me.btnExit.Text = "종료"
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnSave.Location = New System.Drawing.Point(550, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(61, 23)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnSave.Symbol = ChrW(&HF0C7)
        Me.btnSave.SymbolSize = 15.0!
        Me.btnSave.TabIndex = 55
        Me.btnSave.Text = "저장"
        '
        'UserResizeControl1
        '
        Me.UserResizeControl1._Combobox_DropDownWidth = False
        Me.UserResizeControl1._MaxLength_Replace_ToByte = False
        Me.UserResizeControl1._SelectAllOption = False
        Me.UserResizeControl1._Spread_DropDownWidth = False
        Me.UserResizeControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserResizeControl1.Enabled = False
        Me.UserResizeControl1.Location = New System.Drawing.Point(0, 0)
        Me.UserResizeControl1.Name = "UserResizeControl1"
        Me.UserResizeControl1.Parent_Form = Me
        Me.UserResizeControl1.Size = New System.Drawing.Size(1128, 515)
        Me.UserResizeControl1.TabIndex = 1
        Me.UserResizeControl1.TabStop = False
        Me.UserResizeControl1.TopLevelSize = New System.Drawing.Size(1128, 515)
        Me.UserResizeControl1.UseCtrlResize = True
        '
        'frmSkAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1128, 515)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.UserResizeControl1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "frmSkAdd"
        Me.Text = "화면심사 상병 추가"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.sprHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHistory_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHistory_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCode.ResumeLayout(False)
        Me.pnlCode.PerformLayout()
        CType(Me.pnlHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHistory.ResumeLayout(False)
        Me.pnlHistory.PerformLayout()
        CType(Me.sTabSk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSKAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSKAdd_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents sTabSk As DevComponents.DotNetBar.SuperTabStrip
    Friend WithEvents stiHis As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents sprHistory As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHistory_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprHistory_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents stiAll As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sprSKAdd As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSKAdd_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MenuBar As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents btnCheck As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuFirstsk As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuLicenseExchange As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents UserResizeControl1 As UserResizeControl.UserResizeControl
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtEymd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtSymd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents chkYangHan As System.Windows.Forms.CheckBox
    Friend WithEvents pnlHistory As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnSeek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents dtpEymd As DateTimePicker
    Friend WithEvents dtpSymd As DateTimePicker
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlCode As DevExpress.XtraEditors.PanelControl
    Friend WithEvents optName As RadioButton
    Friend WithEvents optCode As RadioButton
    Friend WithEvents txtCode As DevComponents.DotNetBar.Controls.TextBoxX
End Class
