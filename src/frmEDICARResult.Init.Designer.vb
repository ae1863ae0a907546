Partial Class frmEDICARResult

    'NOTE: The following procedure is required by the Windows Form Designer
    ' Left: notice list (sprSList). Top right: notice (n0201) items and counts/amounts (sprN0204),
    ' middle: statement list (sprList), bottom: statement (n0202) items, amounts (sprN0202),
    ' treatment details (sprN0203), daily fixed fees (sprN0205), issued documents (sprN0206).
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.dtpYm = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.sprSList = New FarPoint.Win.Spread.FpSpread()
        Me.sprSList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX()
        Me.lblJaboKiho = New DevComponents.DotNetBar.LabelX()
        Me.lblSeosik = New DevComponents.DotNetBar.LabelX()
        Me.lblVersion = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.LabelX()
        Me.lblSChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblTYmd = New DevComponents.DotNetBar.LabelX()
        Me.lblBoGubun = New DevComponents.DotNetBar.LabelX()
        Me.lblMcNumber = New DevComponents.DotNetBar.LabelX()
        Me.lblAcNumber = New DevComponents.DotNetBar.LabelX()
        Me.lblChungguNO = New DevComponents.DotNetBar.LabelX()
        Me.lblChilyun = New DevComponents.DotNetBar.LabelX()
        Me.lblGigan = New DevComponents.DotNetBar.LabelX()
        Me.lblSendName = New DevComponents.DotNetBar.LabelX()
        Me.lblBuseo = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdang = New DevComponents.DotNetBar.LabelX()
        Me.lblTel = New DevComponents.DotNetBar.LabelX()
        Me.lblSaup = New DevComponents.DotNetBar.LabelX()
        Me.lblChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblWeek = New DevComponents.DotNetBar.LabelX()
        Me.lblWeibgu = New DevComponents.DotNetBar.LabelX()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblMIlyun = New DevComponents.DotNetBar.LabelX()
        Me.lblSuname = New DevComponents.DotNetBar.LabelX()
        Me.lblAcceptNO = New DevComponents.DotNetBar.LabelX()
        Me.lblJType = New DevComponents.DotNetBar.LabelX()
        Me.lblJy = New DevComponents.DotNetBar.LabelX()
        Me.lblYmd = New DevComponents.DotNetBar.LabelX()
        Me.lblSBuseo = New DevComponents.DotNetBar.LabelX()
        Me.lblSkCode = New DevComponents.DotNetBar.LabelX()
        Me.txtBigo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.Line2 = New DevComponents.DotNetBar.Controls.Line()
        Me.sprN0204 = New FarPoint.Win.Spread.FpSpread()
        Me.sprN0204_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprN0202 = New FarPoint.Win.Spread.FpSpread()
        Me.sprN0202_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprN0203 = New FarPoint.Win.Spread.FpSpread()
        Me.sprN0203_0 = New FarPoint.Win.Spread.SheetView()
        Me.sprN0205 = New FarPoint.Win.Spread.FpSpread()
        Me.sprN0205_0 = New FarPoint.Win.Spread.SheetView()
        Me.sprN0206 = New FarPoint.Win.Spread.FpSpread()
        Me.sprN0206_0 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Controls.Add(Me.btnCancel)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.dtpYm)
        Me.pnlTop.Controls.Add(Me.LabelX4)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1600, 44)
        Me.pnlTop.TabIndex = 0
        '
        Me.LabelX4.Location = New System.Drawing.Point(8, 10)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(70, 23)
        Me.LabelX4.TabIndex = 0
        Me.LabelX4.Text = "통보년월"
        '
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpYm.Location = New System.Drawing.Point(80, 10)
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(100, 23)
        Me.dtpYm.TabIndex = 1
        '
        Me.btnPrint.Location = New System.Drawing.Point(200, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 28)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "출력"
        '
        Me.btnCancel.Location = New System.Drawing.Point(286, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 28)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "취소"
        '
        Me.btnExit.Location = New System.Drawing.Point(372, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 28)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "닫기"
        '
        'pnlLeft, sprSList: insurer, notice date, receipt number, claim serial number, claim number,
        ' review round, auto insurance code
        '
        Me.pnlLeft.Controls.Add(Me.sprSList)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 44)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(330, 856)
        Me.pnlLeft.TabIndex = 1
        Me.sprSList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSList.Location = New System.Drawing.Point(0, 0)
        Me.sprSList.Name = "sprSList"
        Me.sprSList.Size = New System.Drawing.Size(330, 856)
        Me.sprSList.TabIndex = 0
        Me.sprSList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSList_Sheet1})
        '
        Me.Splitter1.Location = New System.Drawing.Point(330, 44)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 856)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'PanelEx1
        '
        Me.PanelEx1.AutoScroll = True
        Me.PanelEx1.Controls.Add(Me.sprN0206)
        Me.PanelEx1.Controls.Add(Me.sprN0205)
        Me.PanelEx1.Controls.Add(Me.sprN0203)
        Me.PanelEx1.Controls.Add(Me.sprN0202)
        Me.PanelEx1.Controls.Add(Me.txtBigo)
        Me.PanelEx1.Controls.Add(Me.Line2)
        Me.PanelEx1.Controls.Add(Me.sprList)
        Me.PanelEx1.Controls.Add(Me.sprN0204)
        Me.PanelEx1.Controls.Add(Me.txtChamgo)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(334, 44)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1266, 856)
        Me.PanelEx1.TabIndex = 3
        '
        ' Title cells (90) and value cells (150), three rows each. Value cells are white.
        Dim place As Action(Of Control, String, String, Integer, Integer, Integer) =
            Sub(ctl As Control, name As String, text As String, x As Integer, y As Integer, w As Integer)
                ctl.Name = name
                ctl.Text = text
                ctl.Location = New System.Drawing.Point(x, y)
                ctl.Size = New System.Drawing.Size(w, 22)
                ctl.TabIndex = Me.PanelEx1.Controls.Count
                If name.StartsWith("lbl") Then ctl.BackColor = System.Drawing.Color.White
                Me.PanelEx1.Controls.Add(ctl)
            End Sub
        place(Me.LabelX1, "LabelX1", "보험사", 4, 4, 90) : place(Me.lblJaboKiho, "lblJaboKiho", "", 96, 4, 150)
        place(Me.LabelX2, "LabelX2", "서식", 250, 4, 90) : place(Me.lblSeosik, "lblSeosik", "", 342, 4, 150)
        place(Me.LabelX3, "LabelX3", "버전", 496, 4, 90) : place(Me.lblVersion, "lblVersion", "", 588, 4, 150)
        place(Me.LabelX5, "LabelX5", "요양기관기호", 4, 30, 90) : place(Me.lblYoyangKiho, "lblYoyangKiho", "", 96, 30, 150)
        place(Me.LabelX6, "LabelX6", "심사차수", 250, 30, 90) : place(Me.lblSChasu, "lblSChasu", "", 342, 30, 150)
        place(Me.LabelX7, "LabelX7", "통보일자", 496, 30, 90) : place(Me.lblTYmd, "lblTYmd", "", 588, 30, 150)
        place(Me.LabelX8, "LabelX8", "보험구분", 4, 56, 90) : place(Me.lblBoGubun, "lblBoGubun", "", 96, 56, 150)
        place(Me.LabelX9, "LabelX9", "묶음번호", 250, 56, 90) : place(Me.lblMcNumber, "lblMcNumber", "", 342, 56, 150)
        place(Me.LabelX10, "LabelX10", "접수번호", 496, 56, 90) : place(Me.lblAcNumber, "lblAcNumber", "", 588, 56, 150)
        place(Me.LabelX11, "LabelX11", "청구번호", 4, 82, 90) : place(Me.lblChungguNO, "lblChungguNO", "", 96, 82, 150)
        place(Me.LabelX12, "LabelX12", "청구일련번호", 250, 82, 90) : place(Me.lblChilyun, "lblChilyun", "", 342, 82, 150)
        place(Me.LabelX17, "LabelX17", "진료기간", 496, 82, 90) : place(Me.lblGigan, "lblGigan", "", 588, 82, 150)
        place(Me.LabelX13, "LabelX13", "발송기관", 4, 108, 90) : place(Me.lblSendName, "lblSendName", "", 96, 108, 150)
        place(Me.LabelX14, "LabelX14", "부서", 250, 108, 90) : place(Me.lblBuseo, "lblBuseo", "", 342, 108, 150)
        place(Me.LabelX15, "LabelX15", "담당자", 496, 108, 90) : place(Me.lblDamdang, "lblDamdang", "", 588, 108, 150)
        place(Me.LabelX16, "LabelX16", "전화번호", 4, 134, 90) : place(Me.lblTel, "lblTel", "", 96, 134, 150)
        place(Me.LabelX19, "LabelX19", "사업자", 250, 134, 90) : place(Me.lblSaup, "lblSaup", "", 342, 134, 150)
        place(Me.LabelX28, "LabelX28", "차수", 496, 134, 90) : place(Me.lblChasu, "lblChasu", "", 588, 134, 150)
        place(Me.LabelX30, "LabelX30", "주간구분", 4, 160, 90) : place(Me.lblWeek, "lblWeek", "", 96, 160, 150)
        place(Me.LabelX31, "LabelX31", "입원/외래", 250, 160, 90) : place(Me.lblWeibgu, "lblWeibgu", "", 342, 160, 150)
        place(Me.LabelX18, "LabelX18", "참고사항", 4, 186, 90)
        Me.txtChamgo.Location = New System.Drawing.Point(96, 186)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.ReadOnly = True
        Me.txtChamgo.Size = New System.Drawing.Size(642, 60)
        Me.txtChamgo.TabIndex = 0
        '
        'sprN0204: titles in columns 0/2, values in 1 (claimed, held) and 3 (reviewed, adjusted)
        '
        Me.sprN0204.Location = New System.Drawing.Point(750, 4)
        Me.sprN0204.Name = "sprN0204"
        Me.sprN0204.Size = New System.Drawing.Size(500, 242)
        Me.sprN0204.TabIndex = 1
        Me.sprN0204.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprN0204_Sheet1})
        '
        'sprList: insurer, statement serial number, patient name, receipt number, resident number,
        ' auto insurance code, review round, receipt number, claim serial number
        '
        Me.sprList.Location = New System.Drawing.Point(4, 252)
        Me.sprList.Name = "sprList"
        Me.sprList.Size = New System.Drawing.Size(1246, 170)
        Me.sprList.TabIndex = 2
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        '
        Me.Line2.Location = New System.Drawing.Point(4, 426)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(1246, 6)
        Me.Line2.TabIndex = 3
        '
        place(Me.LabelX20, "LabelX20", "명세서일련번호", 4, 436, 90) : place(Me.lblMIlyun, "lblMIlyun", "", 96, 436, 150)
        place(Me.LabelX22, "LabelX22", "수진자명", 250, 436, 90) : place(Me.lblSuname, "lblSuname", "", 342, 436, 150)
        place(Me.LabelX25, "LabelX25", "접수번호", 496, 436, 90) : place(Me.lblAcceptNO, "lblAcceptNO", "", 588, 436, 150)
        place(Me.LabelX27, "LabelX27", "종류형태", 4, 462, 90) : place(Me.lblJType, "lblJType", "", 96, 462, 150)
        place(Me.LabelX33, "LabelX33", "주민등록번호", 250, 462, 90) : place(Me.lblJy, "lblJy", "", 342, 462, 150)
        place(Me.LabelX34, "LabelX34", "진료년월일", 496, 462, 90) : place(Me.lblYmd, "lblYmd", "", 588, 462, 150)
        place(Me.LabelX35, "LabelX35", "보건소기호", 4, 488, 90) : place(Me.lblSBuseo, "lblSBuseo", "", 96, 488, 150)
        place(Me.LabelX36, "LabelX36", "특정기호", 250, 488, 90) : place(Me.lblSkCode, "lblSkCode", "", 342, 488, 150)
        place(Me.LabelX24, "LabelX24", "비고", 4, 514, 90)
        Me.txtBigo.Location = New System.Drawing.Point(96, 514)
        Me.txtBigo.Name = "txtBigo"
        Me.txtBigo.ReadOnly = True
        Me.txtBigo.Size = New System.Drawing.Size(642, 108)
        Me.txtBigo.TabIndex = 4
        '
        'sprN0202: titles in columns 0/2, values in column 1 (claimed) and 3 (reviewed)
        '
        Me.sprN0202.Location = New System.Drawing.Point(750, 436)
        Me.sprN0202.Name = "sprN0202"
        Me.sprN0202.Size = New System.Drawing.Size(500, 186)
        Me.sprN0202.TabIndex = 5
        Me.sprN0202.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprN0202_Sheet1})
        '
        'sprN0203 (treatment details), sprN0205 (daily fixed fees), sprN0206 (issued documents)
        '
        Me.sprN0203.Location = New System.Drawing.Point(4, 628)
        Me.sprN0203.Name = "sprN0203"
        Me.sprN0203.Size = New System.Drawing.Size(1246, 200)
        Me.sprN0203.TabIndex = 6
        Me.sprN0203.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprN0203_0})
        Me.sprN0205.Location = New System.Drawing.Point(4, 834)
        Me.sprN0205.Name = "sprN0205"
        Me.sprN0205.Size = New System.Drawing.Size(500, 150)
        Me.sprN0205.TabIndex = 7
        Me.sprN0205.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprN0205_0})
        Me.sprN0206.Location = New System.Drawing.Point(510, 834)
        Me.sprN0206.Name = "sprN0206"
        Me.sprN0206.Size = New System.Drawing.Size(740, 150)
        Me.sprN0206.TabIndex = 8
        Me.sprN0206.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprN0206_0})
        '
        ' Sheet column names
        '
        Dim label As Action(Of FarPoint.Win.Spread.SheetView, String, String()) =
            Sub(sv As FarPoint.Win.Spread.SheetView, name As String, names As String())
                sv.SheetName = name
                sv.ColumnCount = names.Length
                For c As Integer = 0 To names.Length - 1
                    sv.Columns.Get(c).Label = names(c)
                    sv.Columns.Get(c).Width = 90
                Next
            End Sub
        label(Me.sprSList_Sheet1, "통보서", {"보험사", "통보일자", "접수번호", "청구일련번호", "청구번호", "심사차수", "자보기호"})
        Me.sprSList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        label(Me.sprList_Sheet1, "명세서", {"보험사", "명세서일련번호", "수진자명", "접수번호", "주민등록번호", "자보기호", "심사차수", "접수번호(통보)", "청구일련번호"})
        Me.sprList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        label(Me.sprN0203_0, "진료내역", {"명세서일련번호", "사유", "세부사유", "변환사유", "조정사유명칭", "코드", "코드명칭",
            "일투", "총투", "횟수/투약", "단가", "조정금액", "마진단가", "약제마진", "청구일투", "청구총투", "청구횟수",
            "청구단가", "청구금액", "청구약가(마진)", "청구약제마진", "비고"})
        label(Me.sprN0205_0, "일당정액", {"줄번호", "수탁요양기관기호", "수탁금액", "비고"})
        label(Me.sprN0206_0, "서류발행", {"교부번호", "줄번호", "조정횟수", "사유", "사유명칭", "비고"})
        label(Me.sprN0204_Sheet1, "건수금액", {"항목", "청구/보류", "항목", "심사/조정"})
        Me.sprN0204_Sheet1.RowCount = 12
        Dim n0204() As String = {"청구건수", "심사건수", "", "수탁금액", "청구약제마진", "심사약제마진", "청구총진료비", "심사총진료비",
            "청구본인부담금", "심사본인부담금", "청구액", "심사결정액", "", "조정약제마진", "", "", "보류건수", "조정건수",
            "보류총진료비", "조정총진료비", "보류본인부담금", "조정본인부담금", "보류청구액", "조정청구액"}
        For r As Integer = 0 To 11
            Me.sprN0204_Sheet1.Cells.Get(r, 0).Value = n0204(r * 2)
            Me.sprN0204_Sheet1.Cells.Get(r, 2).Value = n0204(r * 2 + 1)
        Next
        label(Me.sprN0202_Sheet1, "명세서금액", {"항목", "청구", "항목", "심사"})
        Me.sprN0202_Sheet1.RowCount = 10
        Dim n0202() As String = {"초진진료비", "재진진료비", "", "", "청구약제마진", "심사약제마진", "청구총진료비", "산정총금액",
            "청구본인부담금", "산정본인부담금", "청구금액", "심사청구금액", "초진횟수", "재진횟수", "초진심야횟수", "재진심야횟수",
            "입원기간", "입원총일수", "요양일수", ""}
        For r As Integer = 0 To 9
            Me.sprN0202_Sheet1.Cells.Get(r, 0).Value = n0202(r * 2)
            Me.sprN0202_Sheet1.Cells.Get(r, 2).Value = n0202(r * 2 + 1)
        Next
        '
        'frmEDICARResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1600, 900)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmEDICARResult"
        Me.Text = "진료수가 심사결과 통보서"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
