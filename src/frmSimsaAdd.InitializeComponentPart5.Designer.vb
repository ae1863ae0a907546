Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim tCellIlgup_2 As New TextCellType
        Dim tCellIlgup_0 As New TextCellType
        Dim tCellIlgup_Form As New TextCellType
        Dim tCellIlgup_Detail2 As New TextCellType
        Dim tCellIlgup_Detail1 As New TextCellType
        Dim tCellIlgup_Tooth As New TextCellType
        Dim tCellIlgup_MemCode As New TextCellType
        Dim tCellIlgup_Qty As New TextCellType
        Dim tCellIlgup_Ga As New TextCellType
        Dim tCellIlgup_Amount1 As New TextCellType
        Dim tCellIlgup_Amount2 As New TextCellType
        Dim tCellIlgup_Junyong As New TextCellType
        Dim tCellIlgup_SangHan As New TextCellType
        Dim tCellIlgup_SukSuga As New TextCellType
        Dim tCellIlgup_SukMok As New TextCellType
        Dim tCellIlgup_Seq As New TextCellType
        Dim tCellIlgup_JinDate As New TextCellType
        Dim tCellIlgup_ChekTS2 As New TextCellType
        Dim tCellIlgup_Month As New TextCellType
        Dim tCellIlgup_Jusik As New TextCellType
        Dim tCellIlgup_Jtot As New TextCellType
        Dim tCellIlgup_Jname As New TextCellType
        Dim tCellIlgup_Gubun As New TextCellType
        Dim tCellIlgup_Dcgb As New TextCellType
        Dim tCellIlgup_Dcamt As New TextCellType
        Dim tCellIlgup_Jbonsa As New TextCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimsaAdd))
        Me.sprCode_Sheet1.Columns.Get(13).Label = "전산코드"
        Me.sprCode_Sheet1.Columns.Get(13).Locked = True
        Me.sprCode_Sheet1.Columns.Get(13).Tag = "전산코드"
        Me.sprCode_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(13).Width = 73.0!
        Me.sprCode_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.LightCyan
        Me.sprCode_Sheet1.Columns.Get(14).CellType = tCellIlgup_2
        Me.sprCode_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(14).Label = "급여구분"
        Me.sprCode_Sheet1.Columns.Get(14).Locked = False
        Me.sprCode_Sheet1.Columns.Get(14).Tag = "급여구분"
        Me.sprCode_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(14).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(15).CellType = tCellIlgup_0
        Me.sprCode_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(15).Label = "코드구분"
        Me.sprCode_Sheet1.Columns.Get(15).Locked = True
        Me.sprCode_Sheet1.Columns.Get(15).Tag = "코드구분"
        Me.sprCode_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(15).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(16).CellType = tCellIlgup_Form
        Me.sprCode_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(16).Label = "가산구분"
        Me.sprCode_Sheet1.Columns.Get(16).Locked = True
        Me.sprCode_Sheet1.Columns.Get(16).Tag = "가산구분"
        Me.sprCode_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(16).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(17).CellType = tCellIlgup_Detail2
        Me.sprCode_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(17).Label = "위탁구분"
        Me.sprCode_Sheet1.Columns.Get(17).Locked = True
        Me.sprCode_Sheet1.Columns.Get(17).Tag = "위탁구분"
        Me.sprCode_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(17).Width = 35.0!
        Me.sprCode_Sheet1.Columns.Get(18).CellType = tCellIlgup_Detail1
        Me.sprCode_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(18).Label = "위탁기관"
        Me.sprCode_Sheet1.Columns.Get(18).Locked = True
        Me.sprCode_Sheet1.Columns.Get(18).Tag = "위탁기관"
        Me.sprCode_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(18).Width = 69.0!
        Me.sprCode_Sheet1.Columns.Get(19).CellType = tCellIlgup_Tooth
        Me.sprCode_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(19).Label = "검사일자"
        Me.sprCode_Sheet1.Columns.Get(19).Locked = True
        Me.sprCode_Sheet1.Columns.Get(19).Tag = "검사일자"
        Me.sprCode_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(19).Width = 70.0!
        Me.sprCode_Sheet1.Columns.Get(20).CellType = tCellIlgup_MemCode
        Me.sprCode_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(20).Label = "적용일자"
        Me.sprCode_Sheet1.Columns.Get(20).Locked = True
        Me.sprCode_Sheet1.Columns.Get(20).Tag = "적용일자"
        Me.sprCode_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(20).Width = 70.0!
        Me.sprCode_Sheet1.Columns.Get(21).CellType = tCellIlgup_Qty
        Me.sprCode_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(21).Label = "항코드"
        Me.sprCode_Sheet1.Columns.Get(21).Locked = True
        Me.sprCode_Sheet1.Columns.Get(21).Tag = "항코드"
        Me.sprCode_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(21).Width = 42.0!
        Me.sprCode_Sheet1.Columns.Get(22).CellType = tCellIlgup_Ga
        Me.sprCode_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(22).Label = "목코드"
        Me.sprCode_Sheet1.Columns.Get(22).Locked = True
        Me.sprCode_Sheet1.Columns.Get(22).Tag = "목코드"
        Me.sprCode_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(22).Width = 42.0!
        Me.sprCode_Sheet1.Columns.Get(23).CellType = tCellIlgup_Amount1
        Me.sprCode_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(23).Label = "약수가항코드"
        Me.sprCode_Sheet1.Columns.Get(23).Tag = "약수가항코드"
        Me.sprCode_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(23).Width = 45.0!
        Me.sprCode_Sheet1.Columns.Get(24).CellType = tCellIlgup_Amount2
        Me.sprCode_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(24).Label = "약수가목코드"
        Me.sprCode_Sheet1.Columns.Get(24).Tag = "약수가목코드"
        Me.sprCode_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(24).Width = 45.0!
        Me.sprCode_Sheet1.Columns.Get(25).CellType = tCellIlgup_Junyong
        Me.sprCode_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(25).Label = "EDI항코드"
        Me.sprCode_Sheet1.Columns.Get(25).Tag = "EDI항코드"
        Me.sprCode_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(25).Width = 41.0!
        Me.sprCode_Sheet1.Columns.Get(26).CellType = tCellIlgup_SangHan
        Me.sprCode_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(26).Label = "EDI목코드"
        Me.sprCode_Sheet1.Columns.Get(26).Tag = "EDI목코드"
        Me.sprCode_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(26).Width = 41.0!
        Me.sprCode_Sheet1.Columns.Get(27).CellType = tCellIlgup_SukSuga
        Me.sprCode_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(27).Label = "서면항코드"
        Me.sprCode_Sheet1.Columns.Get(27).Tag = "서면항코드"
        Me.sprCode_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(27).Width = 42.0!
        Me.sprCode_Sheet1.Columns.Get(28).CellType = tCellIlgup_SukMok
        Me.sprCode_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(28).Label = "서면목코드"
        Me.sprCode_Sheet1.Columns.Get(28).Tag = "서면목코드"
        Me.sprCode_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(28).Width = 42.0!
        Me.sprCode_Sheet1.Columns.Get(29).CellType = tCellIlgup_Seq
        Me.sprCode_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(29).Label = "예외"
        Me.sprCode_Sheet1.Columns.Get(29).Locked = True
        Me.sprCode_Sheet1.Columns.Get(29).Tag = "예외"
        Me.sprCode_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(29).Width = 34.0!
        Me.sprCode_Sheet1.Columns.Get(30).CellType = tCellIlgup_JinDate
        Me.sprCode_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(30).Label = "금액1"
        Me.sprCode_Sheet1.Columns.Get(30).Locked = True
        Me.sprCode_Sheet1.Columns.Get(30).Tag = "금액1"
        Me.sprCode_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(30).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(31).CellType = tCellIlgup_ChekTS2
        Me.sprCode_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(31).Label = "금액2"
        Me.sprCode_Sheet1.Columns.Get(31).Locked = True
        Me.sprCode_Sheet1.Columns.Get(31).Tag = "금액2"
        Me.sprCode_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(31).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(32).CellType = tCellIlgup_Month
        Me.sprCode_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(32).Label = "준용식"
        Me.sprCode_Sheet1.Columns.Get(32).Locked = True
        Me.sprCode_Sheet1.Columns.Get(32).Tag = "준용식"
        Me.sprCode_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(32).Width = 168.0!
        Me.sprCode_Sheet1.Columns.Get(33).CellType = tCellIlgup_Jusik
        Me.sprCode_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(33).Label = "상한차액"
        Me.sprCode_Sheet1.Columns.Get(33).Locked = True
        Me.sprCode_Sheet1.Columns.Get(33).Tag = "상한차액"
        Me.sprCode_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(34).CellType = tCellIlgup_Jtot
        Me.sprCode_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(34).Label = "상한가"
        Me.sprCode_Sheet1.Columns.Get(34).Locked = True
        Me.sprCode_Sheet1.Columns.Get(34).Tag = "상한가"
        Me.sprCode_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(34).Width = 56.0!
        Me.sprCode_Sheet1.Columns.Get(35).CellType = tCellIlgup_Jname
        Me.sprCode_Sheet1.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(35).Label = "항코드"
        Me.sprCode_Sheet1.Columns.Get(35).Locked = True
        Me.sprCode_Sheet1.Columns.Get(35).Tag = "항코드"
        Me.sprCode_Sheet1.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(35).Width = 31.0!
        Me.sprCode_Sheet1.Columns.Get(36).CellType = tCellIlgup_Gubun
        Me.sprCode_Sheet1.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(36).Label = "목코드"
        Me.sprCode_Sheet1.Columns.Get(36).Locked = True
        Me.sprCode_Sheet1.Columns.Get(36).Tag = "목코드"
        Me.sprCode_Sheet1.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(36).Width = 31.0!
        Me.sprCode_Sheet1.Columns.Get(37).CellType = tCellIlgup_Dcgb
        Me.sprCode_Sheet1.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(37).Label = "Seq"
        Me.sprCode_Sheet1.Columns.Get(37).Locked = True
        Me.sprCode_Sheet1.Columns.Get(37).Tag = "Seq"
        Me.sprCode_Sheet1.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(37).Width = 43.0!
        Me.sprCode_Sheet1.Columns.Get(38).CellType = tCellIlgup_Dcamt
        Me.sprCode_Sheet1.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(38).Label = "진료일자"
        Me.sprCode_Sheet1.Columns.Get(38).Locked = True
        Me.sprCode_Sheet1.Columns.Get(38).Tag = "진료일자"
        Me.sprCode_Sheet1.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(38).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(39).CellType = tCellIlgup_Jbonsa
        Me.sprCode_Sheet1.Columns.Get(39).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(39).Label = "위탁진료14일추가처방"
        Me.sprCode_Sheet1.Columns.Get(39).Locked = True
        Me.sprCode_Sheet1.Columns.Get(39).Tag = "overNot"
        Me.sprCode_Sheet1.Columns.Get(39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(39).Width = 27.0!
        Me.sprCode_Sheet1.Columns.Get(40).Label = "확인코드"
        Me.sprCode_Sheet1.Columns.Get(40).Tag = "확인코드"
        Me.sprCode_Sheet1.Columns.Get(40).Width = 150.0!
        Me.sprCode_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprCode_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprCode_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.LightGray, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Me.sprCode_Sheet1.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
        Me.sprCode_Sheet1.Protect = True
        Me.sprCode_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.Rows.Get(6).Height = 23.0!
        Me.sprCode_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCode_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'popList
        '
        Me.popList.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSelect), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDeSelect)})
        Me.popList.Manager = Me.BarManager1
        Me.popList.Name = "popList"
        '
        'mnuSelect
        '
        Me.mnuSelect.Caption = "선택"
        Me.mnuSelect.Id = 0
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Tag = "1"
        '
        'mnuDeSelect
        '
        Me.mnuDeSelect.Caption = "선택취소"
        Me.mnuDeSelect.Id = 1
        Me.mnuDeSelect.Name = "mnuDeSelect"
        Me.mnuDeSelect.Tag = "0"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuSelect, Me.mnuDeSelect})
        Me.BarManager1.MaxItemId = 2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1281, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 922)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1281, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 922)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1281, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 922)
        '
        'frmSimsaAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1281, 922)
        Me.Controls.Add(Me.pnlInCode)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.pnlSelect)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.pnlOutTitle)
        Me.Controls.Add(Me.pnlOutCode)
        Me.Controls.Add(Me.pnlChamgoTitle)
        Me.Controls.Add(Me.pnlChamgo)
        Me.Controls.Add(Me.pnlTotal)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSimsaAdd"
        Me.Text = "추가청구"
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlList2.ResumeLayout(False)
        CType(Me.sprListOfAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprListOfAdd_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKumak.ResumeLayout(False)
        CType(Me.sprKumak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKumak_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSeek2.ResumeLayout(False)
        Me.pnlList1.ResumeLayout(False)
        CType(Me.sprListOfBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprListOfBase_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSeek1.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTotal.ResumeLayout(False)
        CType(Me.sprTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTotal_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlChamgo.ResumeLayout(False)
        CType(Me.sprChamgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChamgo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlChamgoTitle.ResumeLayout(False)
        Me.pnlOutCode.ResumeLayout(False)
        CType(Me.sprGyobu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprGyobu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOutTitle.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.pnlSelect.ResumeLayout(False)
        CType(Me.sprSk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSk_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.mnubSimsa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInCode.ResumeLayout(False)
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
