Partial Class frmDetail_Han

    'NOTE: The following procedure is required by the Windows Form Designer
    ' Sheets 0 insurance, 1 medical aid, 2 auto insurance, 3 industrial accident. Each cell the code
    ' writes by row/column has a title on its left ("row,column,title": value columns 1, 2, 4 have
    ' titles in column 0, value columns 6, 7 in column 5). The industrial accident sheet is found by
    ' Tag.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.sprDetail = New FarPoint.Win.Spread.FpSpread()
        Me.sprDetail_보험 = New FarPoint.Win.Spread.SheetView()
        Me.sprDetail_급여 = New FarPoint.Win.Spread.SheetView()
        Me.sprDetail_자보 = New FarPoint.Win.Spread.SheetView()
        Me.sprDetail_산재 = New FarPoint.Win.Spread.SheetView()
        Me.SuspendLayout()
        '
        'sprDetail
        '
        Me.sprDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprDetail.Location = New System.Drawing.Point(0, 0)
        Me.sprDetail.Name = "sprDetail"
        Me.sprDetail.Size = New System.Drawing.Size(640, 760)
        Me.sprDetail.TabIndex = 0
        Me.sprDetail.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDetail_보험, Me.sprDetail_급여, Me.sprDetail_자보, Me.sprDetail_산재})
        '
        Dim fill As Action(Of FarPoint.Win.Spread.SheetView, String, Integer, String()) =
            Sub(sv As FarPoint.Win.Spread.SheetView, name As String, rows As Integer, items As String())
                sv.SheetName = name
                sv.ColumnCount = 8
                sv.RowCount = rows
                sv.ColumnHeader.Visible = False
                For c As Integer = 0 To 7
                    sv.Columns.Get(c).Width = 76
                Next
                For Each it As String In items
                    Dim p() As String = it.Split(","c)
                    Dim r As Integer = CInt(p(0)), c As Integer = CInt(p(1))
                    Dim capCol As Integer = If(c >= 5, 5, 0)
                    sv.Cells.Get(r, capCol).Value = p(2)
                    If c - capCol > 1 Then sv.AddSpanCell(r, capCol, 1, c - capCol)
                    sv.Cells.Get(r, c).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                Next
            End Sub
        Dim head() As String = {"0,2,초진횟수", "0,7,초진심야횟수", "1,2,재진횟수", "1,7,재진심야횟수"}
        fill(Me.sprDetail_보험, "보험", 54, head.Concat({"4,2,입원 내역",
            "35,4,A항 총액", "36,4,B항 총액", "37,4,1 소계", "37,6,2 소계", "38,4,가산율(%)", "38,6,가산금",
            "39,4,요양급여비용총액", "40,4,본인부담금", "41,4,지원금", "42,4,장기본인부담금", "43,4,청구액",
            "44,4,대불금", "45,4,총진료비", "46,4,보훈청구액", "47,4,100/100 총액", "48,4,보훈본인부담금",
            "49,4,선별급여 총액", "50,4,선별급여 본인부담금", "51,4,선별급여 청구액", "52,4,선별급여 보훈청구액",
            "53,1,일련번호"}).ToArray())
        fill(Me.sprDetail_급여, "급여", 53, head.Concat({"3,2,입원 내역",
            "35,4,A항 총액", "36,4,B항 총액", "37,4,1 소계", "37,6,2 소계", "38,4,가산율(%)", "38,6,가산금",
            "39,4,요양급여비용총액", "40,4,본인부담금", "41,4,장기본인부담금", "42,4,대불금", "43,4,청구액",
            "44,4,총진료비", "45,4,보훈청구액", "46,4,100/100 총액", "47,4,보훈본인부담금",
            "48,4,선별급여 총액", "49,4,선별급여 본인부담금", "50,4,선별급여 청구액", "51,4,선별급여 보훈청구액",
            "52,1,일련번호"}).ToArray())
        fill(Me.sprDetail_자보, "자보", 29, head.Concat({"5,2,입원 내역", "19,2,처방전 발행횟수",
            "23,4,1 소계", "23,6,2 소계", "24,4,가산율(%)", "24,6,가산금", "25,4,진료비 총액", "26,4,본인부담금",
            "27,4,청구액", "28,1,일련번호"}).ToArray())
        fill(Me.sprDetail_산재, "산재", 6, {"0,4,3. 소계 (1+2+3)", "1,4,4. 소계", "2,4,가산율", "3,4,가산금",
            "4,4,4. 소계 + 가산금", "5,4,총계"})
        Me.sprDetail_산재.Cells.Get(0, 4).Tag = "3소계123_1"
        Me.sprDetail_산재.Cells.Get(1, 4).Tag = "4소계1"
        Me.sprDetail_산재.Cells.Get(2, 4).Tag = "가산율"
        Me.sprDetail_산재.Cells.Get(3, 4).Tag = "가산금1"
        Me.sprDetail_산재.Cells.Get(4, 4).Tag = "4소계+가산액1"
        Me.sprDetail_산재.Cells.Get(5, 4).Tag = "총계1"
        '
        'frmDetail_Han
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 760)
        Me.Controls.Add(Me.sprDetail)
        Me.Name = "frmDetail_Han"
        Me.Text = "명세서 상세 (한방)"
        Me.ResumeLayout(False)

    End Sub

End Class
