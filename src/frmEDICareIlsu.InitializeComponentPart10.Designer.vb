Partial Class frmEDICareIlsu
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDICareIlsu))
        Me.sprList_Sheet2.Cells.Get(490, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(490, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(490, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(490, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(490, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(491, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(491, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(491, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(491, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(491, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(491, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(491, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(492, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(492, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(492, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(492, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(492, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(492, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(492, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(493, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(493, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(493, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(493, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(493, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(493, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(493, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(494, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(494, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(494, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(494, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(494, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(494, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(494, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(495, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(495, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(495, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(495, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(495, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(495, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(495, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(496, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(496, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(496, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(496, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(496, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(496, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(496, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(497, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(497, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(497, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(497, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(497, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(497, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(497, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(498, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(498, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(498, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(498, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(498, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(498, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(498, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(499, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(499, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(499, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(499, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(499, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(499, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(499, 6).Value = ""
        CType(Me.sprList_Sheet2.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.ColumnFooter.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.ColumnFooter.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        CType(Me.sprList_Sheet2.ColumnFooter.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.ColumnFooter.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.ColumnFooterSheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.ColumnFooterSheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        CType(Me.sprList_Sheet2.ColumnFooterSheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "간병인이름"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "생년월일"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "면허번호"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "취득일자"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "입사일자"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "퇴사일자"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "등록일자"
        CType(Me.sprList_Sheet2.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.ColumnHeader.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.ColumnHeader.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        CType(Me.sprList_Sheet2.ColumnHeader.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.ColumnHeader.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprList_Sheet2.ColumnHeader.Rows.Get(0).Height = 25.0!
        Me.sprList_Sheet2.Columns.Get(0).CellType = TextCellType1
        Me.sprList_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(0).Label = "간병인이름"
        Me.sprList_Sheet2.Columns.Get(0).Locked = True
        Me.sprList_Sheet2.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(0).Width = 83.0!
        Me.sprList_Sheet2.Columns.Get(1).CellType = TextCellType2
        Me.sprList_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(1).Label = "생년월일"
        Me.sprList_Sheet2.Columns.Get(1).Locked = True
        Me.sprList_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(1).Width = 99.0!
        Me.sprList_Sheet2.Columns.Get(2).CellType = TextCellType1
        Me.sprList_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(2).Label = "면허번호"
        Me.sprList_Sheet2.Columns.Get(2).Locked = True
        Me.sprList_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(2).Width = 71.0!
        Me.sprList_Sheet2.Columns.Get(3).CellType = TextCellType2
        Me.sprList_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(3).Label = "취득일자"
        Me.sprList_Sheet2.Columns.Get(3).Locked = True
        Me.sprList_Sheet2.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(3).Width = 80.0!
        Me.sprList_Sheet2.Columns.Get(4).CellType = TextCellType2
        Me.sprList_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(4).Label = "입사일자"
        Me.sprList_Sheet2.Columns.Get(4).Locked = True
        Me.sprList_Sheet2.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(4).Width = 80.0!
        Me.sprList_Sheet2.Columns.Get(5).CellType = TextCellType2
        Me.sprList_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(5).Label = "퇴사일자"
        Me.sprList_Sheet2.Columns.Get(5).Locked = True
        Me.sprList_Sheet2.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(5).Width = 80.0!
        Me.sprList_Sheet2.Columns.Get(6).CellType = TextCellType2
        Me.sprList_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(6).Label = "등록일자"
        Me.sprList_Sheet2.Columns.Get(6).Locked = True
        Me.sprList_Sheet2.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(6).Width = 80.0!
        CType(Me.sprList_Sheet2.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprList_Sheet2.DefaultStyle.Parent = "DataAreaDefault"
        CType(Me.sprList_Sheet2.FilterBar.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.FilterBar.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        CType(Me.sprList_Sheet2.FilterBar.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprList_Sheet2.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.sprList_Sheet2.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.FilterBarHeaderStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.FilterBarHeaderStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        CType(Me.sprList_Sheet2.FilterBarHeaderStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprList_Sheet2.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.sprList_Sheet2.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprList_Sheet2.Protect = True
        CType(Me.sprList_Sheet2.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me.sprList_Sheet2.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.RowHeader.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.RowHeader.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        CType(Me.sprList_Sheet2.RowHeader.DefaultStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprList_Sheet2.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet2.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        CType(Me.sprList_Sheet2.SheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprList_Sheet2.SheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        CType(Me.sprList_Sheet2.SheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprList_Sheet2.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprList_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlCareInsert
        '
        Me.pnlCareInsert.Controls.Add(Me.txtLicense)
        Me.pnlCareInsert.Controls.Add(Me.dtpStartymd)
        Me.pnlCareInsert.Controls.Add(Me.dtpChymd)
        Me.pnlCareInsert.Controls.Add(Me.dtpOutDate)
        Me.pnlCareInsert.Controls.Add(Me.dtpInDate)
        Me.pnlCareInsert.Controls.Add(Me.txtJumin)
        Me.pnlCareInsert.Controls.Add(Me.txtName)
        Me.pnlCareInsert.Controls.Add(Me.LabelX8)
        Me.pnlCareInsert.Controls.Add(Me.LabelX7)
        Me.pnlCareInsert.Controls.Add(Me.LabelX6)
        Me.pnlCareInsert.Controls.Add(Me.LabelX4)
        Me.pnlCareInsert.Controls.Add(Me.LabelX3)
        Me.pnlCareInsert.Controls.Add(Me.LabelX2)
        Me.pnlCareInsert.Controls.Add(Me.LabelX5)
        Me.pnlCareInsert.Location = New System.Drawing.Point(2, 18)
        Me.pnlCareInsert.Name = "pnlCareInsert"
        Me.pnlCareInsert.Size = New System.Drawing.Size(410, 203)
        Me.pnlCareInsert.TabIndex = 1
        Me.pnlCareInsert.Visible = False
        '
        'txtLicense
        '
        Me.txtLicense.Border.Class = "TextBoxBorder"
        Me.txtLicense.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtLicense.Location = New System.Drawing.Point(139, 135)
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.PreventEnterBeep = True
        Me.txtLicense.Size = New System.Drawing.Size(158, 21)
        Me.txtLicense.TabIndex = 45
        '
        'dtpStartymd
        '
        Me.dtpStartymd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartymd.Location = New System.Drawing.Point(139, 160)
        Me.dtpStartymd.Name = "dtpStartymd"
        Me.dtpStartymd.Size = New System.Drawing.Size(157, 21)
        Me.dtpStartymd.TabIndex = 44
        '
        'dtpChymd
        '
        Me.dtpChymd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpChymd.Location = New System.Drawing.Point(139, 110)
        Me.dtpChymd.Name = "dtpChymd"
        Me.dtpChymd.Size = New System.Drawing.Size(157, 21)
        Me.dtpChymd.TabIndex = 43
        '
        'dtpOutDate
        '
        Me.dtpOutDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOutDate.Location = New System.Drawing.Point(139, 85)
        Me.dtpOutDate.Name = "dtpOutDate"
        Me.dtpOutDate.Size = New System.Drawing.Size(157, 21)
        Me.dtpOutDate.TabIndex = 42
        '
        'dtpInDate
        '
        Me.dtpInDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInDate.Location = New System.Drawing.Point(139, 60)
        Me.dtpInDate.Name = "dtpInDate"
        Me.dtpInDate.Size = New System.Drawing.Size(157, 21)
        Me.dtpInDate.TabIndex = 41
        '
        'txtJumin
        '
        Me.txtJumin.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJumin.Location = New System.Drawing.Point(139, 35)
        Me.txtJumin.Name = "txtJumin"
        Me.txtJumin.PreventEnterBeep = True
        Me.txtJumin.Size = New System.Drawing.Size(158, 21)
        Me.txtJumin.TabIndex = 40
        '
        'txtName
        '
        Me.txtName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtName.Location = New System.Drawing.Point(139, 10)
        Me.txtName.Name = "txtName"
        Me.txtName.PreventEnterBeep = True
        Me.txtName.Size = New System.Drawing.Size(158, 21)
        Me.txtName.TabIndex = 39
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(22, 164)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(117, 19)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 38
        Me.LabelX8.Text = "병원청구시작일자"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(22, 139)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(114, 19)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 37
        Me.LabelX7.Text = "면허(자격)  번호"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(22, 114)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(113, 19)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 36
        Me.LabelX6.Text = "자격 취득일자"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(22, 89)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(114, 19)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 35
        Me.LabelX4.Text = "퇴 사 일 자"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(22, 64)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(114, 19)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 34
        Me.LabelX3.Text = "입 사 일 자"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(22, 39)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(117, 19)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 33
        Me.LabelX2.Text = "간병인 주민번호"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(22, 14)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(113, 19)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 32
        Me.LabelX5.Text = "간병인  이름"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'pnlMonthly
        '
        Me.pnlMonthly.Controls.Add(Me.dtpEymd)
        Me.pnlMonthly.Controls.Add(Me.cmbCarePercent)
        Me.pnlMonthly.Controls.Add(Me.cmbNurseGrade)
        Me.pnlMonthly.Controls.Add(Me.dtpYm)
        Me.pnlMonthly.Controls.Add(Me.cmbSaup)
        Me.pnlMonthly.Controls.Add(Me.txtPersons)
        Me.pnlMonthly.Controls.Add(Me.txtBedCount)
        Me.pnlMonthly.Controls.Add(Me.LabelX15)
        Me.pnlMonthly.Controls.Add(Me.LabelX14)
        Me.pnlMonthly.Controls.Add(Me.LabelX13)
        Me.pnlMonthly.Controls.Add(Me.LabelX12)
        Me.pnlMonthly.Controls.Add(Me.LabelX11)
        Me.pnlMonthly.Controls.Add(Me.LabelX10)
        Me.pnlMonthly.Controls.Add(Me.dtpSymd)
        Me.pnlMonthly.Controls.Add(Me.LabelX9)
        Me.pnlMonthly.Location = New System.Drawing.Point(2, 18)
        Me.pnlMonthly.Name = "pnlMonthly"
        Me.pnlMonthly.Size = New System.Drawing.Size(410, 203)
        Me.pnlMonthly.TabIndex = 0
        '
        'dtpEymd
        '
        Me.dtpEymd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEymd.Location = New System.Drawing.Point(223, 65)
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(80, 21)
        Me.dtpEymd.TabIndex = 56
        '
        'cmbCarePercent
        '
        Me.cmbCarePercent.DisplayMember = "Text"
        Me.cmbCarePercent.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbCarePercent.FormattingEnabled = True
        Me.cmbCarePercent.ItemHeight = 15
        Me.cmbCarePercent.Location = New System.Drawing.Point(138, 171)
        Me.cmbCarePercent.Name = "cmbCarePercent"
        Me.cmbCarePercent.Size = New System.Drawing.Size(156, 21)
        Me.cmbCarePercent.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbCarePercent.TabIndex = 55
        '
        'cmbNurseGrade
        '
        Me.cmbNurseGrade.DisplayMember = "Text"
        Me.cmbNurseGrade.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbNurseGrade.FormattingEnabled = True
        Me.cmbNurseGrade.ItemHeight = 15
        Me.cmbNurseGrade.Location = New System.Drawing.Point(138, 90)
        Me.cmbNurseGrade.Name = "cmbNurseGrade"
        Me.cmbNurseGrade.Size = New System.Drawing.Size(156, 21)
        Me.cmbNurseGrade.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbNurseGrade.TabIndex = 54
        '
        'dtpYm
        '
        Me.dtpYm.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpYm.Location = New System.Drawing.Point(139, 39)
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(155, 21)
        Me.dtpYm.TabIndex = 53
        '
        'cmbSaup
        '
        Me.cmbSaup.DisplayMember = "Text"
        Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSaup.FormattingEnabled = True
        Me.cmbSaup.ItemHeight = 15
        Me.cmbSaup.Location = New System.Drawing.Point(139, 14)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(156, 21)
        Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSaup.TabIndex = 52
        '
        'txtPersons
        '
        Me.txtPersons.Border.Class = "TextBoxBorder"
        Me.txtPersons.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPersons.Location = New System.Drawing.Point(138, 140)
        Me.txtPersons.Name = "txtPersons"
        Me.txtPersons.PreventEnterBeep = True
        Me.txtPersons.Size = New System.Drawing.Size(156, 21)
        Me.txtPersons.TabIndex = 51
        '
        'txtBedCount
        '
        Me.txtBedCount.Border.Class = "TextBoxBorder"
        Me.txtBedCount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBedCount.Location = New System.Drawing.Point(138, 115)
        Me.txtBedCount.Name = "txtBedCount"
        Me.txtBedCount.PreventEnterBeep = True
        Me.txtBedCount.Size = New System.Drawing.Size(156, 21)
        Me.txtBedCount.TabIndex = 43
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX15.Location = New System.Drawing.Point(22, 165)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(115, 34)
        Me.LabelX15.SymbolSize = 10.0!
        Me.LabelX15.TabIndex = 50
        Me.LabelX15.Text = "병상수 : 간병인수" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "비     율"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX15.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX14.Location = New System.Drawing.Point(22, 142)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(116, 19)
        Me.LabelX14.SymbolSize = 10.0!
        Me.LabelX14.TabIndex = 49
        Me.LabelX14.Text = "간병인수"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX13.Location = New System.Drawing.Point(22, 117)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(116, 19)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 48
        Me.LabelX13.Text = "간병 병상수"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX12.Location = New System.Drawing.Point(22, 92)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(112, 19)
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 47
        Me.LabelX12.Text = "간 호   등 급"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX11.Location = New System.Drawing.Point(22, 67)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(112, 19)
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 46
        Me.LabelX11.Text = "기   간"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX10.Location = New System.Drawing.Point(22, 42)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(112, 19)
        Me.LabelX10.SymbolSize = 10.0!
        Me.LabelX10.TabIndex = 45
        Me.LabelX10.Text = "해당월"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dtpSymd
        '
        Me.dtpSymd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpSymd.Location = New System.Drawing.Point(139, 65)
        Me.dtpSymd.Name = "dtpSymd"
        Me.dtpSymd.Size = New System.Drawing.Size(81, 21)
        Me.dtpSymd.TabIndex = 44
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX9.Location = New System.Drawing.Point(22, 17)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(112, 19)
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 42
        Me.LabelX9.Text = "사업자"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(901, 4)
        Me.Panel1.TabIndex = 79
        '
        'frmEDICareIlsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 473)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.sTabCare)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.UserResizeControl1)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "frmEDICareIlsu"
        Me.Text = "산재 간병료 산정"
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.pnlSButton.ResumeLayout(False)
        CType(Me.sTabCare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCareInsert.ResumeLayout(False)
        Me.pnlMonthly.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
