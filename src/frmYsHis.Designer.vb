<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYsHis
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
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmYsHis))
        Me.LblMyung = New DevComponents.DotNetBar.LabelX()
        Me.LblCode = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprYsHis = New FarPoint.Win.Spread.FpSpread()
        Me.sprYsHis_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btnCheck = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuCheck = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuNotCheck = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuChamgo = New DevComponents.DotNetBar.ButtonItem()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.UserResizeControl1 = New UserResizeControl.UserResizeControl()
        CType(Me.sprYsHis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprYsHis_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblMyung
        '
        Me.LblMyung.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.LblMyung.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LblMyung.BackgroundStyle.BorderBottomWidth = 1
        Me.LblMyung.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.LblMyung.BackgroundStyle.BorderColor2 = System.Drawing.Color.Black
        Me.LblMyung.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LblMyung.BackgroundStyle.BorderLeftWidth = 1
        Me.LblMyung.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LblMyung.BackgroundStyle.BorderRightWidth = 1
        Me.LblMyung.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LblMyung.BackgroundStyle.BorderTopWidth = 1
        Me.LblMyung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblMyung.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LblMyung.Location = New System.Drawing.Point(78, 31)
        Me.LblMyung.Name = "LblMyung"
        Me.LblMyung.Size = New System.Drawing.Size(248, 23)
        Me.LblMyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LblMyung.TabIndex = 52
        '
        'LblCode
        '
        Me.LblCode.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.LblCode.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LblCode.BackgroundStyle.BorderBottomWidth = 1
        Me.LblCode.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.LblCode.BackgroundStyle.BorderColor2 = System.Drawing.Color.Black
        Me.LblCode.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LblCode.BackgroundStyle.BorderLeftWidth = 1
        Me.LblCode.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LblCode.BackgroundStyle.BorderRightWidth = 1
        Me.LblCode.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LblCode.BackgroundStyle.BorderTopWidth = 1
        Me.LblCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LblCode.Location = New System.Drawing.Point(78, 5)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(92, 23)
        Me.LblCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LblCode.TabIndex = 49
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX13.Location = New System.Drawing.Point(7, 33)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(71, 19)
        Me.LabelX13.Symbol = ChrW(&HF0DA)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 51
        Me.LabelX13.Text = "명   칭"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX11.Location = New System.Drawing.Point(7, 8)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(71, 19)
        Me.LabelX11.Symbol = ChrW(&HF0DA)
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 50
        Me.LabelX11.Text = "코   드"
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSave.Location = New System.Drawing.Point(331, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(71, 25)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.btnSave.Symbol = ChrW(&HF0C7)
        Me.btnSave.SymbolSize = 15.0!
        Me.btnSave.TabIndex = 53
        Me.btnSave.Text = "저장"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Location = New System.Drawing.Point(331, 30)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(71, 25)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 54
        Me.btnExit.Text = "종료"
        '
        'sprYsHis
        '
        Me.sprYsHis.AccessibleDescription = "sprYsHis, Sheet1, Row 0, Column 0"
        Me.sprYsHis.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprYsHis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprYsHis.EditModeReplace = True
        Me.sprYsHis.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprYsHis.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprYsHis.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprYsHis.Location = New System.Drawing.Point(0, 61)
        Me.sprYsHis.Name = "sprYsHis"
        Me.sprYsHis.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprYsHis_Sheet1})
        Me.sprYsHis.Size = New System.Drawing.Size(407, 358)
        Me.sprYsHis.TabIndex = 55
        Me.sprYsHis.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprYsHis.TabStripInsertTab = False
        Me.sprYsHis.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprYsHis.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprYsHis.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        '
        'sprYsHis_Sheet1
        '
        Me.sprYsHis_Sheet1.Reset()
        Me.sprYsHis_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.sprYsHis_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprYsHis_Sheet1.ColumnCount = 14
        Me.sprYsHis_Sheet1.RowCount = 10
        Me.sprYsHis_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprYsHis_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "삭제"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "일자"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "G"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "예외"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "일투"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "횟수"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "총투"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "용법"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "진찰실"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "일투"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "총투"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "코드"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "jyDup"
        Me.sprYsHis_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "jyAuto"
        Me.sprYsHis_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        CheckBoxCellType1.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Me.sprYsHis_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprYsHis_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(0).Label = "삭제"
        Me.sprYsHis_Sheet1.Columns.Get(0).Tag = "삭제"
        Me.sprYsHis_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(0).Width = 30.0!
        Me.sprYsHis_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprYsHis_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(1).Label = "일자"
        Me.sprYsHis_Sheet1.Columns.Get(1).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(1).Tag = "일자"
        Me.sprYsHis_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(1).Width = 81.0!
        Me.sprYsHis_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprYsHis_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(2).Label = "G"
        Me.sprYsHis_Sheet1.Columns.Get(2).Locked = False
        Me.sprYsHis_Sheet1.Columns.Get(2).Tag = "G"
        Me.sprYsHis_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(2).Width = 34.0!
        TextCellType3.MaxLength = 2
        Me.sprYsHis_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprYsHis_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(3).Label = "예외"
        Me.sprYsHis_Sheet1.Columns.Get(3).Tag = "예외"
        Me.sprYsHis_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(3).Width = 31.0!
        Me.sprYsHis_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprYsHis_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprYsHis_Sheet1.Columns.Get(4).Label = "일투"
        Me.sprYsHis_Sheet1.Columns.Get(4).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(4).Tag = "일투"
        Me.sprYsHis_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprYsHis_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprYsHis_Sheet1.Columns.Get(5).Label = "횟수"
        Me.sprYsHis_Sheet1.Columns.Get(5).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(5).Tag = "횟수"
        Me.sprYsHis_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(5).Width = 36.0!
        Me.sprYsHis_Sheet1.Columns.Get(6).CellType = TextCellType6
        Me.sprYsHis_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprYsHis_Sheet1.Columns.Get(6).Label = "총투"
        Me.sprYsHis_Sheet1.Columns.Get(6).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(6).Tag = "총투"
        Me.sprYsHis_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(6).Width = 37.0!
        Me.sprYsHis_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.sprYsHis_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(7).Label = "용법"
        Me.sprYsHis_Sheet1.Columns.Get(7).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(7).Tag = "용법"
        Me.sprYsHis_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(7).Width = 73.0!
        Me.sprYsHis_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.sprYsHis_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(8).Label = "진찰실"
        Me.sprYsHis_Sheet1.Columns.Get(8).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(8).Tag = "진찰실"
        Me.sprYsHis_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.sprYsHis_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(9).Label = "일투"
        Me.sprYsHis_Sheet1.Columns.Get(9).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(9).Tag = "일투2"
        Me.sprYsHis_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.sprYsHis_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(10).Label = "총투"
        Me.sprYsHis_Sheet1.Columns.Get(10).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(10).Tag = "총투2"
        Me.sprYsHis_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(10).Width = 38.0!
        Me.sprYsHis_Sheet1.Columns.Get(11).CellType = TextCellType11
        Me.sprYsHis_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(11).Label = "코드"
        Me.sprYsHis_Sheet1.Columns.Get(11).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(11).Tag = "코드"
        Me.sprYsHis_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(12).CellType = TextCellType12
        Me.sprYsHis_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(12).Label = "jyDup"
        Me.sprYsHis_Sheet1.Columns.Get(12).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(12).Tag = "jyDup"
        Me.sprYsHis_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.sprYsHis_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYsHis_Sheet1.Columns.Get(13).Label = "jyAuto"
        Me.sprYsHis_Sheet1.Columns.Get(13).Locked = True
        Me.sprYsHis_Sheet1.Columns.Get(13).Tag = "jyAuto"
        Me.sprYsHis_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        TextCellType14.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprYsHis_Sheet1.DefaultStyle.CellType = TextCellType14
        Me.sprYsHis_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYsHis_Sheet1.DefaultStyle.Locked = True
        Me.sprYsHis_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprYsHis_Sheet1.DefaultStyle.Renderer = TextCellType14
        Me.sprYsHis_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYsHis_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprYsHis_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprYsHis_Sheet1.Protect = False
        Me.sprYsHis_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprYsHis_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprYsHis_Sheet1.RowHeader.Visible = False
        Me.sprYsHis_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYsHis_Sheet1.SheetCornerStyle.Locked = False
        Me.sprYsHis_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYsHis_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelX1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 419)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 50)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "안    내"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(12, 20)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(221, 18)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "삭제에 체크하고 저장하면 삭제됩니다."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblCode)
        Me.Panel1.Controls.Add(Me.LabelX11)
        Me.Panel1.Controls.Add(Me.LabelX13)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.LblMyung)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(407, 61)
        Me.Panel1.TabIndex = 57
        '
        'MenuBar
        '
        Me.MenuBar.AntiAlias = True
        Me.MenuBar.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.MenuBar.IsMaximized = False
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnCheck})
        Me.MenuBar.Location = New System.Drawing.Point(89, 175)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Size = New System.Drawing.Size(209, 27)
        Me.MenuBar.Stretch = True
        Me.MenuBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.MenuBar.TabIndex = 91
        Me.MenuBar.TabStop = False
        Me.MenuBar.Text = "ContextMenuBar1"
        '
        'btnCheck
        '
        Me.btnCheck.AutoExpandOnClick = True
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuCheck, Me.mnuNotCheck, Me.mnuChamgo})
        Me.btnCheck.Text = "선택"
        '
        'mnuCheck
        '
        Me.mnuCheck.Name = "mnuCheck"
        Me.mnuCheck.Text = "전체선택"
        '
        'mnuNotCheck
        '
        Me.mnuNotCheck.Name = "mnuNotCheck"
        Me.mnuNotCheck.Text = "전체선택해제"
        '
        'mnuChamgo
        '
        Me.mnuChamgo.BeginGroup = True
        Me.mnuChamgo.Name = "mnuChamgo"
        Me.mnuChamgo.Text = "참고사항입력"
        '
        'cBar
        '
        Me.cBar.BackColor = System.Drawing.Color.White
        Me.cBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cBar.Location = New System.Drawing.Point(152, 119)
        Me.cBar.Name = "cBar"
        Me.cBar.Size = New System.Drawing.Size(114, 82)
        Me.cBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2000
        Me.cBar.TabIndex = 92
        Me.cBar.Visible = False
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
        Me.UserResizeControl1.Size = New System.Drawing.Size(407, 469)
        Me.UserResizeControl1.TabIndex = 0
        Me.UserResizeControl1.TabStop = False
        Me.UserResizeControl1.TopLevelSize = New System.Drawing.Size(407, 469)
        Me.UserResizeControl1.UseCtrlResize = True
        '
        'frmYsHis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 469)
        Me.Controls.Add(Me.cBar)
        Me.Controls.Add(Me.MenuBar)
        Me.Controls.Add(Me.sprYsHis)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.UserResizeControl1)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "frmYsHis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "약수가 과거력"
        CType(Me.sprYsHis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprYsHis_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents LblMyung As DevComponents.DotNetBar.LabelX
    Public WithEvents LblCode As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprYsHis As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprYsHis_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuBar As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents btnCheck As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuCheck As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuNotCheck As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents UserResizeControl1 As UserResizeControl.UserResizeControl
    Friend WithEvents mnuChamgo As DevComponents.DotNetBar.ButtonItem
End Class
