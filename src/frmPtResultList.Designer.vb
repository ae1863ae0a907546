Imports braneTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPtResultList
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
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color924636322797216151655", "DataAreaDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1014636322797216171656", "DataAreaDefault")
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1159636322797216181657")
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CheckBox1324636322797216201658")
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1383636322797216211659")
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1455636322797216231660")
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color1549636322797216251661")
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1597636322797216261661")
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim appearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPtResultList))
        Me.pnlPtResultList = New DevComponents.DotNetBar.PanelEx()
        Me.sprPtResult = New FarPoint.Win.Spread.FpSpread()
        Me.sprPtResult_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlPtResultList.SuspendLayout()
        CType(Me.sprPtResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPtResult_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPtResultList
        '
        Me.pnlPtResultList.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlPtResultList.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlPtResultList.Controls.Add(Me.sprPtResult)
        Me.pnlPtResultList.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlPtResultList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPtResultList.Location = New System.Drawing.Point(0, 0)
        Me.pnlPtResultList.Name = "pnlPtResultList"
        Me.pnlPtResultList.Size = New System.Drawing.Size(797, 562)
        Me.pnlPtResultList.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlPtResultList.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlPtResultList.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlPtResultList.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlPtResultList.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlPtResultList.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlPtResultList.Style.GradientAngle = 90
        Me.pnlPtResultList.TabIndex = 0
        Me.pnlPtResultList.Text = "PanelEx1"
        '
        'sprPtResult
        '
        Me.sprPtResult.AccessibleDescription = "sprXrayResult, Sheet1, Row 0, Column 0, "
        Me.sprPtResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPtResult.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprPtResult.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprPtResult.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPtResult.HorizontalScrollBar.Name = ""
        Me.sprPtResult.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprPtResult.HorizontalScrollBar.TabIndex = 45
        Me.sprPtResult.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPtResult.Location = New System.Drawing.Point(0, 0)
        Me.sprPtResult.Name = "sprPtResult"
        NamedStyle2.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType1.MaxLength = 60
        NamedStyle3.CellType = TextCellType1
        NamedStyle3.Font = New System.Drawing.Font("돋움", 9.0!)
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Parent = "DataAreaDefault"
        NamedStyle3.Renderer = TextCellType1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType2.Static = True
        NamedStyle1.CellType = TextCellType2
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = TextCellType2
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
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
        TextCellType5.Static = True
        NamedStyle8.CellType = TextCellType5
        NamedStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = TextCellType5
        NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle2, NamedStyle3, NamedStyle1, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.sprPtResult.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPtResult_Sheet1})
        Me.sprPtResult.Size = New System.Drawing.Size(797, 562)
        Me.sprPtResult.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprPtResult.TabIndex = 248
        Me.sprPtResult.TabStripRatio = 0.6R
        appearance1.BackColor = System.Drawing.SystemColors.Info
        appearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        appearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPtResult.TextTipAppearance = appearance1
        Me.sprPtResult.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPtResult.VerticalScrollBar.Name = ""
        Me.sprPtResult.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprPtResult.VerticalScrollBar.TabIndex = 46
        '
        'sprPtResult_Sheet1
        '
        Me.sprPtResult_Sheet1.Reset()
        Me.sprPtResult_Sheet1.SheetName = "Sheet1"
        '데이터 모델을 설정합니다.
        Me.sprPtResult_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPtResult_Sheet1.ColumnCount = 12
        Me.sprPtResult_Sheet1.RowCount = 0
        Me.sprPtResult_Sheet1.ActiveColumnIndex = -1
        Me.sprPtResult_Sheet1.ActiveRowIndex = -1
        Me.sprPtResult_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.sprPtResult_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPtResult_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPtResult_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprPtResult_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPtResult_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPtResult_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPtResult_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprPtResult_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "처방일자"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "외입"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "C"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "코드"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "약수가명칭"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "일투"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "D"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "총"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "참고"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "시작시간"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "종료시간"
        Me.sprPtResult_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "User"
        Me.sprPtResult_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.sprPtResult_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.sprPtResult_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprPtResult_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPtResult_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPtResult_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprPtResult_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPtResult_Sheet1.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.sprPtResult_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        TextCellType6.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(0).CellType = TextCellType6
        Me.sprPtResult_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(0).Label = "처방일자"
        Me.sprPtResult_Sheet1.Columns.Get(0).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(0).Width = 75.0!
        TextCellType7.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(1).CellType = TextCellType7
        Me.sprPtResult_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(1).Label = "외입"
        Me.sprPtResult_Sheet1.Columns.Get(1).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(1).Width = 39.0!
        Me.sprPtResult_Sheet1.Columns.Get(2).CellType = CheckBoxCellType2
        Me.sprPtResult_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(2).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(2).Width = 20.0!
        TextCellType8.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(3).CellType = TextCellType8
        Me.sprPtResult_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPtResult_Sheet1.Columns.Get(3).Label = "코드"
        Me.sprPtResult_Sheet1.Columns.Get(3).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(3).Width = 57.0!
        TextCellType9.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(4).CellType = TextCellType9
        Me.sprPtResult_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPtResult_Sheet1.Columns.Get(4).Label = "약수가명칭"
        Me.sprPtResult_Sheet1.Columns.Get(4).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(4).Width = 204.0!
        TextCellType10.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(5).CellType = TextCellType10
        Me.sprPtResult_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPtResult_Sheet1.Columns.Get(5).Label = "일투"
        Me.sprPtResult_Sheet1.Columns.Get(5).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(5).Width = 36.0!
        TextCellType11.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(6).CellType = TextCellType11
        Me.sprPtResult_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPtResult_Sheet1.Columns.Get(6).Label = "D"
        Me.sprPtResult_Sheet1.Columns.Get(6).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(6).Width = 20.0!
        TextCellType12.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(7).CellType = TextCellType12
        Me.sprPtResult_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(7).Label = "총"
        Me.sprPtResult_Sheet1.Columns.Get(7).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(7).Width = 26.0!
        Me.sprPtResult_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        TextCellType13.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(8).CellType = TextCellType13
        Me.sprPtResult_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sprPtResult_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPtResult_Sheet1.Columns.Get(8).Label = "참고"
        Me.sprPtResult_Sheet1.Columns.Get(8).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(8).Width = 98.0!
        TextCellType14.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(9).CellType = TextCellType14
        Me.sprPtResult_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(9).Label = "시작시간"
        Me.sprPtResult_Sheet1.Columns.Get(9).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(9).Width = 84.0!
        TextCellType15.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(10).CellType = TextCellType15
        Me.sprPtResult_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(10).Label = "종료시간"
        Me.sprPtResult_Sheet1.Columns.Get(10).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(10).Width = 84.0!
        TextCellType16.Static = True
        Me.sprPtResult_Sheet1.Columns.Get(11).CellType = TextCellType16
        Me.sprPtResult_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPtResult_Sheet1.Columns.Get(11).Label = "User"
        Me.sprPtResult_Sheet1.Columns.Get(11).Locked = True
        Me.sprPtResult_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPtResult_Sheet1.Columns.Get(11).Width = 73.0!
        Me.sprPtResult_Sheet1.DefaultStyleName = "Text1014636322797216171656"
        Me.sprPtResult_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPtResult_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPtResult_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprPtResult_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPtResult_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPtResult_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPtResult_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprPtResult_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPtResult_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPtResult_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPtResult_Sheet1.RowHeader.Columns.Get(0).Width = 23.0!
        Me.sprPtResult_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.sprPtResult_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprPtResult_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPtResult_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPtResult_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprPtResult_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPtResult_Sheet1.RowHeader.Visible = False
        Me.sprPtResult_Sheet1.Rows.Default.Height = 18.0!
        Me.sprPtResult_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.sprPtResult_Sheet1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPtResult_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.sprPtResult_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprPtResult_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPtResult_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprPtResult_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprPtResult_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPtResult_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmPtResultList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.pnlPtResultList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPtResultList"
        Me.pnlPtResultList.ResumeLayout(False)
        CType(Me.sprPtResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPtResult_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlPtResultList As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprPtResult As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPtResult_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
