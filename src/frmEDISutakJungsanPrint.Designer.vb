Partial Public Class frmEDISutakJungsanPrint

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.dtpYm = New System.Windows.Forms.DateTimePicker()
        Me.cmbGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btnStart = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprJungsan = New FarPoint.Win.Spread.FpSpread()
        Me.sprJungsan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprJungsan_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.sprJungsan_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop.SuspendLayout()
        CType(Me.sprJungsan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.LabelX1)
        Me.pnlTop.Controls.Add(Me.dtpYm)
        Me.pnlTop.Controls.Add(Me.cmbGubun)
        Me.pnlTop.Controls.Add(Me.btnStart)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.btnExcel)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1184, 34)
        Me.pnlTop.TabIndex = 0
        '
        'LabelX1
        '
        Me.LabelX1.Location = New System.Drawing.Point(8, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(60, 22)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "통보월"
        '
        'dtpYm
        '
        Me.dtpYm.Location = New System.Drawing.Point(70, 6)
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(90, 22)
        Me.dtpYm.TabIndex = 2
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'cmbGubun
        '
        Me.cmbGubun.Location = New System.Drawing.Point(170, 6)
        Me.cmbGubun.Name = "cmbGubun"
        Me.cmbGubun.Size = New System.Drawing.Size(220, 22)
        Me.cmbGubun.TabIndex = 3
        Me.cmbGubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(400, 6)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(80, 22)
        Me.btnStart.TabIndex = 4
        Me.btnStart.Text = "조회(&S)"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(484, 6)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 22)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(568, 6)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(80, 22)
        Me.btnExcel.TabIndex = 6
        Me.btnExcel.Text = "엑셀(&E)"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(652, 6)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 22)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "종료(&X)"
        '
        'sprJungsan
        '
        Me.sprJungsan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprJungsan.Location = New System.Drawing.Point(0, 34)
        Me.sprJungsan.Name = "sprJungsan"
        Me.sprJungsan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJungsan_Sheet1, Me.sprJungsan_Sheet2, Me.sprJungsan_Sheet3})
        Me.sprJungsan.Size = New System.Drawing.Size(1184, 627)
        Me.sprJungsan.TabIndex = 8
        '
        'sprJungsan_Sheet1
        '
        Me.sprJungsan_Sheet1.Reset()
        Me.sprJungsan_Sheet1.SheetName = "환자별"
        Me.sprJungsan_Sheet1.ColumnCount = 22
        Me.sprJungsan_Sheet1.RowCount = 0
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "접수번호"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "연번"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "진료일련"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "명일련"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "수진자명"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "사업장기호"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "증번호"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "이전 본인환급1"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "이전 본인환급2"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "이전 보훈환금"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "이전 환수금"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "이전 보험자부담"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "이전 보훈부담"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "이전 결정금액"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "정산 본인환급1"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "정산 본인환급2"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "정산 보훈환금"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "정산 환수금"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "정산 보험자부담"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "정산 보훈부담"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "정산 결정금액"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "결정차액"
        '
        'sprJungsan_Sheet2
        '
        Me.sprJungsan_Sheet2.Reset()
        Me.sprJungsan_Sheet2.SheetName = "정산내역"
        Me.sprJungsan_Sheet2.ColumnCount = 23
        Me.sprJungsan_Sheet2.RowCount = 0
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "접수번호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "수진자명"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "교부번호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "줄번호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "이전 사유"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "이전 세부사유"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "이전 코드"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 7).Value = "이전 1회투약량"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 8).Value = "이전 1일투약량"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 9).Value = "이전 총투약일수"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 10).Value = "이전 조정금액"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 11).Value = "심사금액"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 12).Value = "정산 사유"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 13).Value = "정산 세부사유"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 14).Value = "정산 코드"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 15).Value = "정산 1회투약량"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 16).Value = "정산 1일투약량"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 17).Value = "정산 총투약일수"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 18).Value = "정산 조정금액"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 19).Value = "정산금액"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 20).Value = "조제기관기호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 21).Value = "조제기관명"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 22).Value = "비고"
        '
        'sprJungsan_Sheet3
        '
        Me.sprJungsan_Sheet3.Reset()
        Me.sprJungsan_Sheet3.SheetName = "본인부담률 변경내역"
        Me.sprJungsan_Sheet3.ColumnCount = 19
        Me.sprJungsan_Sheet3.RowCount = 0
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 0).Value = "접수번호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "수진자명"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 2).Value = "교부번호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 3).Value = "줄번호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 4).Value = "이전 사유"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 5).Value = "이전 코드"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 6).Value = "이전 1회투약량"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 7).Value = "이전 1일투약량"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 8).Value = "이전 총투약일수"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 9).Value = "이전 금액"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 10).Value = "정산 사유"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 11).Value = "정산 코드"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 12).Value = "정산 1회투약량"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 13).Value = "정산 1일투약량"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 14).Value = "정산 총투약일수"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 15).Value = "정산 금액"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 16).Value = "조제기관기호"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 17).Value = "조제기관명"
        Me.sprJungsan_Sheet3.ColumnHeader.Cells.Get(0, 18).Value = "비고"
        '
        'frmEDISutakJungsanPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.sprJungsan)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmEDISutakJungsanPrint"
        Me.Text = "원외처방 약제비 정산심사내역서 출력"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.sprJungsan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
