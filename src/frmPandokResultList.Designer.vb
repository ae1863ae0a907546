<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPandokResultList
    Inherits System.Windows.Forms.Form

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
        Dim NamedStyle19 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color924636322793964175653", "DataAreaDefault")
        Dim NamedStyle20 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1014636322793964205655", "DataAreaDefault")
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle21 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1159636322793964225656")
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle22 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1336636322793964265658")
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle23 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1444636322793964305660")
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance9 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim EnhancedFocusIndicatorRenderer3 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer9 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer10 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPandokResultList))
        Me.pnlPandokResultList = New DevComponents.DotNetBar.PanelEx()
        Me.panPandok = New DevComponents.DotNetBar.PanelEx()
        Me.sprPandokResult = New FarPoint.Win.Spread.FpSpread()
        Me.sprPandokResult_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.panSelect = New DevComponents.DotNetBar.PanelEx()
        Me.cmdFind = New DevComponents.DotNetBar.ButtonX()
        Me.cmbPart = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.pnlPandokResultList.SuspendLayout()
        Me.panPandok.SuspendLayout()
        CType(Me.sprPandokResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPandokResult_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPandokResultList
        '
        Me.pnlPandokResultList.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlPandokResultList.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlPandokResultList.Controls.Add(Me.panPandok)
        Me.pnlPandokResultList.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlPandokResultList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPandokResultList.Location = New System.Drawing.Point(0, 0)
        Me.pnlPandokResultList.Name = "pnlPandokResultList"
        Me.pnlPandokResultList.Size = New System.Drawing.Size(797, 562)
        Me.pnlPandokResultList.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlPandokResultList.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlPandokResultList.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlPandokResultList.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlPandokResultList.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlPandokResultList.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlPandokResultList.Style.GradientAngle = 90
        Me.pnlPandokResultList.TabIndex = 0
        Me.pnlPandokResultList.Text = "PanelEx1"
        '
        'panPandok
        '
        Me.panPandok.CanvasColor = System.Drawing.SystemColors.Control
        Me.panPandok.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.panPandok.Controls.Add(Me.sprPandokResult)
        Me.panPandok.Controls.Add(Me.panSelect)
        Me.panPandok.DisabledBackColor = System.Drawing.Color.Empty
        Me.panPandok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panPandok.Location = New System.Drawing.Point(0, 0)
        Me.panPandok.Name = "panPandok"
        Me.panPandok.Size = New System.Drawing.Size(797, 562)
        Me.panPandok.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.panPandok.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.panPandok.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.panPandok.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.panPandok.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.panPandok.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.panPandok.Style.GradientAngle = 90
        Me.panPandok.TabIndex = 5
        Me.panPandok.Text = "PanelEx1"
        '
        'sprPandokResult
        '
        Me.sprPandokResult.AccessibleDescription = "sprPandokResult1, Sheet1, Row 0, Column 0, "
        Me.sprPandokResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPandokResult.FocusRenderer = EnhancedFocusIndicatorRenderer3
        Me.sprPandokResult.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprPandokResult.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPandokResult.HorizontalScrollBar.Name = ""
        Me.sprPandokResult.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer9
        Me.sprPandokResult.HorizontalScrollBar.TabIndex = 35
        Me.sprPandokResult.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPandokResult.Location = New System.Drawing.Point(0, 36)
        Me.sprPandokResult.Name = "sprPandokResult"
        NamedStyle19.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle19.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle19.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle19.Parent = "DataAreaDefault"
        NamedStyle19.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType11.MaxLength = 60
        NamedStyle20.CellType = TextCellType11
        NamedStyle20.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle20.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle20.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle20.Parent = "DataAreaDefault"
        NamedStyle20.Renderer = TextCellType11
        NamedStyle20.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType12.Static = True
        NamedStyle21.CellType = TextCellType12
        NamedStyle21.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle21.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle21.Renderer = TextCellType12
        NamedStyle21.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        TextCellType13.Static = True
        NamedStyle22.CellType = TextCellType13
        NamedStyle22.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle22.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle22.Renderer = TextCellType13
        NamedStyle22.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        TextCellType14.Static = True
        TextCellType14.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType14.WordWrap = True
        NamedStyle23.CellType = TextCellType14
        NamedStyle23.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle23.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle23.Renderer = TextCellType14
        NamedStyle23.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprPandokResult.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle19, NamedStyle20, NamedStyle21, NamedStyle22, NamedStyle23})
        Me.sprPandokResult.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPandokResult_Sheet1})
        Me.sprPandokResult.Size = New System.Drawing.Size(797, 526)
        Me.sprPandokResult.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprPandokResult.TabIndex = 247
        Me.sprPandokResult.TabStripRatio = 0.6R
        TipAppearance9.BackColor = System.Drawing.SystemColors.Info
        TipAppearance9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPandokResult.TextTipAppearance = TipAppearance9
        Me.sprPandokResult.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPandokResult.VerticalScrollBar.Name = ""
        Me.sprPandokResult.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer10
        Me.sprPandokResult.VerticalScrollBar.TabIndex = 36
        Me.sprPandokResult.SetActiveViewport(0, -1, -1)
        '
        'sprPandokResult_Sheet1
        '
        Me.sprPandokResult_Sheet1.Reset()
        Me.sprPandokResult_Sheet1.SheetName = "Sheet1"
        '데이터 원본을 설정하지 마십시오. '바인딩을 수행하려면 sprPandokResult_Sheet1.DataSource = <<!데이터 원본은 소스를 나타냅니다. IEnumerable!>>
        Me.sprPandokResult_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPandokResult_Sheet1.ColumnCount = 8
        Me.sprPandokResult_Sheet1.RowCount = 0
        Me.sprPandokResult_Sheet1.ActiveColumnIndex = -1
        Me.sprPandokResult_Sheet1.ActiveRowIndex = -1
        Me.sprPandokResult_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.sprPandokResult_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPandokResult_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPandokResult_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprPandokResult_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPandokResult_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPandokResult_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPandokResult_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprPandokResult_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPandokResult_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "처방일자"
        Me.sprPandokResult_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "외입"
        Me.sprPandokResult_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "판독일자"
        Me.sprPandokResult_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "코드"
        Me.sprPandokResult_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "약수가명칭"
        Me.sprPandokResult_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "판독번호"
        Me.sprPandokResult_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "판독결과"
        Me.sprPandokResult_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "판독의사"
        Me.sprPandokResult_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.sprPandokResult_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprPandokResult_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprPandokResult_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPandokResult_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPandokResult_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprPandokResult_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPandokResult_Sheet1.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.sprPandokResult_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.sprPandokResult_Sheet1.Columns.Get(0).Label = "처방일자"
        Me.sprPandokResult_Sheet1.Columns.Get(0).StyleName = "Static1159636322793964225656"
        Me.sprPandokResult_Sheet1.Columns.Get(0).Width = 73.0!
        Me.sprPandokResult_Sheet1.Columns.Get(1).Label = "외입"
        Me.sprPandokResult_Sheet1.Columns.Get(1).StyleName = "Static1159636322793964225656"
        Me.sprPandokResult_Sheet1.Columns.Get(1).Width = 34.0!
        Me.sprPandokResult_Sheet1.Columns.Get(2).Label = "판독일자"
        Me.sprPandokResult_Sheet1.Columns.Get(2).StyleName = "Static1159636322793964225656"
        Me.sprPandokResult_Sheet1.Columns.Get(2).Width = 73.0!
        Me.sprPandokResult_Sheet1.Columns.Get(3).Label = "코드"
        Me.sprPandokResult_Sheet1.Columns.Get(3).StyleName = "Static1336636322793964265658"
        Me.sprPandokResult_Sheet1.Columns.Get(3).Width = 62.0!
        Me.sprPandokResult_Sheet1.Columns.Get(4).Label = "약수가명칭"
        Me.sprPandokResult_Sheet1.Columns.Get(4).StyleName = "Static1336636322793964265658"
        Me.sprPandokResult_Sheet1.Columns.Get(4).Width = 133.0!
        Me.sprPandokResult_Sheet1.Columns.Get(5).Label = "판독번호"
        Me.sprPandokResult_Sheet1.Columns.Get(5).StyleName = "Static1159636322793964225656"
        Me.sprPandokResult_Sheet1.Columns.Get(5).Width = 82.0!
        Me.sprPandokResult_Sheet1.Columns.Get(6).Label = "판독결과"
        Me.sprPandokResult_Sheet1.Columns.Get(6).StyleName = "Static1444636322793964305660"
        Me.sprPandokResult_Sheet1.Columns.Get(6).Width = 298.0!
        Me.sprPandokResult_Sheet1.Columns.Get(7).Label = "판독의사"
        Me.sprPandokResult_Sheet1.Columns.Get(7).StyleName = "Static1336636322793964265658"
        Me.sprPandokResult_Sheet1.Columns.Get(7).Width = 66.0!
        Me.sprPandokResult_Sheet1.DefaultStyleName = "Text1014636322793964205655"
        Me.sprPandokResult_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPandokResult_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPandokResult_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprPandokResult_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPandokResult_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPandokResult_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPandokResult_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprPandokResult_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPandokResult_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPandokResult_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPandokResult_Sheet1.RowHeader.Columns.Get(0).Width = 23.0!
        Me.sprPandokResult_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprPandokResult_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprPandokResult_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPandokResult_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPandokResult_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprPandokResult_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPandokResult_Sheet1.RowHeader.Visible = False
        Me.sprPandokResult_Sheet1.Rows.Default.Height = 18.0!
        Me.sprPandokResult_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.sprPandokResult_Sheet1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPandokResult_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprPandokResult_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprPandokResult_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPandokResult_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPandokResult_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprPandokResult_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPandokResult_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'panSelect
        '
        Me.panSelect.CanvasColor = System.Drawing.SystemColors.Control
        Me.panSelect.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.panSelect.Controls.Add(Me.cmdFind)
        Me.panSelect.Controls.Add(Me.cmbPart)
        Me.panSelect.Controls.Add(Me.LabelX1)
        Me.panSelect.DisabledBackColor = System.Drawing.Color.Empty
        Me.panSelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.panSelect.Location = New System.Drawing.Point(0, 0)
        Me.panSelect.Name = "panSelect"
        Me.panSelect.Size = New System.Drawing.Size(797, 36)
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
        Me.cmdFind.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdFind.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdFind.Location = New System.Drawing.Point(643, 5)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdFind.Size = New System.Drawing.Size(61, 24)
        Me.cmdFind.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdFind.Symbol = ChrW(&HF002)
        Me.cmdFind.SymbolSize = 12.0!
        Me.cmdFind.TabIndex = 193
        Me.cmdFind.Text = "조회"
        '
        'cmbPart
        '
        Me.cmbPart.DisplayMember = "Text"
        Me.cmbPart.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPart.FormattingEnabled = True
        Me.cmbPart.ItemHeight = 15
        Me.cmbPart.Location = New System.Drawing.Point(398, 7)
        Me.cmbPart.Name = "cmbPart"
        Me.cmbPart.Size = New System.Drawing.Size(241, 21)
        Me.cmbPart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbPart.TabIndex = 142
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(339, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(60, 23)
        Me.LabelX1.TabIndex = 141
        Me.LabelX1.Tag = ""
        Me.LabelX1.Text = "촬영부위"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'frmPandokResultList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.pnlPandokResultList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPandokResultList"
        Me.pnlPandokResultList.ResumeLayout(False)
        Me.panPandok.ResumeLayout(False)
        CType(Me.sprPandokResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPandokResult_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panSelect.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPandokResultList As DevComponents.DotNetBar.PanelEx
    Friend WithEvents panPandok As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprPandokResult As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPandokResult_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents panSelect As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdFind As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbPart As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
