Partial Class frmChungHyunHyang

    'NOTE: The following procedure is required by the Windows Form Designer
    ' Sheet 0 of sprGT is the claim cover sheet: rows 0-4 institution, row 5 headers, rows 6-15
    ' amounts per kind, row 30 claim date, row 32 representative. The receipt number cell is found
    ' by row header and column name "접수번호".
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.lblFont = New DevComponents.DotNetBar.LabelX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnSetup = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.sprGT = New FarPoint.Win.Spread.FpSpread()
        Me.sprGT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprGT_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1400, 32)
        Me.pnlTitle.TabIndex = 0
        Me.pnlTitle.Text = "청구현황"
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.btnExcel)
        Me.pnlButton.Controls.Add(Me.btnSetup)
        Me.pnlButton.Controls.Add(Me.btnPrint)
        Me.pnlButton.Controls.Add(Me.btnSearch)
        Me.pnlButton.Controls.Add(Me.lblFont)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlButton.Location = New System.Drawing.Point(0, 32)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(1400, 40)
        Me.pnlButton.TabIndex = 1
        '
        Me.lblFont.Location = New System.Drawing.Point(8, 8)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(400, 24)
        Me.lblFont.TabIndex = 0
        Me.lblFont.Text = "조건을 정한 뒤 [조회] 를 누르십시오."
        '
        Me.btnSearch.Location = New System.Drawing.Point(420, 6)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 28)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "조회"
        '
        Me.btnPrint.Location = New System.Drawing.Point(506, 6)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 28)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "출력"
        '
        Me.btnSetup.Location = New System.Drawing.Point(592, 6)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(80, 28)
        Me.btnSetup.TabIndex = 3
        Me.btnSetup.Text = "출력설정"
        '
        Me.btnExcel.Location = New System.Drawing.Point(678, 6)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(80, 28)
        Me.btnExcel.TabIndex = 4
        Me.btnExcel.Text = "엑셀"
        '
        'sprGT
        '
        Me.sprGT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprGT.Location = New System.Drawing.Point(0, 72)
        Me.sprGT.Name = "sprGT"
        Me.sprGT.Size = New System.Drawing.Size(1400, 728)
        Me.sprGT.TabIndex = 2
        Me.sprGT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprGT_Sheet1, Me.sprGT_Sheet2})
        With Me.sprGT_Sheet1
            .SheetName = "청구서총괄"
            .ColumnCount = 63
            .RowCount = 44
            .ColumnHeader.Visible = False
            .RowHeader.Visible = False
            For c As Integer = 0 To 62
                .Columns.Get(c).Width = 22
            Next
            .Columns.Get(44).Label = "접수번호"
            .Rows.Get(1).Label = "접수번호"
            .Rows.Get(1).Height = 36
            .Cells.Get(0, 0).Value = "요양급여비용 청구서"
            .Cells.Get(0, 0).Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold)
            .AddSpanCell(0, 0, 1, 10)
            .AddSpanCell(0, 10, 1, 3)
            .Cells.Get(0, 13).Value = "년"
            .AddSpanCell(0, 15, 1, 2)
            .Cells.Get(0, 17).Value = "월분"
            .AddSpanCell(0, 17, 1, 2)
            .AddSpanCell(0, 34, 1, 6)
            ' Rows 1-4: left (title in column 0, value in 6), right (title in 30, value in 34)
            .Cells.Get(1, 0).Value = "요양기관기호"
            .Cells.Get(2, 0).Value = "주소"
            .Cells.Get(3, 0).Value = "요양기관담당자"
            .Cells.Get(4, 0).Value = "담당자 생년월일"
            .Cells.Get(1, 30).Value = "전화번호"
            .Cells.Get(2, 30).Value = "우편번호"
            .Cells.Get(3, 30).Value = "대행자"
            .Cells.Get(4, 30).Value = "대행자 성명"
            For r As Integer = 1 To 4
                .AddSpanCell(r, 0, 1, 6)
                .AddSpanCell(r, 30, 1, 4)
                .AddSpanCell(r, 34, 1, 6)
            Next
            .AddSpanCell(1, 6, 1, 6)
            .Cells.Get(1, 12).Value = "명칭"
            .AddSpanCell(1, 12, 1, 3)
            .AddSpanCell(1, 15, 1, 15)
            .Cells.Get(1, 40).Value = "접수번호"
            .AddSpanCell(1, 40, 1, 4)
            .AddSpanCell(1, 44, 1, 10)
            For r As Integer = 2 To 4
                .AddSpanCell(r, 6, 1, 24)
            Next
            ' Row 5 headers and rows 6-15 amounts: one cell spanned per column start.
            Dim starts() As Integer = {0, 3, 6, 8, 11, 15, 19, 22, 25, 30, 34, 38, 42, 45, 48, 51, 54, 57, 60, 63}
            Dim heads() As String = {"구분", "입원/외래", "건수", "건당진료비", "요양급여비용총액", "본인일부부담금",
                "지원금", "장애인의료비", "청구액", "차상위청구액", "전체총액", "보훈청구액", "100/100총액",
                "보훈본인부담", "상한초과금", "선별총액", "선별본인부담", "선별청구액", "선별보훈청구액"}
            For i As Integer = 0 To heads.Length - 1
                .Cells.Get(5, starts(i)).Value = heads(i)
                For r As Integer = 5 To 15
                    .AddSpanCell(r, starts(i), 1, starts(i + 1) - starts(i))
                    If r > 5 AndAlso i > 1 Then .Cells.Get(r, starts(i)).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                Next
                .Cells.Get(5, starts(i)).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Next
            .Cells.Get(30, 0).Value = "위와 같이 요양급여비용을 청구합니다."
            .AddSpanCell(30, 0, 1, 20)
            .AddSpanCell(30, 23, 1, 2)
            .Cells.Get(30, 25).Value = "년"
            .Cells.Get(30, 27).Value = "월"
            .Cells.Get(30, 29).Value = "일"
            .Cells.Get(32, 15).Value = "요양기관 대표자"
            .AddSpanCell(32, 15, 1, 8)
            .AddSpanCell(32, 23, 1, 6)
            .Cells.Get(32, 30).Value = "(서명 또는 인)"
            .AddSpanCell(32, 30, 1, 6)
            For r As Integer = 41 To 43
                .AddSpanCell(r, 15, 1, 20)
            Next
        End With
        Me.sprGT_Sheet2.SheetName = "Sheet2"
        '
        'frmChungHyunHyang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1400, 800)
        Me.Controls.Add(Me.sprGT)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlTitle)
        Me.Name = "frmChungHyunHyang"
        Me.Text = "청구현황"
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
