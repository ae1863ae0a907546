<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDILineList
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
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderFlatOffice2016White")
        Dim FlatColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.FlatColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatColumnHeaderRenderer()
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarFlatOffice2016White")
        Dim FilterBarCellType1 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarHeaderFlatOffice2016White")
        Dim FlatFilterBarHeaderRenderer1 As FarPoint.Win.Spread.CellType.FlatFilterBarHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatFilterBarHeaderRenderer()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterFlatOffice2016White")
        Dim FlatColumnFooterRenderer1 As FarPoint.Win.Spread.CellType.FlatColumnFooterRenderer = New FarPoint.Win.Spread.CellType.FlatColumnFooterRenderer()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderFlatOffice2016White")
        Dim FlatRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.FlatRowHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatRowHeaderRenderer()
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerHeaderFlatOffice2016White")
        Dim FlatCornerHeaderRenderer1 As FarPoint.Win.Spread.CellType.FlatCornerHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatCornerHeaderRenderer()
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerFooterFlatOffice2016White")
        Dim FlatCornerFooterRenderer1 As FarPoint.Win.Spread.CellType.FlatCornerFooterRenderer = New FarPoint.Win.Spread.CellType.FlatCornerFooterRenderer()
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderFlatOffice2016White")
        Dim FlatColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.FlatColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatColumnHeaderRenderer()
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarFlatOffice2016White")
        Dim FilterBarCellType2 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarHeaderFlatOffice2016White")
        Dim FlatFilterBarHeaderRenderer2 As FarPoint.Win.Spread.CellType.FlatFilterBarHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatFilterBarHeaderRenderer()
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterFlatOffice2016White")
        Dim FlatColumnFooterRenderer2 As FarPoint.Win.Spread.CellType.FlatColumnFooterRenderer = New FarPoint.Win.Spread.CellType.FlatColumnFooterRenderer()
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderFlatOffice2016White")
        Dim FlatRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.FlatRowHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatRowHeaderRenderer()
        Dim NamedStyle14 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerHeaderFlatOffice2016White")
        Dim FlatCornerHeaderRenderer2 As FarPoint.Win.Spread.CellType.FlatCornerHeaderRenderer = New FarPoint.Win.Spread.CellType.FlatCornerHeaderRenderer()
        Dim NamedStyle15 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDILineList))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprSK = New FarPoint.Win.Spread.FpSpread()
        Me.sprSK_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.sprYS = New FarPoint.Win.Spread.FpSpread()
        Me.sprYS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx1.SuspendLayout()
        CType(Me.sprSK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSK_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprYS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprYS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(645, 26)
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.Style.MarginLeft = 5
        Me.PanelEx1.TabIndex = 2
        Me.PanelEx1.Text = "상병내역"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(565, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 26)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(61457)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 14.0!
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "종료(&X)"
        '
        'sprSK
        '
        Me.sprSK.AccessibleDescription = "sprSK, Sheet1, Row 0, Column 0, "
        Me.sprSK.Dock = System.Windows.Forms.DockStyle.Top
        Me.sprSK.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprSK.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.sprSK.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprSK.HorizontalScrollBar.Name = ""
        Me.sprSK.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprSK.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprSK.Location = New System.Drawing.Point(0, 26)
        Me.sprSK.Name = "sprSK"
        NamedStyle1.BackColor = System.Drawing.Color.White
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FlatColumnHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        FlatColumnHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        FlatColumnHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        FlatColumnHeaderRenderer1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        FlatColumnHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        FlatColumnHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.NotSet
        FlatColumnHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        FlatColumnHeaderRenderer1.Name = "FlatColumnHeaderRenderer6"
        FlatColumnHeaderRenderer1.TextRotationAngle = 0R
        FlatColumnHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.NotSet
        NamedStyle1.Renderer = FlatColumnHeaderRenderer1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.Color.White
        FilterBarCellType1.FormatString = ""
        NamedStyle2.CellType = FilterBarCellType1
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.Renderer = FilterBarCellType1
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.Color.White
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FlatFilterBarHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        FlatFilterBarHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        FlatFilterBarHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        FlatFilterBarHeaderRenderer1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        FlatFilterBarHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        FlatFilterBarHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.NotSet
        FlatFilterBarHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        FlatFilterBarHeaderRenderer1.Name = "FlatFilterBarHeaderRenderer6"
        FlatFilterBarHeaderRenderer1.TextRotationAngle = 0R
        FlatFilterBarHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.NotSet
        NamedStyle3.Renderer = FlatFilterBarHeaderRenderer1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.White
        NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FlatColumnFooterRenderer1.BackColor = System.Drawing.SystemColors.Control
        FlatColumnFooterRenderer1.BackColor2 = System.Drawing.Color.Empty
        FlatColumnFooterRenderer1.DarkColor = System.Drawing.Color.Empty
        FlatColumnFooterRenderer1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        FlatColumnFooterRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        FlatColumnFooterRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.NotSet
        FlatColumnFooterRenderer1.LightColor = System.Drawing.Color.Empty
        FlatColumnFooterRenderer1.Name = "FlatColumnFooterRenderer6"
        FlatColumnFooterRenderer1.TextRotationAngle = 0R
        FlatColumnFooterRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.NotSet
        NamedStyle4.Renderer = FlatColumnFooterRenderer1
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.White
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FlatRowHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        FlatRowHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        FlatRowHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        FlatRowHeaderRenderer1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        FlatRowHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        FlatRowHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.NotSet
        FlatRowHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        FlatRowHeaderRenderer1.Name = "FlatRowHeaderRenderer6"
        FlatRowHeaderRenderer1.TextRotationAngle = 0R
        FlatRowHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.NotSet
        NamedStyle5.Renderer = FlatRowHeaderRenderer1
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.White
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.Renderer = FlatCornerHeaderRenderer1
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.White
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.Renderer = FlatCornerFooterRenderer1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Window
        NamedStyle8.CellType = GeneralCellType1
        NamedStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle8.Renderer = GeneralCellType1
        NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSK.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSK_Sheet1})
        Me.sprSK.Size = New System.Drawing.Size(645, 100)
        Me.sprSK.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprSK.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.sprSK.TabIndex = 6
        '
        'sprSK_Sheet1
        '
        Me.sprSK_Sheet1.Reset()
        Me.sprSK_Sheet1.SheetName = "Sheet1"
        Me.sprSK_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSK_Sheet1.ColumnCount = 9
        Me.sprSK_Sheet1.RowCount = 1
        Me.sprSK_Sheet1.RowHeader.ColumnCount = 0
        Me.sprSK_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprSK_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSK_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprSK_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprSK_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSK_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSK_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprSK_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprSK_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "상병명 또는 분만"
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "분류기호"
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수술"
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "과목"
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "상해"
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "특정"
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "개시일"
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "기간"
        Me.sprSK_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "결과"
        Me.sprSK_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSK_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprSK_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprSK_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSK_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSK_Sheet1.Columns.Get(0).Label = "상병명 또는 분만"
        Me.sprSK_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(0).Width = 255.0!
        Me.sprSK_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(1).Label = "분류기호"
        Me.sprSK_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(2).Label = "수술"
        Me.sprSK_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(2).Width = 40.0!
        Me.sprSK_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(3).Label = "과목"
        Me.sprSK_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(3).Width = 40.0!
        Me.sprSK_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(4).Label = "상해"
        Me.sprSK_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(4).Width = 40.0!
        Me.sprSK_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(5).Label = "특정"
        Me.sprSK_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(5).Width = 40.0!
        Me.sprSK_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(6).Label = "개시일"
        Me.sprSK_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(6).Width = 65.0!
        Me.sprSK_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(7).Label = "기간"
        Me.sprSK_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(7).Width = 40.0!
        Me.sprSK_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(8).Label = "결과"
        Me.sprSK_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSK_Sheet1.Columns.Get(8).Width = 40.0!
        Me.sprSK_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.DefaultStyle.Locked = False
        Me.sprSK_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprSK_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSK_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprSK_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprSK_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSK_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSK_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprSK_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprSK_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSK_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprSK_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprSK_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprSK_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSK_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprSK_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprSK_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSK_Sheet1.Rows.Default.Height = 18.0!
        Me.sprSK_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSK_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSK_Sheet1.SheetCornerStyle.Locked = False
        Me.sprSK_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprSK_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSK_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.Gray
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandableSplitter1.Expandable = False
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(0, 126)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(645, 6)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter1.TabIndex = 18
        Me.ExpandableSplitter1.TabStop = False
        '
        'sprYS
        '
        Me.sprYS.AccessibleDescription = "sprYS, Sheet1, Row 0, Column 0, "
        Me.sprYS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprYS.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprYS.Font = New System.Drawing.Font("돋움", 8.25!)
        Me.sprYS.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprYS.HorizontalScrollBar.Name = ""
        Me.sprYS.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprYS.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprYS.Location = New System.Drawing.Point(0, 158)
        Me.sprYS.Name = "sprYS"
        NamedStyle9.BackColor = System.Drawing.Color.White
        NamedStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FlatColumnHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        FlatColumnHeaderRenderer2.BackColor2 = System.Drawing.Color.Empty
        FlatColumnHeaderRenderer2.DarkColor = System.Drawing.Color.Empty
        FlatColumnHeaderRenderer2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        FlatColumnHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        FlatColumnHeaderRenderer2.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.NotSet
        FlatColumnHeaderRenderer2.LightColor = System.Drawing.Color.Empty
        FlatColumnHeaderRenderer2.Name = ""
        FlatColumnHeaderRenderer2.TextRotationAngle = 0R
        FlatColumnHeaderRenderer2.VerticalAlignment = FarPoint.Win.VerticalAlignment.NotSet
        NamedStyle9.Renderer = FlatColumnHeaderRenderer2
        NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle10.BackColor = System.Drawing.Color.White
        FilterBarCellType2.FormatString = ""
        NamedStyle10.CellType = FilterBarCellType2
        NamedStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle10.Renderer = FilterBarCellType2
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle11.BackColor = System.Drawing.Color.White
        NamedStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FlatFilterBarHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        FlatFilterBarHeaderRenderer2.BackColor2 = System.Drawing.Color.Empty
        FlatFilterBarHeaderRenderer2.DarkColor = System.Drawing.Color.Empty
        FlatFilterBarHeaderRenderer2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        FlatFilterBarHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        FlatFilterBarHeaderRenderer2.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.NotSet
        FlatFilterBarHeaderRenderer2.LightColor = System.Drawing.Color.Empty
        FlatFilterBarHeaderRenderer2.Name = ""
        FlatFilterBarHeaderRenderer2.TextRotationAngle = 0R
        FlatFilterBarHeaderRenderer2.VerticalAlignment = FarPoint.Win.VerticalAlignment.NotSet
        NamedStyle11.Renderer = FlatFilterBarHeaderRenderer2
        NamedStyle11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle12.BackColor = System.Drawing.Color.White
        NamedStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle12.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FlatColumnFooterRenderer2.BackColor = System.Drawing.SystemColors.Control
        FlatColumnFooterRenderer2.BackColor2 = System.Drawing.Color.Empty
        FlatColumnFooterRenderer2.DarkColor = System.Drawing.Color.Empty
        FlatColumnFooterRenderer2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        FlatColumnFooterRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        FlatColumnFooterRenderer2.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.NotSet
        FlatColumnFooterRenderer2.LightColor = System.Drawing.Color.Empty
        FlatColumnFooterRenderer2.Name = ""
        FlatColumnFooterRenderer2.TextRotationAngle = 0R
        FlatColumnFooterRenderer2.VerticalAlignment = FarPoint.Win.VerticalAlignment.NotSet
        NamedStyle12.Renderer = FlatColumnFooterRenderer2
        NamedStyle12.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle13.BackColor = System.Drawing.Color.White
        NamedStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle13.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FlatRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        FlatRowHeaderRenderer2.BackColor2 = System.Drawing.Color.Empty
        FlatRowHeaderRenderer2.DarkColor = System.Drawing.Color.Empty
        FlatRowHeaderRenderer2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        FlatRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        FlatRowHeaderRenderer2.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.NotSet
        FlatRowHeaderRenderer2.LightColor = System.Drawing.Color.Empty
        FlatRowHeaderRenderer2.Name = ""
        FlatRowHeaderRenderer2.TextRotationAngle = 0R
        FlatRowHeaderRenderer2.VerticalAlignment = FarPoint.Win.VerticalAlignment.NotSet
        NamedStyle13.Renderer = FlatRowHeaderRenderer2
        NamedStyle13.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle14.BackColor = System.Drawing.Color.White
        NamedStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle14.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle14.Renderer = FlatCornerHeaderRenderer2
        NamedStyle14.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle15.BackColor = System.Drawing.SystemColors.Window
        NamedStyle15.CellType = GeneralCellType2
        NamedStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle15.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle15.Renderer = GeneralCellType2
        NamedStyle15.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprYS_Sheet1})
        Me.sprYS.Size = New System.Drawing.Size(645, 352)
        Me.sprYS.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprYS.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle9, NamedStyle10, NamedStyle11, NamedStyle12, NamedStyle13, NamedStyle14, NamedStyle15})
        Me.sprYS.TabIndex = 23
        '
        'sprYS_Sheet1
        '
        Me.sprYS_Sheet1.Reset()
        Me.sprYS_Sheet1.SheetName = "Sheet1"
        Me.sprYS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprYS_Sheet1.ColumnCount = 9
        Me.sprYS_Sheet1.RowCount = 1
        Me.sprYS_Sheet1.RowHeader.ColumnCount = 0
        Me.sprYS_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprYS_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYS_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprYS_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprYS_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYS_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYS_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprYS_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprYS_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "NO"
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "약품명"
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "예"
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "일투여량"
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "일투여 횟수"
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "총투약 일수"
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "단가"
        Me.sprYS_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "금액"
        Me.sprYS_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYS_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprYS_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprYS_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYS_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.sprYS_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprYS_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprYS_Sheet1.Columns.Get(0).Label = "NO"
        Me.sprYS_Sheet1.Columns.Get(0).Locked = True
        Me.sprYS_Sheet1.Columns.Get(0).Width = 30.0!
        Me.sprYS_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYS_Sheet1.Columns.Get(1).Label = "코드"
        Me.sprYS_Sheet1.Columns.Get(1).Locked = True
        Me.sprYS_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprYS_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYS_Sheet1.Columns.Get(2).Label = "약품명"
        Me.sprYS_Sheet1.Columns.Get(2).Locked = True
        Me.sprYS_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(2).Width = 180.0!
        Me.sprYS_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(3).Label = "예"
        Me.sprYS_Sheet1.Columns.Get(3).Locked = True
        Me.sprYS_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(3).Width = 20.0!
        Me.sprYS_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(4).Label = "일투여량"
        Me.sprYS_Sheet1.Columns.Get(4).Locked = True
        Me.sprYS_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(5).Label = "일투여 횟수"
        Me.sprYS_Sheet1.Columns.Get(5).Locked = True
        Me.sprYS_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(5).Width = 50.0!
        Me.sprYS_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(6).Label = "총투약 일수"
        Me.sprYS_Sheet1.Columns.Get(6).Locked = True
        Me.sprYS_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(6).Width = 50.0!
        Me.sprYS_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprYS_Sheet1.Columns.Get(7).Label = "단가"
        Me.sprYS_Sheet1.Columns.Get(7).Locked = True
        Me.sprYS_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(7).Width = 63.0!
        Me.sprYS_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprYS_Sheet1.Columns.Get(8).Label = "금액"
        Me.sprYS_Sheet1.Columns.Get(8).Locked = True
        Me.sprYS_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYS_Sheet1.Columns.Get(8).Width = 100.0!
        Me.sprYS_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.DefaultStyle.Locked = False
        Me.sprYS_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprYS_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYS_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprYS_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprYS_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYS_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYS_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprYS_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprYS_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYS_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprYS_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprYS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprYS_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprYS_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYS_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprYS_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprYS_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYS_Sheet1.Rows.Default.Height = 18.0!
        Me.sprYS_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprYS_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYS_Sheet1.SheetCornerStyle.Locked = False
        Me.sprYS_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprYS_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYS_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprYS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 132)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(645, 26)
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.Style.MarginLeft = 5
        Me.PanelEx2.TabIndex = 22
        Me.PanelEx2.Text = "처방내역"
        '
        'frmEDILineList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(645, 510)
        Me.Controls.Add(Me.sprYS)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.ExpandableSplitter1)
        Me.Controls.Add(Me.sprSK)
        Me.Controls.Add(Me.PanelEx1)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDILineList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "상병 & 처방내역"
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.sprSK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSK_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprYS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprYS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprSK As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSK_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents sprYS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprYS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
End Class
