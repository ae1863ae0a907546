Partial Class frmSimsa

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnViewer_ = New DevComponents.DotNetBar.ButtonX()
        Me.btnBatchGumsaek = New DevComponents.DotNetBar.ButtonItem()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.lblJumin = New DevComponents.DotNetBar.LabelX()
        Me.lblPibo = New DevComponents.DotNetBar.LabelX()
        Me.pnlSButton = New System.Windows.Forms.Panel()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdOrder = New DevComponents.DotNetBar.ButtonX()
        Me.btnButton1 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnButton2 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnButton3 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdDelete = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdOk = New DevComponents.DotNetBar.ButtonX()
        Me.cmdGumsaek = New DevComponents.DotNetBar.ButtonX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.txtSSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSilyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSchart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprMyungdan = New FarPoint.Win.Spread.FpSpread()
        Me.sprMyungdan_외래 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_입원 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_Sheet4 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_Sheet5 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_Sheet6 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_Sheet7 = New FarPoint.Win.Spread.SheetView()
        Me.sprMyungdan_Sheet8 = New FarPoint.Win.Spread.SheetView()
        Me.txtSilyun1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprMdsub = New FarPoint.Win.Spread.FpSpread()
        Me.sprMdsub_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.cmbListSearch = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblNonOkCnt = New System.Windows.Forms.Label()
        Me.lblOKCnt = New System.Windows.Forms.Label()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.sprChasu = New FarPoint.Win.Spread.FpSpread()
        Me.sprChasu_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.txtGigan = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprSk = New FarPoint.Win.Spread.FpSpread()
        Me.sprSk_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprSk_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTopL = New System.Windows.Forms.Panel()
        Me.pnlSanjea2 = New System.Windows.Forms.Panel()
        Me.lblSanJeaMyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.lblsanjaeYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.pnlDrg = New System.Windows.Forms.Panel()
        Me.lblDRGName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDRGCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.pnlJabo_sub = New System.Windows.Forms.Panel()
        Me.lblacceptNo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.lblVouchNo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.pnlJungNo = New System.Windows.Forms.Panel()
        Me.lblJungno = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.lblAckGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJupNo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblBirth = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.sTabNaeyok = New DevComponents.DotNetBar.SuperTabControl()
        Me.sPnl1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem12 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem13 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl8 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem19 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem14 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl7 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem18 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem15 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl11 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem22 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl10 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem21 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl9 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem20 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl6 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem17 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sPnl5 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem16 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SplDetail = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.pnlTopB_we = New System.Windows.Forms.Panel()
        Me.lbl31 = New DevComponents.DotNetBar.LabelX()
        Me.lbl30 = New DevComponents.DotNetBar.LabelX()
        Me.lbl29 = New DevComponents.DotNetBar.LabelX()
        Me.lbl28 = New DevComponents.DotNetBar.LabelX()
        Me.lbl27 = New DevComponents.DotNetBar.LabelX()
        Me.lbl26 = New DevComponents.DotNetBar.LabelX()
        Me.lbl25 = New DevComponents.DotNetBar.LabelX()
        Me.lbl21 = New DevComponents.DotNetBar.LabelX()
        Me.lbl24 = New DevComponents.DotNetBar.LabelX()
        Me.lbl22 = New DevComponents.DotNetBar.LabelX()
        Me.lbl19 = New DevComponents.DotNetBar.LabelX()
        Me.lbl20 = New DevComponents.DotNetBar.LabelX()
        Me.lbl6 = New DevComponents.DotNetBar.LabelX()
        Me.lbl7 = New DevComponents.DotNetBar.LabelX()
        Me.lbl8 = New DevComponents.DotNetBar.LabelX()
        Me.lbl9 = New DevComponents.DotNetBar.LabelX()
        Me.lbl10 = New DevComponents.DotNetBar.LabelX()
        Me.lbl11 = New DevComponents.DotNetBar.LabelX()
        Me.lbl23 = New DevComponents.DotNetBar.LabelX()
        Me.lbl14 = New DevComponents.DotNetBar.LabelX()
        Me.lbl15 = New DevComponents.DotNetBar.LabelX()
        Me.lbl16 = New DevComponents.DotNetBar.LabelX()
        Me.lbl18 = New DevComponents.DotNetBar.LabelX()
        Me.lbl17 = New DevComponents.DotNetBar.LabelX()
        Me.lbl13 = New DevComponents.DotNetBar.LabelX()
        Me.lbl12 = New DevComponents.DotNetBar.LabelX()
        Me.lbl5 = New DevComponents.DotNetBar.LabelX()
        Me.lbl4 = New DevComponents.DotNetBar.LabelX()
        Me.lbl3 = New DevComponents.DotNetBar.LabelX()
        Me.lbl2 = New DevComponents.DotNetBar.LabelX()
        Me.lbl1 = New DevComponents.DotNetBar.LabelX()
        Me.Txtilsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.pnlsanjae1 = New System.Windows.Forms.Panel()
        Me.LblTeilsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.mtxtJinYmd2 = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.mtxtJinYmd1 = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.OptSan5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptSan4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptSan3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptSan2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptSan1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LblSilIlsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX52 = New DevComponents.DotNetBar.LabelX()
        Me.pnlTopB_Ib = New System.Windows.Forms.Panel()
        Me.optTe = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optIb = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.mTxtFIbymd = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.mTxtIbymd = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.mTxtEymd = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.Txtilsu1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.mTxtSYmd = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btnData = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDon = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDonCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.btnList = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuChartDon = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuChartDel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnData1 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDon1 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDonCancel1 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDelete1 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuExchange = New DevComponents.DotNetBar.ButtonItem()
        Me.btnLock = New DevComponents.DotNetBar.ButtonItem()
        Me.btnChungLock = New DevComponents.DotNetBar.ButtonItem()
        Me.btnChungLockCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuAddChunggu = New DevComponents.DotNetBar.ButtonItem()
        Me.btnButton4 = New DevComponents.DotNetBar.ButtonItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblJong = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.lblGongsang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lblMyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.btnButton5 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnButton6 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPDF = New DevComponents.DotNetBar.ButtonItem()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.tabiProgress = New DevComponents.DotNetBar.SuperTabItem()
        Me.uphProgressHistory = New cspControls.userProgressNoteOnlyHistory()
        Me.chkListAscedning = New DevComponents.DotNetBar.CheckBoxItem()
        Me.btnCareSupply = New DevComponents.DotNetBar.ButtonItem()
        Me.xtabSimsa = New DevExpress.XtraTab.XtraTabControl()
        Me.xtabpSimsa = New DevExpress.XtraTab.XtraTabPage()
        Me.xtabpResult = New DevExpress.XtraTab.XtraTabPage()
        Me.tabResult = New DevComponents.DotNetBar.SuperTabStrip()
        Me.tabiResult1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.tabiResult2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.tabiResult3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.tabiResult4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.tabiResult5 = New DevComponents.DotNetBar.SuperTabItem()
        Me.pnlRBottom = New System.Windows.Forms.Panel()
        Me.sprResultList = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.SheetView2 = New FarPoint.Win.Spread.SheetView()
        Me.sprResultList_원외처방조정내역 = New FarPoint.Win.Spread.SheetView()
        Me.SheetView3 = New FarPoint.Win.Spread.SheetView()
        Me.sprResultList_위탁관련사항 = New FarPoint.Win.Spread.SheetView()
        Me.pnlRTop = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.sprResult = New FarPoint.Win.Spread.FpSpread()
        Me.sprResult_건강보험 = New FarPoint.Win.Spread.SheetView()
        Me.sprResult_의료급여 = New FarPoint.Win.Spread.SheetView()
        Me.lblSBonAdd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX45 = New DevComponents.DotNetBar.LabelX()
        Me.lblBohunAdd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX46 = New DevComponents.DotNetBar.LabelX()
        Me.lblBonAdd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX47 = New DevComponents.DotNetBar.LabelX()
        Me.lblSBonMinus = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.lblBohunMinus = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.lblBonMinus = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.txtResultChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.pnlResultLeft = New System.Windows.Forms.Panel()
        Me.txtItVCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSpGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.mnuChasuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.chk정액수가색적용안함 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.btnChasuMake = New DevComponents.DotNetBar.ButtonItem()
        Me.SuspendLayout()
        Me.btnViewer_.Location = New System.Drawing.Point(476, 4)
        Me.btnViewer_.Name = "btnViewer_"
        Me.btnViewer_.Size = New System.Drawing.Size(90, 25)
        Me.btnViewer_.TabIndex = 0
        Me.btnViewer_.Text = "의무기록"
        Me.btnBatchGumsaek.Name = "btnBatchGumsaek"
        Me.btnBatchGumsaek.Text = "일괄재점검"
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1600, 32)
        Me.pnlTitle.TabIndex = 1
        Me.lblJumin.Location = New System.Drawing.Point(510, 6)
        Me.lblJumin.Name = "lblJumin"
        Me.lblJumin.Size = New System.Drawing.Size(150, 21)
        Me.lblJumin.TabIndex = 2
        Me.lblPibo.Location = New System.Drawing.Point(664, 6)
        Me.lblPibo.Name = "lblPibo"
        Me.lblPibo.Size = New System.Drawing.Size(150, 21)
        Me.lblPibo.TabIndex = 3
        Me.pnlSButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSButton.Name = "pnlSButton"
        Me.pnlSButton.Size = New System.Drawing.Size(1600, 34)
        Me.pnlSButton.TabIndex = 4
        Me.cmdExit.Location = New System.Drawing.Point(570, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(90, 25)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "종료"
        Me.cmdOrder.Location = New System.Drawing.Point(382, 4)
        Me.cmdOrder.Name = "cmdOrder"
        Me.cmdOrder.Size = New System.Drawing.Size(90, 25)
        Me.cmdOrder.TabIndex = 6
        Me.cmdOrder.Text = "설정"
        Me.btnButton1.Name = "btnButton1"
        Me.btnButton1.Text = "한도초과 목록"
        Me.btnButton2.Name = "btnButton2"
        Me.btnButton2.Text = "사전점검"
        Me.btnButton3.Name = "btnButton3"
        Me.btnButton3.Text = "일괄사전점검"
        Me.cmdDelete.Location = New System.Drawing.Point(194, 4)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(90, 25)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.Text = "명세서삭제"
        Me.cmdPrint.Location = New System.Drawing.Point(288, 4)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(90, 25)
        Me.cmdPrint.TabIndex = 8
        Me.cmdPrint.Text = "출력"
        Me.cmdOk.Location = New System.Drawing.Point(100, 4)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(90, 25)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Text = "심사완료"
        Me.cmdGumsaek.Location = New System.Drawing.Point(6, 4)
        Me.cmdGumsaek.Name = "cmdGumsaek"
        Me.cmdGumsaek.Size = New System.Drawing.Size(90, 25)
        Me.cmdGumsaek.TabIndex = 10
        Me.cmdGumsaek.Text = "재점검"
        Me.lblTitle.Location = New System.Drawing.Point(6, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(500, 21)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.Text = "화면심사"
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(340, 894)
        Me.pnlLeft.TabIndex = 12
        Me.txtSSuname.Location = New System.Drawing.Point(80, 29)
        Me.txtSSuname.Name = "txtSSuname"
        Me.txtSSuname.Size = New System.Drawing.Size(80, 21)
        Me.txtSSuname.TabIndex = 13
        Me.txtSSuname.WatermarkText = "수진자"
        Me.txtSilyun.Location = New System.Drawing.Point(164, 29)
        Me.txtSilyun.Name = "txtSilyun"
        Me.txtSilyun.Size = New System.Drawing.Size(70, 21)
        Me.txtSilyun.TabIndex = 14
        Me.txtSilyun.WatermarkText = "일련번호"
        Me.txtSchart.Location = New System.Drawing.Point(6, 29)
        Me.txtSchart.Name = "txtSchart"
        Me.txtSchart.Size = New System.Drawing.Size(70, 21)
        Me.txtSchart.TabIndex = 15
        Me.txtSchart.WatermarkText = "차트번호"
        Me.sprMyungdan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprMyungdan.Name = "sprMyungdan"
        Me.sprMyungdan.TabIndex = 16
        Me.txtSilyun1.Location = New System.Drawing.Point(238, 29)
        Me.txtSilyun1.Name = "txtSilyun1"
        Me.txtSilyun1.Size = New System.Drawing.Size(70, 21)
        Me.txtSilyun1.TabIndex = 17
        Me.txtSilyun1.WatermarkText = "일련번호"
        Me.sprMdsub.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sprMdsub.Name = "sprMdsub"
        Me.sprMdsub.Size = New System.Drawing.Size(340, 160)
        Me.sprMdsub.TabIndex = 18
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(340, 56)
        Me.PanelEx1.TabIndex = 19
        Me.cmbListSearch.Location = New System.Drawing.Point(50, 4)
        Me.cmbListSearch.Name = "cmbListSearch"
        Me.cmbListSearch.Size = New System.Drawing.Size(120, 21)
        Me.cmbListSearch.TabIndex = 20
        Me.lblNonOkCnt.Location = New System.Drawing.Point(286, 4)
        Me.lblNonOkCnt.Name = "lblNonOkCnt"
        Me.lblNonOkCnt.Size = New System.Drawing.Size(40, 21)
        Me.lblNonOkCnt.TabIndex = 21
        Me.lblOKCnt.Location = New System.Drawing.Point(208, 4)
        Me.lblOKCnt.Name = "lblOKCnt"
        Me.lblOKCnt.Size = New System.Drawing.Size(40, 21)
        Me.lblOKCnt.TabIndex = 22
        Me.LabelX17.Location = New System.Drawing.Point(6, 4)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(40, 21)
        Me.LabelX17.TabIndex = 23
        Me.LabelX17.Text = "검색"
        Me.sprChasu.Dock = System.Windows.Forms.DockStyle.Top
        Me.sprChasu.Name = "sprChasu"
        Me.sprChasu.Size = New System.Drawing.Size(340, 170)
        Me.sprChasu.TabIndex = 24
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(340, 3)
        Me.Splitter1.TabIndex = 25
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1250, 206)
        Me.pnlTop.TabIndex = 26
        Me.txtGigan.Location = New System.Drawing.Point(528, 31)
        Me.txtGigan.Name = "txtGigan"
        Me.txtGigan.Size = New System.Drawing.Size(70, 21)
        Me.txtGigan.TabIndex = 27
        Me.txtGigan.WatermarkText = "기간"
        Me.sprSk.Dock = System.Windows.Forms.DockStyle.Right
        Me.sprSk.Name = "sprSk"
        Me.sprSk.Size = New System.Drawing.Size(410, 206)
        Me.sprSk.TabIndex = 28
        Me.pnlTopL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopL.Name = "pnlTopL"
        Me.pnlTopL.TabIndex = 29
        Me.pnlSanjea2.Location = New System.Drawing.Point(420, 60)
        Me.pnlSanjea2.Name = "pnlSanjea2"
        Me.pnlSanjea2.Size = New System.Drawing.Size(420, 27)
        Me.pnlSanjea2.TabIndex = 30
        Me.pnlSanjea2.Visible = False
        Me.lblSanJeaMyung.Location = New System.Drawing.Point(208, 3)
        Me.lblSanJeaMyung.Name = "lblSanJeaMyung"
        Me.lblSanJeaMyung.Size = New System.Drawing.Size(200, 21)
        Me.lblSanJeaMyung.TabIndex = 31
        Me.LabelX27.Location = New System.Drawing.Point(6, 3)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(60, 21)
        Me.LabelX27.TabIndex = 32
        Me.LabelX27.Text = "재해일자"
        Me.lblsanjaeYmd.Location = New System.Drawing.Point(70, 3)
        Me.lblsanjaeYmd.Name = "lblsanjaeYmd"
        Me.lblsanjaeYmd.Size = New System.Drawing.Size(80, 21)
        Me.lblsanjaeYmd.TabIndex = 33
        Me.LabelX28.Location = New System.Drawing.Point(154, 3)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(50, 21)
        Me.LabelX28.TabIndex = 34
        Me.LabelX28.Text = "재해명"
        Me.pnlDrg.Location = New System.Drawing.Point(0, 93)
        Me.pnlDrg.Name = "pnlDrg"
        Me.pnlDrg.Size = New System.Drawing.Size(840, 27)
        Me.pnlDrg.TabIndex = 35
        Me.pnlDrg.Visible = False
        Me.lblDRGName.Location = New System.Drawing.Point(144, 3)
        Me.lblDRGName.Name = "lblDRGName"
        Me.lblDRGName.Size = New System.Drawing.Size(400, 21)
        Me.lblDRGName.TabIndex = 36
        Me.lblDRGCode.Location = New System.Drawing.Point(60, 3)
        Me.lblDRGCode.Name = "lblDRGCode"
        Me.lblDRGCode.Size = New System.Drawing.Size(80, 21)
        Me.lblDRGCode.TabIndex = 37
        Me.LabelX16.Location = New System.Drawing.Point(6, 3)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(50, 21)
        Me.LabelX16.TabIndex = 38
        Me.LabelX16.Text = "DRG"
        Me.pnlJabo_sub.Location = New System.Drawing.Point(0, 60)
        Me.pnlJabo_sub.Name = "pnlJabo_sub"
        Me.pnlJabo_sub.Size = New System.Drawing.Size(420, 27)
        Me.pnlJabo_sub.TabIndex = 39
        Me.pnlJabo_sub.Visible = False
        Me.lblacceptNo.Location = New System.Drawing.Point(60, 3)
        Me.lblacceptNo.Name = "lblacceptNo"
        Me.lblacceptNo.Size = New System.Drawing.Size(120, 21)
        Me.lblacceptNo.TabIndex = 40
        Me.LabelX24.Location = New System.Drawing.Point(6, 3)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(50, 21)
        Me.LabelX24.TabIndex = 41
        Me.LabelX24.Text = "접수번호"
        Me.lblVouchNo.Location = New System.Drawing.Point(248, 3)
        Me.lblVouchNo.Name = "lblVouchNo"
        Me.lblVouchNo.Size = New System.Drawing.Size(120, 21)
        Me.lblVouchNo.TabIndex = 42
        Me.LabelX26.Location = New System.Drawing.Point(184, 3)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(60, 21)
        Me.LabelX26.TabIndex = 43
        Me.LabelX26.Text = "지급보증"
        Me.pnlJungNo.Location = New System.Drawing.Point(0, 60)
        Me.pnlJungNo.Name = "pnlJungNo"
        Me.pnlJungNo.Size = New System.Drawing.Size(300, 27)
        Me.pnlJungNo.TabIndex = 44
        Me.lblJungno.Location = New System.Drawing.Point(60, 3)
        Me.lblJungno.Name = "lblJungno"
        Me.lblJungno.Size = New System.Drawing.Size(150, 21)
        Me.lblJungno.TabIndex = 45
        Me.LabelX5.Location = New System.Drawing.Point(6, 3)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(50, 21)
        Me.LabelX5.TabIndex = 46
        Me.LabelX5.Text = "증번호"
        Me.lblAckGubun.Location = New System.Drawing.Point(326, 31)
        Me.lblAckGubun.Name = "lblAckGubun"
        Me.lblAckGubun.Size = New System.Drawing.Size(40, 21)
        Me.lblAckGubun.TabIndex = 47
        Me.lblKiho.Location = New System.Drawing.Point(208, 31)
        Me.lblKiho.Name = "lblKiho"
        Me.lblKiho.Size = New System.Drawing.Size(60, 21)
        Me.lblKiho.TabIndex = 48
        Me.lblJupNo.Location = New System.Drawing.Point(60, 31)
        Me.lblJupNo.Name = "lblJupNo"
        Me.lblJupNo.Size = New System.Drawing.Size(90, 21)
        Me.lblJupNo.TabIndex = 49
        Me.txtNum.Location = New System.Drawing.Point(484, 6)
        Me.txtNum.Name = "txtNum"
        Me.txtNum.Size = New System.Drawing.Size(60, 21)
        Me.txtNum.TabIndex = 50
        Me.lblBirth.Location = New System.Drawing.Point(336, 6)
        Me.lblBirth.Name = "lblBirth"
        Me.lblBirth.Size = New System.Drawing.Size(90, 21)
        Me.lblBirth.TabIndex = 51
        Me.lblChart.Location = New System.Drawing.Point(60, 6)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.Size = New System.Drawing.Size(80, 21)
        Me.lblChart.TabIndex = 52
        Me.lblSuname.Location = New System.Drawing.Point(198, 6)
        Me.lblSuname.Name = "lblSuname"
        Me.lblSuname.Size = New System.Drawing.Size(80, 21)
        Me.lblSuname.TabIndex = 53
        Me.LabelX11.Location = New System.Drawing.Point(430, 6)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(50, 21)
        Me.LabelX11.TabIndex = 54
        Me.LabelX11.Text = "명일련"
        Me.LabelX8.Location = New System.Drawing.Point(6, 6)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(50, 21)
        Me.LabelX8.TabIndex = 55
        Me.LabelX8.Text = "차트번호"
        Me.LabelX9.Location = New System.Drawing.Point(144, 6)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(50, 21)
        Me.LabelX9.TabIndex = 56
        Me.LabelX9.Text = "수진자"
        Me.LabelX10.Location = New System.Drawing.Point(282, 6)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(50, 21)
        Me.LabelX10.TabIndex = 57
        Me.LabelX10.Text = "생년월일"
        Me.LabelX13.Location = New System.Drawing.Point(6, 31)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(50, 21)
        Me.LabelX13.TabIndex = 58
        Me.LabelX13.Text = "접수번호"
        Me.LabelX14.Location = New System.Drawing.Point(154, 31)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(50, 21)
        Me.LabelX14.TabIndex = 59
        Me.LabelX14.Text = "기호"
        Me.LabelX19.Location = New System.Drawing.Point(272, 31)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(50, 21)
        Me.LabelX19.TabIndex = 60
        Me.LabelX19.Text = "구분"
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 894)
        Me.Splitter2.TabIndex = 61
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.TabIndex = 62
        Me.sTabNaeyok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sTabNaeyok.Name = "sTabNaeyok"
        Me.sTabNaeyok.TabIndex = 63
        Me.sPnl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl1.Name = "sPnl1"
        Me.sPnl1.TabIndex = 64
        Me.sPnl1.TabItem = Me.SuperTabItem12
        Me.SuperTabItem12.Name = "SuperTabItem12"
        Me.SuperTabItem12.Text = "진료내역"
        Me.SuperTabItem12.AttachedControl = Me.sPnl1
        Me.sPnl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl2.Name = "sPnl2"
        Me.sPnl2.TabIndex = 65
        Me.sPnl2.TabItem = Me.SuperTabItem13
        Me.SuperTabItem13.Name = "SuperTabItem13"
        Me.SuperTabItem13.Text = "검사결과"
        Me.SuperTabItem13.AttachedControl = Me.sPnl2
        Me.sPnl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl8.Name = "sPnl8"
        Me.sPnl8.TabIndex = 66
        Me.sPnl8.TabItem = Me.SuperTabItem19
        Me.SuperTabItem19.Name = "SuperTabItem19"
        Me.SuperTabItem19.Text = "투약기록"
        Me.SuperTabItem19.AttachedControl = Me.sPnl8
        Me.sPnl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl3.Name = "sPnl3"
        Me.sPnl3.TabIndex = 67
        Me.sPnl3.TabItem = Me.SuperTabItem14
        Me.SuperTabItem14.Name = "SuperTabItem14"
        Me.SuperTabItem14.Text = "영상검사"
        Me.SuperTabItem14.AttachedControl = Me.sPnl3
        Me.sPnl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl7.Name = "sPnl7"
        Me.sPnl7.TabIndex = 68
        Me.sPnl7.TabItem = Me.SuperTabItem18
        Me.SuperTabItem18.Name = "SuperTabItem18"
        Me.SuperTabItem18.Text = "활력징후"
        Me.SuperTabItem18.AttachedControl = Me.sPnl7
        Me.sPnl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl4.Name = "sPnl4"
        Me.sPnl4.TabIndex = 69
        Me.sPnl4.TabItem = Me.SuperTabItem15
        Me.SuperTabItem15.Name = "SuperTabItem15"
        Me.SuperTabItem15.Text = "판독결과"
        Me.SuperTabItem15.AttachedControl = Me.sPnl4
        Me.sPnl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl11.Name = "sPnl11"
        Me.sPnl11.TabIndex = 70
        Me.sPnl11.TabItem = Me.SuperTabItem22
        Me.SuperTabItem22.Name = "SuperTabItem22"
        Me.SuperTabItem22.Text = "식이내역"
        Me.SuperTabItem22.AttachedControl = Me.sPnl11
        Me.sPnl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl10.Name = "sPnl10"
        Me.sPnl10.TabIndex = 71
        Me.sPnl10.TabItem = Me.SuperTabItem21
        Me.SuperTabItem21.Name = "SuperTabItem21"
        Me.SuperTabItem21.Text = "병동처치"
        Me.SuperTabItem21.AttachedControl = Me.sPnl10
        Me.sPnl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl9.Name = "sPnl9"
        Me.sPnl9.TabIndex = 72
        Me.sPnl9.TabItem = Me.SuperTabItem20
        Me.SuperTabItem20.Name = "SuperTabItem20"
        Me.SuperTabItem20.Text = "PRN 투약기록"
        Me.SuperTabItem20.AttachedControl = Me.sPnl9
        Me.sPnl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl6.Name = "sPnl6"
        Me.sPnl6.TabIndex = 73
        Me.sPnl6.TabItem = Me.SuperTabItem17
        Me.SuperTabItem17.Name = "SuperTabItem17"
        Me.SuperTabItem17.Text = "간호기록"
        Me.SuperTabItem17.AttachedControl = Me.sPnl6
        Me.sPnl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sPnl5.Name = "sPnl5"
        Me.sPnl5.TabIndex = 74
        Me.sPnl5.TabItem = Me.SuperTabItem16
        Me.SuperTabItem16.Name = "SuperTabItem16"
        Me.SuperTabItem16.Text = "물리치료"
        Me.SuperTabItem16.AttachedControl = Me.sPnl5
        Me.SplDetail.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplDetail.Name = "SplDetail"
        Me.SplDetail.Size = New System.Drawing.Size(4, 600)
        Me.SplDetail.TabIndex = 75
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(430, 600)
        Me.pnlDetail.TabIndex = 76
        Me.pnlTopB_we.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTopB_we.Name = "pnlTopB_we"
        Me.pnlTopB_we.Size = New System.Drawing.Size(840, 56)
        Me.pnlTopB_we.TabIndex = 77
        Me.lbl31.Location = New System.Drawing.Point(6, 28)
        Me.lbl31.Name = "lbl31"
        Me.lbl31.Size = New System.Drawing.Size(22, 21)
        Me.lbl31.TabIndex = 78
        Me.lbl31.Text = "31"
        Me.lbl30.Location = New System.Drawing.Point(760, 3)
        Me.lbl30.Name = "lbl30"
        Me.lbl30.Size = New System.Drawing.Size(22, 21)
        Me.lbl30.TabIndex = 79
        Me.lbl30.Text = "30"
        Me.lbl29.Location = New System.Drawing.Point(734, 3)
        Me.lbl29.Name = "lbl29"
        Me.lbl29.Size = New System.Drawing.Size(22, 21)
        Me.lbl29.TabIndex = 80
        Me.lbl29.Text = "29"
        Me.lbl28.Location = New System.Drawing.Point(708, 3)
        Me.lbl28.Name = "lbl28"
        Me.lbl28.Size = New System.Drawing.Size(22, 21)
        Me.lbl28.TabIndex = 81
        Me.lbl28.Text = "28"
        Me.lbl27.Location = New System.Drawing.Point(682, 3)
        Me.lbl27.Name = "lbl27"
        Me.lbl27.Size = New System.Drawing.Size(22, 21)
        Me.lbl27.TabIndex = 82
        Me.lbl27.Text = "27"
        Me.lbl26.Location = New System.Drawing.Point(656, 3)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(22, 21)
        Me.lbl26.TabIndex = 83
        Me.lbl26.Text = "26"
        Me.lbl25.Location = New System.Drawing.Point(630, 3)
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(22, 21)
        Me.lbl25.TabIndex = 84
        Me.lbl25.Text = "25"
        Me.lbl21.Location = New System.Drawing.Point(526, 3)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(22, 21)
        Me.lbl21.TabIndex = 85
        Me.lbl21.Text = "21"
        Me.lbl24.Location = New System.Drawing.Point(604, 3)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(22, 21)
        Me.lbl24.TabIndex = 86
        Me.lbl24.Text = "24"
        Me.lbl22.Location = New System.Drawing.Point(552, 3)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(22, 21)
        Me.lbl22.TabIndex = 87
        Me.lbl22.Text = "22"
        Me.lbl19.Location = New System.Drawing.Point(474, 3)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(22, 21)
        Me.lbl19.TabIndex = 88
        Me.lbl19.Text = "19"
        Me.lbl20.Location = New System.Drawing.Point(500, 3)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(22, 21)
        Me.lbl20.TabIndex = 89
        Me.lbl20.Text = "20"
        Me.lbl6.Location = New System.Drawing.Point(136, 3)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(22, 21)
        Me.lbl6.TabIndex = 90
        Me.lbl6.Text = "6"
        Me.lbl7.Location = New System.Drawing.Point(162, 3)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(22, 21)
        Me.lbl7.TabIndex = 91
        Me.lbl7.Text = "7"
        Me.lbl8.Location = New System.Drawing.Point(188, 3)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(22, 21)
        Me.lbl8.TabIndex = 92
        Me.lbl8.Text = "8"
        Me.lbl9.Location = New System.Drawing.Point(214, 3)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(22, 21)
        Me.lbl9.TabIndex = 93
        Me.lbl9.Text = "9"
        Me.lbl10.Location = New System.Drawing.Point(240, 3)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(22, 21)
        Me.lbl10.TabIndex = 94
        Me.lbl10.Text = "10"
        Me.lbl11.Location = New System.Drawing.Point(266, 3)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(22, 21)
        Me.lbl11.TabIndex = 95
        Me.lbl11.Text = "11"
        Me.lbl23.Location = New System.Drawing.Point(578, 3)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(22, 21)
        Me.lbl23.TabIndex = 96
        Me.lbl23.Text = "23"
        Me.lbl14.Location = New System.Drawing.Point(344, 3)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(22, 21)
        Me.lbl14.TabIndex = 97
        Me.lbl14.Text = "14"
        Me.lbl15.Location = New System.Drawing.Point(370, 3)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(22, 21)
        Me.lbl15.TabIndex = 98
        Me.lbl15.Text = "15"
        Me.lbl16.Location = New System.Drawing.Point(396, 3)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(22, 21)
        Me.lbl16.TabIndex = 99
        Me.lbl16.Text = "16"
        Me.lbl18.Location = New System.Drawing.Point(448, 3)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(22, 21)
        Me.lbl18.TabIndex = 100
        Me.lbl18.Text = "18"
        Me.lbl17.Location = New System.Drawing.Point(422, 3)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(22, 21)
        Me.lbl17.TabIndex = 101
        Me.lbl17.Text = "17"
        Me.lbl13.Location = New System.Drawing.Point(318, 3)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(22, 21)
        Me.lbl13.TabIndex = 102
        Me.lbl13.Text = "13"
        Me.lbl12.Location = New System.Drawing.Point(292, 3)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(22, 21)
        Me.lbl12.TabIndex = 103
        Me.lbl12.Text = "12"
        Me.lbl5.Location = New System.Drawing.Point(110, 3)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(22, 21)
        Me.lbl5.TabIndex = 104
        Me.lbl5.Text = "5"
        Me.lbl4.Location = New System.Drawing.Point(84, 3)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(22, 21)
        Me.lbl4.TabIndex = 105
        Me.lbl4.Text = "4"
        Me.lbl3.Location = New System.Drawing.Point(58, 3)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(22, 21)
        Me.lbl3.TabIndex = 106
        Me.lbl3.Text = "3"
        Me.lbl2.Location = New System.Drawing.Point(32, 3)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(22, 21)
        Me.lbl2.TabIndex = 107
        Me.lbl2.Text = "2"
        Me.lbl1.Location = New System.Drawing.Point(6, 3)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(22, 21)
        Me.lbl1.TabIndex = 108
        Me.lbl1.Text = "1"
        Me.Txtilsu.Location = New System.Drawing.Point(76, 28)
        Me.Txtilsu.Name = "Txtilsu"
        Me.Txtilsu.Size = New System.Drawing.Size(50, 21)
        Me.Txtilsu.TabIndex = 109
        Me.LabelX15.Location = New System.Drawing.Point(32, 28)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(40, 21)
        Me.LabelX15.TabIndex = 110
        Me.LabelX15.Text = "일수"
        Me.pnlsanjae1.Location = New System.Drawing.Point(0, 93)
        Me.pnlsanjae1.Name = "pnlsanjae1"
        Me.pnlsanjae1.Size = New System.Drawing.Size(840, 56)
        Me.pnlsanjae1.TabIndex = 111
        Me.pnlsanjae1.Visible = False
        Me.LblTeilsu.Location = New System.Drawing.Point(420, 3)
        Me.LblTeilsu.Name = "LblTeilsu"
        Me.LblTeilsu.Size = New System.Drawing.Size(50, 21)
        Me.LblTeilsu.TabIndex = 112
        Me.LabelX23.Location = New System.Drawing.Point(356, 3)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(60, 21)
        Me.LabelX23.TabIndex = 113
        Me.LabelX23.Text = "통원일수"
        Me.mtxtJinYmd2.Location = New System.Drawing.Point(159, 3)
        Me.mtxtJinYmd2.Name = "mtxtJinYmd2"
        Me.mtxtJinYmd2.Size = New System.Drawing.Size(85, 21)
        Me.mtxtJinYmd2.TabIndex = 114
        Me.mtxtJinYmd1.Location = New System.Drawing.Point(70, 3)
        Me.mtxtJinYmd1.Name = "mtxtJinYmd1"
        Me.mtxtJinYmd1.Size = New System.Drawing.Size(85, 21)
        Me.mtxtJinYmd1.TabIndex = 115
        Me.LabelX22.Location = New System.Drawing.Point(6, 3)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(60, 21)
        Me.LabelX22.TabIndex = 116
        Me.LabelX22.Text = "진료기간"
        Me.OptSan5.Location = New System.Drawing.Point(386, 28)
        Me.OptSan5.Name = "OptSan5"
        Me.OptSan5.Size = New System.Drawing.Size(70, 21)
        Me.OptSan5.TabIndex = 117
        Me.OptSan5.Text = "계속"
        Me.OptSan5.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptSan4.Location = New System.Drawing.Point(312, 28)
        Me.OptSan4.Name = "OptSan4"
        Me.OptSan4.Size = New System.Drawing.Size(70, 21)
        Me.OptSan4.TabIndex = 118
        Me.OptSan4.Text = "전원"
        Me.OptSan4.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptSan3.Location = New System.Drawing.Point(218, 28)
        Me.OptSan3.Name = "OptSan3"
        Me.OptSan3.Size = New System.Drawing.Size(90, 21)
        Me.OptSan3.TabIndex = 119
        Me.OptSan3.Text = "요양중사망"
        Me.OptSan3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptSan2.Location = New System.Drawing.Point(144, 28)
        Me.OptSan2.Name = "OptSan2"
        Me.OptSan2.Size = New System.Drawing.Size(70, 21)
        Me.OptSan2.TabIndex = 120
        Me.OptSan2.Text = "사망"
        Me.OptSan2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptSan1.Location = New System.Drawing.Point(70, 28)
        Me.OptSan1.Name = "OptSan1"
        Me.OptSan1.Size = New System.Drawing.Size(70, 21)
        Me.OptSan1.TabIndex = 121
        Me.OptSan1.Text = "치유"
        Me.OptSan1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.LabelX21.Location = New System.Drawing.Point(6, 28)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(60, 21)
        Me.LabelX21.TabIndex = 122
        Me.LabelX21.Text = "요양결과"
        Me.LblSilIlsu.Location = New System.Drawing.Point(302, 3)
        Me.LblSilIlsu.Name = "LblSilIlsu"
        Me.LblSilIlsu.Size = New System.Drawing.Size(50, 21)
        Me.LblSilIlsu.TabIndex = 123
        Me.LabelX52.Location = New System.Drawing.Point(248, 3)
        Me.LabelX52.Name = "LabelX52"
        Me.LabelX52.Size = New System.Drawing.Size(50, 21)
        Me.LabelX52.TabIndex = 124
        Me.LabelX52.Text = "실일수"
        Me.pnlTopB_Ib.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTopB_Ib.Name = "pnlTopB_Ib"
        Me.pnlTopB_Ib.Size = New System.Drawing.Size(840, 56)
        Me.pnlTopB_Ib.TabIndex = 125
        Me.pnlTopB_Ib.Visible = False
        Me.optTe.Location = New System.Drawing.Point(6, 28)
        Me.optTe.Name = "optTe"
        Me.optTe.Size = New System.Drawing.Size(60, 21)
        Me.optTe.TabIndex = 126
        Me.optTe.Text = "퇴원"
        Me.optTe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optIb.Location = New System.Drawing.Point(726, 3)
        Me.optIb.Name = "optIb"
        Me.optIb.Size = New System.Drawing.Size(60, 21)
        Me.optIb.TabIndex = 127
        Me.optIb.Text = "입원"
        Me.optIb.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.mTxtFIbymd.Location = New System.Drawing.Point(213, 3)
        Me.mTxtFIbymd.Name = "mTxtFIbymd"
        Me.mTxtFIbymd.Size = New System.Drawing.Size(85, 21)
        Me.mTxtFIbymd.TabIndex = 128
        Me.mTxtIbymd.Location = New System.Drawing.Point(60, 3)
        Me.mTxtIbymd.Name = "mTxtIbymd"
        Me.mTxtIbymd.Size = New System.Drawing.Size(85, 21)
        Me.mTxtIbymd.TabIndex = 129
        Me.mTxtEymd.Location = New System.Drawing.Point(519, 3)
        Me.mTxtEymd.Name = "mTxtEymd"
        Me.mTxtEymd.Size = New System.Drawing.Size(85, 21)
        Me.mTxtEymd.TabIndex = 130
        Me.Txtilsu1.Location = New System.Drawing.Point(672, 3)
        Me.Txtilsu1.Name = "Txtilsu1"
        Me.Txtilsu1.Size = New System.Drawing.Size(50, 21)
        Me.Txtilsu1.TabIndex = 131
        Me.mTxtSYmd.Location = New System.Drawing.Point(366, 3)
        Me.mTxtSYmd.Name = "mTxtSYmd"
        Me.mTxtSYmd.Size = New System.Drawing.Size(85, 21)
        Me.mTxtSYmd.TabIndex = 132
        Me.LabelX12.Location = New System.Drawing.Point(608, 3)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(60, 21)
        Me.LabelX12.TabIndex = 133
        Me.LabelX12.Text = "입원일수"
        Me.LabelX1.Location = New System.Drawing.Point(6, 3)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(50, 21)
        Me.LabelX1.TabIndex = 134
        Me.LabelX1.Text = "입원일"
        Me.LabelX2.Location = New System.Drawing.Point(149, 3)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(60, 21)
        Me.LabelX2.TabIndex = 135
        Me.LabelX2.Text = "최초입원"
        Me.LabelX3.Location = New System.Drawing.Point(302, 3)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(60, 21)
        Me.LabelX3.TabIndex = 136
        Me.LabelX3.Text = "청구시작"
        Me.LabelX4.Location = New System.Drawing.Point(455, 3)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(60, 21)
        Me.LabelX4.TabIndex = 137
        Me.LabelX4.Text = "청구종료"
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.TabIndex = 138
        Me.btnData.Name = "btnData"
        Me.btnData.Text = "명세서"
        Me.mnuDon.Name = "mnuDon"
        Me.mnuDon.Text = "심사완료"
        Me.mnuDonCancel.Name = "mnuDonCancel"
        Me.mnuDonCancel.Text = "심사완료 취소"
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Text = "명세서 삭제"
        Me.btnList.Name = "btnList"
        Me.btnList.Text = "수진자"
        Me.mnuChartDon.Name = "mnuChartDon"
        Me.mnuChartDon.Text = "수진자 심사완료"
        Me.mnuChartDel.Name = "mnuChartDel"
        Me.mnuChartDel.Text = "수진자 명세서 삭제"
        Me.btnData1.Name = "btnData1"
        Me.btnData1.Text = "명세서"
        Me.mnuDon1.Name = "mnuDon1"
        Me.mnuDon1.Text = "심사완료"
        Me.mnuDonCancel1.Name = "mnuDonCancel1"
        Me.mnuDonCancel1.Text = "심사완료 취소"
        Me.mnuDelete1.Name = "mnuDelete1"
        Me.mnuDelete1.Text = "명세서 삭제"
        Me.mnuExchange.Name = "mnuExchange"
        Me.mnuExchange.Text = "청구 전환"
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Text = "청구차수"
        Me.btnChungLock.Name = "btnChungLock"
        Me.btnChungLock.Text = "청구 잠금"
        Me.btnChungLock.Tag = "1"
        Me.btnChungLockCancel.Name = "btnChungLockCancel"
        Me.btnChungLockCancel.Text = "청구 잠금 해제"
        Me.btnChungLockCancel.Tag = "0"
        Me.mnuAddChunggu.Name = "mnuAddChunggu"
        Me.mnuAddChunggu.Text = "추가청구"
        Me.btnButton4.Name = "btnButton4"
        Me.btnButton4.Text = "요양병원 DRG 목록"
        Me.Label2.Location = New System.Drawing.Point(252, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 21)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "대기"
        Me.Label1.Location = New System.Drawing.Point(174, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 21)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "완료"
        Me.lblJong.Location = New System.Drawing.Point(602, 6)
        Me.lblJong.Name = "lblJong"
        Me.lblJong.Size = New System.Drawing.Size(70, 21)
        Me.lblJong.TabIndex = 141
        Me.LabelX6.Location = New System.Drawing.Point(548, 6)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(50, 21)
        Me.LabelX6.TabIndex = 142
        Me.LabelX6.Text = "종별"
        Me.lblGongsang.Location = New System.Drawing.Point(730, 6)
        Me.lblGongsang.Name = "lblGongsang"
        Me.lblGongsang.Size = New System.Drawing.Size(80, 21)
        Me.lblGongsang.TabIndex = 143
        Me.LabelX7.Location = New System.Drawing.Point(676, 6)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(50, 21)
        Me.LabelX7.TabIndex = 144
        Me.LabelX7.Text = "공상"
        Me.lblMyung.Location = New System.Drawing.Point(424, 31)
        Me.lblMyung.Name = "lblMyung"
        Me.lblMyung.Size = New System.Drawing.Size(100, 21)
        Me.lblMyung.TabIndex = 145
        Me.LabelX18.Location = New System.Drawing.Point(370, 31)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(50, 21)
        Me.LabelX18.TabIndex = 146
        Me.LabelX18.Text = "명칭"
        Me.btnButton5.Name = "btnButton5"
        Me.btnButton5.Text = "화면 크기 저장"
        Me.btnButton6.Name = "btnButton6"
        Me.btnButton6.Text = "화면 크기 초기화"
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Text = "PDF 저장"
        Me.btnPDF.Tag = "PDF"
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.TabIndex = 147
        Me.SuperTabControlPanel1.TabItem = Me.tabiProgress
        Me.tabiProgress.Name = "tabiProgress"
        Me.tabiProgress.Text = "경과기록"
        Me.tabiProgress.AttachedControl = Me.SuperTabControlPanel1
        Me.uphProgressHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uphProgressHistory.Name = "uphProgressHistory"
        Me.uphProgressHistory.TabIndex = 148
        Me.chkListAscedning.Name = "chkListAscedning"
        Me.chkListAscedning.Text = "명단 오름차순"
        Me.btnCareSupply.Name = "btnCareSupply"
        Me.btnCareSupply.Text = "의료급여 자격조회"
        Me.xtabSimsa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtabSimsa.Name = "xtabSimsa"
        Me.xtabSimsa.TabIndex = 149
        Me.xtabpSimsa.Name = "xtabpSimsa"
        Me.xtabpSimsa.TabIndex = 150
        Me.xtabpSimsa.Text = "화면심사"
        Me.xtabpResult.Name = "xtabpResult"
        Me.xtabpResult.TabIndex = 151
        Me.xtabpResult.Text = "심사결과"
        Me.tabResult.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabResult.Name = "tabResult"
        Me.tabResult.Size = New System.Drawing.Size(900, 26)
        Me.tabResult.TabIndex = 152
        Me.tabiResult1.Name = "tabiResult1"
        Me.tabiResult1.Text = "진료정산내역"
        Me.tabiResult2.Name = "tabiResult2"
        Me.tabiResult2.Text = "본인부담률변경"
        Me.tabiResult3.Name = "tabiResult3"
        Me.tabiResult3.Text = "원외처방조정"
        Me.tabiResult4.Name = "tabiResult4"
        Me.tabiResult4.Text = "처방조정"
        Me.tabiResult5.Name = "tabiResult5"
        Me.tabiResult5.Text = "위탁관련사항"
        Me.pnlRBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRBottom.Name = "pnlRBottom"
        Me.pnlRBottom.TabIndex = 153
        Me.sprResultList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprResultList.Name = "sprResultList"
        Me.sprResultList.TabIndex = 154
        Me.pnlRTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRTop.Name = "pnlRTop"
        Me.pnlRTop.Size = New System.Drawing.Size(1250, 330)
        Me.pnlRTop.TabIndex = 155
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 156
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(3, 330)
        Me.Splitter3.TabIndex = 157
        Me.sprResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprResult.Name = "sprResult"
        Me.sprResult.TabIndex = 158
        Me.lblSBonAdd.Location = New System.Drawing.Point(228, 56)
        Me.lblSBonAdd.Name = "lblSBonAdd"
        Me.lblSBonAdd.Size = New System.Drawing.Size(90, 21)
        Me.lblSBonAdd.TabIndex = 159
        Me.LabelX45.Location = New System.Drawing.Point(164, 56)
        Me.LabelX45.Name = "LabelX45"
        Me.LabelX45.Size = New System.Drawing.Size(60, 21)
        Me.LabelX45.TabIndex = 160
        Me.LabelX45.Text = "상한추가"
        Me.lblBohunAdd.Location = New System.Drawing.Point(228, 31)
        Me.lblBohunAdd.Name = "lblBohunAdd"
        Me.lblBohunAdd.Size = New System.Drawing.Size(90, 21)
        Me.lblBohunAdd.TabIndex = 161
        Me.LabelX46.Location = New System.Drawing.Point(164, 31)
        Me.LabelX46.Name = "LabelX46"
        Me.LabelX46.Size = New System.Drawing.Size(60, 21)
        Me.LabelX46.TabIndex = 162
        Me.LabelX46.Text = "보훈추가"
        Me.lblBonAdd.Location = New System.Drawing.Point(228, 6)
        Me.lblBonAdd.Name = "lblBonAdd"
        Me.lblBonAdd.Size = New System.Drawing.Size(90, 21)
        Me.lblBonAdd.TabIndex = 163
        Me.LabelX47.Location = New System.Drawing.Point(164, 6)
        Me.LabelX47.Name = "LabelX47"
        Me.LabelX47.Size = New System.Drawing.Size(60, 21)
        Me.LabelX47.TabIndex = 164
        Me.LabelX47.Text = "본인추가"
        Me.lblSBonMinus.Location = New System.Drawing.Point(70, 56)
        Me.lblSBonMinus.Name = "lblSBonMinus"
        Me.lblSBonMinus.Size = New System.Drawing.Size(90, 21)
        Me.lblSBonMinus.TabIndex = 165
        Me.LabelX39.Location = New System.Drawing.Point(6, 56)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(60, 21)
        Me.LabelX39.TabIndex = 166
        Me.LabelX39.Text = "상한감액"
        Me.lblBohunMinus.Location = New System.Drawing.Point(70, 31)
        Me.lblBohunMinus.Name = "lblBohunMinus"
        Me.lblBohunMinus.Size = New System.Drawing.Size(90, 21)
        Me.lblBohunMinus.TabIndex = 167
        Me.LabelX38.Location = New System.Drawing.Point(6, 31)
        Me.LabelX38.Name = "LabelX38"
        Me.LabelX38.Size = New System.Drawing.Size(60, 21)
        Me.LabelX38.TabIndex = 168
        Me.LabelX38.Text = "보훈감액"
        Me.lblBonMinus.Location = New System.Drawing.Point(70, 6)
        Me.lblBonMinus.Name = "lblBonMinus"
        Me.lblBonMinus.Size = New System.Drawing.Size(90, 21)
        Me.lblBonMinus.TabIndex = 169
        Me.LabelX37.Location = New System.Drawing.Point(6, 6)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(60, 21)
        Me.LabelX37.TabIndex = 170
        Me.LabelX37.Text = "본인감액"
        Me.txtResultChamgo.Location = New System.Drawing.Point(6, 106)
        Me.txtResultChamgo.Name = "txtResultChamgo"
        Me.txtResultChamgo.Size = New System.Drawing.Size(310, 180)
        Me.txtResultChamgo.TabIndex = 171
        Me.LabelX20.Location = New System.Drawing.Point(6, 81)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(300, 21)
        Me.LabelX20.TabIndex = 172
        Me.LabelX20.Text = "참고사항"
        Me.pnlResultLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlResultLeft.Name = "pnlResultLeft"
        Me.pnlResultLeft.Size = New System.Drawing.Size(330, 330)
        Me.pnlResultLeft.TabIndex = 173
        Me.txtItVCode.Location = New System.Drawing.Point(656, 31)
        Me.txtItVCode.Name = "txtItVCode"
        Me.txtItVCode.Size = New System.Drawing.Size(60, 21)
        Me.txtItVCode.TabIndex = 174
        Me.txtSpGubun.Location = New System.Drawing.Point(774, 31)
        Me.txtSpGubun.Name = "txtSpGubun"
        Me.txtSpGubun.Size = New System.Drawing.Size(40, 21)
        Me.txtSpGubun.TabIndex = 175
        Me.LabelX25.Location = New System.Drawing.Point(602, 31)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(50, 21)
        Me.LabelX25.TabIndex = 176
        Me.LabelX25.Text = "특정기호"
        Me.LabelX29.Location = New System.Drawing.Point(720, 31)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(50, 21)
        Me.LabelX29.TabIndex = 177
        Me.LabelX29.Text = "특정구분"
        Me.mnuChasuDelete.Name = "mnuChasuDelete"
        Me.mnuChasuDelete.Text = "차수 삭제"
        Me.chk정액수가색적용안함.Name = "chk정액수가색적용안함"
        Me.chk정액수가색적용안함.Text = "정액수가 색 적용 안 함"
        Me.btnChasuMake.Name = "btnChasuMake"
        Me.btnChasuMake.Text = "차수 만들기"
        Me.cmdGumsaek.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnBatchGumsaek, Me.btnButton1, Me.btnButton2, Me.btnButton3, Me.btnButton4})
        Me.cmdPrint.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPDF, Me.btnCareSupply})
        Me.cmdOrder.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkListAscedning, Me.chk정액수가색적용안함, Me.btnButton5, Me.btnButton6, Me.btnChasuMake})
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnData, Me.btnList, Me.btnData1, Me.btnLock})
        Me.btnData.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDon, Me.mnuDonCancel, Me.mnuDelete})
        Me.btnList.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuChartDon, Me.mnuChartDel})
        Me.btnData1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDon1, Me.mnuDonCancel1, Me.mnuDelete1, Me.mnuExchange})
        Me.btnLock.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnChungLock, Me.btnChungLockCancel, Me.mnuChasuDelete, Me.mnuAddChunggu})
        Me.sTabNaeyok.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem12, Me.SuperTabItem13, Me.SuperTabItem14, Me.SuperTabItem15, Me.SuperTabItem16, Me.tabiProgress, Me.SuperTabItem17, Me.SuperTabItem18, Me.SuperTabItem19, Me.SuperTabItem20, Me.SuperTabItem21, Me.SuperTabItem22})
        Me.tabResult.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.tabiResult1, Me.tabiResult2, Me.tabiResult3, Me.tabiResult4, Me.tabiResult5})
        Me.sprChasu_Sheet1.SheetName = "Sheet1"
        Me.sprChasu_Sheet1.ColumnCount = 17
        Me.sprChasu_Sheet1.RowCount = 0
        Me.sprChasu_Sheet1.Columns(0).Label = "잠금"
        Me.sprChasu_Sheet1.Columns(1).Label = "차수"
        Me.sprChasu_Sheet1.Columns(2).Label = "유형"
        Me.sprChasu_Sheet1.Columns(3).Label = "주차"
        Me.sprChasu_Sheet1.Columns(4).Label = "청구유형"
        Me.sprChasu_Sheet1.Columns(5).Label = "시작일자"
        Me.sprChasu_Sheet1.Columns(6).Label = "종료일자"
        Me.sprChasu_Sheet1.Columns(7).Label = "청구번호"
        Me.sprChasu_Sheet1.Columns(8).Label = "접수번호"
        Me.sprChasu_Sheet1.Columns(9).Label = "접수일자"
        Me.sprChasu_Sheet1.Columns(10).Label = "작업자"
        Me.sprChasu_Sheet1.Columns(11).Label = "작업일시"
        Me.sprChasu_Sheet1.Columns(12).Label = "Auto"
        Me.sprChasu_Sheet1.Columns(13).Label = "yuhyung"
        Me.sprChasu_Sheet1.Columns(14).Label = "week"
        Me.sprChasu_Sheet1.Columns(15).Label = "chunggu"
        Me.sprChasu_Sheet1.Columns(16).Label = "gubun"
        Me.sprChasu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChasu_Sheet1})
        Me.sprMyungdan_외래.SheetName = "대기"
        Me.sprMyungdan_외래.AutoGenerateColumns = False
        Me.sprMyungdan_외래.ColumnCount = 16
        Me.sprMyungdan_외래.RowCount = 0
        Me.sprMyungdan_외래.Columns(0).Label = "심사"
        Me.sprMyungdan_외래.Columns(1).Label = "차트번호"
        Me.sprMyungdan_외래.Columns(2).Label = "수진자"
        Me.sprMyungdan_외래.Columns(3).Label = "생년월일"
        Me.sprMyungdan_외래.Columns(4).Label = "유형코드"
        Me.sprMyungdan_외래.Columns(5).Label = "피보명"
        Me.sprMyungdan_외래.Columns(6).Label = "증번호"
        Me.sprMyungdan_외래.Columns(7).Label = "주민번호"
        Me.sprMyungdan_외래.Columns(8).Label = "dup"
        Me.sprMyungdan_외래.Columns(9).Label = "jy"
        Me.sprMyungdan_외래.Columns(10).Label = "yulaek"
        Me.sprMyungdan_외래.Columns(11).Label = "ackgubun"
        Me.sprMyungdan_외래.Columns(12).Label = "명일련"
        Me.sprMyungdan_외래.Columns(13).Label = "내원일"
        Me.sprMyungdan_외래.Columns(14).Label = "사유"
        Me.sprMyungdan_외래.Columns(15).Label = "점검구분"
        Me.sprMyungdan_외래.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_외래.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_외래.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_외래.Columns(3).DataField = "생년월일"
        Me.sprMyungdan_외래.Columns(4).DataField = "gi_yuhyung"
        Me.sprMyungdan_외래.Columns(5).DataField = "gi_piboname"
        Me.sprMyungdan_외래.Columns(6).DataField = "gi_jungno"
        Me.sprMyungdan_외래.Columns(7).DataField = "gijumin"
        Me.sprMyungdan_외래.Columns(8).DataField = "gi_dup"
        Me.sprMyungdan_외래.Columns(9).DataField = "gi_jy"
        Me.sprMyungdan_외래.Columns(10).DataField = "gi_yulaek"
        Me.sprMyungdan_외래.Columns(11).DataField = "gi_ackgubun"
        Me.sprMyungdan_외래.Columns(12).DataField = "gi_ilyun"
        Me.sprMyungdan_외래.Columns(13).DataField = "gi_naewonil"
        Me.sprMyungdan_외래.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_외래.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_입원.SheetName = "완료"
        Me.sprMyungdan_입원.AutoGenerateColumns = False
        Me.sprMyungdan_입원.ColumnCount = 16
        Me.sprMyungdan_입원.RowCount = 0
        Me.sprMyungdan_입원.Columns(0).Label = "심사"
        Me.sprMyungdan_입원.Columns(1).Label = "차트번호"
        Me.sprMyungdan_입원.Columns(2).Label = "수진자"
        Me.sprMyungdan_입원.Columns(3).Label = "생년월일"
        Me.sprMyungdan_입원.Columns(4).Label = "유형코드"
        Me.sprMyungdan_입원.Columns(5).Label = "피보명"
        Me.sprMyungdan_입원.Columns(6).Label = "증번호"
        Me.sprMyungdan_입원.Columns(7).Label = "주민번호"
        Me.sprMyungdan_입원.Columns(8).Label = "dup"
        Me.sprMyungdan_입원.Columns(9).Label = "jy"
        Me.sprMyungdan_입원.Columns(10).Label = "yulaek"
        Me.sprMyungdan_입원.Columns(11).Label = "ackgubun"
        Me.sprMyungdan_입원.Columns(12).Label = "명일련"
        Me.sprMyungdan_입원.Columns(13).Label = "내원일"
        Me.sprMyungdan_입원.Columns(14).Label = "사유"
        Me.sprMyungdan_입원.Columns(15).Label = "점검구분"
        Me.sprMyungdan_입원.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_입원.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_입원.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_입원.Columns(3).DataField = "생년월일"
        Me.sprMyungdan_입원.Columns(4).DataField = "gi_yuhyung"
        Me.sprMyungdan_입원.Columns(5).DataField = "gi_piboname"
        Me.sprMyungdan_입원.Columns(6).DataField = "gi_jungno"
        Me.sprMyungdan_입원.Columns(7).DataField = "gijumin"
        Me.sprMyungdan_입원.Columns(8).DataField = "gi_dup"
        Me.sprMyungdan_입원.Columns(9).DataField = "gi_jy"
        Me.sprMyungdan_입원.Columns(10).DataField = "gi_yulaek"
        Me.sprMyungdan_입원.Columns(11).DataField = "gi_ackgubun"
        Me.sprMyungdan_입원.Columns(12).DataField = "gi_ilyun"
        Me.sprMyungdan_입원.Columns(13).DataField = "gi_naewonil"
        Me.sprMyungdan_입원.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_입원.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet1.SheetName = "전체1"
        Me.sprMyungdan_Sheet1.AutoGenerateColumns = False
        Me.sprMyungdan_Sheet1.ColumnCount = 16
        Me.sprMyungdan_Sheet1.RowCount = 0
        Me.sprMyungdan_Sheet1.Columns(0).Label = "심사"
        Me.sprMyungdan_Sheet1.Columns(1).Label = "차트번호"
        Me.sprMyungdan_Sheet1.Columns(2).Label = "수진자"
        Me.sprMyungdan_Sheet1.Columns(3).Label = "생년월일"
        Me.sprMyungdan_Sheet1.Columns(4).Label = "유형코드"
        Me.sprMyungdan_Sheet1.Columns(5).Label = "피보명"
        Me.sprMyungdan_Sheet1.Columns(6).Label = "증번호"
        Me.sprMyungdan_Sheet1.Columns(7).Label = "주민번호"
        Me.sprMyungdan_Sheet1.Columns(8).Label = "dup"
        Me.sprMyungdan_Sheet1.Columns(9).Label = "jy"
        Me.sprMyungdan_Sheet1.Columns(10).Label = "yulaek"
        Me.sprMyungdan_Sheet1.Columns(11).Label = "ackgubun"
        Me.sprMyungdan_Sheet1.Columns(12).Label = "명일련"
        Me.sprMyungdan_Sheet1.Columns(13).Label = "내원일"
        Me.sprMyungdan_Sheet1.Columns(14).Label = "사유"
        Me.sprMyungdan_Sheet1.Columns(15).Label = "점검구분"
        Me.sprMyungdan_Sheet1.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet1.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_Sheet1.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_Sheet1.Columns(3).DataField = "생년월일"
        Me.sprMyungdan_Sheet1.Columns(4).DataField = "gi_yuhyung"
        Me.sprMyungdan_Sheet1.Columns(5).DataField = "gi_piboname"
        Me.sprMyungdan_Sheet1.Columns(6).DataField = "gi_jungno"
        Me.sprMyungdan_Sheet1.Columns(7).DataField = "gijumin"
        Me.sprMyungdan_Sheet1.Columns(8).DataField = "gi_dup"
        Me.sprMyungdan_Sheet1.Columns(9).DataField = "gi_jy"
        Me.sprMyungdan_Sheet1.Columns(10).DataField = "gi_yulaek"
        Me.sprMyungdan_Sheet1.Columns(11).DataField = "gi_ackgubun"
        Me.sprMyungdan_Sheet1.Columns(12).DataField = "gi_ilyun"
        Me.sprMyungdan_Sheet1.Columns(13).DataField = "gi_naewonil"
        Me.sprMyungdan_Sheet1.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_Sheet1.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet2.SheetName = "미점검1"
        Me.sprMyungdan_Sheet2.AutoGenerateColumns = False
        Me.sprMyungdan_Sheet2.ColumnCount = 16
        Me.sprMyungdan_Sheet2.RowCount = 0
        Me.sprMyungdan_Sheet2.Columns(0).Label = "심사"
        Me.sprMyungdan_Sheet2.Columns(1).Label = "차트번호"
        Me.sprMyungdan_Sheet2.Columns(2).Label = "수진자"
        Me.sprMyungdan_Sheet2.Columns(3).Label = "생년월일"
        Me.sprMyungdan_Sheet2.Columns(4).Label = "유형코드"
        Me.sprMyungdan_Sheet2.Columns(5).Label = "피보명"
        Me.sprMyungdan_Sheet2.Columns(6).Label = "증번호"
        Me.sprMyungdan_Sheet2.Columns(7).Label = "주민번호"
        Me.sprMyungdan_Sheet2.Columns(8).Label = "dup"
        Me.sprMyungdan_Sheet2.Columns(9).Label = "jy"
        Me.sprMyungdan_Sheet2.Columns(10).Label = "yulaek"
        Me.sprMyungdan_Sheet2.Columns(11).Label = "ackgubun"
        Me.sprMyungdan_Sheet2.Columns(12).Label = "명일련"
        Me.sprMyungdan_Sheet2.Columns(13).Label = "내원일"
        Me.sprMyungdan_Sheet2.Columns(14).Label = "사유"
        Me.sprMyungdan_Sheet2.Columns(15).Label = "점검구분"
        Me.sprMyungdan_Sheet2.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet2.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_Sheet2.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_Sheet2.Columns(3).DataField = "생년월일"
        Me.sprMyungdan_Sheet2.Columns(4).DataField = "gi_yuhyung"
        Me.sprMyungdan_Sheet2.Columns(5).DataField = "gi_piboname"
        Me.sprMyungdan_Sheet2.Columns(6).DataField = "gi_jungno"
        Me.sprMyungdan_Sheet2.Columns(7).DataField = "gijumin"
        Me.sprMyungdan_Sheet2.Columns(8).DataField = "gi_dup"
        Me.sprMyungdan_Sheet2.Columns(9).DataField = "gi_jy"
        Me.sprMyungdan_Sheet2.Columns(10).DataField = "gi_yulaek"
        Me.sprMyungdan_Sheet2.Columns(11).DataField = "gi_ackgubun"
        Me.sprMyungdan_Sheet2.Columns(12).DataField = "gi_ilyun"
        Me.sprMyungdan_Sheet2.Columns(13).DataField = "gi_naewonil"
        Me.sprMyungdan_Sheet2.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_Sheet2.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet3.SheetName = "점검1"
        Me.sprMyungdan_Sheet3.AutoGenerateColumns = False
        Me.sprMyungdan_Sheet3.ColumnCount = 16
        Me.sprMyungdan_Sheet3.RowCount = 0
        Me.sprMyungdan_Sheet3.Columns(0).Label = "심사"
        Me.sprMyungdan_Sheet3.Columns(1).Label = "차트번호"
        Me.sprMyungdan_Sheet3.Columns(2).Label = "수진자"
        Me.sprMyungdan_Sheet3.Columns(3).Label = "생년월일"
        Me.sprMyungdan_Sheet3.Columns(4).Label = "유형코드"
        Me.sprMyungdan_Sheet3.Columns(5).Label = "피보명"
        Me.sprMyungdan_Sheet3.Columns(6).Label = "증번호"
        Me.sprMyungdan_Sheet3.Columns(7).Label = "주민번호"
        Me.sprMyungdan_Sheet3.Columns(8).Label = "dup"
        Me.sprMyungdan_Sheet3.Columns(9).Label = "jy"
        Me.sprMyungdan_Sheet3.Columns(10).Label = "yulaek"
        Me.sprMyungdan_Sheet3.Columns(11).Label = "ackgubun"
        Me.sprMyungdan_Sheet3.Columns(12).Label = "명일련"
        Me.sprMyungdan_Sheet3.Columns(13).Label = "내원일"
        Me.sprMyungdan_Sheet3.Columns(14).Label = "사유"
        Me.sprMyungdan_Sheet3.Columns(15).Label = "점검구분"
        Me.sprMyungdan_Sheet3.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet3.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_Sheet3.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_Sheet3.Columns(3).DataField = "생년월일"
        Me.sprMyungdan_Sheet3.Columns(4).DataField = "gi_yuhyung"
        Me.sprMyungdan_Sheet3.Columns(5).DataField = "gi_piboname"
        Me.sprMyungdan_Sheet3.Columns(6).DataField = "gi_jungno"
        Me.sprMyungdan_Sheet3.Columns(7).DataField = "gijumin"
        Me.sprMyungdan_Sheet3.Columns(8).DataField = "gi_dup"
        Me.sprMyungdan_Sheet3.Columns(9).DataField = "gi_jy"
        Me.sprMyungdan_Sheet3.Columns(10).DataField = "gi_yulaek"
        Me.sprMyungdan_Sheet3.Columns(11).DataField = "gi_ackgubun"
        Me.sprMyungdan_Sheet3.Columns(12).DataField = "gi_ilyun"
        Me.sprMyungdan_Sheet3.Columns(13).DataField = "gi_naewonil"
        Me.sprMyungdan_Sheet3.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_Sheet3.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet4.SheetName = "심사대기"
        Me.sprMyungdan_Sheet4.AutoGenerateColumns = False
        Me.sprMyungdan_Sheet4.ColumnCount = 23
        Me.sprMyungdan_Sheet4.RowCount = 0
        Me.sprMyungdan_Sheet4.Columns(0).Label = "심사"
        Me.sprMyungdan_Sheet4.Columns(1).Label = "차트번호"
        Me.sprMyungdan_Sheet4.Columns(2).Label = "수진자"
        Me.sprMyungdan_Sheet4.Columns(3).Label = "유형코드"
        Me.sprMyungdan_Sheet4.Columns(4).Label = "ackgubun"
        Me.sprMyungdan_Sheet4.Columns(5).Label = "명일련"
        Me.sprMyungdan_Sheet4.Columns(6).Label = "내원일"
        Me.sprMyungdan_Sheet4.Columns(7).Label = "진료일수"
        Me.sprMyungdan_Sheet4.Columns(8).Label = "총진료비"
        Me.sprMyungdan_Sheet4.Columns(9).Label = "본인부담"
        Me.sprMyungdan_Sheet4.Columns(10).Label = "청구액"
        Me.sprMyungdan_Sheet4.Columns(11).Label = "특정기호"
        Me.sprMyungdan_Sheet4.Columns(12).Label = "상해"
        Me.sprMyungdan_Sheet4.Columns(13).Label = "협진"
        Me.sprMyungdan_Sheet4.Columns(14).Label = "사유"
        Me.sprMyungdan_Sheet4.Columns(15).Label = "점검구분"
        Me.sprMyungdan_Sheet4.Columns(16).Label = "ibymd"
        Me.sprMyungdan_Sheet4.Columns(17).Label = "chymd"
        Me.sprMyungdan_Sheet4.Columns(18).Label = "teymd"
        Me.sprMyungdan_Sheet4.Columns(19).Label = "jy"
        Me.sprMyungdan_Sheet4.Columns(20).Label = "yulaek"
        Me.sprMyungdan_Sheet4.Columns(21).Label = "dup"
        Me.sprMyungdan_Sheet4.Columns(22).Label = "okchk"
        Me.sprMyungdan_Sheet4.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet4.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_Sheet4.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_Sheet4.Columns(3).DataField = "gi_yuhyung"
        Me.sprMyungdan_Sheet4.Columns(4).DataField = "gi_ackgubun"
        Me.sprMyungdan_Sheet4.Columns(5).DataField = "gi_ilyun"
        Me.sprMyungdan_Sheet4.Columns(6).DataField = "gi_naewonil"
        Me.sprMyungdan_Sheet4.Columns(7).DataField = "gi_ilsu"
        Me.sprMyungdan_Sheet4.Columns(8).DataField = "gi_chong"
        Me.sprMyungdan_Sheet4.Columns(9).DataField = "gi_bon"
        Me.sprMyungdan_Sheet4.Columns(10).DataField = "gi_chung"
        Me.sprMyungdan_Sheet4.Columns(11).DataField = "특정기호"
        Me.sprMyungdan_Sheet4.Columns(12).DataField = "gi_itsanghae"
        Me.sprMyungdan_Sheet4.Columns(13).DataField = "협진"
        Me.sprMyungdan_Sheet4.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_Sheet4.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet4.Columns(16).DataField = "gi_ibymd"
        Me.sprMyungdan_Sheet4.Columns(17).DataField = "gi_chymd"
        Me.sprMyungdan_Sheet4.Columns(18).DataField = "gi_teymd"
        Me.sprMyungdan_Sheet4.Columns(19).DataField = "gi_jy"
        Me.sprMyungdan_Sheet4.Columns(20).DataField = "gi_yulaek"
        Me.sprMyungdan_Sheet4.Columns(21).DataField = "gi_dup"
        Me.sprMyungdan_Sheet4.Columns(22).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet5.SheetName = "심사완료"
        Me.sprMyungdan_Sheet5.AutoGenerateColumns = False
        Me.sprMyungdan_Sheet5.ColumnCount = 23
        Me.sprMyungdan_Sheet5.RowCount = 0
        Me.sprMyungdan_Sheet5.Columns(0).Label = "심사"
        Me.sprMyungdan_Sheet5.Columns(1).Label = "차트번호"
        Me.sprMyungdan_Sheet5.Columns(2).Label = "수진자"
        Me.sprMyungdan_Sheet5.Columns(3).Label = "유형코드"
        Me.sprMyungdan_Sheet5.Columns(4).Label = "ackgubun"
        Me.sprMyungdan_Sheet5.Columns(5).Label = "명일련"
        Me.sprMyungdan_Sheet5.Columns(6).Label = "내원일"
        Me.sprMyungdan_Sheet5.Columns(7).Label = "진료일수"
        Me.sprMyungdan_Sheet5.Columns(8).Label = "총진료비"
        Me.sprMyungdan_Sheet5.Columns(9).Label = "본인부담"
        Me.sprMyungdan_Sheet5.Columns(10).Label = "청구액"
        Me.sprMyungdan_Sheet5.Columns(11).Label = "특정기호"
        Me.sprMyungdan_Sheet5.Columns(12).Label = "상해"
        Me.sprMyungdan_Sheet5.Columns(13).Label = "협진"
        Me.sprMyungdan_Sheet5.Columns(14).Label = "사유"
        Me.sprMyungdan_Sheet5.Columns(15).Label = "점검구분"
        Me.sprMyungdan_Sheet5.Columns(16).Label = "ibymd"
        Me.sprMyungdan_Sheet5.Columns(17).Label = "chymd"
        Me.sprMyungdan_Sheet5.Columns(18).Label = "teymd"
        Me.sprMyungdan_Sheet5.Columns(19).Label = "jy"
        Me.sprMyungdan_Sheet5.Columns(20).Label = "yulaek"
        Me.sprMyungdan_Sheet5.Columns(21).Label = "dup"
        Me.sprMyungdan_Sheet5.Columns(22).Label = "okchk"
        Me.sprMyungdan_Sheet5.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet5.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_Sheet5.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_Sheet5.Columns(3).DataField = "gi_yuhyung"
        Me.sprMyungdan_Sheet5.Columns(4).DataField = "gi_ackgubun"
        Me.sprMyungdan_Sheet5.Columns(5).DataField = "gi_ilyun"
        Me.sprMyungdan_Sheet5.Columns(6).DataField = "gi_naewonil"
        Me.sprMyungdan_Sheet5.Columns(7).DataField = "gi_ilsu"
        Me.sprMyungdan_Sheet5.Columns(8).DataField = "gi_chong"
        Me.sprMyungdan_Sheet5.Columns(9).DataField = "gi_bon"
        Me.sprMyungdan_Sheet5.Columns(10).DataField = "gi_chung"
        Me.sprMyungdan_Sheet5.Columns(11).DataField = "특정기호"
        Me.sprMyungdan_Sheet5.Columns(12).DataField = "gi_itsanghae"
        Me.sprMyungdan_Sheet5.Columns(13).DataField = "협진"
        Me.sprMyungdan_Sheet5.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_Sheet5.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet5.Columns(16).DataField = "gi_ibymd"
        Me.sprMyungdan_Sheet5.Columns(17).DataField = "gi_chymd"
        Me.sprMyungdan_Sheet5.Columns(18).DataField = "gi_teymd"
        Me.sprMyungdan_Sheet5.Columns(19).DataField = "gi_jy"
        Me.sprMyungdan_Sheet5.Columns(20).DataField = "gi_yulaek"
        Me.sprMyungdan_Sheet5.Columns(21).DataField = "gi_dup"
        Me.sprMyungdan_Sheet5.Columns(22).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet6.SheetName = "전체"
        Me.sprMyungdan_Sheet6.AutoGenerateColumns = False
        Me.sprMyungdan_Sheet6.ColumnCount = 23
        Me.sprMyungdan_Sheet6.RowCount = 0
        Me.sprMyungdan_Sheet6.Columns(0).Label = "심사"
        Me.sprMyungdan_Sheet6.Columns(1).Label = "차트번호"
        Me.sprMyungdan_Sheet6.Columns(2).Label = "수진자"
        Me.sprMyungdan_Sheet6.Columns(3).Label = "유형코드"
        Me.sprMyungdan_Sheet6.Columns(4).Label = "ackgubun"
        Me.sprMyungdan_Sheet6.Columns(5).Label = "명일련"
        Me.sprMyungdan_Sheet6.Columns(6).Label = "내원일"
        Me.sprMyungdan_Sheet6.Columns(7).Label = "진료일수"
        Me.sprMyungdan_Sheet6.Columns(8).Label = "총진료비"
        Me.sprMyungdan_Sheet6.Columns(9).Label = "본인부담"
        Me.sprMyungdan_Sheet6.Columns(10).Label = "청구액"
        Me.sprMyungdan_Sheet6.Columns(11).Label = "특정기호"
        Me.sprMyungdan_Sheet6.Columns(12).Label = "상해"
        Me.sprMyungdan_Sheet6.Columns(13).Label = "협진"
        Me.sprMyungdan_Sheet6.Columns(14).Label = "사유"
        Me.sprMyungdan_Sheet6.Columns(15).Label = "점검구분"
        Me.sprMyungdan_Sheet6.Columns(16).Label = "ibymd"
        Me.sprMyungdan_Sheet6.Columns(17).Label = "chymd"
        Me.sprMyungdan_Sheet6.Columns(18).Label = "teymd"
        Me.sprMyungdan_Sheet6.Columns(19).Label = "jy"
        Me.sprMyungdan_Sheet6.Columns(20).Label = "yulaek"
        Me.sprMyungdan_Sheet6.Columns(21).Label = "dup"
        Me.sprMyungdan_Sheet6.Columns(22).Label = "okchk"
        Me.sprMyungdan_Sheet6.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet6.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_Sheet6.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_Sheet6.Columns(3).DataField = "gi_yuhyung"
        Me.sprMyungdan_Sheet6.Columns(4).DataField = "gi_ackgubun"
        Me.sprMyungdan_Sheet6.Columns(5).DataField = "gi_ilyun"
        Me.sprMyungdan_Sheet6.Columns(6).DataField = "gi_naewonil"
        Me.sprMyungdan_Sheet6.Columns(7).DataField = "gi_ilsu"
        Me.sprMyungdan_Sheet6.Columns(8).DataField = "gi_chong"
        Me.sprMyungdan_Sheet6.Columns(9).DataField = "gi_bon"
        Me.sprMyungdan_Sheet6.Columns(10).DataField = "gi_chung"
        Me.sprMyungdan_Sheet6.Columns(11).DataField = "특정기호"
        Me.sprMyungdan_Sheet6.Columns(12).DataField = "gi_itsanghae"
        Me.sprMyungdan_Sheet6.Columns(13).DataField = "협진"
        Me.sprMyungdan_Sheet6.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_Sheet6.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet6.Columns(16).DataField = "gi_ibymd"
        Me.sprMyungdan_Sheet6.Columns(17).DataField = "gi_chymd"
        Me.sprMyungdan_Sheet6.Columns(18).DataField = "gi_teymd"
        Me.sprMyungdan_Sheet6.Columns(19).DataField = "gi_jy"
        Me.sprMyungdan_Sheet6.Columns(20).DataField = "gi_yulaek"
        Me.sprMyungdan_Sheet6.Columns(21).DataField = "gi_dup"
        Me.sprMyungdan_Sheet6.Columns(22).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet7.SheetName = "미점검"
        Me.sprMyungdan_Sheet7.AutoGenerateColumns = False
        Me.sprMyungdan_Sheet7.ColumnCount = 23
        Me.sprMyungdan_Sheet7.RowCount = 0
        Me.sprMyungdan_Sheet7.Columns(0).Label = "심사"
        Me.sprMyungdan_Sheet7.Columns(1).Label = "차트번호"
        Me.sprMyungdan_Sheet7.Columns(2).Label = "수진자"
        Me.sprMyungdan_Sheet7.Columns(3).Label = "유형코드"
        Me.sprMyungdan_Sheet7.Columns(4).Label = "ackgubun"
        Me.sprMyungdan_Sheet7.Columns(5).Label = "명일련"
        Me.sprMyungdan_Sheet7.Columns(6).Label = "내원일"
        Me.sprMyungdan_Sheet7.Columns(7).Label = "진료일수"
        Me.sprMyungdan_Sheet7.Columns(8).Label = "총진료비"
        Me.sprMyungdan_Sheet7.Columns(9).Label = "본인부담"
        Me.sprMyungdan_Sheet7.Columns(10).Label = "청구액"
        Me.sprMyungdan_Sheet7.Columns(11).Label = "특정기호"
        Me.sprMyungdan_Sheet7.Columns(12).Label = "상해"
        Me.sprMyungdan_Sheet7.Columns(13).Label = "협진"
        Me.sprMyungdan_Sheet7.Columns(14).Label = "사유"
        Me.sprMyungdan_Sheet7.Columns(15).Label = "점검구분"
        Me.sprMyungdan_Sheet7.Columns(16).Label = "ibymd"
        Me.sprMyungdan_Sheet7.Columns(17).Label = "chymd"
        Me.sprMyungdan_Sheet7.Columns(18).Label = "teymd"
        Me.sprMyungdan_Sheet7.Columns(19).Label = "jy"
        Me.sprMyungdan_Sheet7.Columns(20).Label = "yulaek"
        Me.sprMyungdan_Sheet7.Columns(21).Label = "dup"
        Me.sprMyungdan_Sheet7.Columns(22).Label = "okchk"
        Me.sprMyungdan_Sheet7.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet7.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_Sheet7.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_Sheet7.Columns(3).DataField = "gi_yuhyung"
        Me.sprMyungdan_Sheet7.Columns(4).DataField = "gi_ackgubun"
        Me.sprMyungdan_Sheet7.Columns(5).DataField = "gi_ilyun"
        Me.sprMyungdan_Sheet7.Columns(6).DataField = "gi_naewonil"
        Me.sprMyungdan_Sheet7.Columns(7).DataField = "gi_ilsu"
        Me.sprMyungdan_Sheet7.Columns(8).DataField = "gi_chong"
        Me.sprMyungdan_Sheet7.Columns(9).DataField = "gi_bon"
        Me.sprMyungdan_Sheet7.Columns(10).DataField = "gi_chung"
        Me.sprMyungdan_Sheet7.Columns(11).DataField = "특정기호"
        Me.sprMyungdan_Sheet7.Columns(12).DataField = "gi_itsanghae"
        Me.sprMyungdan_Sheet7.Columns(13).DataField = "협진"
        Me.sprMyungdan_Sheet7.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_Sheet7.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet7.Columns(16).DataField = "gi_ibymd"
        Me.sprMyungdan_Sheet7.Columns(17).DataField = "gi_chymd"
        Me.sprMyungdan_Sheet7.Columns(18).DataField = "gi_teymd"
        Me.sprMyungdan_Sheet7.Columns(19).DataField = "gi_jy"
        Me.sprMyungdan_Sheet7.Columns(20).DataField = "gi_yulaek"
        Me.sprMyungdan_Sheet7.Columns(21).DataField = "gi_dup"
        Me.sprMyungdan_Sheet7.Columns(22).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet8.SheetName = "점검"
        Me.sprMyungdan_Sheet8.AutoGenerateColumns = False
        Me.sprMyungdan_Sheet8.ColumnCount = 23
        Me.sprMyungdan_Sheet8.RowCount = 0
        Me.sprMyungdan_Sheet8.Columns(0).Label = "심사"
        Me.sprMyungdan_Sheet8.Columns(1).Label = "차트번호"
        Me.sprMyungdan_Sheet8.Columns(2).Label = "수진자"
        Me.sprMyungdan_Sheet8.Columns(3).Label = "유형코드"
        Me.sprMyungdan_Sheet8.Columns(4).Label = "ackgubun"
        Me.sprMyungdan_Sheet8.Columns(5).Label = "명일련"
        Me.sprMyungdan_Sheet8.Columns(6).Label = "내원일"
        Me.sprMyungdan_Sheet8.Columns(7).Label = "진료일수"
        Me.sprMyungdan_Sheet8.Columns(8).Label = "총진료비"
        Me.sprMyungdan_Sheet8.Columns(9).Label = "본인부담"
        Me.sprMyungdan_Sheet8.Columns(10).Label = "청구액"
        Me.sprMyungdan_Sheet8.Columns(11).Label = "특정기호"
        Me.sprMyungdan_Sheet8.Columns(12).Label = "상해"
        Me.sprMyungdan_Sheet8.Columns(13).Label = "협진"
        Me.sprMyungdan_Sheet8.Columns(14).Label = "사유"
        Me.sprMyungdan_Sheet8.Columns(15).Label = "점검구분"
        Me.sprMyungdan_Sheet8.Columns(16).Label = "ibymd"
        Me.sprMyungdan_Sheet8.Columns(17).Label = "chymd"
        Me.sprMyungdan_Sheet8.Columns(18).Label = "teymd"
        Me.sprMyungdan_Sheet8.Columns(19).Label = "jy"
        Me.sprMyungdan_Sheet8.Columns(20).Label = "yulaek"
        Me.sprMyungdan_Sheet8.Columns(21).Label = "dup"
        Me.sprMyungdan_Sheet8.Columns(22).Label = "okchk"
        Me.sprMyungdan_Sheet8.Columns(0).DataField = "gi_okchk"
        Me.sprMyungdan_Sheet8.Columns(1).DataField = "gi_chart"
        Me.sprMyungdan_Sheet8.Columns(2).DataField = "gi_suname"
        Me.sprMyungdan_Sheet8.Columns(3).DataField = "gi_yuhyung"
        Me.sprMyungdan_Sheet8.Columns(4).DataField = "gi_ackgubun"
        Me.sprMyungdan_Sheet8.Columns(5).DataField = "gi_ilyun"
        Me.sprMyungdan_Sheet8.Columns(6).DataField = "gi_naewonil"
        Me.sprMyungdan_Sheet8.Columns(7).DataField = "gi_ilsu"
        Me.sprMyungdan_Sheet8.Columns(8).DataField = "gi_chong"
        Me.sprMyungdan_Sheet8.Columns(9).DataField = "gi_bon"
        Me.sprMyungdan_Sheet8.Columns(10).DataField = "gi_chung"
        Me.sprMyungdan_Sheet8.Columns(11).DataField = "특정기호"
        Me.sprMyungdan_Sheet8.Columns(12).DataField = "gi_itsanghae"
        Me.sprMyungdan_Sheet8.Columns(13).DataField = "협진"
        Me.sprMyungdan_Sheet8.Columns(14).DataField = "gi_sayu"
        Me.sprMyungdan_Sheet8.Columns(15).DataField = "gi_etc11"
        Me.sprMyungdan_Sheet8.Columns(16).DataField = "gi_ibymd"
        Me.sprMyungdan_Sheet8.Columns(17).DataField = "gi_chymd"
        Me.sprMyungdan_Sheet8.Columns(18).DataField = "gi_teymd"
        Me.sprMyungdan_Sheet8.Columns(19).DataField = "gi_jy"
        Me.sprMyungdan_Sheet8.Columns(20).DataField = "gi_yulaek"
        Me.sprMyungdan_Sheet8.Columns(21).DataField = "gi_dup"
        Me.sprMyungdan_Sheet8.Columns(22).DataField = "gi_okchk"
        Me.sprMyungdan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMyungdan_외래, Me.sprMyungdan_입원, Me.sprMyungdan_Sheet1, Me.sprMyungdan_Sheet2, Me.sprMyungdan_Sheet3, Me.sprMyungdan_Sheet4, Me.sprMyungdan_Sheet5, Me.sprMyungdan_Sheet6, Me.sprMyungdan_Sheet7, Me.sprMyungdan_Sheet8})
        Me.sprMdsub_Sheet1.SheetName = "Sheet1"
        Me.sprMdsub_Sheet1.ColumnCount = 15
        Me.sprMdsub_Sheet1.RowCount = 0
        Me.sprMdsub_Sheet1.Columns(0).Label = "심사"
        Me.sprMdsub_Sheet1.Columns(1).Label = "진료일자"
        Me.sprMdsub_Sheet1.Columns(2).Label = "구분"
        Me.sprMdsub_Sheet1.Columns(3).Label = "정액/율"
        Me.sprMdsub_Sheet1.Columns(4).Label = "명일련"
        Me.sprMdsub_Sheet1.Columns(5).Label = "내원일"
        Me.sprMdsub_Sheet1.Columns(6).Label = "점검구분"
        Me.sprMdsub_Sheet1.Columns(7).Label = "사유"
        Me.sprMdsub_Sheet1.Columns(7).Width = 150.0!
        Me.sprMdsub_Sheet1.Columns(8).Label = "접수번호"
        Me.sprMdsub_Sheet1.Columns(9).Label = "giKigan"
        Me.sprMdsub_Sheet1.Columns(10).Label = "jy"
        Me.sprMdsub_Sheet1.Columns(11).Label = "yulaek"
        Me.sprMdsub_Sheet1.Columns(12).Label = "dup"
        Me.sprMdsub_Sheet1.Columns(13).Label = "ackGubun"
        Me.sprMdsub_Sheet1.Columns(14).Label = "okchk"
        Me.sprMdsub_Sheet1.Columns(9).Visible = False
        Me.sprMdsub_Sheet1.Columns(10).Visible = False
        Me.sprMdsub_Sheet1.Columns(11).Visible = False
        Me.sprMdsub_Sheet1.Columns(12).Visible = False
        Me.sprMdsub_Sheet1.Columns(13).Visible = False
        Me.sprMdsub_Sheet1.Columns(14).Visible = False
        Me.sprMdsub.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMdsub_Sheet1})
        Me.sprSk_Sheet1.SheetName = "Sheet1"
        Me.sprSk_Sheet1.AutoGenerateColumns = False
        Me.sprSk_Sheet1.ColumnCount = 13
        Me.sprSk_Sheet1.RowCount = 0
        Me.sprSk_Sheet1.Columns(0).Label = "분류기호"
        Me.sprSk_Sheet1.Columns(1).Label = "상병명"
        Me.sprSk_Sheet1.Columns(1).Width = 160.0!
        Me.sprSk_Sheet1.Columns(2).Label = "기간"
        Me.sprSk_Sheet1.Columns(3).Label = "수술"
        Me.sprSk_Sheet1.Columns(4).Label = "과목"
        Me.sprSk_Sheet1.Columns(5).Label = "상해"
        Me.sprSk_Sheet1.Columns(6).Label = "특정"
        Me.sprSk_Sheet1.Columns(7).Label = "개시일"
        Me.sprSk_Sheet1.Columns(8).Label = "P"
        Me.sprSk_Sheet1.Columns(9).Label = "결과"
        Me.sprSk_Sheet1.Columns(10).Label = "주"
        Me.sprSk_Sheet1.Columns(11).Label = "면허종류"
        Me.sprSk_Sheet1.Columns(12).Label = "면허번호"
        Me.sprSk_Sheet2.SheetName = "Sheet2"
        Me.sprSk_Sheet2.ColumnCount = 0
        Me.sprSk_Sheet2.RowCount = 0
        Me.sprSk.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSk_Sheet1, Me.sprSk_Sheet2})
        Me.sprResult_건강보험.SheetName = "건강보험"
        Me.sprResult_건강보험.ColumnCount = 4
        Me.sprResult_건강보험.RowCount = 23
        Me.sprResult_건강보험.Columns(0).Label = "청구항목"
        Me.sprResult_건강보험.Columns(0).Width = 110.0!
        Me.sprResult_건강보험.Columns(1).Label = "청구"
        Me.sprResult_건강보험.Columns(2).Label = "심사항목"
        Me.sprResult_건강보험.Columns(2).Width = 110.0!
        Me.sprResult_건강보험.Columns(3).Label = "심사"
        Me.sprResult_건강보험.Cells(0, 0).Value = "요양급여비용총액"
        Me.sprResult_건강보험.Cells(0, 2).Value = "요양급여비용총액"
        Me.sprResult_건강보험.Cells(1, 0).Value = "본인일부부담금"
        Me.sprResult_건강보험.Cells(1, 2).Value = "본인일부부담금"
        Me.sprResult_건강보험.Cells(2, 0).Value = "장애인의료비"
        Me.sprResult_건강보험.Cells(2, 2).Value = "장애인의료비"
        Me.sprResult_건강보험.Cells(3, 0).Value = "청구액"
        Me.sprResult_건강보험.Cells(3, 2).Value = "보험자부담금"
        Me.sprResult_건강보험.Cells(4, 0).Value = "지원금"
        Me.sprResult_건강보험.Cells(4, 2).Value = "지원금"
        Me.sprResult_건강보험.Cells(5, 0).Value = "상한액초과금"
        Me.sprResult_건강보험.Cells(5, 2).Value = "상한액초과금"
        Me.sprResult_건강보험.Cells(6, 0).Value = "100/100 총액"
        Me.sprResult_건강보험.Cells(6, 2).Value = "100/100 총액"
        Me.sprResult_건강보험.Cells(7, 0).Value = "100/100 A총액"
        Me.sprResult_건강보험.Cells(7, 2).Value = "100/100 본인부담"
        Me.sprResult_건강보험.Cells(8, 0).Value = "100/100 B총액"
        Me.sprResult_건강보험.Cells(8, 2).Value = "본인부담차등총액"
        Me.sprResult_건강보험.Cells(9, 0).Value = "100/100 청구액"
        Me.sprResult_건강보험.Cells(9, 2).Value = "수탁검사액"
        Me.sprResult_건강보험.Cells(10, 0).Value = "CT등 금액"
        Me.sprResult_건강보험.Cells(10, 2).Value = "심사결정액"
        Me.sprResult_건강보험.Cells(11, 0).Value = "재료대"
        Me.sprResult_건강보험.Cells(11, 2).Value = "재료대"
        Me.sprResult_건강보험.Cells(12, 0).Value = "약품차액"
        Me.sprResult_건강보험.Cells(12, 2).Value = "약품차액"
        Me.sprResult_건강보험.Cells(13, 0).Value = "본인상한차등액"
        Me.sprResult_건강보험.Cells(13, 2).Value = "본인상한차등액"
        Me.sprResult_건강보험.Cells(14, 0).Value = "요양급여비용총액2"
        Me.sprResult_건강보험.Cells(14, 2).Value = "요양급여비용총액2"
        Me.sprResult_건강보험.Cells(15, 0).Value = "보훈본인부담금"
        Me.sprResult_건강보험.Cells(15, 2).Value = "보훈본인부담금"
        Me.sprResult_건강보험.Cells(16, 2).Value = "본인부담감액"
        Me.sprResult_건강보험.Cells(17, 2).Value = "본인부담추가액"
        Me.sprResult_건강보험.Cells(18, 0).Value = "희귀난치총액"
        Me.sprResult_건강보험.Cells(18, 2).Value = "희귀난치총액"
        Me.sprResult_건강보험.Cells(19, 0).Value = "희귀난치본인부담"
        Me.sprResult_건강보험.Cells(19, 2).Value = "희귀난치본인부담"
        Me.sprResult_건강보험.Cells(20, 0).Value = "희귀난치청구액"
        Me.sprResult_건강보험.Cells(20, 2).Value = "희귀난치청구액"
        Me.sprResult_건강보험.Cells(21, 0).Value = "희귀난치공단청구"
        Me.sprResult_건강보험.Cells(21, 2).Value = "희귀난치공단청구"
        Me.sprResult_건강보험.Cells(22, 0).Value = "조정금액"
        Me.sprResult_건강보험.Cells(22, 2).Value = "조정금액"
        Me.sprResult_의료급여.SheetName = "의료급여"
        Me.sprResult_의료급여.ColumnCount = 4
        Me.sprResult_의료급여.RowCount = 20
        Me.sprResult_의료급여.Columns(0).Label = "청구항목"
        Me.sprResult_의료급여.Columns(0).Width = 110.0!
        Me.sprResult_의료급여.Columns(1).Label = "청구"
        Me.sprResult_의료급여.Columns(2).Label = "심사항목"
        Me.sprResult_의료급여.Columns(2).Width = 110.0!
        Me.sprResult_의료급여.Columns(3).Label = "심사"
        Me.sprResult_의료급여.Cells(0, 0).Value = "진료비총액"
        Me.sprResult_의료급여.Cells(0, 2).Value = "진료비총액"
        Me.sprResult_의료급여.Cells(1, 0).Value = "본인부담금"
        Me.sprResult_의료급여.Cells(1, 2).Value = "본인부담금"
        Me.sprResult_의료급여.Cells(2, 0).Value = "장애인의료비"
        Me.sprResult_의료급여.Cells(2, 2).Value = "장애인의료비"
        Me.sprResult_의료급여.Cells(3, 0).Value = "보장기관부담금"
        Me.sprResult_의료급여.Cells(3, 2).Value = "보장기관부담금"
        Me.sprResult_의료급여.Cells(4, 0).Value = "상한액초과금"
        Me.sprResult_의료급여.Cells(4, 2).Value = "상한액초과금"
        Me.sprResult_의료급여.Cells(5, 0).Value = "100/100 총액"
        Me.sprResult_의료급여.Cells(5, 2).Value = "100/100 총액"
        Me.sprResult_의료급여.Cells(6, 0).Value = "100/100 A총액"
        Me.sprResult_의료급여.Cells(6, 2).Value = "100/100 본인부담"
        Me.sprResult_의료급여.Cells(7, 0).Value = "100/100 B총액"
        Me.sprResult_의료급여.Cells(7, 2).Value = "본인부담차등총액"
        Me.sprResult_의료급여.Cells(8, 0).Value = "100/100 청구액"
        Me.sprResult_의료급여.Cells(8, 2).Value = "수탁검사액"
        Me.sprResult_의료급여.Cells(9, 0).Value = "CT등 금액"
        Me.sprResult_의료급여.Cells(9, 2).Value = "심사결정액"
        Me.sprResult_의료급여.Cells(10, 0).Value = "약품차액"
        Me.sprResult_의료급여.Cells(10, 2).Value = "약품차액"
        Me.sprResult_의료급여.Cells(11, 0).Value = "본인상한차등액"
        Me.sprResult_의료급여.Cells(11, 2).Value = "본인상한차등액"
        Me.sprResult_의료급여.Cells(12, 0).Value = "진료비총액2"
        Me.sprResult_의료급여.Cells(12, 2).Value = "진료비총액2"
        Me.sprResult_의료급여.Cells(13, 0).Value = "보훈본인부담금"
        Me.sprResult_의료급여.Cells(13, 2).Value = "보훈본인부담금"
        Me.sprResult_의료급여.Cells(14, 0).Value = "희귀난치총액"
        Me.sprResult_의료급여.Cells(14, 2).Value = "희귀난치총액"
        Me.sprResult_의료급여.Cells(15, 0).Value = "희귀난치본인부담"
        Me.sprResult_의료급여.Cells(15, 2).Value = "희귀난치본인부담"
        Me.sprResult_의료급여.Cells(16, 0).Value = "희귀난치청구액"
        Me.sprResult_의료급여.Cells(16, 2).Value = "희귀난치청구액"
        Me.sprResult_의료급여.Cells(17, 0).Value = "희귀난치기관청구"
        Me.sprResult_의료급여.Cells(17, 2).Value = "희귀난치기관청구"
        Me.sprResult_의료급여.Cells(18, 2).Value = "대불금"
        Me.sprResult_의료급여.Cells(19, 0).Value = "조정금액"
        Me.sprResult_의료급여.Cells(19, 2).Value = "조정금액"
        Me.sprResult.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprResult_건강보험, Me.sprResult_의료급여})
        Me.SheetView1.SheetName = "진료정산내역"
        Me.SheetView1.ColumnCount = 22
        Me.SheetView1.RowCount = 0
        Me.SheetView1.Columns(0).Label = "줄번호"
        Me.SheetView1.Columns(1).Label = "구분"
        Me.SheetView1.Columns(2).Label = "사유"
        Me.SheetView1.Columns(3).Label = "세부사유"
        Me.SheetView1.Columns(4).Label = "조정사유"
        Me.SheetView1.Columns(4).Width = 150.0!
        Me.SheetView1.Columns(5).Label = "코드"
        Me.SheetView1.Columns(6).Label = "명칭"
        Me.SheetView1.Columns(6).Width = 150.0!
        Me.SheetView1.Columns(7).Label = "조정금액"
        Me.SheetView1.Columns(8).Label = "일투"
        Me.SheetView1.Columns(9).Label = "총투"
        Me.SheetView1.Columns(10).Label = "투약일수"
        Me.SheetView1.Columns(11).Label = "매입단가"
        Me.SheetView1.Columns(12).Label = "약가차액"
        Me.SheetView1.Columns(13).Label = "청구금액"
        Me.SheetView1.Columns(14).Label = "청구단가"
        Me.SheetView1.Columns(15).Label = "청구일투"
        Me.SheetView1.Columns(16).Label = "청구총투"
        Me.SheetView1.Columns(17).Label = "청구투약일수"
        Me.SheetView1.Columns(18).Label = "청구매입단가"
        Me.SheetView1.Columns(19).Label = "청구약가차액"
        Me.SheetView1.Columns(20).Label = "확인사항"
        Me.SheetView1.Columns(20).Width = 200.0!
        Me.SheetView1.Columns(21).Label = "이의신청"
        Me.SheetView2.SheetName = "본인부담률변경사항"
        Me.SheetView2.ColumnCount = 16
        Me.SheetView2.RowCount = 0
        Me.SheetView2.Columns(0).Label = "줄번호"
        Me.SheetView2.Columns(1).Label = "사유"
        Me.SheetView2.Columns(2).Label = "사유명"
        Me.SheetView2.Columns(2).Width = 150.0!
        Me.SheetView2.Columns(3).Label = "코드"
        Me.SheetView2.Columns(4).Label = "명칭"
        Me.SheetView2.Columns(4).Width = 150.0!
        Me.SheetView2.Columns(5).Label = "단가"
        Me.SheetView2.Columns(6).Label = "1회투약"
        Me.SheetView2.Columns(7).Label = "일투"
        Me.SheetView2.Columns(8).Label = "총투"
        Me.SheetView2.Columns(9).Label = "금액"
        Me.SheetView2.Columns(10).Label = "청구단가"
        Me.SheetView2.Columns(11).Label = "청구1회투약"
        Me.SheetView2.Columns(12).Label = "청구일투"
        Me.SheetView2.Columns(13).Label = "청구총투"
        Me.SheetView2.Columns(14).Label = "청구금액"
        Me.SheetView2.Columns(15).Label = "비고"
        Me.SheetView2.Columns(15).Width = 200.0!
        Me.sprResultList_원외처방조정내역.SheetName = "원외처방조정"
        Me.sprResultList_원외처방조정내역.ColumnCount = 6
        Me.sprResultList_원외처방조정내역.RowCount = 0
        Me.sprResultList_원외처방조정내역.Columns(0).Label = "교부번호"
        Me.sprResultList_원외처방조정내역.Columns(0).Width = 110.0!
        Me.sprResultList_원외처방조정내역.Columns(1).Label = "줄번호"
        Me.sprResultList_원외처방조정내역.Columns(2).Label = "사유"
        Me.sprResultList_원외처방조정내역.Columns(3).Label = "사유명"
        Me.sprResultList_원외처방조정내역.Columns(3).Width = 200.0!
        Me.sprResultList_원외처방조정내역.Columns(4).Label = "조정횟수"
        Me.sprResultList_원외처방조정내역.Columns(5).Label = "비고"
        Me.sprResultList_원외처방조정내역.Columns(5).Width = 250.0!
        Me.SheetView3.SheetName = "처방조정"
        Me.SheetView3.ColumnCount = 6
        Me.SheetView3.RowCount = 0
        Me.SheetView3.Columns(0).Label = "교부번호"
        Me.SheetView3.Columns(0).Width = 110.0!
        Me.SheetView3.Columns(1).Label = "줄번호"
        Me.SheetView3.Columns(2).Label = "사유"
        Me.SheetView3.Columns(3).Label = "사유명"
        Me.SheetView3.Columns(3).Width = 200.0!
        Me.SheetView3.Columns(4).Label = "횟수"
        Me.SheetView3.Columns(5).Label = "비고"
        Me.SheetView3.Columns(5).Width = 250.0!
        Me.sprResultList_위탁관련사항.SheetName = "위탁정산내역"
        Me.sprResultList_위탁관련사항.AutoGenerateColumns = False
        Me.sprResultList_위탁관련사항.ColumnCount = 5
        Me.sprResultList_위탁관련사항.RowCount = 0
        Me.sprResultList_위탁관련사항.Columns(0).Label = "줄번호"
        Me.sprResultList_위탁관련사항.Columns(1).Label = "위탁기관기호"
        Me.sprResultList_위탁관련사항.Columns(2).Label = "위탁금액"
        Me.sprResultList_위탁관련사항.Columns(3).Label = "코드"
        Me.sprResultList_위탁관련사항.Columns(4).Label = "비고"
        Me.sprResultList_위탁관련사항.Columns(4).Width = 250.0!
        Me.sprResultList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1, Me.SheetView2, Me.sprResultList_원외처방조정내역, Me.SheetView3, Me.sprResultList_위탁관련사항})
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.lblJumin)
        Me.pnlTitle.Controls.Add(Me.lblPibo)
        Me.pnlSButton.Controls.Add(Me.cmdGumsaek)
        Me.pnlSButton.Controls.Add(Me.cmdOk)
        Me.pnlSButton.Controls.Add(Me.cmdDelete)
        Me.pnlSButton.Controls.Add(Me.cmdPrint)
        Me.pnlSButton.Controls.Add(Me.cmdOrder)
        Me.pnlSButton.Controls.Add(Me.btnViewer_)
        Me.pnlSButton.Controls.Add(Me.cmdExit)
        Me.pnlLeft.Controls.Add(Me.sprMyungdan)
        Me.pnlLeft.Controls.Add(Me.sprMdsub)
        Me.pnlLeft.Controls.Add(Me.PanelEx1)
        Me.pnlLeft.Controls.Add(Me.Splitter1)
        Me.pnlLeft.Controls.Add(Me.sprChasu)
        Me.PanelEx1.Controls.Add(Me.LabelX17)
        Me.PanelEx1.Controls.Add(Me.cmbListSearch)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Controls.Add(Me.lblOKCnt)
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.lblNonOkCnt)
        Me.PanelEx1.Controls.Add(Me.txtSchart)
        Me.PanelEx1.Controls.Add(Me.txtSSuname)
        Me.PanelEx1.Controls.Add(Me.txtSilyun)
        Me.PanelEx1.Controls.Add(Me.txtSilyun1)
        Me.xtabSimsa.Controls.Add(Me.xtabpSimsa)
        Me.xtabSimsa.Controls.Add(Me.xtabpResult)
        Me.xtabpSimsa.Controls.Add(Me.pnlBottom)
        Me.xtabpSimsa.Controls.Add(Me.SplDetail)
        Me.xtabpSimsa.Controls.Add(Me.pnlDetail)
        Me.xtabpSimsa.Controls.Add(Me.pnlTop)
        Me.pnlTop.Controls.Add(Me.pnlTopL)
        Me.pnlTop.Controls.Add(Me.pnlTopB_Ib)
        Me.pnlTop.Controls.Add(Me.pnlTopB_we)
        Me.pnlTop.Controls.Add(Me.sprSk)
        Me.pnlTopL.Controls.Add(Me.LabelX8)
        Me.pnlTopL.Controls.Add(Me.lblChart)
        Me.pnlTopL.Controls.Add(Me.LabelX9)
        Me.pnlTopL.Controls.Add(Me.lblSuname)
        Me.pnlTopL.Controls.Add(Me.LabelX10)
        Me.pnlTopL.Controls.Add(Me.lblBirth)
        Me.pnlTopL.Controls.Add(Me.LabelX11)
        Me.pnlTopL.Controls.Add(Me.txtNum)
        Me.pnlTopL.Controls.Add(Me.LabelX6)
        Me.pnlTopL.Controls.Add(Me.lblJong)
        Me.pnlTopL.Controls.Add(Me.LabelX7)
        Me.pnlTopL.Controls.Add(Me.lblGongsang)
        Me.pnlTopL.Controls.Add(Me.LabelX13)
        Me.pnlTopL.Controls.Add(Me.lblJupNo)
        Me.pnlTopL.Controls.Add(Me.LabelX14)
        Me.pnlTopL.Controls.Add(Me.lblKiho)
        Me.pnlTopL.Controls.Add(Me.LabelX19)
        Me.pnlTopL.Controls.Add(Me.lblAckGubun)
        Me.pnlTopL.Controls.Add(Me.LabelX18)
        Me.pnlTopL.Controls.Add(Me.lblMyung)
        Me.pnlTopL.Controls.Add(Me.txtGigan)
        Me.pnlTopL.Controls.Add(Me.LabelX25)
        Me.pnlTopL.Controls.Add(Me.txtItVCode)
        Me.pnlTopL.Controls.Add(Me.LabelX29)
        Me.pnlTopL.Controls.Add(Me.txtSpGubun)
        Me.pnlTopL.Controls.Add(Me.pnlJungNo)
        Me.pnlTopL.Controls.Add(Me.pnlJabo_sub)
        Me.pnlTopL.Controls.Add(Me.pnlSanjea2)
        Me.pnlTopL.Controls.Add(Me.pnlDrg)
        Me.pnlTopL.Controls.Add(Me.pnlsanjae1)
        Me.pnlJungNo.Controls.Add(Me.LabelX5)
        Me.pnlJungNo.Controls.Add(Me.lblJungno)
        Me.pnlJabo_sub.Controls.Add(Me.LabelX24)
        Me.pnlJabo_sub.Controls.Add(Me.lblacceptNo)
        Me.pnlJabo_sub.Controls.Add(Me.LabelX26)
        Me.pnlJabo_sub.Controls.Add(Me.lblVouchNo)
        Me.pnlSanjea2.Controls.Add(Me.LabelX27)
        Me.pnlSanjea2.Controls.Add(Me.lblsanjaeYmd)
        Me.pnlSanjea2.Controls.Add(Me.LabelX28)
        Me.pnlSanjea2.Controls.Add(Me.lblSanJeaMyung)
        Me.pnlDrg.Controls.Add(Me.LabelX16)
        Me.pnlDrg.Controls.Add(Me.lblDRGCode)
        Me.pnlDrg.Controls.Add(Me.lblDRGName)
        Me.pnlsanjae1.Controls.Add(Me.LabelX22)
        Me.pnlsanjae1.Controls.Add(Me.mtxtJinYmd1)
        Me.pnlsanjae1.Controls.Add(Me.mtxtJinYmd2)
        Me.pnlsanjae1.Controls.Add(Me.LabelX52)
        Me.pnlsanjae1.Controls.Add(Me.LblSilIlsu)
        Me.pnlsanjae1.Controls.Add(Me.LabelX23)
        Me.pnlsanjae1.Controls.Add(Me.LblTeilsu)
        Me.pnlsanjae1.Controls.Add(Me.LabelX21)
        Me.pnlsanjae1.Controls.Add(Me.OptSan1)
        Me.pnlsanjae1.Controls.Add(Me.OptSan2)
        Me.pnlsanjae1.Controls.Add(Me.OptSan3)
        Me.pnlsanjae1.Controls.Add(Me.OptSan4)
        Me.pnlsanjae1.Controls.Add(Me.OptSan5)
        Me.pnlTopB_we.Controls.Add(Me.lbl1)
        Me.pnlTopB_we.Controls.Add(Me.lbl2)
        Me.pnlTopB_we.Controls.Add(Me.lbl3)
        Me.pnlTopB_we.Controls.Add(Me.lbl4)
        Me.pnlTopB_we.Controls.Add(Me.lbl5)
        Me.pnlTopB_we.Controls.Add(Me.lbl6)
        Me.pnlTopB_we.Controls.Add(Me.lbl7)
        Me.pnlTopB_we.Controls.Add(Me.lbl8)
        Me.pnlTopB_we.Controls.Add(Me.lbl9)
        Me.pnlTopB_we.Controls.Add(Me.lbl10)
        Me.pnlTopB_we.Controls.Add(Me.lbl11)
        Me.pnlTopB_we.Controls.Add(Me.lbl12)
        Me.pnlTopB_we.Controls.Add(Me.lbl13)
        Me.pnlTopB_we.Controls.Add(Me.lbl14)
        Me.pnlTopB_we.Controls.Add(Me.lbl15)
        Me.pnlTopB_we.Controls.Add(Me.lbl16)
        Me.pnlTopB_we.Controls.Add(Me.lbl17)
        Me.pnlTopB_we.Controls.Add(Me.lbl18)
        Me.pnlTopB_we.Controls.Add(Me.lbl19)
        Me.pnlTopB_we.Controls.Add(Me.lbl20)
        Me.pnlTopB_we.Controls.Add(Me.lbl21)
        Me.pnlTopB_we.Controls.Add(Me.lbl22)
        Me.pnlTopB_we.Controls.Add(Me.lbl23)
        Me.pnlTopB_we.Controls.Add(Me.lbl24)
        Me.pnlTopB_we.Controls.Add(Me.lbl25)
        Me.pnlTopB_we.Controls.Add(Me.lbl26)
        Me.pnlTopB_we.Controls.Add(Me.lbl27)
        Me.pnlTopB_we.Controls.Add(Me.lbl28)
        Me.pnlTopB_we.Controls.Add(Me.lbl29)
        Me.pnlTopB_we.Controls.Add(Me.lbl30)
        Me.pnlTopB_we.Controls.Add(Me.lbl31)
        Me.pnlTopB_we.Controls.Add(Me.LabelX15)
        Me.pnlTopB_we.Controls.Add(Me.Txtilsu)
        Me.pnlTopB_Ib.Controls.Add(Me.LabelX1)
        Me.pnlTopB_Ib.Controls.Add(Me.mTxtIbymd)
        Me.pnlTopB_Ib.Controls.Add(Me.LabelX2)
        Me.pnlTopB_Ib.Controls.Add(Me.mTxtFIbymd)
        Me.pnlTopB_Ib.Controls.Add(Me.LabelX3)
        Me.pnlTopB_Ib.Controls.Add(Me.mTxtSYmd)
        Me.pnlTopB_Ib.Controls.Add(Me.LabelX4)
        Me.pnlTopB_Ib.Controls.Add(Me.mTxtEymd)
        Me.pnlTopB_Ib.Controls.Add(Me.LabelX12)
        Me.pnlTopB_Ib.Controls.Add(Me.Txtilsu1)
        Me.pnlTopB_Ib.Controls.Add(Me.optIb)
        Me.pnlTopB_Ib.Controls.Add(Me.optTe)
        Me.pnlBottom.Controls.Add(Me.sTabNaeyok)
        Me.sTabNaeyok.Controls.Add(Me.sPnl1)
        Me.sTabNaeyok.Controls.Add(Me.sPnl2)
        Me.sTabNaeyok.Controls.Add(Me.sPnl3)
        Me.sTabNaeyok.Controls.Add(Me.sPnl4)
        Me.sTabNaeyok.Controls.Add(Me.sPnl5)
        Me.sTabNaeyok.Controls.Add(Me.SuperTabControlPanel1)
        Me.sTabNaeyok.Controls.Add(Me.sPnl6)
        Me.sTabNaeyok.Controls.Add(Me.sPnl7)
        Me.sTabNaeyok.Controls.Add(Me.sPnl8)
        Me.sTabNaeyok.Controls.Add(Me.sPnl9)
        Me.sTabNaeyok.Controls.Add(Me.sPnl10)
        Me.sTabNaeyok.Controls.Add(Me.sPnl11)
        Me.SuperTabControlPanel1.Controls.Add(Me.uphProgressHistory)
        Me.xtabpResult.Controls.Add(Me.pnlRBottom)
        Me.xtabpResult.Controls.Add(Me.pnlRTop)
        Me.pnlRTop.Controls.Add(Me.Panel1)
        Me.pnlRTop.Controls.Add(Me.Splitter3)
        Me.pnlRTop.Controls.Add(Me.pnlResultLeft)
        Me.pnlResultLeft.Controls.Add(Me.LabelX37)
        Me.pnlResultLeft.Controls.Add(Me.lblBonMinus)
        Me.pnlResultLeft.Controls.Add(Me.LabelX47)
        Me.pnlResultLeft.Controls.Add(Me.lblBonAdd)
        Me.pnlResultLeft.Controls.Add(Me.LabelX38)
        Me.pnlResultLeft.Controls.Add(Me.lblBohunMinus)
        Me.pnlResultLeft.Controls.Add(Me.LabelX46)
        Me.pnlResultLeft.Controls.Add(Me.lblBohunAdd)
        Me.pnlResultLeft.Controls.Add(Me.LabelX39)
        Me.pnlResultLeft.Controls.Add(Me.lblSBonMinus)
        Me.pnlResultLeft.Controls.Add(Me.LabelX45)
        Me.pnlResultLeft.Controls.Add(Me.lblSBonAdd)
        Me.pnlResultLeft.Controls.Add(Me.LabelX20)
        Me.pnlResultLeft.Controls.Add(Me.txtResultChamgo)
        Me.Panel1.Controls.Add(Me.sprResult)
        Me.pnlRBottom.Controls.Add(Me.sprResultList)
        Me.pnlRBottom.Controls.Add(Me.tabResult)
        Me.ClientSize = New System.Drawing.Size(1600, 960)
        Me.Controls.Add(Me.xtabSimsa)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlSButton)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.MenuBar)
        Me.Name = "frmSimsa"
        Me.Text = "화면심사"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
