Imports braneTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXrayResultList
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
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color924636322780694296659", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1014636322780694306660", "DataAreaDefault")
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1159636322780694336661")
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CheckBox1383636322780694376664")
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1559636322780694396665")
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1631636322780694416666")
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color1689636322780694436667")
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1737636322780694446668")
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXrayResultList))
        Me.pnlXrayResultList = New DevComponents.DotNetBar.PanelEx()
        Me.sprXrayResult = New FarPoint.Win.Spread.FpSpread()
        Me.sprXrayResult_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlXrayResultList.SuspendLayout()
        CType(Me.sprXrayResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprXrayResult_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlXrayResultList
        '
        Me.pnlXrayResultList.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlXrayResultList.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.pnlXrayResultList.Controls.Add(Me.sprXrayResult)
        Me.pnlXrayResultList.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlXrayResultList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlXrayResultList.Location = New System.Drawing.Point(0, 0)
        Me.pnlXrayResultList.Name = "pnlXrayResultList"
        Me.pnlXrayResultList.Size = New System.Drawing.Size(797, 609)
        '
        '
        '
        Me.pnlXrayResultList.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlXrayResultList.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlXrayResultList.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlXrayResultList.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlXrayResultList.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlXrayResultList.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlXrayResultList.Style.GradientAngle = 90
        Me.pnlXrayResultList.TabIndex = 0
        Me.pnlXrayResultList.Text = "PanelEx1"
        '
        'sprXrayResult
        '
        Me.sprXrayResult.AccessibleDescription = "sprXrayResult, Sheet1, Row 0, Column 0, "
        Me.sprXrayResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprXrayResult.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprXrayResult.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprXrayResult.HorizontalScrollBar.Name = ""
        Me.sprXrayResult.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprXrayResult.HorizontalScrollBar.TabIndex = 38
        Me.sprXrayResult.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprXrayResult.Location = New System.Drawing.Point(0, 0)
        Me.sprXrayResult.Name = "sprXrayResult"
        NamedStyle1.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Parent = "DataAreaDefault"
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType6.MaxLength = 60
        NamedStyle2.CellType = TextCellType6
        NamedStyle2.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType6
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType5.Static = True
        NamedStyle3.CellType = TextCellType5
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = TextCellType5
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.CellType = CheckBoxCellType1
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Renderer = CheckBoxCellType1
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType3.Static = True
        NamedStyle5.CellType = TextCellType3
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = TextCellType3
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType4.Static = True
        NamedStyle6.CellType = TextCellType4
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = TextCellType4
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        NamedStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        TextCellType2.Static = True
        NamedStyle8.CellType = TextCellType2
        NamedStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = TextCellType2
        NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprXrayResult.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.sprXrayResult.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprXrayResult_Sheet1})
        Me.sprXrayResult.Size = New System.Drawing.Size(797, 609)
        Me.sprXrayResult.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprXrayResult.TabIndex = 247
        Me.sprXrayResult.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprXrayResult.TextTipAppearance = TipAppearance1
        Me.sprXrayResult.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprXrayResult.VerticalScrollBar.Name = ""
        Me.sprXrayResult.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprXrayResult.VerticalScrollBar.TabIndex = 39
        Me.sprXrayResult.SetActiveViewport(0, -1, -1)
        '
        'sprXrayResult_Sheet1
        '
        Me.sprXrayResult_Sheet1.Reset()
        Me.sprXrayResult_Sheet1.SheetName = "Sheet1"
        Me.sprXrayResult_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprXrayResult_Sheet1.ColumnCount = 24
        Me.sprXrayResult_Sheet1.RowCount = 0
        Me.sprXrayResult_Sheet1.ActiveColumnIndex = -1
        Me.sprXrayResult_Sheet1.ActiveRowIndex = -1
        Me.sprXrayResult_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.sprXrayResult_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprXrayResult_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprXrayResult_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprXrayResult_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprXrayResult_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprXrayResult_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprXrayResult_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprXrayResult_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "처방일자"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "외입"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "촬영일자"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "C"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "판"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "코드"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "약수가명칭"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "일투"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "총"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "참고"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "PACS"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "User"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "사업"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "외/입"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "유형"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "진"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "일자"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "구"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "세"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "gdAuto"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "chAuto"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "jrAuto"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "jyAuto"
        Me.sprXrayResult_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Dup"
        Me.sprXrayResult_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.sprXrayResult_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.sprXrayResult_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprXrayResult_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprXrayResult_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprXrayResult_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprXrayResult_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprXrayResult_Sheet1.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.sprXrayResult_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.sprXrayResult_Sheet1.Columns.Get(0).Label = "처방일자"
        Me.sprXrayResult_Sheet1.Columns.Get(0).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(0).Width = 75.0!
        Me.sprXrayResult_Sheet1.Columns.Get(1).Label = "외입"
        Me.sprXrayResult_Sheet1.Columns.Get(1).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(1).Width = 37.0!
        Me.sprXrayResult_Sheet1.Columns.Get(2).Label = "촬영일자"
        Me.sprXrayResult_Sheet1.Columns.Get(2).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(2).Width = 75.0!
        Me.sprXrayResult_Sheet1.Columns.Get(3).CellType = CheckBoxCellType3
        Me.sprXrayResult_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprXrayResult_Sheet1.Columns.Get(3).Label = "C"
        Me.sprXrayResult_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprXrayResult_Sheet1.Columns.Get(3).Width = 22.0!
        Me.sprXrayResult_Sheet1.Columns.Get(4).CellType = CheckBoxCellType4
        Me.sprXrayResult_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprXrayResult_Sheet1.Columns.Get(4).Label = "판"
        Me.sprXrayResult_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprXrayResult_Sheet1.Columns.Get(4).Width = 22.0!
        TextCellType1.Static = True
        Me.sprXrayResult_Sheet1.Columns.Get(5).CellType = TextCellType1
        Me.sprXrayResult_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprXrayResult_Sheet1.Columns.Get(5).Label = "코드"
        Me.sprXrayResult_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprXrayResult_Sheet1.Columns.Get(5).Width = 61.0!
        Me.sprXrayResult_Sheet1.Columns.Get(6).Label = "약수가명칭"
        Me.sprXrayResult_Sheet1.Columns.Get(6).StyleName = "Static1559636322780694396665"
        Me.sprXrayResult_Sheet1.Columns.Get(6).Width = 207.0!
        Me.sprXrayResult_Sheet1.Columns.Get(7).Label = "일투"
        Me.sprXrayResult_Sheet1.Columns.Get(7).StyleName = "Static1631636322780694416666"
        Me.sprXrayResult_Sheet1.Columns.Get(7).Width = 39.0!
        Me.sprXrayResult_Sheet1.Columns.Get(8).Label = "총"
        Me.sprXrayResult_Sheet1.Columns.Get(8).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(8).Width = 26.0!
        Me.sprXrayResult_Sheet1.Columns.Get(9).Label = "참고"
        Me.sprXrayResult_Sheet1.Columns.Get(9).StyleName = "Static1737636322780694446668"
        Me.sprXrayResult_Sheet1.Columns.Get(9).Width = 104.0!
        Me.sprXrayResult_Sheet1.Columns.Get(10).Label = "PACS"
        Me.sprXrayResult_Sheet1.Columns.Get(10).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(10).Width = 50.0!
        Me.sprXrayResult_Sheet1.Columns.Get(11).Label = "User"
        Me.sprXrayResult_Sheet1.Columns.Get(11).StyleName = "Static1559636322780694396665"
        Me.sprXrayResult_Sheet1.Columns.Get(11).Width = 74.0!
        Me.sprXrayResult_Sheet1.Columns.Get(12).Label = "사업"
        Me.sprXrayResult_Sheet1.Columns.Get(12).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(12).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(12).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(13).Label = "외/입"
        Me.sprXrayResult_Sheet1.Columns.Get(13).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(13).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(13).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(14).Label = "유형"
        Me.sprXrayResult_Sheet1.Columns.Get(14).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(14).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(14).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(15).Label = "진"
        Me.sprXrayResult_Sheet1.Columns.Get(15).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(15).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(15).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(16).Label = "일자"
        Me.sprXrayResult_Sheet1.Columns.Get(16).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(16).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(16).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(17).Label = "구"
        Me.sprXrayResult_Sheet1.Columns.Get(17).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(17).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(17).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(18).Label = "세"
        Me.sprXrayResult_Sheet1.Columns.Get(18).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(18).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(18).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(19).Label = "gdAuto"
        Me.sprXrayResult_Sheet1.Columns.Get(19).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(19).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(19).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(20).Label = "chAuto"
        Me.sprXrayResult_Sheet1.Columns.Get(20).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(20).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(20).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(21).Label = "jrAuto"
        Me.sprXrayResult_Sheet1.Columns.Get(21).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(21).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(21).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(22).Label = "jyAuto"
        Me.sprXrayResult_Sheet1.Columns.Get(22).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(22).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(22).Width = 32.0!
        Me.sprXrayResult_Sheet1.Columns.Get(23).Label = "Dup"
        Me.sprXrayResult_Sheet1.Columns.Get(23).StyleName = "Static1159636322780694336661"
        Me.sprXrayResult_Sheet1.Columns.Get(23).Visible = False
        Me.sprXrayResult_Sheet1.Columns.Get(23).Width = 32.0!
        Me.sprXrayResult_Sheet1.DefaultStyleName = "Text1014636322780694306660"
        Me.sprXrayResult_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprXrayResult_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprXrayResult_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprXrayResult_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprXrayResult_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprXrayResult_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprXrayResult_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprXrayResult_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprXrayResult_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprXrayResult_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprXrayResult_Sheet1.RowHeader.Columns.Get(0).Width = 23.0!
        Me.sprXrayResult_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.sprXrayResult_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprXrayResult_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprXrayResult_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprXrayResult_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprXrayResult_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprXrayResult_Sheet1.RowHeader.Visible = False
        Me.sprXrayResult_Sheet1.Rows.Default.Height = 18.0!
        Me.sprXrayResult_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.sprXrayResult_Sheet1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprXrayResult_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.sprXrayResult_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprXrayResult_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprXrayResult_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprXrayResult_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprXrayResult_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprXrayResult_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmXrayResultList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 609)
        Me.Controls.Add(Me.pnlXrayResultList)
        Me.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmXrayResultList"
        Me.pnlXrayResultList.ResumeLayout(False)
        CType(Me.sprXrayResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprXrayResult_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlXrayResultList As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprXrayResult As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprXrayResult_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
