Imports braneTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmWardActing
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
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color1102636324432600460287", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1202636324432600670299", "DataAreaDefault")
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1393636324432600690300")
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1460636324432600700301")
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1515636324432600710302")
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1559636324432600720302")
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1603636324432600730303")
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1639636324432600740303")
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Empty1691636324432600750304")
        Dim EmptyCellType1 As FarPoint.Win.Spread.CellType.EmptyCellType = New FarPoint.Win.Spread.CellType.EmptyCellType()
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("BorderEx1740636324432600800307")
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Empty1814636324432600820308")
        Dim EmptyCellType2 As FarPoint.Win.Spread.CellType.EmptyCellType = New FarPoint.Win.Spread.CellType.EmptyCellType()
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Time1910636324432600830308")
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWardActing))
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("BorderEx1959636324432600840309")
        Dim NamedStyle14 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Empty2033636324432600850310")
        Dim EmptyCellType3 As FarPoint.Win.Spread.CellType.EmptyCellType = New FarPoint.Win.Spread.CellType.EmptyCellType()
        Dim NamedStyle15 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Empty2275636324432600880311")
        Dim EmptyCellType4 As FarPoint.Win.Spread.CellType.EmptyCellType = New FarPoint.Win.Spread.CellType.EmptyCellType()
        Dim NamedStyle16 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Empty2517636324432600920314")
        Dim EmptyCellType5 As FarPoint.Win.Spread.CellType.EmptyCellType = New FarPoint.Win.Spread.CellType.EmptyCellType()
        Dim NamedStyle17 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Empty2759636324432600950315")
        Dim EmptyCellType6 As FarPoint.Win.Spread.CellType.EmptyCellType = New FarPoint.Win.Spread.CellType.EmptyCellType()
        Dim NamedStyle18 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Empty3001636324432600980317")
        Dim EmptyCellType7 As FarPoint.Win.Spread.CellType.EmptyCellType = New FarPoint.Win.Spread.CellType.EmptyCellType()
        Dim NamedStyle19 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("BorderEx3091636324432600990318")
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim NamedStyle20 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Time3158636324432601000318")
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim InputMap4 As FarPoint.Win.Spread.InputMap
        Dim InputMap5 As FarPoint.Win.Spread.InputMap
        Dim InputMap6 As FarPoint.Win.Spread.InputMap
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType7 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Me.pnlWardActing = New DevComponents.DotNetBar.PanelEx()
        Me.sprWardActing = New FarPoint.Win.Spread.FpSpread()
        Me.sprWardActing_Sheet1 = New FarPoint.Win.Spread.SheetView()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap3 = New FarPoint.Win.Spread.InputMap()
        InputMap4 = New FarPoint.Win.Spread.InputMap()
        InputMap5 = New FarPoint.Win.Spread.InputMap()
        InputMap6 = New FarPoint.Win.Spread.InputMap()
        Me.pnlWardActing.SuspendLayout()
        CType(Me.sprWardActing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWardActing_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlWardActing
        '
        Me.pnlWardActing.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlWardActing.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.pnlWardActing.Controls.Add(Me.sprWardActing)
        Me.pnlWardActing.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlWardActing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWardActing.Location = New System.Drawing.Point(0, 0)
        Me.pnlWardActing.Name = "pnlWardActing"
        Me.pnlWardActing.Size = New System.Drawing.Size(797, 562)
        Me.pnlWardActing.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlWardActing.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlWardActing.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlWardActing.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlWardActing.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlWardActing.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlWardActing.Style.GradientAngle = 90
        Me.pnlWardActing.TabIndex = 0
        Me.pnlWardActing.Text = "PanelEx1"
        '
        'sprWardActing
        '
        Me.sprWardActing.AccessibleDescription = "sprWardActing, Acting, Row 0, Column 0, "
        Me.sprWardActing.AllowDragDrop = True
        Me.sprWardActing.AllowUserFormulas = True
        Me.sprWardActing.BackColor = System.Drawing.Color.White
        Me.sprWardActing.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprWardActing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprWardActing.EditModeReplace = True
        Me.sprWardActing.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprWardActing.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprWardActing.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprWardActing.HorizontalScrollBar.Name = ""
        Me.sprWardActing.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprWardActing.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprWardActing.Location = New System.Drawing.Point(0, 0)
        Me.sprWardActing.Name = "sprWardActing"
        NamedStyle1.BackColor = System.Drawing.Color.Empty
        NamedStyle1.Font = New System.Drawing.Font("굴림", 9.0!)
        NamedStyle1.ForeColor = System.Drawing.Color.Empty
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle1.Parent = "DataAreaDefault"
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle2.BackColor = System.Drawing.Color.Empty
        TextCellType1.MaxLength = 32000
        NamedStyle2.CellType = TextCellType1
        NamedStyle2.Font = New System.Drawing.Font("굴림", 9.0!)
        NamedStyle2.ForeColor = System.Drawing.Color.Empty
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType1
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle3.BackColor = System.Drawing.Color.Empty
        TextCellType2.Static = True
        NamedStyle3.CellType = TextCellType2
        NamedStyle3.ForeColor = System.Drawing.Color.Empty
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.Renderer = TextCellType2
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.Empty
        TextCellType3.MaxLength = 8
        NamedStyle4.CellType = TextCellType3
        NamedStyle4.ForeColor = System.Drawing.Color.Empty
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle4.Renderer = TextCellType3
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.Empty
        TextCellType4.MaxLength = 60
        NamedStyle5.CellType = TextCellType4
        NamedStyle5.ForeColor = System.Drawing.Color.Empty
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle5.Renderer = TextCellType4
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        NamedStyle6.BackColor = System.Drawing.Color.Empty
        TextCellType5.MaxLength = 7
        NamedStyle6.CellType = TextCellType5
        NamedStyle6.ForeColor = System.Drawing.Color.Empty
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle6.Renderer = TextCellType5
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.Empty
        TextCellType6.MaxLength = 100
        NamedStyle7.CellType = TextCellType6
        NamedStyle7.ForeColor = System.Drawing.Color.Empty
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NamedStyle7.Renderer = TextCellType6
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.Color.Empty
        TextCellType7.Static = True
        NamedStyle8.CellType = TextCellType7
        NamedStyle8.ForeColor = System.Drawing.Color.Empty
        NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        NamedStyle8.Renderer = TextCellType7
        NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle9.BackColor = System.Drawing.Color.Empty
        NamedStyle9.CellType = EmptyCellType1
        NamedStyle9.ForeColor = System.Drawing.Color.Empty
        NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle9.Renderer = EmptyCellType1
        NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        NamedStyle10.Border = ComplexBorder1
        NamedStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        NamedStyle11.Border = ComplexBorder1
        NamedStyle11.CellType = EmptyCellType2
        NamedStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle11.Renderer = EmptyCellType2
        NamedStyle11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle12.BackColor = System.Drawing.Color.Empty
        DateTimeCellType1.Calendar = New System.Globalization.GregorianCalendar(System.Globalization.GregorianCalendarTypes.Localized)
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateTimeFormat = CType(5, FarPoint.Win.Spread.CellType.DateTimeFormat)
        DateTimeCellType1.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType1.TimeDefault = New Date(2021, 11, 17, 14, 41, 0, 0)
        DateTimeCellType1.TimeSeparator = ":"
        DateTimeCellType1.UserDefinedFormat = "HH:mm"
        NamedStyle12.CellType = DateTimeCellType1
        NamedStyle12.ForeColor = System.Drawing.Color.Empty
        NamedStyle12.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle12.Renderer = DateTimeCellType1
        NamedStyle12.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle13.BackColor = System.Drawing.Color.Empty
        NamedStyle13.Border = ComplexBorder1
        NamedStyle13.ForeColor = System.Drawing.Color.Empty
        NamedStyle13.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle13.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        NamedStyle14.Border = ComplexBorder1
        NamedStyle14.CellType = EmptyCellType3
        NamedStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle14.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle14.Renderer = EmptyCellType3
        NamedStyle14.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        NamedStyle15.Border = ComplexBorder1
        NamedStyle15.CellType = EmptyCellType4
        NamedStyle15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle15.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle15.Renderer = EmptyCellType4
        NamedStyle15.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        NamedStyle16.Border = ComplexBorder1
        NamedStyle16.CellType = EmptyCellType5
        NamedStyle16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle16.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle16.Renderer = EmptyCellType5
        NamedStyle16.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        NamedStyle17.Border = ComplexBorder1
        NamedStyle17.CellType = EmptyCellType6
        NamedStyle17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle17.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle17.Renderer = EmptyCellType6
        NamedStyle17.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        NamedStyle18.Border = ComplexBorder1
        NamedStyle18.CellType = EmptyCellType7
        NamedStyle18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle18.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle18.Renderer = EmptyCellType7
        NamedStyle18.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle19.BackColor = System.Drawing.Color.Empty
        NamedStyle19.Border = ComplexBorder2
        NamedStyle19.ForeColor = System.Drawing.Color.Empty
        NamedStyle19.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle19.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle20.BackColor = System.Drawing.Color.Empty
        NamedStyle20.Border = ComplexBorder2
        DateTimeCellType2.Calendar = New System.Globalization.GregorianCalendar(System.Globalization.GregorianCalendarTypes.Localized)
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateTimeFormat = CType(5, FarPoint.Win.Spread.CellType.DateTimeFormat)
        DateTimeCellType2.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType2.TimeDefault = New Date(2021, 11, 17, 14, 41, 0, 0)
        DateTimeCellType2.TimeSeparator = ":"
        DateTimeCellType2.UserDefinedFormat = "HH:mm"
        NamedStyle20.CellType = DateTimeCellType2
        NamedStyle20.ForeColor = System.Drawing.Color.Empty
        NamedStyle20.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle20.Renderer = DateTimeCellType2
        NamedStyle20.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing.RetainSelectionBlock = False
        Me.sprWardActing.ScrollBarMaxAlign = False
        Me.sprWardActing.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWardActing_Sheet1})
        Me.sprWardActing.Size = New System.Drawing.Size(797, 562)
        Me.sprWardActing.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprWardActing.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8, NamedStyle9, NamedStyle10, NamedStyle11, NamedStyle12, NamedStyle13, NamedStyle14, NamedStyle15, NamedStyle16, NamedStyle17, NamedStyle18, NamedStyle19, NamedStyle20})
        Me.sprWardActing.TabIndex = 247
        Me.sprWardActing.TabStrip.DefaultSheetTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprWardActing.TabStripRatio = 0.63R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprWardActing.TextTipAppearance = TipAppearance1
        Me.sprWardActing.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'InputMap1
        '
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StartEditing, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StartEditing, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StartEditing, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), CType(FarPoint.Win.Spread.SpreadActions.StartEditingFormula, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ClipboardCopy, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ClipboardCut, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ClipboardCopy, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ClipboardCut, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ShowSubEditor, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.SelectRow, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.Undo, Object))
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.Redo, Object))
        Me.sprWardActing.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'InputMap2
        '
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap2.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ClipboardCopy, Object))
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ClipboardCopy, Object))
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.Undo, Object))
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.Redo, Object))
        Me.sprWardActing.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.ReadOnly, InputMap2)
        '
        'InputMap3
        '
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StartEditing, Object))
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap3.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StartEditing, Object))
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), CType(FarPoint.Win.Spread.SpreadActions.StartEditingFormula, Object))
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), CType(FarPoint.Win.Spread.SpreadActions.ComboShowList, Object))
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), CType(FarPoint.Win.Spread.SpreadActions.ComboShowList, Object))
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ShowSubEditor, Object))
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.Undo, Object))
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.Redo, Object))
        Me.sprWardActing.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.RowMode, InputMap3)
        '
        'InputMap4
        '
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StopEditing, Object))
        InputMap4.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextRow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ExtendToNextRow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextRow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.ExtendToNextRow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToLastColumn, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToFirstCell, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToLastCell, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.ExtendToLastCell, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.SelectColumn, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), CType(FarPoint.Win.Spread.SpreadActions.SelectSheet, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.CancelEditing, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StopEditing, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ClearCell, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.DateTimeNow, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ShowSubEditor, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), CType(FarPoint.Win.Spread.SpreadActions.ComboShowList, Object))
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), CType(FarPoint.Win.Spread.SpreadActions.ComboShowList, Object))
        Me.sprWardActing.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        '
        'InputMap5
        '
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.None, Object))
        InputMap5.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ScrollToPreviousRow, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ScrollToNextRow, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ScrollToPreviousColumnVisual, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ScrollToNextColumnVisual, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ScrollToPreviousPageOfRows, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ScrollToNextPageOfRows, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ScrollToPreviousPageOfColumns, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ScrollToNextPageOfColumns, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ScrollToFirstColumn, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ScrollToLastColumn, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ScrollToFirstCell, Object))
        InputMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.ScrollToLastCell, Object))
        Me.sprWardActing.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.ReadOnly, InputMap5)
        '
        'InputMap6
        '
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StopEditing, Object))
        InputMap6.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextRow, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextRow, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToLastColumn, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToFirstCell, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), CType(FarPoint.Win.Spread.SpreadActions.MoveToLastCell, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.CancelEditing, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.StopEditing, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), CType(FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ClearCell, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.DateTimeNow, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), CType(FarPoint.Win.Spread.SpreadActions.ShowSubEditor, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), CType(FarPoint.Win.Spread.SpreadActions.ComboShowList, Object))
        InputMap6.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), CType(FarPoint.Win.Spread.SpreadActions.ComboShowList, Object))
        Me.sprWardActing.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.RowMode, InputMap6)
        Me.sprWardActing.SetActiveViewport(0, 1, 0)
        '
        'sprWardActing_Sheet1
        '
        Me.sprWardActing_Sheet1.Reset()
        Me.sprWardActing_Sheet1.SheetName = "Acting"
        Me.sprWardActing_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprWardActing_Sheet1.ColumnCount = 26
        Me.sprWardActing_Sheet1.RowCount = 0
        Me.sprWardActing_Sheet1.ActiveColumnIndex = -1
        Me.sprWardActing_Sheet1.ActiveRowIndex = -1
        Me.sprWardActing_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprWardActing_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardActing_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprWardActing_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprWardActing_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardActing_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardActing_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprWardActing_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprWardActing_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "처방일자"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명       칭"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "용법"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "참고사항"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "일투"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "P"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "C"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "간호사"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "시간"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "C"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "간호사"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "시간"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "C"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "간호사"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "시간"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "C"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "간호사"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "시간"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "C"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "간호사"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "시간"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "C"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "간호사"
        Me.sprWardActing_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "시간"
        Me.sprWardActing_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardActing_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprWardActing_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprWardActing_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardActing_Sheet1.Columns.Get(0).Label = "처방일자"
        Me.sprWardActing_Sheet1.Columns.Get(0).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(0).Width = 72.0!
        Me.sprWardActing_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(1).Label = "코드"
        Me.sprWardActing_Sheet1.Columns.Get(1).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(1).Width = 59.0!
        Me.sprWardActing_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(2).Label = "명       칭"
        Me.sprWardActing_Sheet1.Columns.Get(2).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprWardActing_Sheet1.Columns.Get(2).Width = 122.0!
        Me.sprWardActing_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(3).Label = "용법"
        Me.sprWardActing_Sheet1.Columns.Get(3).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(3).Width = 46.0!
        Me.sprWardActing_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(4).Label = "참고사항"
        Me.sprWardActing_Sheet1.Columns.Get(4).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(4).Width = 65.0!
        Me.sprWardActing_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprWardActing_Sheet1.Columns.Get(5).Label = "일투"
        Me.sprWardActing_Sheet1.Columns.Get(5).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(5).Width = 35.0!
        CheckBoxCellType1.Picture.False = CType(resources.GetObject("resource.False"), System.Drawing.Image)
        CheckBoxCellType1.Picture.Indeterminate = CType(resources.GetObject("resource.Indeterminate"), System.Drawing.Image)
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        CheckBoxCellType1.ThreeState = True
        Me.sprWardActing_Sheet1.Columns.Get(6).CellType = CheckBoxCellType1
        Me.sprWardActing_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(6).Label = "P"
        Me.sprWardActing_Sheet1.Columns.Get(6).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(6).Width = 18.0!
        Me.sprWardActing_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(7).Border = ComplexBorder1
        CheckBoxCellType2.Picture.False = CType(resources.GetObject("resource.False1"), System.Drawing.Image)
        CheckBoxCellType2.Picture.Indeterminate = CType(resources.GetObject("resource.Indeterminate1"), System.Drawing.Image)
        CheckBoxCellType2.Picture.True = CType(resources.GetObject("resource.True1"), System.Drawing.Image)
        CheckBoxCellType2.ThreeState = True
        Me.sprWardActing_Sheet1.Columns.Get(7).CellType = CheckBoxCellType2
        Me.sprWardActing_Sheet1.Columns.Get(7).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(7).Label = "C"
        Me.sprWardActing_Sheet1.Columns.Get(7).Locked = False
        Me.sprWardActing_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(7).Width = 18.0!
        Me.sprWardActing_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(8).Label = "간호사"
        Me.sprWardActing_Sheet1.Columns.Get(8).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(8).Width = 49.0!
        Me.sprWardActing_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(9).Label = "시간"
        Me.sprWardActing_Sheet1.Columns.Get(9).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(9).Width = 40.0!
        Me.sprWardActing_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(10).Border = ComplexBorder1
        CheckBoxCellType3.Picture.False = CType(resources.GetObject("resource.False2"), System.Drawing.Image)
        CheckBoxCellType3.Picture.Indeterminate = CType(resources.GetObject("resource.Indeterminate2"), System.Drawing.Image)
        CheckBoxCellType3.Picture.True = CType(resources.GetObject("resource.True2"), System.Drawing.Image)
        CheckBoxCellType3.ThreeState = True
        Me.sprWardActing_Sheet1.Columns.Get(10).CellType = CheckBoxCellType3
        Me.sprWardActing_Sheet1.Columns.Get(10).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(10).Label = "C"
        Me.sprWardActing_Sheet1.Columns.Get(10).Locked = False
        Me.sprWardActing_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(10).Width = 18.0!
        Me.sprWardActing_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(11).Label = "간호사"
        Me.sprWardActing_Sheet1.Columns.Get(11).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(11).Width = 49.0!
        Me.sprWardActing_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(12).Label = "시간"
        Me.sprWardActing_Sheet1.Columns.Get(12).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(12).Width = 40.0!
        Me.sprWardActing_Sheet1.Columns.Get(13).BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(13).Border = ComplexBorder1
        CheckBoxCellType4.Picture.False = CType(resources.GetObject("resource.False3"), System.Drawing.Image)
        CheckBoxCellType4.Picture.Indeterminate = CType(resources.GetObject("resource.Indeterminate3"), System.Drawing.Image)
        CheckBoxCellType4.Picture.True = CType(resources.GetObject("resource.True3"), System.Drawing.Image)
        CheckBoxCellType4.ThreeState = True
        Me.sprWardActing_Sheet1.Columns.Get(13).CellType = CheckBoxCellType4
        Me.sprWardActing_Sheet1.Columns.Get(13).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(13).Label = "C"
        Me.sprWardActing_Sheet1.Columns.Get(13).Locked = False
        Me.sprWardActing_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(13).Width = 18.0!
        Me.sprWardActing_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(14).Label = "간호사"
        Me.sprWardActing_Sheet1.Columns.Get(14).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(14).Width = 49.0!
        Me.sprWardActing_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(15).Label = "시간"
        Me.sprWardActing_Sheet1.Columns.Get(15).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(15).Width = 40.0!
        Me.sprWardActing_Sheet1.Columns.Get(16).BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(16).Border = ComplexBorder1
        CheckBoxCellType5.Picture.False = CType(resources.GetObject("resource.False4"), System.Drawing.Image)
        CheckBoxCellType5.Picture.Indeterminate = CType(resources.GetObject("resource.Indeterminate4"), System.Drawing.Image)
        CheckBoxCellType5.Picture.True = CType(resources.GetObject("resource.True4"), System.Drawing.Image)
        CheckBoxCellType5.ThreeState = True
        Me.sprWardActing_Sheet1.Columns.Get(16).CellType = CheckBoxCellType5
        Me.sprWardActing_Sheet1.Columns.Get(16).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(16).Label = "C"
        Me.sprWardActing_Sheet1.Columns.Get(16).Locked = False
        Me.sprWardActing_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(16).Width = 18.0!
        Me.sprWardActing_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(17).Label = "간호사"
        Me.sprWardActing_Sheet1.Columns.Get(17).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(17).Width = 49.0!
        Me.sprWardActing_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(18).Label = "시간"
        Me.sprWardActing_Sheet1.Columns.Get(18).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(18).Width = 40.0!
        Me.sprWardActing_Sheet1.Columns.Get(19).BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(19).Border = ComplexBorder1
        CheckBoxCellType6.Picture.False = CType(resources.GetObject("resource.False5"), System.Drawing.Image)
        CheckBoxCellType6.Picture.Indeterminate = CType(resources.GetObject("resource.Indeterminate5"), System.Drawing.Image)
        CheckBoxCellType6.Picture.True = CType(resources.GetObject("resource.True5"), System.Drawing.Image)
        CheckBoxCellType6.ThreeState = True
        Me.sprWardActing_Sheet1.Columns.Get(19).CellType = CheckBoxCellType6
        Me.sprWardActing_Sheet1.Columns.Get(19).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(19).Label = "C"
        Me.sprWardActing_Sheet1.Columns.Get(19).Locked = False
        Me.sprWardActing_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(19).Width = 18.0!
        Me.sprWardActing_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(20).Label = "간호사"
        Me.sprWardActing_Sheet1.Columns.Get(20).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(20).Width = 49.0!
        Me.sprWardActing_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(21).Label = "시간"
        Me.sprWardActing_Sheet1.Columns.Get(21).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(21).Width = 40.0!
        Me.sprWardActing_Sheet1.Columns.Get(22).BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(22).Border = ComplexBorder1
        CheckBoxCellType7.Picture.False = CType(resources.GetObject("resource.False6"), System.Drawing.Image)
        CheckBoxCellType7.Picture.Indeterminate = CType(resources.GetObject("resource.Indeterminate6"), System.Drawing.Image)
        CheckBoxCellType7.Picture.True = CType(resources.GetObject("resource.True6"), System.Drawing.Image)
        CheckBoxCellType7.ThreeState = True
        Me.sprWardActing_Sheet1.Columns.Get(22).CellType = CheckBoxCellType7
        Me.sprWardActing_Sheet1.Columns.Get(22).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprWardActing_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(22).Label = "C"
        Me.sprWardActing_Sheet1.Columns.Get(22).Locked = False
        Me.sprWardActing_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(22).Width = 18.0!
        Me.sprWardActing_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprWardActing_Sheet1.Columns.Get(23).Label = "간호사"
        Me.sprWardActing_Sheet1.Columns.Get(23).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(23).Width = 49.0!
        Me.sprWardActing_Sheet1.Columns.Get(24).Border = ComplexBorder2
        Me.sprWardActing_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(24).Label = "시간"
        Me.sprWardActing_Sheet1.Columns.Get(24).Locked = True
        Me.sprWardActing_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.Columns.Get(24).Width = 40.0!
        Me.sprWardActing_Sheet1.Columns.Get(25).Visible = False
        Me.sprWardActing_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.DefaultStyle.Locked = False
        Me.sprWardActing_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprWardActing_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardActing_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprWardActing_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprWardActing_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardActing_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprWardActing_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprWardActing_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprWardActing_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprWardActing_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer1.HorizontalAlignment = CType(0, FarPoint.Win.HorizontalAlignment)
        EnhancedRowHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer1.VerticalAlignment = CType(0, FarPoint.Win.VerticalAlignment)
        Me.sprWardActing_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer1
        Me.sprWardActing_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardActing_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprWardActing_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprWardActing_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprWardActing_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardActing_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprWardActing_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprWardActing_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardActing_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardActing_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardActing_Sheet1.SheetCornerStyle.Locked = False
        Me.sprWardActing_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprWardActing_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardActing_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmWardActing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.pnlWardActing)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWardActing"
        Me.pnlWardActing.ResumeLayout(False)
        CType(Me.sprWardActing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWardActing_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlWardActing As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprWardActing As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprWardActing_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
