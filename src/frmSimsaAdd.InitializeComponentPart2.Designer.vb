Partial Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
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
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()

        Me.lblAddList.SymbolColor = System.Drawing.Color.Blue
        Me.lblAddList.SymbolSize = 14.0!
        Me.lblAddList.TabIndex = 202
        Me.lblAddList.Text = "추가청구환자명단"
        Me.pnlList1.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlList1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlList1.Controls.Add(Me.sprListOfBase)
        Me.pnlList1.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlList1.Location = New System.Drawing.Point(0, 30)
        Me.pnlList1.Name = "pnlList1"
        Me.pnlList1.Size = New System.Drawing.Size(479, 331)
        Me.pnlList1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlList1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlList1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlList1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlList1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlList1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlList1.Style.GradientAngle = 90
        Me.pnlList1.TabIndex = 209
        '
        'sprListOfBase
        '
        Me.sprListOfBase.AccessibleDescription = ""
        Me.sprListOfBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprListOfBase.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprListOfBase.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprListOfBase.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprListOfBase.Location = New System.Drawing.Point(0, 0)
        Me.sprListOfBase.Name = "sprListOfBase"
        Me.sprListOfBase.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprListOfBase_Sheet1})
        Me.sprListOfBase.Size = New System.Drawing.Size(479, 331)
        Me.sprListOfBase.TabIndex = 13
        Me.sprListOfBase.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprListOfBase.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprListOfBase.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        '
        'sprListOfBase_Sheet1
        '
        Me.sprListOfBase_Sheet1.Reset()
        Me.sprListOfBase_Sheet1.SheetName = "Sheet1"
        Me.sprListOfBase_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprListOfBase_Sheet1.ColumnCount = 22
        Me.sprListOfBase_Sheet1.RowCount = 0
        Me.sprListOfBase_Sheet1.ActiveColumnIndex = -1
        Me.sprListOfBase_Sheet1.ActiveRowIndex = -1
        Me.sprListOfBase_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprListOfBase_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprListOfBase_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprListOfBase_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprListOfBase_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "구분"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "명일련"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "율/액"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "생년월일"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "피보성명"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "사업장기호"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "증번호"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Week"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Saup"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Weibgu"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Inymd"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "ackGubun"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Dup"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "입원일자"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "시작일자"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "종료일자"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "협진"
        Me.sprListOfBase_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "특정기호"
        Me.sprListOfBase_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprListOfBase_Sheet1.Columns.Get(0).CellType = CheckBoxCellType2
        Me.sprListOfBase_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(0).Label = "C"
        Me.sprListOfBase_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprListOfBase_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(0).Width = 27.0!
        Me.sprListOfBase_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprListOfBase_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprListOfBase_Sheet1.Columns.Get(1).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprListOfBase_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(1).Width = 65.0!
        Me.sprListOfBase_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprListOfBase_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprListOfBase_Sheet1.Columns.Get(2).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprListOfBase_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(2).Width = 34.0!
        Me.sprListOfBase_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprListOfBase_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprListOfBase_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprListOfBase_Sheet1.Columns.Get(3).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.sprListOfBase_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprListOfBase_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprListOfBase_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(4).Label = "구분"
        Me.sprListOfBase_Sheet1.Columns.Get(4).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(4).Tag = "구분"
        Me.sprListOfBase_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprListOfBase_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(5).Label = "명일련"
        Me.sprListOfBase_Sheet1.Columns.Get(5).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(5).Tag = "명일련"
        Me.sprListOfBase_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprListOfBase_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(6).Label = "율/액"
        Me.sprListOfBase_Sheet1.Columns.Get(6).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(6).Tag = "율액"
        Me.sprListOfBase_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(6).Width = 40.0!
        Me.sprListOfBase_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprListOfBase_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(7).Label = "생년월일"
        Me.sprListOfBase_Sheet1.Columns.Get(7).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(7).Tag = "생년월일"
        Me.sprListOfBase_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(7).Width = 73.0!
        Me.sprListOfBase_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprListOfBase_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprListOfBase_Sheet1.Columns.Get(8).Label = "피보성명"
        Me.sprListOfBase_Sheet1.Columns.Get(8).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(8).Tag = "피보성명"
        Me.sprListOfBase_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(8).Width = 73.0!
        Me.sprListOfBase_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprListOfBase_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprListOfBase_Sheet1.Columns.Get(9).Label = "사업장기호"
        Me.sprListOfBase_Sheet1.Columns.Get(9).Tag = "사업장기호"
        Me.sprListOfBase_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(9).Width = 91.0!
        Me.sprListOfBase_Sheet1.Columns.Get(10).CellType = TextCellType11
        Me.sprListOfBase_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprListOfBase_Sheet1.Columns.Get(10).Label = "증번호"
        Me.sprListOfBase_Sheet1.Columns.Get(10).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(10).Tag = "증번호"
        Me.sprListOfBase_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(10).Width = 100.0!
        Me.sprListOfBase_Sheet1.Columns.Get(11).CellType = TextCellType12
        Me.sprListOfBase_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(11).Label = "Week"
        Me.sprListOfBase_Sheet1.Columns.Get(11).Tag = "Week"
        Me.sprListOfBase_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(11).Visible = False
        Me.sprListOfBase_Sheet1.Columns.Get(12).CellType = TextCellType13
        Me.sprListOfBase_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(12).Label = "Saup"
        Me.sprListOfBase_Sheet1.Columns.Get(12).Tag = "Saup"
        Me.sprListOfBase_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(12).Visible = False
        Me.sprListOfBase_Sheet1.Columns.Get(13).CellType = TextCellType14
        Me.sprListOfBase_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(13).Label = "Weibgu"
        Me.sprListOfBase_Sheet1.Columns.Get(13).Tag = "Weibgu"
        Me.sprListOfBase_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(13).Visible = False
        Me.sprListOfBase_Sheet1.Columns.Get(14).CellType = TextCellType15
        Me.sprListOfBase_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(14).Label = "Inymd"
        Me.sprListOfBase_Sheet1.Columns.Get(14).Tag = "Inymd"
        Me.sprListOfBase_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(14).Visible = False
        Me.sprListOfBase_Sheet1.Columns.Get(15).CellType = TextCellType16
        Me.sprListOfBase_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(15).Label = "ackGubun"
        Me.sprListOfBase_Sheet1.Columns.Get(15).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(15).Tag = "ackGubun"
        Me.sprListOfBase_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(15).Visible = False
        Me.sprListOfBase_Sheet1.Columns.Get(16).CellType = TextCellType17
        Me.sprListOfBase_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(16).Label = "Dup"
        Me.sprListOfBase_Sheet1.Columns.Get(16).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(16).Tag = "Dup"
        Me.sprListOfBase_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(16).Visible = False
        Me.sprListOfBase_Sheet1.Columns.Get(17).CellType = TextCellType18
        Me.sprListOfBase_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(17).Label = "입원일자"
        Me.sprListOfBase_Sheet1.Columns.Get(17).Tag = "입원일자"
        Me.sprListOfBase_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(17).Width = 73.0!
        Me.sprListOfBase_Sheet1.Columns.Get(18).CellType = TextCellType19
        Me.sprListOfBase_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(18).Label = "시작일자"
        Me.sprListOfBase_Sheet1.Columns.Get(18).Tag = "시작일자"
        Me.sprListOfBase_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(18).Width = 73.0!
        Me.sprListOfBase_Sheet1.Columns.Get(19).CellType = TextCellType20
        Me.sprListOfBase_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(19).Label = "종료일자"
        Me.sprListOfBase_Sheet1.Columns.Get(19).Tag = "종료일자"
        Me.sprListOfBase_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(19).Width = 73.0!
        Me.sprListOfBase_Sheet1.Columns.Get(20).CellType = TextCellType21
        Me.sprListOfBase_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(20).Label = "협진"
        Me.sprListOfBase_Sheet1.Columns.Get(20).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(20).Tag = "협진"
        Me.sprListOfBase_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(20).Width = 35.0!
        Me.sprListOfBase_Sheet1.Columns.Get(21).CellType = TextCellType21
        Me.sprListOfBase_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(21).Label = "특정기호"
        Me.sprListOfBase_Sheet1.Columns.Get(21).Locked = True
        Me.sprListOfBase_Sheet1.Columns.Get(21).Tag = "특정기호"
        Me.sprListOfBase_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.Columns.Get(21).Width = 54.0!
        Me.sprListOfBase_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.DefaultStyle.Locked = False
        Me.sprListOfBase_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprListOfBase_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprListOfBase_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprListOfBase_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprListOfBase_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprListOfBase_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprListOfBase_Sheet1.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
        Me.sprListOfBase_Sheet1.Protect = True
        Me.sprListOfBase_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprListOfBase_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprListOfBase_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprListOfBase_Sheet1.SheetCornerStyle.Locked = False
        Me.sprListOfBase_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprListOfBase_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlSeek1
        '
        Me.pnlSeek1.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSeek1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlSeek1.Controls.Add(Me.chkHemo)
        Me.pnlSeek1.Controls.Add(Me.chkDrugMangement)
        Me.pnlSeek1.Controls.Add(Me.lblSeekOfBase)
        Me.pnlSeek1.Controls.Add(Me.txtSeekOfBase)
        Me.pnlSeek1.Controls.Add(Me.lblBaseList)
        Me.pnlSeek1.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSeek1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSeek1.Location = New System.Drawing.Point(0, 0)
        Me.pnlSeek1.Name = "pnlSeek1"
        Me.pnlSeek1.Size = New System.Drawing.Size(479, 30)
        Me.pnlSeek1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSeek1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlSeek1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlSeek1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlSeek1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSeek1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSeek1.Style.GradientAngle = 90
        Me.pnlSeek1.TabIndex = 202
        '
        'chkHemo
        '
        Me.chkHemo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHemo.Location = New System.Drawing.Point(309, 8)
        Me.chkHemo.Name = "chkHemo"
        Me.chkHemo.Size = New System.Drawing.Size(154, 14)
        Me.chkHemo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHemo.TabIndex = 206
        Me.chkHemo.Text = "투석액추가청구"
        Me.chkHemo.TextColor = System.Drawing.Color.Blue
        Me.chkHemo.Visible = False
        '
        'chkDrugMangement
        '
        Me.chkDrugMangement.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkDrugMangement.Location = New System.Drawing.Point(309, -7)
        Me.chkDrugMangement.Name = "chkDrugMangement"
        Me.chkDrugMangement.Size = New System.Drawing.Size(154, 14)
        Me.chkDrugMangement.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkDrugMangement.TabIndex = 205
        Me.chkDrugMangement.Text = "마약류관리료 추가청구"
        Me.chkDrugMangement.TextColor = System.Drawing.Color.Blue
        Me.chkDrugMangement.Visible = False
        '
        'lblSeekOfBase
        '
        Me.lblSeekOfBase.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSeekOfBase.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblSeekOfBase.Location = New System.Drawing.Point(150, 6)
        Me.lblSeekOfBase.Name = "lblSeekOfBase"
        Me.lblSeekOfBase.Size = New System.Drawing.Size(53, 16)
        Me.lblSeekOfBase.Symbol = ChrW(&HF002)
        Me.lblSeekOfBase.SymbolColor = System.Drawing.Color.DarkCyan
        Me.lblSeekOfBase.SymbolSize = 10.0!
        Me.lblSeekOfBase.TabIndex = 204
        Me.lblSeekOfBase.Text = "조회"
        '
        'txtSeekOfBase
        '
        Me.txtSeekOfBase.Border.Class = "TextBoxBorder"
        Me.txtSeekOfBase.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSeekOfBase.Location = New System.Drawing.Point(203, 4)
        Me.txtSeekOfBase.Name = "txtSeekOfBase"
        Me.txtSeekOfBase.PreventEnterBeep = True
        Me.txtSeekOfBase.Size = New System.Drawing.Size(93, 21)
        Me.txtSeekOfBase.TabIndex = 203
        Me.txtSeekOfBase.WatermarkText = "환자조회"
        '
        'lblBaseList
        '
        Me.lblBaseList.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBaseList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblBaseList.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblBaseList.Location = New System.Drawing.Point(3, 7)
        Me.lblBaseList.Name = "lblBaseList"
        Me.lblBaseList.Size = New System.Drawing.Size(142, 16)
        Me.lblBaseList.Symbol = ChrW(&HF00B)
        Me.lblBaseList.SymbolColor = System.Drawing.Color.Blue
        Me.lblBaseList.SymbolSize = 14.0!
        Me.lblBaseList.TabIndex = 202
        Me.lblBaseList.Text = "원청구환자명단"
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.txtJupsuno)
        Me.pnlTop.Controls.Add(Me.txtGongsang)
        Me.pnlTop.Controls.Add(Me.txtJongbl)
        Me.pnlTop.Controls.Add(Me.txtJungno)
        Me.pnlTop.Controls.Add(Me.txtIlyun)
        Me.pnlTop.Controls.Add(Me.txtPiboname)
        Me.pnlTop.Controls.Add(Me.txtBirthday)
        Me.pnlTop.Controls.Add(Me.txtSuname)
        Me.pnlTop.Controls.Add(Me.txtChart)
        Me.pnlTop.Controls.Add(Me.txtSaupkihoMyung)
        Me.pnlTop.Controls.Add(Me.LabelX1)
        Me.pnlTop.Controls.Add(Me.txtSaupkiho)
        Me.pnlTop.Controls.Add(Me.lblSaupKiho)
        Me.pnlTop.Controls.Add(Me.lblJupsuno)
        Me.pnlTop.Controls.Add(Me.lblIlyun)
        Me.pnlTop.Controls.Add(Me.lblGongsang)
        Me.pnlTop.Controls.Add(Me.lblJongbl)
        Me.pnlTop.Controls.Add(Me.lblJungno)
        Me.pnlTop.Controls.Add(Me.lblPiboname)
        Me.pnlTop.Controls.Add(Me.lblBirthday)
        Me.pnlTop.Controls.Add(Me.lblSuname)
        Me.pnlTop.Controls.Add(Me.lblChart)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(479, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(802, 57)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 11
        '
        'txtJupsuno
        '
        Me.txtJupsuno.Border.Class = "TextBoxBorder"
        Me.txtJupsuno.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJupsuno.Location = New System.Drawing.Point(657, 31)
        Me.txtJupsuno.MaxLength = 15
        Me.txtJupsuno.Name = "txtJupsuno"
        Me.txtJupsuno.PreventEnterBeep = True
        Me.txtJupsuno.Size = New System.Drawing.Size(126, 21)
        Me.txtJupsuno.TabIndex = 226
        '
        'txtGongsang
        '
        Me.txtGongsang.Border.Class = "TextBoxBorder"
        Me.txtGongsang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtGongsang.Location = New System.Drawing.Point(570, 31)
        Me.txtGongsang.Name = "txtGongsang"
        Me.txtGongsang.PreventEnterBeep = True
        Me.txtGongsang.ReadOnly = True
        Me.txtGongsang.Size = New System.Drawing.Size(24, 21)
        Me.txtGongsang.TabIndex = 225
        '
        'txtJongbl
        '
        Me.txtJongbl.Border.Class = "TextBoxBorder"
        Me.txtJongbl.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJongbl.Location = New System.Drawing.Point(513, 31)
        Me.txtJongbl.Name = "txtJongbl"
        Me.txtJongbl.PreventEnterBeep = True
        Me.txtJongbl.ReadOnly = True
        Me.txtJongbl.Size = New System.Drawing.Size(22, 21)
        Me.txtJongbl.TabIndex = 224
        '
        'txtJungno
        '
        Me.txtJungno.Border.Class = "TextBoxBorder"
        Me.txtJungno.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJungno.Location = New System.Drawing.Point(370, 31)
        Me.txtJungno.Name = "txtJungno"
        Me.txtJungno.PreventEnterBeep = True
        Me.txtJungno.ReadOnly = True
        Me.txtJungno.Size = New System.Drawing.Size(96, 21)
        Me.txtJungno.TabIndex = 223
        '
        'txtIlyun
        '
        Me.txtIlyun.Border.Class = "TextBoxBorder"
        Me.txtIlyun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtIlyun.Location = New System.Drawing.Point(657, 5)
        Me.txtIlyun.MaxLength = 5
        Me.txtIlyun.Name = "txtIlyun"
        Me.txtIlyun.PreventEnterBeep = True
        Me.txtIlyun.Size = New System.Drawing.Size(56, 21)
        Me.txtIlyun.TabIndex = 222
        '
        'txtPiboname
        '
        Me.txtPiboname.Border.Class = "TextBoxBorder"
        Me.txtPiboname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPiboname.Location = New System.Drawing.Point(513, 5)
        Me.txtPiboname.Name = "txtPiboname"
        Me.txtPiboname.PreventEnterBeep = True
        Me.txtPiboname.ReadOnly = True
        Me.txtPiboname.Size = New System.Drawing.Size(81, 21)
        Me.txtPiboname.TabIndex = 221
        '
        'txtBirthday
        '
        Me.txtBirthday.Border.Class = "TextBoxBorder"
        Me.txtBirthday.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBirthday.Location = New System.Drawing.Point(370, 5)
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.PreventEnterBeep = True
        Me.txtBirthday.ReadOnly = True
        Me.txtBirthday.Size = New System.Drawing.Size(75, 21)
        Me.txtBirthday.TabIndex = 220
        '
        'txtSuname
        '
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Location = New System.Drawing.Point(217, 5)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.ReadOnly = True
        Me.txtSuname.Size = New System.Drawing.Size(72, 21)
        Me.txtSuname.TabIndex = 219
        '
        'txtChart
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Location = New System.Drawing.Point(70, 5)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.ReadOnly = True
        Me.txtChart.Size = New System.Drawing.Size(61, 21)
        Me.txtChart.TabIndex = 218
        '
        'txtSaupkihoMyung
        '
        Me.txtSaupkihoMyung.Border.Class = "TextBoxBorder"
        Me.txtSaupkihoMyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSaupkihoMyung.Location = New System.Drawing.Point(217, 31)
        Me.txtSaupkihoMyung.Name = "txtSaupkihoMyung"
        Me.txtSaupkihoMyung.PreventEnterBeep = True
        Me.txtSaupkihoMyung.ReadOnly = True
        Me.txtSaupkihoMyung.Size = New System.Drawing.Size(102, 21)
        Me.txtSaupkihoMyung.TabIndex = 217
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(150, 31)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(67, 18)
        Me.LabelX1.TabIndex = 216
        Me.LabelX1.Text = "사업장명칭"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtSaupkiho
        '
        Me.txtSaupkiho.Border.Class = "TextBoxBorder"
        Me.txtSaupkiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSaupkiho.Location = New System.Drawing.Point(70, 31)
        Me.txtSaupkiho.Name = "txtSaupkiho"
        Me.txtSaupkiho.PreventEnterBeep = True
        Me.txtSaupkiho.ReadOnly = True
        Me.txtSaupkiho.Size = New System.Drawing.Size(75, 21)
        Me.txtSaupkiho.TabIndex = 215
        '
        'lblSaupKiho
        '
        Me.lblSaupKiho.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaupKiho.Location = New System.Drawing.Point(3, 31)
        Me.lblSaupKiho.Name = "lblSaupKiho"
        Me.lblSaupKiho.Size = New System.Drawing.Size(67, 18)
        Me.lblSaupKiho.TabIndex = 214
        Me.lblSaupKiho.Text = "사업장기호"
        Me.lblSaupKiho.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblJupsuno
        '
        Me.lblJupsuno.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJupsuno.Location = New System.Drawing.Point(600, 31)
        Me.lblJupsuno.Name = "lblJupsuno"
        Me.lblJupsuno.Size = New System.Drawing.Size(56, 18)
        Me.lblJupsuno.TabIndex = 212
        Me.lblJupsuno.Text = "접수번호"
        Me.lblJupsuno.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblIlyun
        '
        Me.lblIlyun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblIlyun.Location = New System.Drawing.Point(600, 5)
        Me.lblIlyun.Name = "lblIlyun"
        Me.lblIlyun.Size = New System.Drawing.Size(56, 18)
        Me.lblIlyun.TabIndex = 210
        Me.lblIlyun.Text = "일련번호"
        Me.lblIlyun.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblGongsang
        '
        Me.lblGongsang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGongsang.Location = New System.Drawing.Point(538, 31)
        Me.lblGongsang.Name = "lblGongsang"
        Me.lblGongsang.Size = New System.Drawing.Size(34, 18)
        Me.lblGongsang.TabIndex = 208
        Me.lblGongsang.Text = "공상"
        Me.lblGongsang.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblJongbl
        '
        Me.lblJongbl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJongbl.Location = New System.Drawing.Point(477, 31)
        Me.lblJongbl.Name = "lblJongbl"
        Me.lblJongbl.Size = New System.Drawing.Size(35, 18)
        Me.lblJongbl.TabIndex = 206
        Me.lblJongbl.Text = "종별"
        Me.lblJongbl.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblJungno
        '
        Me.lblJungno.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJungno.Location = New System.Drawing.Point(322, 31)
        Me.lblJungno.Name = "lblJungno"
        Me.lblJungno.Size = New System.Drawing.Size(46, 18)
        Me.lblJungno.TabIndex = 204
        Me.lblJungno.Text = "증번호"
        Me.lblJungno.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblPiboname
        '
        Me.lblPiboname.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblPiboname.Location = New System.Drawing.Point(448, 5)
        Me.lblPiboname.Name = "lblPiboname"
        Me.lblPiboname.Size = New System.Drawing.Size(65, 18)
        Me.lblPiboname.TabIndex = 202
        Me.lblPiboname.Text = "피보험자"
        Me.lblPiboname.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblBirthday
        '
        Me.lblBirthday.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBirthday.Location = New System.Drawing.Point(304, 5)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(65, 18)
        Me.lblBirthday.TabIndex = 4
        Me.lblBirthday.Text = "생년월일"
        Me.lblBirthday.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblSuname
        '
        Me.lblSuname.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSuname.Location = New System.Drawing.Point(152, 5)
        Me.lblSuname.Name = "lblSuname"
        Me.lblSuname.Size = New System.Drawing.Size(65, 18)
        Me.lblSuname.TabIndex = 2
        Me.lblSuname.Text = "수진자명"
        Me.lblSuname.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblChart
        '
        Me.lblChart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChart.Location = New System.Drawing.Point(5, 5)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.Size = New System.Drawing.Size(65, 18)
        Me.lblChart.TabIndex = 0
        Me.lblChart.Text = "차트번호"
        Me.lblChart.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'pnlTotal
        '
        Me.pnlTotal.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTotal.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTotal.Controls.Add(Me.sprTotal)
        Me.pnlTotal.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTotal.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTotal.Location = New System.Drawing.Point(479, 871)
        Me.pnlTotal.Name = "pnlTotal"
        Me.pnlTotal.Size = New System.Drawing.Size(802, 51)
        Me.pnlTotal.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTotal.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTotal.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTotal.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTotal.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTotal.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTotal.Style.GradientAngle = 90
        Me.pnlTotal.TabIndex = 46
        '
        'sprTotal
        '
        Me.sprTotal.AccessibleDescription = "sprTotal, Sheet1, Row 0, Column 0, "
        Me.sprTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprTotal.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprTotal.Location = New System.Drawing.Point(0, 0)
        Me.sprTotal.Name = "sprTotal"
        Me.sprTotal.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTotal_Sheet1})
        Me.sprTotal.Size = New System.Drawing.Size(802, 51)
        Me.sprTotal.TabIndex = 14
        Me.sprTotal.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprTotal_Sheet1
        '
        Me.sprTotal_Sheet1.Reset()
        Me.sprTotal_Sheet1.SheetName = "Sheet1"
        Me.sprTotal_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTotal_Sheet1.ColumnCount = 11
        Me.sprTotal_Sheet1.RowCount = 1
        Me.sprTotal_Sheet1.RowHeader.ColumnCount = 0
        Me.sprTotal_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTotal_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTotal_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprTotal_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTotal_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTotal_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTotal_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprTotal_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprTotal_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "총건수"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "총진료비"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "본인부담"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구액"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "장애인의료비"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "지원금"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "상한초과금"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "100미만총진료비"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "100미만본인부담"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "100미만청구액"
        Me.sprTotal_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "100미만보훈청구액"
        Me.sprTotal_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTotal_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTotal_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprTotal_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprTotal_Sheet1.Columns.Get(0).CellType = TextCellType22
        Me.sprTotal_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprTotal_Sheet1.Columns.Get(0).Label = "총건수"
        Me.sprTotal_Sheet1.Columns.Get(0).Locked = True
        Me.sprTotal_Sheet1.Columns.Get(0).Tag = "총건수"
        Me.sprTotal_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTotal_Sheet1.Columns.Get(0).Width = 53.0!
        Me.sprTotal_Sheet1.Columns.Get(1).CellType = TextCellType23
        Me.sprTotal_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprTotal_Sheet1.Columns.Get(1).Label = "총진료비"
        Me.sprTotal_Sheet1.Columns.Get(1).Locked = True
        Me.sprTotal_Sheet1.Columns.Get(1).Tag = "총진료비"
        Me.sprTotal_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTotal_Sheet1.Columns.Get(1).Width = 78.0!
        Me.sprTotal_Sheet1.Columns.Get(2).CellType = TextCellType24
        Me.sprTotal_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprTotal_Sheet1.Columns.Get(2).Label = "본인부담"
        Me.sprTotal_Sheet1.Columns.Get(2).Locked = True
    End Sub

End Class
