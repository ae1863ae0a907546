<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLabResultList
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedFocusIndicatorRenderer3 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer4 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim NamedStyle114 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color924636322738208766626", "DataAreaDefault")
        Dim NamedStyle115 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1129636322738208776626")
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle116 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1177636322738208776626")
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance15 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim EnhancedScrollBarRenderer5 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer6 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim NamedStyle117 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color957636322736311038082", "DataAreaDefault")
        Dim NamedStyle118 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1047636322736311228093", "DataAreaDefault")
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle119 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1180636322736311258095")
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle120 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1264636322736311278096")
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle121 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CheckBox1418636322736311298097")
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NamedStyle122 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color1554636322736311338099")
        Dim NamedStyle123 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1590636322736311348100")
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle124 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color1648636322736311358100")
        Dim NamedStyle125 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1684636322736311368101")
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance16 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim EnhancedScrollBarRenderer7 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim InputMap16 As FarPoint.Win.Spread.InputMap
        Dim InputMap17 As FarPoint.Win.Spread.InputMap
        Dim InputMap18 As FarPoint.Win.Spread.InputMap
        Dim InputMap19 As FarPoint.Win.Spread.InputMap
        Dim InputMap20 As FarPoint.Win.Spread.InputMap
        Dim InputMap21 As FarPoint.Win.Spread.InputMap
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabResultList))
        Me.pnlLabResultList = New DevComponents.DotNetBar.PanelEx()
        Me.sprLabResult2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprLabResult2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprLabResult1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprLabResult1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.panSelect = New DevComponents.DotNetBar.PanelEx()
        Me.cmdFind = New DevComponents.DotNetBar.ButtonX()
        Me.cmbLabCode = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmbLabs = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.panList = New DevComponents.DotNetBar.PanelEx()
        Me.optList2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optList1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        InputMap16 = New FarPoint.Win.Spread.InputMap()
        InputMap16.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap17 = New FarPoint.Win.Spread.InputMap()
        InputMap17.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap18 = New FarPoint.Win.Spread.InputMap()
        InputMap18.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap19 = New FarPoint.Win.Spread.InputMap()
        InputMap19.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap20 = New FarPoint.Win.Spread.InputMap()
        InputMap20.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap21 = New FarPoint.Win.Spread.InputMap()
        InputMap21.Parent = New FarPoint.Win.Spread.InputMap()
        Me.pnlLabResultList.SuspendLayout()
        CType(Me.sprLabResult2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLabResult2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLabResult1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLabResult1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panSelect.SuspendLayout()
        Me.panList.SuspendLayout()
        Me.SuspendLayout()
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.PictureZoomEffect = False
        EnhancedRowHeaderRenderer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer1.ZoomFactor = 1.0!
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.PictureZoomEffect = False
        EnhancedRowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer2.ZoomFactor = 1.0!
        '
        'pnlLabResultList
        '
        Me.pnlLabResultList.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlLabResultList.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlLabResultList.Controls.Add(Me.sprLabResult2)
        Me.pnlLabResultList.Controls.Add(Me.sprLabResult1)
        Me.pnlLabResultList.Controls.Add(Me.panSelect)
        Me.pnlLabResultList.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlLabResultList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLabResultList.Location = New System.Drawing.Point(0, 0)
        Me.pnlLabResultList.Name = "pnlLabResultList"
        Me.pnlLabResultList.Size = New System.Drawing.Size(797, 562)
        '
        '
        '
        Me.pnlLabResultList.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlLabResultList.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlLabResultList.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlLabResultList.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlLabResultList.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlLabResultList.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlLabResultList.Style.GradientAngle = 90
        Me.pnlLabResultList.TabIndex = 0
        Me.pnlLabResultList.Text = "PanelEx1"
        '
        'sprLabResult2
        '
        Me.sprLabResult2.AccessibleDescription = "sprLabResult2, Sheet1"
        Me.sprLabResult2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprLabResult2.FocusRenderer = EnhancedFocusIndicatorRenderer3
        Me.sprLabResult2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprLabResult2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprLabResult2.HorizontalScrollBar.Name = ""
        Me.sprLabResult2.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer4
        Me.sprLabResult2.HorizontalScrollBar.TabIndex = 3
        Me.sprLabResult2.Location = New System.Drawing.Point(0, 36)
        Me.sprLabResult2.Name = "sprLabResult2"
        NamedStyle114.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle114.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle114.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle114.Parent = "DataAreaDefault"
        NamedStyle114.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType31.Static = True
        NamedStyle115.CellType = TextCellType31
        NamedStyle115.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle115.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle115.Renderer = TextCellType31
        NamedStyle115.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType32.Static = True
        TextCellType32.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType32.WordWrap = True
        NamedStyle116.CellType = TextCellType32
        NamedStyle116.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle116.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle116.Renderer = TextCellType32
        NamedStyle116.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLabResult2.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle114, New FarPoint.Win.Spread.NamedStyle("Text1014636322738208766626", "DataAreaDefault"), NamedStyle115, NamedStyle116})
        Me.sprLabResult2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLabResult2_Sheet1})
        Me.sprLabResult2.Size = New System.Drawing.Size(797, 526)
        Me.sprLabResult2.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprLabResult2.TabIndex = 264
        Me.sprLabResult2.TabStripRatio = 0.6R
        TipAppearance15.BackColor = System.Drawing.SystemColors.Info
        TipAppearance15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance15.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLabResult2.TextTipAppearance = TipAppearance15
        Me.sprLabResult2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprLabResult2.VerticalScrollBar.Name = ""
        Me.sprLabResult2.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer5
        Me.sprLabResult2.VerticalScrollBar.TabIndex = 4
        Me.sprLabResult2.Visible = False
        '
        'sprLabResult2_Sheet1
        '
        Me.sprLabResult2_Sheet1.Reset()
        Me.sprLabResult2_Sheet1.SheetName = "Sheet1"
        Me.sprLabResult2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLabResult2_Sheet1.ColumnCount = 22
        Me.sprLabResult2_Sheet1.RowCount = 0
        Me.sprLabResult2_Sheet1.ActiveColumnIndex = -1
        Me.sprLabResult2_Sheet1.ActiveRowIndex = -1
        '
        'sprLabResult2_Sheet1.ColumnFooter
        '
        Me.sprLabResult2_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.[Auto]
        Me.sprLabResult2_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult2_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult2_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprLabResult2_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '
        'sprLabResult2_Sheet1.ColumnFooterSheetCornerStyle
        '
        Me.sprLabResult2_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult2_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprLabResult2_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '
        '
        '
        Me.sprLabResult2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "검사명칭"
        Me.sprLabResult2_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "참조치"
        Me.sprLabResult2_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.[Auto]
        Me.sprLabResult2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult2_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult2_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprLabResult2_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprLabResult2_Sheet1.ColumnHeader.Rows.Get(0).Height = 17.0!
        Me.sprLabResult2_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.[Auto]
        Me.sprLabResult2_Sheet1.Columns.Get(0).Label = "검사명칭"
        Me.sprLabResult2_Sheet1.Columns.Get(0).StyleName = "Static1129636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(0).Width = 146.0!
        Me.sprLabResult2_Sheet1.Columns.Get(1).Label = "참조치"
        Me.sprLabResult2_Sheet1.Columns.Get(1).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(1).Width = 85.0!
        Me.sprLabResult2_Sheet1.Columns.Get(2).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(2).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(3).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(3).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(4).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(4).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(5).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(5).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(6).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(6).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(7).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(7).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(8).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(8).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(9).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(9).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(10).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(10).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(11).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(11).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(12).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(12).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(13).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(13).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(14).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(14).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(15).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(15).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(16).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(16).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(17).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(17).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(18).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(18).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(19).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(19).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(20).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(20).Width = 67.0!
        Me.sprLabResult2_Sheet1.Columns.Get(21).StyleName = "Static1177636322738208776626"
        Me.sprLabResult2_Sheet1.Columns.Get(21).Width = 67.0!
        Me.sprLabResult2_Sheet1.DefaultStyleName = "Text1014636322738208766626"
        '
        'sprLabResult2_Sheet1.FilterBar
        '
        Me.sprLabResult2_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult2_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult2_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprLabResult2_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '
        'sprLabResult2_Sheet1.FilterBarHeaderStyle
        '
        Me.sprLabResult2_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLabResult2_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult2_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprLabResult2_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer2
        Me.sprLabResult2_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLabResult2_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprLabResult2_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.sprLabResult2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprLabResult2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult2_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprLabResult2_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprLabResult2_Sheet1.RowHeader.Visible = False
        Me.sprLabResult2_Sheet1.Rows.Default.Height = 18.0!
        Me.sprLabResult2_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'sprLabResult2_Sheet1.SheetCornerStyle
        '
        Me.sprLabResult2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult2_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult2_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult2_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprLabResult2_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '
        'Sheet1.StartingCellReference
        '
        Me.sprLabResult2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprLabResult1
        '
        Me.sprLabResult1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprLabResult1.AutoClipboard = False
        Me.sprLabResult1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprLabResult1.FocusRenderer = EnhancedFocusIndicatorRenderer3
        Me.sprLabResult1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprLabResult1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprLabResult1.HorizontalScrollBar.Name = ""
        Me.sprLabResult1.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer6
        Me.sprLabResult1.HorizontalScrollBar.TabIndex = 30
        Me.sprLabResult1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprLabResult1.Location = New System.Drawing.Point(0, 36)
        Me.sprLabResult1.Name = "sprLabResult1"
        NamedStyle117.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle117.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle117.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle117.Parent = "DataAreaDefault"
        NamedStyle117.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType33.MaxLength = 60
        NamedStyle118.CellType = TextCellType33
        NamedStyle118.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle118.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle118.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle118.Parent = "DataAreaDefault"
        NamedStyle118.Renderer = TextCellType33
        NamedStyle118.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType34.Static = True
        NamedStyle119.CellType = TextCellType34
        NamedStyle119.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle119.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle119.Renderer = TextCellType34
        NamedStyle119.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType35.Static = True
        NamedStyle120.CellType = TextCellType35
        NamedStyle120.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle120.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle120.Renderer = TextCellType35
        NamedStyle120.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle121.CellType = CheckBoxCellType6
        NamedStyle121.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle121.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle121.Renderer = CheckBoxCellType6
        NamedStyle121.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle122.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        NamedStyle122.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle122.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle122.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle122.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle123.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        TextCellType36.Static = True
        TextCellType36.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType36.WordWrap = True
        NamedStyle123.CellType = TextCellType36
        NamedStyle123.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle123.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle123.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle123.Renderer = TextCellType36
        NamedStyle123.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle124.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        NamedStyle124.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle124.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle124.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle124.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle125.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        TextCellType37.Static = True
        NamedStyle125.CellType = TextCellType37
        NamedStyle125.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle125.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle125.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle125.Renderer = TextCellType37
        NamedStyle125.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLabResult1.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle117, NamedStyle118, NamedStyle119, NamedStyle120, NamedStyle121, NamedStyle122, NamedStyle123, NamedStyle124, NamedStyle125})
        Me.sprLabResult1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLabResult1_Sheet1})
        Me.sprLabResult1.Size = New System.Drawing.Size(797, 526)
        Me.sprLabResult1.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprLabResult1.TabIndex = 247
        Me.sprLabResult1.TabStripRatio = 0.6R
        TipAppearance16.BackColor = System.Drawing.SystemColors.Info
        TipAppearance16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance16.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLabResult1.TextTipAppearance = TipAppearance16
        Me.sprLabResult1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprLabResult1.VerticalScrollBar.Name = ""
        Me.sprLabResult1.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer7
        Me.sprLabResult1.VerticalScrollBar.TabIndex = 31
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.None)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap16.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.sprLabResult1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap16)
        InputMap17.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        InputMap17.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.None)
        InputMap17.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap17.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap17.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap17.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.sprLabResult1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.ReadOnly, InputMap17)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.None)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.None)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.None)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.None)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.None)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.None)
        InputMap18.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap18.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        InputMap18.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap18.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap18.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap18.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap18.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.sprLabResult1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.RowMode, InputMap18)
        InputMap19.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap19.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.sprLabResult1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap19)
        InputMap20.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        InputMap20.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.None)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToPreviousRow)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToNextRow)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToPreviousColumnVisual)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToNextColumnVisual)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToPreviousPageOfRows)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToNextPageOfRows)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ScrollToPreviousPageOfColumns)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ScrollToNextPageOfColumns)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToFirstColumn)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToLastColumn)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ScrollToFirstCell)
        InputMap20.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ScrollToLastCell)
        Me.sprLabResult1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.ReadOnly, InputMap20)
        InputMap21.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap21.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.sprLabResult1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.RowMode, InputMap21)
        Me.sprLabResult1.SetActiveViewport(0, -1, -1)
        '
        'sprLabResult1_Sheet1
        '
        Me.sprLabResult1_Sheet1.Reset()
        Me.sprLabResult1_Sheet1.SheetName = "Sheet1"
        Me.sprLabResult1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLabResult1_Sheet1.ColumnCount = 17
        Me.sprLabResult1_Sheet1.RowCount = 0
        Me.sprLabResult1_Sheet1.ActiveColumnIndex = -1
        Me.sprLabResult1_Sheet1.ActiveRowIndex = -1
        Me.sprLabResult1_Sheet1.AutoCalculation = False
        '
        'sprLabResult1_Sheet1.ColumnFooter
        '
        Me.sprLabResult1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.[Auto]
        Me.sprLabResult1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprLabResult1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '
        'sprLabResult1_Sheet1.ColumnFooterSheetCornerStyle
        '
        Me.sprLabResult1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprLabResult1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '
        '
        '
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "처방일자"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "외입"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "처방코드"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "약수가명칭"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "C"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "검사명칭"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "검사일자"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "검체"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "결과치"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "단위"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "정상범위"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "검사코드"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "진"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "구"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "위탁"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "User"
        Me.sprLabResult1_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "검사담당"
        Me.sprLabResult1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.[Auto]
        Me.sprLabResult1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.sprLabResult1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprLabResult1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprLabResult1_Sheet1.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.sprLabResult1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.[Auto]
        Me.sprLabResult1_Sheet1.Columns.Get(0).Label = "처방일자"
        Me.sprLabResult1_Sheet1.Columns.Get(0).StyleName = "Static1180636322736311258095"
        Me.sprLabResult1_Sheet1.Columns.Get(0).Width = 64.0!
        Me.sprLabResult1_Sheet1.Columns.Get(1).Label = "외입"
        Me.sprLabResult1_Sheet1.Columns.Get(1).StyleName = "Static1180636322736311258095"
        Me.sprLabResult1_Sheet1.Columns.Get(1).Width = 34.0!
        Me.sprLabResult1_Sheet1.Columns.Get(2).Label = "처방코드"
        Me.sprLabResult1_Sheet1.Columns.Get(2).StyleName = "Static1264636322736311278096"
        Me.sprLabResult1_Sheet1.Columns.Get(2).Width = 65.0!
        TextCellType38.Multiline = True
        TextCellType38.Static = True
        TextCellType38.WordWrap = True
        Me.sprLabResult1_Sheet1.Columns.Get(3).CellType = TextCellType38
        Me.sprLabResult1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprLabResult1_Sheet1.Columns.Get(3).Label = "약수가명칭"
        Me.sprLabResult1_Sheet1.Columns.Get(3).Locked = True
        Me.sprLabResult1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLabResult1_Sheet1.Columns.Get(3).Width = 130.0!
        Me.sprLabResult1_Sheet1.Columns.Get(4).Label = "C"
        Me.sprLabResult1_Sheet1.Columns.Get(4).StyleName = "CheckBox1418636322736311298097"
        Me.sprLabResult1_Sheet1.Columns.Get(4).Width = 15.0!
        TextCellType39.Multiline = True
        TextCellType39.Static = True
        TextCellType39.WordWrap = True
        Me.sprLabResult1_Sheet1.Columns.Get(5).CellType = TextCellType39
        Me.sprLabResult1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprLabResult1_Sheet1.Columns.Get(5).Label = "검사명칭"
        Me.sprLabResult1_Sheet1.Columns.Get(5).Locked = True
        Me.sprLabResult1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLabResult1_Sheet1.Columns.Get(5).Width = 84.0!
        Me.sprLabResult1_Sheet1.Columns.Get(6).Label = "검사일자"
        Me.sprLabResult1_Sheet1.Columns.Get(6).StyleName = "Static1180636322736311258095"
        Me.sprLabResult1_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprLabResult1_Sheet1.Columns.Get(7).Label = "검체"
        Me.sprLabResult1_Sheet1.Columns.Get(7).StyleName = "Static1264636322736311278096"
        Me.sprLabResult1_Sheet1.Columns.Get(7).Width = 59.0!
        Me.sprLabResult1_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        TextCellType40.Multiline = True
        TextCellType40.Static = True
        TextCellType40.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType40.WordWrap = True
        Me.sprLabResult1_Sheet1.Columns.Get(8).CellType = TextCellType40
        Me.sprLabResult1_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprLabResult1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprLabResult1_Sheet1.Columns.Get(8).Label = "결과치"
        Me.sprLabResult1_Sheet1.Columns.Get(8).Locked = True
        Me.sprLabResult1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLabResult1_Sheet1.Columns.Get(8).Width = 157.0!
        Me.sprLabResult1_Sheet1.Columns.Get(9).Label = "단위"
        Me.sprLabResult1_Sheet1.Columns.Get(9).StyleName = "Static1264636322736311278096"
        Me.sprLabResult1_Sheet1.Columns.Get(9).Width = 41.0!
        Me.sprLabResult1_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        TextCellType41.Multiline = True
        TextCellType41.Static = True
        TextCellType41.WordWrap = True
        Me.sprLabResult1_Sheet1.Columns.Get(10).CellType = TextCellType41
        Me.sprLabResult1_Sheet1.Columns.Get(10).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprLabResult1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprLabResult1_Sheet1.Columns.Get(10).Label = "정상범위"
        Me.sprLabResult1_Sheet1.Columns.Get(10).Locked = True
        Me.sprLabResult1_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLabResult1_Sheet1.Columns.Get(10).Width = 103.0!
        Me.sprLabResult1_Sheet1.Columns.Get(11).Label = "검사코드"
        Me.sprLabResult1_Sheet1.Columns.Get(11).StyleName = "Static1264636322736311278096"
        Me.sprLabResult1_Sheet1.Columns.Get(11).Width = 63.0!
        Me.sprLabResult1_Sheet1.Columns.Get(12).Label = "진"
        Me.sprLabResult1_Sheet1.Columns.Get(12).StyleName = "Static1180636322736311258095"
        Me.sprLabResult1_Sheet1.Columns.Get(12).Width = 33.0!
        Me.sprLabResult1_Sheet1.Columns.Get(13).Label = "구"
        Me.sprLabResult1_Sheet1.Columns.Get(13).StyleName = "Static1180636322736311258095"
        Me.sprLabResult1_Sheet1.Columns.Get(13).Width = 27.0!
        Me.sprLabResult1_Sheet1.Columns.Get(14).Label = "위탁"
        Me.sprLabResult1_Sheet1.Columns.Get(14).StyleName = "Static1180636322736311258095"
        Me.sprLabResult1_Sheet1.Columns.Get(14).Width = 42.0!
        Me.sprLabResult1_Sheet1.Columns.Get(15).Label = "User"
        Me.sprLabResult1_Sheet1.Columns.Get(15).StyleName = "Static1264636322736311278096"
        Me.sprLabResult1_Sheet1.Columns.Get(15).Width = 44.0!
        Me.sprLabResult1_Sheet1.Columns.Get(16).Label = "검사담당"
        Me.sprLabResult1_Sheet1.Columns.Get(16).StyleName = "Static1264636322736311278096"
        Me.sprLabResult1_Sheet1.Columns.Get(16).Width = 75.0!
        Me.sprLabResult1_Sheet1.DefaultStyleName = "Text1047636322736311228093"
        '
        'sprLabResult1_Sheet1.FilterBar
        '
        Me.sprLabResult1_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprLabResult1_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '
        'sprLabResult1_Sheet1.FilterBarHeaderStyle
        '
        Me.sprLabResult1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprLabResult1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprLabResult1_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLabResult1_Sheet1.Protect = False
        '
        '
        '
        Me.sprLabResult1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprLabResult1_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.sprLabResult1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.sprLabResult1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult1_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprLabResult1_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprLabResult1_Sheet1.RowHeader.Visible = False
        Me.sprLabResult1_Sheet1.Rows.Default.Height = 18.0!
        Me.sprLabResult1_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.sprLabResult1_Sheet1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        'sprLabResult1_Sheet1.SheetCornerStyle
        '
        Me.sprLabResult1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.sprLabResult1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprLabResult1_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLabResult1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprLabResult1_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprLabResult1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '
        'Sheet1.StartingCellReference
        '
        Me.sprLabResult1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'panSelect
        '
        Me.panSelect.CanvasColor = System.Drawing.SystemColors.Control
        Me.panSelect.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.panSelect.Controls.Add(Me.cmdFind)
        Me.panSelect.Controls.Add(Me.cmbLabCode)
        Me.panSelect.Controls.Add(Me.LabelX1)
        Me.panSelect.Controls.Add(Me.cmbLabs)
        Me.panSelect.Controls.Add(Me.LabelX2)
        Me.panSelect.Controls.Add(Me.panList)
        Me.panSelect.DisabledBackColor = System.Drawing.Color.Empty
        Me.panSelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.panSelect.Location = New System.Drawing.Point(0, 0)
        Me.panSelect.Name = "panSelect"
        Me.panSelect.Size = New System.Drawing.Size(797, 36)
        '
        '
        '
        Me.panSelect.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.panSelect.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.panSelect.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.panSelect.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.panSelect.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.panSelect.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.panSelect.Style.GradientAngle = 90
        Me.panSelect.TabIndex = 0
        '
        'cmdFind
        '
        Me.cmdFind.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdFind.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdFind.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdFind.Location = New System.Drawing.Point(593, 5)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdFind.Size = New System.Drawing.Size(61, 24)
        Me.cmdFind.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdFind.Symbol = ChrW(&HF002)
        Me.cmdFind.SymbolSize = 12.0!
        Me.cmdFind.TabIndex = 193
        Me.cmdFind.Text = "조회"
        '
        'cmbLabCode
        '
        Me.cmbLabCode.DisplayMember = "Text"
        Me.cmbLabCode.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbLabCode.Enabled = False
        Me.cmbLabCode.FormattingEnabled = True
        Me.cmbLabCode.ItemHeight = 15
        Me.cmbLabCode.Location = New System.Drawing.Point(430, 7)
        Me.cmbLabCode.Name = "cmbLabCode"
        Me.cmbLabCode.Size = New System.Drawing.Size(161, 21)
        Me.cmbLabCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbLabCode.TabIndex = 142
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(368, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(60, 23)
        Me.LabelX1.TabIndex = 141
        Me.LabelX1.Tag = ""
        Me.LabelX1.Text = "검사코드"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbLabs
        '
        Me.cmbLabs.DisplayMember = "Text"
        Me.cmbLabs.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbLabs.Enabled = False
        Me.cmbLabs.FormattingEnabled = True
        Me.cmbLabs.ItemHeight = 15
        Me.cmbLabs.Location = New System.Drawing.Point(207, 7)
        Me.cmbLabs.Name = "cmbLabs"
        Me.cmbLabs.Size = New System.Drawing.Size(155, 21)
        Me.cmbLabs.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbLabs.TabIndex = 140
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(145, 6)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(60, 23)
        Me.LabelX2.TabIndex = 139
        Me.LabelX2.Tag = ""
        Me.LabelX2.Text = "검사종류"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'panList
        '
        Me.panList.CanvasColor = System.Drawing.SystemColors.Control
        Me.panList.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.panList.Controls.Add(Me.optList2)
        Me.panList.Controls.Add(Me.optList1)
        Me.panList.DisabledBackColor = System.Drawing.Color.Empty
        Me.panList.Location = New System.Drawing.Point(6, 5)
        Me.panList.Name = "panList"
        Me.panList.Size = New System.Drawing.Size(128, 26)
        '
        '
        '
        Me.panList.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.panList.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.panList.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.panList.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.panList.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.panList.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.panList.Style.GradientAngle = 90
        Me.panList.TabIndex = 138
        '
        'optList2
        '
        Me.optList2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optList2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optList2.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.optList2.Location = New System.Drawing.Point(63, 6)
        Me.optList2.Name = "optList2"
        Me.optList2.Size = New System.Drawing.Size(63, 14)
        Me.optList2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optList2.TabIndex = 1
        Me.optList2.Text = "일자별"
        '
        'optList1
        '
        Me.optList1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optList1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optList1.Checked = True
        Me.optList1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optList1.CheckValue = "Y"
        Me.optList1.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.optList1.Location = New System.Drawing.Point(3, 6)
        Me.optList1.Name = "optList1"
        Me.optList1.Size = New System.Drawing.Size(63, 14)
        Me.optList1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optList1.TabIndex = 0
        Me.optList1.Text = "리스트"
        '
        'frmLabResultList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.pnlLabResultList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLabResultList"
        Me.pnlLabResultList.ResumeLayout(False)
        CType(Me.sprLabResult2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLabResult2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLabResult1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLabResult1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panSelect.ResumeLayout(False)
        Me.panList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlLabResultList As DevComponents.DotNetBar.PanelEx
    Friend WithEvents panSelect As DevComponents.DotNetBar.PanelEx
    Friend WithEvents panList As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmdFind As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprLabResult1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLabResult1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprLabResult2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLabResult2_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents optList2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optList1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents cmbLabCode As DevComponents.DotNetBar.Controls.ComboBoxEx
    Public WithEvents cmbLabs As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
