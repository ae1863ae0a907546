Partial Class frmDetail2
    Inherits System.Windows.Forms.Form

    '참고:  다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용합니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetail2))
        Me.sprKumak.Size = New System.Drawing.Size(683, 54)
        Me.sprKumak.TabIndex = 98
        Me.sprKumak.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AlwaysShow
        Me.sprKumak.TabStripInsertTab = False
        Me.sprKumak.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKumak.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprKumak.VerticalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprKumak.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprKumak_Sheet1.Reset()
        Me.sprKumak_Sheet1.SheetName = "Sheet1"
        Me.sprKumak_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprKumak_Sheet1.ColumnCount = 17
        Me.sprKumak_Sheet1.RowCount = 1
        Me.sprKumak_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Classic
        Me.sprKumak_Sheet1.Cells.Get(0, 2).Tag = ""
        Me.sprKumak_Sheet1.ColumnFooter.Columns.Get(-1).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.ColumnFooter.Rows.Get(-1).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "총건수"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "총진료비"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "본인부담"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "지원금"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "장애인의료비"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "상한초과금"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "100미만총액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "100미만본인부담"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "100미만청구액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "100미만보훈청구액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "보험100/100총액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "진료비총액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "보훈청구액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "보훈비급여총액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "보훈100/100총액"
        Me.sprKumak_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "보훈본인일부부담"
        Me.sprKumak_Sheet1.ColumnHeader.Columns.Get(-1).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.ColumnHeader.Rows.Get(-1).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.ColumnHeader.Rows.Get(0).Height = 31.0!
        Me.sprKumak_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(0).Label = "총건수"
        Me.sprKumak_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(0).Width = 50.0!
        Me.sprKumak_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(1).Label = "총진료비"
        Me.sprKumak_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(1).Width = 90.0!
        Me.sprKumak_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(2).Label = "본인부담"
        Me.sprKumak_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(2).Width = 71.0!
        Me.sprKumak_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(3).Label = "청구액"
        Me.sprKumak_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(3).Width = 80.0!
        Me.sprKumak_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(4).Label = "지원금"
        Me.sprKumak_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(4).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(5).Label = "장애인의료비"
        Me.sprKumak_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(6).Label = "상한초과금"
        Me.sprKumak_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(7).Label = "100미만총액"
        Me.sprKumak_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(7).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(8).Label = "100미만본인부담"
        Me.sprKumak_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(8).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(9).Label = "100미만청구액"
        Me.sprKumak_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(9).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(10).Label = "100미만보훈청구액"
        Me.sprKumak_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(10).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(11).Label = "보험100/100총액"
        Me.sprKumak_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(11).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(12).Label = "진료비총액"
        Me.sprKumak_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(12).Width = 90.0!
        Me.sprKumak_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(13).Label = "보훈청구액"
        Me.sprKumak_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(13).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(14).Label = "보훈비급여총액"
        Me.sprKumak_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(14).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(15).Label = "보훈100/100총액"
        Me.sprKumak_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(15).Width = 65.0!
        Me.sprKumak_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKumak_Sheet1.Columns.Get(16).Label = "보훈본인일부부담"
        Me.sprKumak_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKumak_Sheet1.Columns.Get(16).Width = 65.0!
        Me.sprKumak_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.DefaultStyle.CellType = TextCellType1
        Me.sprKumak_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.DefaultStyle.Locked = True
        Me.sprKumak_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprKumak_Sheet1.DefaultStyle.Renderer = TextCellType1
        Me.sprKumak_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprKumak_Sheet1.Protect = True
        Me.sprKumak_Sheet1.RowHeader.Columns.Get(-1).Resizable = False
        Me.sprKumak_Sheet1.RowHeader.Columns.Get(-1).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.RowHeader.Rows.Get(-1).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.RowHeader.Visible = False
        Me.sprKumak_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKumak_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKumak_Sheet1.SheetCornerStyle.Locked = False
        Me.sprKumak_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprKumak_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKumak_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKumak_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MenuBar
        '
        Me.MenuBar.AntiAlias = True
        Me.MenuBar.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.MenuBar.IsMaximized = False
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnChamgo})
        Me.MenuBar.Location = New System.Drawing.Point(237, 265)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Size = New System.Drawing.Size(209, 27)
        Me.MenuBar.Stretch = True
        Me.MenuBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MenuBar.TabIndex = 104
        Me.MenuBar.TabStop = False
        Me.MenuBar.Text = "ContextMenuBar1"
        '
        'btnChamgo
        '
        Me.btnChamgo.AutoExpandOnClick = True
        Me.btnChamgo.Name = "btnChamgo"
        Me.btnChamgo.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuChamgo, Me.mnuChamgoJinryo, Me.mnuChamgoChang, Me.mnuChamgoDelete, Me.mnuChangeDate, Me.mnuMediInfo})
        Me.btnChamgo.Text = "참고"
        '
        'mnuChamgo
        '
        Me.mnuChamgo.Name = "mnuChamgo"
        Me.mnuChamgo.Text = "명세서참고사항 추가"
        '
        'mnuChamgoJinryo
        '
        Me.mnuChamgoJinryo.Name = "mnuChamgoJinryo"
        Me.mnuChamgoJinryo.Text = "진료내역참고사항 추가"
        '
        'mnuChamgoChang
        '
        Me.mnuChamgoChang.BeginGroup = True
        Me.mnuChamgoChang.Name = "mnuChamgoChang"
        Me.mnuChamgoChang.Text = "참고사항변경"
        '
        'mnuChamgoDelete
        '
        Me.mnuChamgoDelete.Name = "mnuChamgoDelete"
        Me.mnuChamgoDelete.Text = "참고사항삭제"
        '
        'mnuChangeDate
        '
        Me.mnuChangeDate.BeginGroup = True
        Me.mnuChangeDate.Name = "mnuChangeDate"
        Me.mnuChangeDate.Text = "변경일자수정"
        '
        'mnuMediInfo
        '
        Me.mnuMediInfo.BeginGroup = True
        Me.mnuMediInfo.Name = "mnuMediInfo"
        Me.mnuMediInfo.Text = "의약품정보조회"
        Me.mnuMediInfo.Visible = False
        '
        'TransparentPanel1
        '
        Me.TransparentPanel1.Location = New System.Drawing.Point(32, 0)
        Me.TransparentPanel1.Name = "TransparentPanel1"
        Me.TransparentPanel1.Size = New System.Drawing.Size(200, 27)
        Me.TransparentPanel1.TabIndex = 105
        '
        'frmDetail2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 556)
        Me.Controls.Add(Me.TransparentPanel1)
        Me.Controls.Add(Me.cBar)
        Me.Controls.Add(Me.MenuBar)
        Me.Controls.Add(Me.sprYs)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.sprSmartCheck)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.sprKumak)
        Me.Controls.Add(Me.pnlInterface)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDetail2"
        Me.Text = "frmDetail2"
        CType(Me.sprYs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprYs_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprYs_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInterface.ResumeLayout(False)
        Me.pnlInterface.PerformLayout()
        CType(Me.sprSmartCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSmartCheck_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKumak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKumak_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
