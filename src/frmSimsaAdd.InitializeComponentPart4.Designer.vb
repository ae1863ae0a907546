Partial Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim TextCellType177 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType178 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType15 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType179 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType180 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType16 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType17 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType181 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType182 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType18 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType19 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType183 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType184 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType185 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType186 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType187 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType188 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType189 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType190 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType191 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType192 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType193 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType194 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType195 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType196 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType197 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType198 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType199 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        txtEymd.Location = New System.Drawing.Point(314, 5)
        txtEymd.Name = "txtEymd"
        txtEymd.PreventEnterBeep = True
        txtEymd.ReadOnly = True
        txtEymd.Size = New System.Drawing.Size(69, 21)
        txtEymd.TabIndex = 221

        '
        'txtSymd
        '
        Me.txtSymd.Border.Class = "TextBoxBorder"
        Me.txtSymd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        txtSymd.Location = New System.Drawing.Point(242, 5)
        txtSymd.Name = "txtSymd"
        txtSymd.PreventEnterBeep = True
        txtSymd.ReadOnly = True
        txtSymd.Size = New System.Drawing.Size(69, 21)
        txtSymd.TabIndex = 220

        '
        'lblKigan
        '
        Me.lblKigan.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        lblKigan.Location = New System.Drawing.Point(203, 5)
        lblKigan.Name = "lblKigan"
        lblKigan.Size = New System.Drawing.Size(36, 18)
        lblKigan.TabIndex = 219
        lblKigan.Text = "기간"
        lblKigan.TextAlignment = System.Drawing.StringAlignment.Far

        '
        'txtIlsu
        '
        Me.txtIlsu.Border.Class = "TextBoxBorder"
        Me.txtIlsu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        txtIlsu.Location = New System.Drawing.Point(164, 5)
        txtIlsu.Name = "txtIlsu"
        txtIlsu.PreventEnterBeep = True
        txtIlsu.ReadOnly = True
        txtIlsu.Size = New System.Drawing.Size(33, 21)
        txtIlsu.TabIndex = 218
        txtIlsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right

        '
        'lblIlsu
        '
        Me.lblIlsu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        lblIlsu.Location = New System.Drawing.Point(89, 5)
        lblIlsu.Name = "lblIlsu"
        lblIlsu.Size = New System.Drawing.Size(74, 18)
        lblIlsu.TabIndex = 210
        lblIlsu.Text = "총내원일수"
        lblIlsu.TextAlignment = System.Drawing.StringAlignment.Far

        '
        'cmdMissCheck
        '
        Me.cmdMissCheck.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdMissCheck.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdMissCheck.Font = New System.Drawing.Font("돋움", 9.75!)
        cmdMissCheck.Location = New System.Drawing.Point(742, 4)
        cmdMissCheck.Name = "cmdMissCheck"
        Me.cmdMissCheck.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        cmdMissCheck.Size = New System.Drawing.Size(58, 23)
        Me.cmdMissCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdMissCheck.Symbol = ChrW(&HF011)
        Me.cmdMissCheck.SymbolColor = System.Drawing.Color.Red
        Me.cmdMissCheck.SymbolSize = 12.0!
        Me.cmdMissCheck.TabIndex = 207
        Me.cmdMissCheck.Text = "종료"


        '
        'cmdCheck
        '
        Me.cmdCheck.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCheck.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdCheck.Font = New System.Drawing.Font("돋움", 9.75!)
        cmdCheck.Location = New System.Drawing.Point(565, 4)
        cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        cmdCheck.Size = New System.Drawing.Size(58, 23)
        Me.cmdCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCheck.Symbol = ChrW(&HF0A9)
        Me.cmdCheck.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdCheck.SymbolSize = 13.0!
        Me.cmdCheck.TabIndex = 205
        Me.cmdCheck.Text = "저장"


        '
        'cmdDelete
        '
        Me.cmdDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdDelete.Font = New System.Drawing.Font("돋움", 9.75!)
        cmdDelete.Location = New System.Drawing.Point(624, 4)
        cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        cmdDelete.Size = New System.Drawing.Size(58, 23)
        Me.cmdDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdDelete.Symbol = ChrW(&HF00D)
        Me.cmdDelete.SymbolColor = System.Drawing.Color.IndianRed
        Me.cmdDelete.SymbolSize = 13.0!
        Me.cmdDelete.TabIndex = 206
        Me.cmdDelete.Text = "삭제"


        '
        'lblSk
        '
        Me.lblSk.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSk.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSk.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblSk.Location = New System.Drawing.Point(1, 8)
        Me.lblSk.Name = "lblSk"
        Me.lblSk.Size = New System.Drawing.Size(162, 16)
        Me.lblSk.Symbol = ChrW(&HF00B)
        Me.lblSk.SymbolColor = System.Drawing.Color.Blue
        Me.lblSk.SymbolSize = 14.0!
        Me.lblSk.TabIndex = 204
        Me.lblSk.Text = "상병내역"


        '
        'pnlSelect
        '
        Me.pnlSelect.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSelect.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlSelect.Controls.Add(Me.sprSk)
        Me.pnlSelect.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSelect.Location = New System.Drawing.Point(479, 88)
        Me.pnlSelect.Name = "pnlSelect"
        Me.pnlSelect.Size = New System.Drawing.Size(802, 125)
        Me.pnlSelect.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSelect.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlSelect.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlSelect.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlSelect.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSelect.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSelect.Style.GradientAngle = 90
        Me.pnlSelect.TabIndex = 82

        '
        'sprSk
        '
        Me.sprSk.AccessibleDescription = "sprSk, Sheet1, Row 0, Column 0"
        Me.sprSk.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprSk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSk.EditModeReplace = True
        Me.sprSk.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprSk.HorizontalScrollBar.Name = ""
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprSk.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprSk.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprSk.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.sprSk.Location = New System.Drawing.Point(0, 0)
        Me.sprSk.Name = "sprSk"
        Me.sprSk.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSk_Sheet1})
        Me.sprSk.Size = New System.Drawing.Size(802, 125)
        Me.sprSk.TabIndex = 14
        Me.sprSk.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprSk.VerticalScrollBar.Name = ""
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprSk.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprSk.SetViewportTopRow(0, 0, 6)
        '
        'sprSk_Sheet1
        '
        Me.sprSk_Sheet1.Reset()
        Me.sprSk_Sheet1.SheetName = "Sheet1"
        Me.sprSk_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSk_Sheet1.ColumnCount = 16
        Me.sprSk_Sheet1.RowHeader.ColumnCount = 0
        Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "상병코드"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "상병명칭"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "P"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "개시일자"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "수술"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "과목"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "상해외인"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "특정기호"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "기간"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "결과"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "주상병"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "면허종류"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "면허번호"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "도착경로"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "입원경로"
        Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Dup"
        Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprSk_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        Me.sprSk_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.LightCyan
        TextCellType177.MaxLength = 7
        Me.sprSk_Sheet1.Columns.Get(0).CellType = TextCellType177
        Me.sprSk_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSk_Sheet1.Columns.Get(0).Label = "상병코드"
        Me.sprSk_Sheet1.Columns.Get(0).Locked = False
        Me.sprSk_Sheet1.Columns.Get(0).Tag = "상병코드"
        Me.sprSk_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(0).Width = 72.0!
        Me.sprSk_Sheet1.Columns.Get(1).CellType = TextCellType178
        Me.sprSk_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSk_Sheet1.Columns.Get(1).Label = "상병명칭"
        Me.sprSk_Sheet1.Columns.Get(1).Locked = True
        Me.sprSk_Sheet1.Columns.Get(1).Tag = "상병명칭"
        Me.sprSk_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(1).Width = 261.0!
        ComboBoxCellType15.AllowEditorVerticalAlign = True
        ComboBoxCellType15.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType15.Editable = True
        ComboBoxCellType15.ListWidth = 80
        Me.sprSk_Sheet1.Columns.Get(2).CellType = ComboBoxCellType15
        Me.sprSk_Sheet1.Columns.Get(2).Label = "P"
        Me.sprSk_Sheet1.Columns.Get(2).Tag = "P"
        Me.sprSk_Sheet1.Columns.Get(2).Width = 30.0!
        Me.sprSk_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.LightCyan
        Me.sprSk_Sheet1.Columns.Get(3).CellType = TextCellType179
        Me.sprSk_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(3).Label = "개시일자"
        Me.sprSk_Sheet1.Columns.Get(3).Tag = "개시일자"
        Me.sprSk_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(3).Width = 75.0!
        Me.sprSk_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.White
        Me.sprSk_Sheet1.Columns.Get(4).CellType = TextCellType180
        Me.sprSk_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(4).Label = "수술"
        Me.sprSk_Sheet1.Columns.Get(4).Locked = True
        Me.sprSk_Sheet1.Columns.Get(4).Tag = "수술"
        Me.sprSk_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(4).Width = 31.0!
        Me.sprSk_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.LightCyan
        ComboBoxCellType16.AllowEditorVerticalAlign = True
        ComboBoxCellType16.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType16.Editable = True
        Me.sprSk_Sheet1.Columns.Get(5).CellType = ComboBoxCellType16
        Me.sprSk_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSk_Sheet1.Columns.Get(5).Label = "과목"
        Me.sprSk_Sheet1.Columns.Get(5).Locked = False
        Me.sprSk_Sheet1.Columns.Get(5).TabStop = True
        Me.sprSk_Sheet1.Columns.Get(5).Tag = "과목"
        Me.sprSk_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(5).Width = 31.0!
        Me.sprSk_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.LightCyan
        ComboBoxCellType17.AllowEditorVerticalAlign = True
        ComboBoxCellType17.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType17.Editable = True
        Me.sprSk_Sheet1.Columns.Get(6).CellType = ComboBoxCellType17
        Me.sprSk_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSk_Sheet1.Columns.Get(6).Label = "상해외인"
        Me.sprSk_Sheet1.Columns.Get(6).Locked = False
        Me.sprSk_Sheet1.Columns.Get(6).Tag = "상해외인"
        Me.sprSk_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(6).Width = 33.0!
        Me.sprSk_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.LightCyan
        Me.sprSk_Sheet1.Columns.Get(7).CellType = TextCellType181
        Me.sprSk_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSk_Sheet1.Columns.Get(7).Label = "특정기호"
        Me.sprSk_Sheet1.Columns.Get(7).Locked = False
        Me.sprSk_Sheet1.Columns.Get(7).Tag = "특정기호"
        Me.sprSk_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(7).Width = 58.0!
        Me.sprSk_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.White
        Me.sprSk_Sheet1.Columns.Get(8).CellType = TextCellType182
        Me.sprSk_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSk_Sheet1.Columns.Get(8).Label = "기간"
        Me.sprSk_Sheet1.Columns.Get(8).Locked = True
        Me.sprSk_Sheet1.Columns.Get(8).Tag = "기간"
        Me.sprSk_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(8).Width = 38.0!
        Me.sprSk_Sheet1.Columns.Get(9).BackColor = System.Drawing.Color.LightCyan
        ComboBoxCellType18.AllowEditorVerticalAlign = True
        ComboBoxCellType18.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType18.Editable = True
        Me.sprSk_Sheet1.Columns.Get(9).CellType = ComboBoxCellType18
        Me.sprSk_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSk_Sheet1.Columns.Get(9).Label = "결과"
        Me.sprSk_Sheet1.Columns.Get(9).Locked = False
        Me.sprSk_Sheet1.Columns.Get(9).Tag = "결과"
        Me.sprSk_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(9).Width = 33.0!
        Me.sprSk_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.LightCyan
        ComboBoxCellType19.AllowEditorVerticalAlign = True
        ComboBoxCellType19.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType19.Editable = True
        Me.sprSk_Sheet1.Columns.Get(10).CellType = ComboBoxCellType19
        Me.sprSk_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSk_Sheet1.Columns.Get(10).Label = "주상병"
        Me.sprSk_Sheet1.Columns.Get(10).Locked = False
        Me.sprSk_Sheet1.Columns.Get(10).Tag = "주상병"
        Me.sprSk_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(10).Width = 33.0!
        Me.sprSk_Sheet1.Columns.Get(11).BackColor = System.Drawing.Color.LightCyan
        Me.sprSk_Sheet1.Columns.Get(11).CellType = TextCellType183
        Me.sprSk_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(11).Label = "면허종류"
        Me.sprSk_Sheet1.Columns.Get(11).Locked = True
        Me.sprSk_Sheet1.Columns.Get(11).Tag = "면허종류"
        Me.sprSk_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(11).Width = 30.0!
        Me.sprSk_Sheet1.Columns.Get(12).BackColor = System.Drawing.Color.LightCyan
        Me.sprSk_Sheet1.Columns.Get(12).CellType = TextCellType184
        Me.sprSk_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(12).Label = "면허번호"
        Me.sprSk_Sheet1.Columns.Get(12).Locked = True
        Me.sprSk_Sheet1.Columns.Get(12).Tag = "면허번호"
        Me.sprSk_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(13).CellType = TextCellType185
        Me.sprSk_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(13).Label = "도착경로"
        Me.sprSk_Sheet1.Columns.Get(13).Locked = True
        Me.sprSk_Sheet1.Columns.Get(13).Tag = "도착경로"
        Me.sprSk_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(13).Width = 34.0!
        Me.sprSk_Sheet1.Columns.Get(14).CellType = TextCellType186
        Me.sprSk_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(14).Label = "입원경로"
        Me.sprSk_Sheet1.Columns.Get(14).Locked = True
        Me.sprSk_Sheet1.Columns.Get(14).Tag = "입원경로"
        Me.sprSk_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(14).Width = 34.0!
        Me.sprSk_Sheet1.Columns.Get(15).CellType = TextCellType187
        Me.sprSk_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(15).Label = "Dup"
        Me.sprSk_Sheet1.Columns.Get(15).Locked = True
        Me.sprSk_Sheet1.Columns.Get(15).Tag = "Dup"
        Me.sprSk_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.Columns.Get(15).Width = 33.0!
        Me.sprSk_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.DefaultStyle.Locked = False
        Me.sprSk_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprSk_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSk_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprSk_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprSk_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSk_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprSk_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.LightGray, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Me.sprSk_Sheet1.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
        Me.sprSk_Sheet1.Protect = True
        Me.sprSk_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprSk_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprSk_Sheet1.Rows.Get(6).Height = 23.0!
        Me.sprSk_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSk_Sheet1.SheetCornerStyle.Locked = False
        Me.sprSk_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSk_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1

        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.mnubSimsa)
        Me.PanelEx2.Controls.Add(Me.cmbYmd)
        Me.PanelEx2.Controls.Add(Me.lblDate)
        Me.PanelEx2.Controls.Add(Me.lblCode)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(479, 213)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(802, 31)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 86

        '
        'mnubSimsa
        '
        Me.mnubSimsa.AntiAlias = True
        Me.mnubSimsa.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.mnubSimsa.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.mnubSimsa.IsMaximized = False
        Me.mnubSimsa.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuMenu, Me.mnuSkMenu})
        Me.mnubSimsa.Location = New System.Drawing.Point(418, 3)
        Me.mnubSimsa.Name = "mnubSimsa"
        Me.mnubSimsa.Size = New System.Drawing.Size(184, 27)
        Me.mnubSimsa.Stretch = True
        Me.mnubSimsa.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.mnubSimsa.TabIndex = 213
        Me.mnubSimsa.TabStop = False
        Me.mnubSimsa.Text = "ContextMenuBar1"

        '
        'mnuMenu
        '
        Me.mnuMenu.AutoExpandOnClick = True
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDelete, Me.mnuMeonheo, Me.mnuChamgo, Me.mnuJabo, Me.mnuDp01, Me.mnuDp04, Me.mnuDp05, Me.mnuDp06})
        Me.mnuMenu.Text = "메뉴"

        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Text = "삭제"

        '
        'mnuMeonheo
        '
        Me.mnuMeonheo.BeginGroup = True
        Me.mnuMeonheo.Name = "mnuMeonheo"
        Me.mnuMeonheo.Text = "면허번호변경"

        '
        'mnuChamgo
        '
        Me.mnuChamgo.Name = "mnuChamgo"
        Me.mnuChamgo.Text = "참고사항입력"

        '
        'mnuJabo
        '
        Me.mnuJabo.BeginGroup = True
        Me.mnuJabo.Name = "mnuJabo"
        Me.mnuJabo.Text = "자보환자납부액"
        Me.mnuJabo.Visible = False

        '
        'mnuDp01
        '
        Me.mnuDp01.BeginGroup = True
        Me.mnuDp01.Name = "mnuDp01"
        Me.mnuDp01.Tag = "01"
        Me.mnuDp01.Text = "위탁검사의뢰기관"

        '
        'mnuDp04
        '
        Me.mnuDp04.Name = "mnuDp04"
        Me.mnuDp04.Tag = "04"
        Me.mnuDp04.Text = "위탁진료의뢰기관"

        '
        'mnuDp05
        '
        Me.mnuDp05.Name = "mnuDp05"
        Me.mnuDp05.Tag = "05"
        Me.mnuDp05.Text = "공동시설의뢰기관"

        '
        'mnuDp06
        '
        Me.mnuDp06.Name = "mnuDp06"
        Me.mnuDp06.Tag = "06"
        Me.mnuDp06.Text = "개방병원의뢰기관"

        '
        'mnuSkMenu
        '
        Me.mnuSkMenu.AutoExpandOnClick = True
        Me.mnuSkMenu.Name = "mnuSkMenu"
        Me.mnuSkMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuSkMeonheo})
        Me.mnuSkMenu.Text = "상병메뉴"

        '
        'mnuSkMeonheo
        '
        Me.mnuSkMeonheo.Name = "mnuSkMeonheo"
        Me.mnuSkMeonheo.Text = "면허번호변경"

        '
        'cmbYmd
        '
        Me.cmbYmd.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbYmd.DropDownHeight = 160
        Me.cmbYmd.DropDownWidth = 110
        Me.cmbYmd.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbYmd.FormattingEnabled = True
        Me.cmbYmd.IntegralHeight = False
        Me.cmbYmd.ItemHeight = 16
        Me.cmbYmd.Location = New System.Drawing.Point(194, 4)
        Me.cmbYmd.Name = "cmbYmd"
        Me.cmbYmd.Size = New System.Drawing.Size(100, 22)
        Me.cmbYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbYmd.TabIndex = 212

        '
        'lblDate
        '
        Me.lblDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDate.Location = New System.Drawing.Point(119, 6)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(74, 18)
        Me.lblDate.TabIndex = 211
        Me.lblDate.Text = "내원일자"
        Me.lblDate.TextAlignment = System.Drawing.StringAlignment.Far

        '
        'lblCode
        '
        Me.lblCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCode.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCode.Location = New System.Drawing.Point(1, 8)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(125, 16)
        Me.lblCode.Symbol = ChrW(&HF00B)
        Me.lblCode.SymbolColor = System.Drawing.Color.Blue
        Me.lblCode.SymbolSize = 14.0!
        Me.lblCode.TabIndex = 204
        Me.lblCode.Text = "원내처방내역"

        '
        'pnlInCode
        '
        Me.pnlInCode.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlInCode.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlInCode.Controls.Add(Me.sprCode)
        Me.pnlInCode.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlInCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInCode.Location = New System.Drawing.Point(479, 244)
        Me.pnlInCode.Name = "pnlInCode"
        Me.pnlInCode.Size = New System.Drawing.Size(802, 313)
        Me.pnlInCode.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlInCode.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlInCode.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlInCode.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlInCode.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlInCode.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlInCode.Style.GradientAngle = 90
        Me.pnlInCode.TabIndex = 90

        '
        'sprCode
        '
        Me.sprCode.AccessibleDescription = "sprCode, Sheet1, Row 0, Column 0"
        Me.sprCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprCode.EditModeReplace = True
        Me.sprCode.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCode.HorizontalScrollBar.Name = ""
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprCode.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprCode.Location = New System.Drawing.Point(0, 0)
        Me.sprCode.Name = "sprCode"
        Me.sprCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCode_Sheet1})
        Me.sprCode.Size = New System.Drawing.Size(802, 313)
        Me.sprCode.TabIndex = 13
        Me.sprCode.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCode.VerticalScrollBar.Name = ""
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprCode.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprCode.SetViewportTopRow(0, 0, 18)
        '
        'sprCode_Sheet1
        '
        Me.sprCode_Sheet1.Reset()
        Me.sprCode_Sheet1.SheetName = "Sheet1"
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCode_Sheet1.ColumnCount = 41
        Me.sprCode_Sheet1.RowHeader.ColumnCount = 0
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "No"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명칭"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "예"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "단가"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "일투"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "D"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "총투"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "일회투약"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "금액"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "면허종류"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "면허번호"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "변경일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "전산코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "급여구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "코드구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "가산구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "위탁구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "위탁기관"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "검사일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "적용일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "약수가항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "약수가목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "EDI항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "EDI목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "서면항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "서면목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "예외"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "금액1"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "금액2"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "준용식"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "상한차액"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "상한가"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Seq"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "진료일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "위탁진료14일추가처방"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = "확인코드"
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        Me.sprCode_Sheet1.Columns.Get(0).CellType = TextCellType188
        Me.sprCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Label = "No"
        Me.sprCode_Sheet1.Columns.Get(0).Locked = True
        Me.sprCode_Sheet1.Columns.Get(0).Tag = "No"
        Me.sprCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Width = 23.0!
        Me.sprCode_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.LightCyan
        Me.sprCode_Sheet1.Columns.Get(1).CellType = TextCellType189
        Me.sprCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(1).Label = "코드"
        Me.sprCode_Sheet1.Columns.Get(1).Tag = "코드"
        Me.sprCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(1).Width = 65.0!
        Me.sprCode_Sheet1.Columns.Get(2).CellType = TextCellType190
        Me.sprCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(2).Label = "명칭"
        Me.sprCode_Sheet1.Columns.Get(2).Locked = True
        Me.sprCode_Sheet1.Columns.Get(2).Tag = "명칭"
        Me.sprCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Width = 238.0!
        Me.sprCode_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.LightCyan
        TextCellType191.MaxLength = 2
        Me.sprCode_Sheet1.Columns.Get(3).CellType = TextCellType191
        Me.sprCode_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(3).Label = "예"
        Me.sprCode_Sheet1.Columns.Get(3).Tag = "예"
        Me.sprCode_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(3).Width = 27.0!
        Me.sprCode_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.LightCyan
        TextCellType192.MaxLength = 20
        Me.sprCode_Sheet1.Columns.Get(4).CellType = TextCellType192
        Me.sprCode_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(4).Label = "단가"
        Me.sprCode_Sheet1.Columns.Get(4).Locked = False
        Me.sprCode_Sheet1.Columns.Get(4).TabStop = True
        Me.sprCode_Sheet1.Columns.Get(4).Tag = "단가"
        Me.sprCode_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(4).Width = 73.0!
        Me.sprCode_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.LightCyan
        NumberCellType4.DecimalPlaces = 4
        NumberCellType4.MaximumValue = 9999999.9999
        NumberCellType4.MinimumValue = 0R
        Me.sprCode_Sheet1.Columns.Get(5).CellType = NumberCellType4
        Me.sprCode_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(5).Label = "일투"
        Me.sprCode_Sheet1.Columns.Get(5).Tag = "일투"
        Me.sprCode_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(5).Width = 68.0!
        Me.sprCode_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.LightCyan
        TextCellType193.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType193.MaxLength = 3
        Me.sprCode_Sheet1.Columns.Get(6).CellType = TextCellType193
        Me.sprCode_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(6).Label = "D"
        Me.sprCode_Sheet1.Columns.Get(6).Tag = "D"
        Me.sprCode_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(6).Width = 28.0!
        Me.sprCode_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.LightCyan
        TextCellType194.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType194.MaxLength = 3
        Me.sprCode_Sheet1.Columns.Get(7).CellType = TextCellType194
        Me.sprCode_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(7).Label = "총투"
        Me.sprCode_Sheet1.Columns.Get(7).Tag = "총투"
        Me.sprCode_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(7).Width = 38.0!
        Me.sprCode_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.White
        NumberCellType5.DecimalPlaces = 4
        NumberCellType5.MaximumValue = 9999999.9999
        NumberCellType5.MinimumValue = 0R
        Me.sprCode_Sheet1.Columns.Get(8).CellType = NumberCellType5
        Me.sprCode_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(8).Label = "일회투약"
        Me.sprCode_Sheet1.Columns.Get(8).Tag = "일회투약"
        Me.sprCode_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(8).Width = 67.0!
        Me.sprCode_Sheet1.Columns.Get(9).CellType = TextCellType195
        Me.sprCode_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(9).Label = "금액"
        Me.sprCode_Sheet1.Columns.Get(9).Locked = True
        Me.sprCode_Sheet1.Columns.Get(9).TabStop = True
        Me.sprCode_Sheet1.Columns.Get(9).Tag = "금액"
        Me.sprCode_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(9).Width = 79.0!
        Me.sprCode_Sheet1.Columns.Get(10).CellType = TextCellType196
        Me.sprCode_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(10).Label = "면허종류"
        Me.sprCode_Sheet1.Columns.Get(10).Tag = "면허종류"
        Me.sprCode_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(10).Width = 30.0!
        Me.sprCode_Sheet1.Columns.Get(11).CellType = TextCellType197
        Me.sprCode_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(11).Label = "면허번호"
        Me.sprCode_Sheet1.Columns.Get(11).Tag = "면허번호"
        Me.sprCode_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).CellType = TextCellType198
        Me.sprCode_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).Label = "변경일자"
        Me.sprCode_Sheet1.Columns.Get(12).Tag = "변경일자"
        Me.sprCode_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).Width = 70.0!
        Me.sprCode_Sheet1.Columns.Get(13).CellType = TextCellType199
        Me.sprCode_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

    End Sub

End Class
