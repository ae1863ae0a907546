Partial Class frmChungboPrint

    'NOTE: The following procedure is required by the Windows Form Designer
    ' sprPrint columns: the code writes 0 chart number ... 28 visit dates by number, and finds "구분",
    ' "보험100/100총액", "면허종류", "면허번호" and "정율/정액" by column name.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSChart = New cspControls.txtChartH()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEChart = New cspControls.txtChartH()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbCategory = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbYulaek = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ChkGongje = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkTotal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkDaebul = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkBohun = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnOk = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnSetup = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.sprPrint = New FarPoint.Win.Spread.FpSpread()
        Me.sprPrint_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1280, 32)
        Me.pnlTitle.TabIndex = 0
        Me.pnlTitle.Text = "보관용출력"
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.Bar)
        Me.pnlButton.Controls.Add(Me.btnExcel)
        Me.pnlButton.Controls.Add(Me.btnSetup)
        Me.pnlButton.Controls.Add(Me.btnPrint)
        Me.pnlButton.Controls.Add(Me.btnOk)
        Me.pnlButton.Controls.Add(Me.chkBohun)
        Me.pnlButton.Controls.Add(Me.chkDaebul)
        Me.pnlButton.Controls.Add(Me.chkTotal)
        Me.pnlButton.Controls.Add(Me.ChkGongje)
        Me.pnlButton.Controls.Add(Me.cmbYulaek)
        Me.pnlButton.Controls.Add(Me.Label4)
        Me.pnlButton.Controls.Add(Me.cmbCategory)
        Me.pnlButton.Controls.Add(Me.Label3)
        Me.pnlButton.Controls.Add(Me.txtEChart)
        Me.pnlButton.Controls.Add(Me.Label2)
        Me.pnlButton.Controls.Add(Me.txtSChart)
        Me.pnlButton.Controls.Add(Me.Label1)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlButton.Location = New System.Drawing.Point(0, 32)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(1280, 72)
        Me.pnlButton.TabIndex = 1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "차트번호"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        Me.txtSChart.Location = New System.Drawing.Point(72, 9)
        Me.txtSChart.Name = "txtSChart"
        Me.txtSChart.Size = New System.Drawing.Size(110, 21)
        Me.txtSChart.TabIndex = 1
        '
        Me.Label2.Location = New System.Drawing.Point(184, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "~"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        Me.txtEChart.Location = New System.Drawing.Point(202, 9)
        Me.txtEChart.Name = "txtEChart"
        Me.txtEChart.Size = New System.Drawing.Size(110, 21)
        Me.txtEChart.TabIndex = 3
        '
        Me.Label3.Location = New System.Drawing.Point(320, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "환자분류"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.Location = New System.Drawing.Point(384, 9)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(220, 21)
        Me.cmbCategory.TabIndex = 5
        '
        Me.Label4.Location = New System.Drawing.Point(612, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "정율/정액"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        Me.cmbYulaek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYulaek.Location = New System.Drawing.Point(676, 9)
        Me.cmbYulaek.Name = "cmbYulaek"
        Me.cmbYulaek.Size = New System.Drawing.Size(90, 21)
        Me.cmbYulaek.TabIndex = 7
        '
        Me.ChkGongje.Location = New System.Drawing.Point(72, 40)
        Me.ChkGongje.Name = "ChkGongje"
        Me.ChkGongje.Size = New System.Drawing.Size(80, 22)
        Me.ChkGongje.TabIndex = 8
        Me.ChkGongje.Text = "공제"
        '
        Me.chkTotal.Location = New System.Drawing.Point(156, 40)
        Me.chkTotal.Name = "chkTotal"
        Me.chkTotal.Size = New System.Drawing.Size(80, 22)
        Me.chkTotal.TabIndex = 9
        Me.chkTotal.Text = "총괄"
        '
        Me.chkDaebul.Location = New System.Drawing.Point(240, 40)
        Me.chkDaebul.Name = "chkDaebul"
        Me.chkDaebul.Size = New System.Drawing.Size(80, 22)
        Me.chkDaebul.TabIndex = 10
        Me.chkDaebul.Text = "대불"
        '
        Me.chkBohun.Location = New System.Drawing.Point(324, 40)
        Me.chkBohun.Name = "chkBohun"
        Me.chkBohun.Size = New System.Drawing.Size(80, 22)
        Me.chkBohun.TabIndex = 11
        Me.chkBohun.Text = "보훈"
        '
        Me.btnOk.Location = New System.Drawing.Point(780, 6)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 28)
        Me.btnOk.TabIndex = 12
        Me.btnOk.Text = "조회"
        '
        Me.btnPrint.Location = New System.Drawing.Point(866, 6)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 28)
        Me.btnPrint.TabIndex = 13
        Me.btnPrint.Text = "출력"
        '
        Me.btnSetup.Location = New System.Drawing.Point(952, 6)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(80, 28)
        Me.btnSetup.TabIndex = 14
        Me.btnSetup.Text = "출력설정"
        '
        Me.btnExcel.Location = New System.Drawing.Point(1038, 6)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(80, 28)
        Me.btnExcel.TabIndex = 15
        Me.btnExcel.Text = "엑셀"
        '
        Me.Bar.Location = New System.Drawing.Point(780, 40)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(338, 22)
        Me.Bar.TabIndex = 16
        '
        'sprPrint
        '
        Me.sprPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPrint.Location = New System.Drawing.Point(0, 104)
        Me.sprPrint.Name = "sprPrint"
        Me.sprPrint.Size = New System.Drawing.Size(1280, 616)
        Me.sprPrint.TabIndex = 2
        Me.sprPrint.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPrint_Sheet1})
        With Me.sprPrint_Sheet1
            .SheetName = "보관용출력"
            .ColumnCount = 34
            .RowCount = 0
            Dim labels() As String = {"차트번호", "종별", "수진자명", "사업장기호", "공상", "총건수", "약가차액", "상한차등총액",
                "요양급여총액", "본인부담금", "청구액", "장기본인", "지원금", "대불금", "보훈청구액", "차상위청구액",
                "일련번호", "접수번호", "일수", "특정기호", "입원일", "청구일", "퇴원일", "보훈본인",
                "선별총액", "선별본인", "선별청구액", "선별보훈청구", "입내원일자", "구분", "보험100/100총액",
                "면허종류", "면허번호", "정율/정액"}
            For c As Integer = 0 To labels.Length - 1
                .Columns.Get(c).Label = labels(c)
                .Columns.Get(c).Width = 80
            Next
            .Columns.Get(5).Visible = False
        End With
        '
        'frmChungboPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 720)
        Me.Controls.Add(Me.sprPrint)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlTitle)
        Me.Name = "frmChungboPrint"
        Me.Text = "보관용출력"
        Me.pnlButton.ResumeLayout(False)
        Me.pnlButton.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
