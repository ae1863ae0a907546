Partial Class frmEDIBohoSimsa

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblYoyangNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.lblChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblF4Sub2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblF4Sub1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblF4Sub4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblF4Sub3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX()
        Me.lblSBonAdd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX45 = New DevComponents.DotNetBar.LabelX()
        Me.lblBhBonAdd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX46 = New DevComponents.DotNetBar.LabelX()
        Me.lblBonAdd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX47 = New DevComponents.DotNetBar.LabelX()
        Me.lblGongsang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX43 = New DevComponents.DotNetBar.LabelX()
        Me.lblJohaesu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX44 = New DevComponents.DotNetBar.LabelX()
        Me.lblBonGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblToyak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX41 = New DevComponents.DotNetBar.LabelX()
        Me.lblJuSkcode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX42 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.lblSBonMinus = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.lblBhBonMinus = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.lblGaesi = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNeyuk = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNeWon = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX()
        Me.lblBonHwan = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.lblSpecial = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX49 = New DevComponents.DotNetBar.LabelX()
        Me.lblBoJong = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX48 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sprF_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprF_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btnMenu1 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnJaeAdd = New DevComponents.DotNetBar.ButtonItem()
        Me.btnJaeCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAdd = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenu2 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOutAdd = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOutCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.sprF1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabF060 = New DevComponents.DotNetBar.SuperTabStrip()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sprF = New FarPoint.Win.Spread.FpSpread()
        Me.sprF_진료정산내역 = New FarPoint.Win.Spread.SheetView()
        Me.sprF_본인부담률변경사항 = New FarPoint.Win.Spread.SheetView()
        Me.sprF_위탁정산내역 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblDamdangName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangJo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.lblJiwoncode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.sprF4 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF4_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblSaup = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblChungNo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.lblVersion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.lblMcNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.lblChIlyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.sprF2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtF2Chamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblSaupkiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJumin = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSeName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblMiLyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lblSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.lblJinYuhyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lblSGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.lblJinGigan2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJinGigan1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDamdangKwa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.lblTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.lblTYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.lblJupNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.dtpYm = New System.Windows.Forms.DateTimePicker()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.cmdButton1 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdButton2 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdButton3 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdButton4 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdButton5 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExit = New DevComponents.DotNetBar.ButtonItem()
        Me.lblDup = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        Me.lblYoyangNum.Location = New System.Drawing.Point(710, 6)
        Me.lblYoyangNum.Name = "lblYoyangNum"
        Me.lblYoyangNum.Size = New System.Drawing.Size(80, 21)
        Me.lblYoyangNum.TabIndex = 0
        Me.LabelX16.Location = New System.Drawing.Point(646, 6)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(60, 21)
        Me.LabelX16.TabIndex = 1
        Me.LabelX16.Text = "요양기관"
        Me.lblChasu.Location = New System.Drawing.Point(592, 6)
        Me.lblChasu.Name = "lblChasu"
        Me.lblChasu.Size = New System.Drawing.Size(50, 21)
        Me.lblChasu.TabIndex = 2
        Me.LabelX17.Location = New System.Drawing.Point(528, 6)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(60, 21)
        Me.LabelX17.TabIndex = 3
        Me.LabelX17.Text = "청구차수"
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(330, 600)
        Me.Panel4.TabIndex = 4
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(330, 108)
        Me.Panel5.TabIndex = 5
        Me.lblF4Sub2.Location = New System.Drawing.Point(238, 31)
        Me.lblF4Sub2.Name = "lblF4Sub2"
        Me.lblF4Sub2.Size = New System.Drawing.Size(80, 21)
        Me.lblF4Sub2.TabIndex = 6
        Me.lblF4Sub1.Location = New System.Drawing.Point(80, 31)
        Me.lblF4Sub1.Name = "lblF4Sub1"
        Me.lblF4Sub1.Size = New System.Drawing.Size(80, 21)
        Me.lblF4Sub1.TabIndex = 7
        Me.LabelX31.Location = New System.Drawing.Point(6, 6)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(310, 21)
        Me.LabelX31.TabIndex = 8
        Me.LabelX31.Text = "심사결정"
        Me.LabelX32.Location = New System.Drawing.Point(6, 31)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(70, 21)
        Me.LabelX32.TabIndex = 9
        Me.LabelX32.Text = "결정건수"
        Me.LabelX33.Location = New System.Drawing.Point(164, 31)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(70, 21)
        Me.LabelX33.TabIndex = 10
        Me.LabelX33.Text = "결정금액"
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabIndex = 11
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(630, 158)
        Me.Panel7.TabIndex = 12
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(300, 400)
        Me.Panel8.TabIndex = 13
        Me.lblF4Sub4.Location = New System.Drawing.Point(238, 81)
        Me.lblF4Sub4.Name = "lblF4Sub4"
        Me.lblF4Sub4.Size = New System.Drawing.Size(80, 21)
        Me.lblF4Sub4.TabIndex = 14
        Me.lblF4Sub3.Location = New System.Drawing.Point(80, 81)
        Me.lblF4Sub3.Name = "lblF4Sub3"
        Me.lblF4Sub3.Size = New System.Drawing.Size(80, 21)
        Me.lblF4Sub3.TabIndex = 15
        Me.LabelX23.Location = New System.Drawing.Point(6, 81)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(70, 21)
        Me.LabelX23.TabIndex = 16
        Me.LabelX23.Text = "조정건수"
        Me.LabelX28.Location = New System.Drawing.Point(164, 81)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(70, 21)
        Me.LabelX28.TabIndex = 17
        Me.LabelX28.Text = "조정금액"
        Me.LabelX30.Location = New System.Drawing.Point(6, 56)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(310, 21)
        Me.LabelX30.TabIndex = 18
        Me.LabelX30.Text = "조정"
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(440, 33)
        Me.Panel9.TabIndex = 19
        Me.LabelX40.Location = New System.Drawing.Point(6, 31)
        Me.LabelX40.Name = "LabelX40"
        Me.LabelX40.Size = New System.Drawing.Size(70, 21)
        Me.LabelX40.TabIndex = 20
        Me.LabelX40.Text = "사업장기호"
        Me.lblSBonAdd.Location = New System.Drawing.Point(218, 131)
        Me.lblSBonAdd.Name = "lblSBonAdd"
        Me.lblSBonAdd.Size = New System.Drawing.Size(80, 21)
        Me.lblSBonAdd.TabIndex = 21
        Me.LabelX45.Location = New System.Drawing.Point(154, 131)
        Me.LabelX45.Name = "LabelX45"
        Me.LabelX45.Size = New System.Drawing.Size(60, 21)
        Me.LabelX45.TabIndex = 22
        Me.LabelX45.Text = "상한추가"
        Me.lblBhBonAdd.Location = New System.Drawing.Point(514, 106)
        Me.lblBhBonAdd.Name = "lblBhBonAdd"
        Me.lblBhBonAdd.Size = New System.Drawing.Size(80, 21)
        Me.lblBhBonAdd.TabIndex = 23
        Me.LabelX46.Location = New System.Drawing.Point(450, 106)
        Me.LabelX46.Name = "LabelX46"
        Me.LabelX46.Size = New System.Drawing.Size(60, 21)
        Me.LabelX46.TabIndex = 24
        Me.LabelX46.Text = "보훈추가"
        Me.lblBonAdd.Location = New System.Drawing.Point(218, 106)
        Me.lblBonAdd.Name = "lblBonAdd"
        Me.lblBonAdd.Size = New System.Drawing.Size(80, 21)
        Me.lblBonAdd.TabIndex = 25
        Me.LabelX47.Location = New System.Drawing.Point(154, 106)
        Me.LabelX47.Name = "LabelX47"
        Me.LabelX47.Size = New System.Drawing.Size(60, 21)
        Me.LabelX47.TabIndex = 26
        Me.LabelX47.Text = "본인추가"
        Me.lblGongsang.Location = New System.Drawing.Point(50, 81)
        Me.lblGongsang.Name = "lblGongsang"
        Me.lblGongsang.Size = New System.Drawing.Size(80, 21)
        Me.lblGongsang.TabIndex = 27
        Me.LabelX43.Location = New System.Drawing.Point(6, 81)
        Me.LabelX43.Name = "LabelX43"
        Me.LabelX43.Size = New System.Drawing.Size(40, 21)
        Me.LabelX43.TabIndex = 28
        Me.LabelX43.Text = "공상"
        Me.lblJohaesu.Location = New System.Drawing.Point(552, 81)
        Me.lblJohaesu.Name = "lblJohaesu"
        Me.lblJohaesu.Size = New System.Drawing.Size(50, 21)
        Me.lblJohaesu.TabIndex = 29
        Me.LabelX44.Location = New System.Drawing.Point(488, 81)
        Me.LabelX44.Name = "LabelX44"
        Me.LabelX44.Size = New System.Drawing.Size(60, 21)
        Me.LabelX44.TabIndex = 30
        Me.LabelX44.Text = "조정횟수"
        Me.lblBonGubun.Location = New System.Drawing.Point(434, 81)
        Me.lblBonGubun.Name = "lblBonGubun"
        Me.lblBonGubun.Size = New System.Drawing.Size(50, 21)
        Me.lblBonGubun.TabIndex = 31
        Me.lblToyak.Location = New System.Drawing.Point(316, 81)
        Me.lblToyak.Name = "lblToyak"
        Me.lblToyak.Size = New System.Drawing.Size(50, 21)
        Me.lblToyak.TabIndex = 32
        Me.LabelX41.Location = New System.Drawing.Point(370, 81)
        Me.LabelX41.Name = "LabelX41"
        Me.LabelX41.Size = New System.Drawing.Size(60, 21)
        Me.LabelX41.TabIndex = 33
        Me.LabelX41.Text = "본인구분"
        Me.lblJuSkcode.Location = New System.Drawing.Point(296, 56)
        Me.lblJuSkcode.Name = "lblJuSkcode"
        Me.lblJuSkcode.Size = New System.Drawing.Size(70, 21)
        Me.lblJuSkcode.TabIndex = 34
        Me.LabelX42.Location = New System.Drawing.Point(242, 56)
        Me.LabelX42.Name = "LabelX42"
        Me.LabelX42.Size = New System.Drawing.Size(50, 21)
        Me.LabelX42.TabIndex = 35
        Me.LabelX42.Text = "주상병"
        Me.LabelX4.Location = New System.Drawing.Point(6, 81)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(60, 21)
        Me.LabelX4.TabIndex = 36
        Me.LabelX4.Text = "참고사항"
        Me.lblSBonMinus.Location = New System.Drawing.Point(70, 131)
        Me.lblSBonMinus.Name = "lblSBonMinus"
        Me.lblSBonMinus.Size = New System.Drawing.Size(80, 21)
        Me.lblSBonMinus.TabIndex = 37
        Me.LabelX39.Location = New System.Drawing.Point(6, 131)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(60, 21)
        Me.LabelX39.TabIndex = 38
        Me.LabelX39.Text = "상한감액"
        Me.lblBhBonMinus.Location = New System.Drawing.Point(366, 106)
        Me.lblBhBonMinus.Name = "lblBhBonMinus"
        Me.lblBhBonMinus.Size = New System.Drawing.Size(80, 21)
        Me.lblBhBonMinus.TabIndex = 39
        Me.LabelX38.Location = New System.Drawing.Point(302, 106)
        Me.LabelX38.Name = "LabelX38"
        Me.LabelX38.Size = New System.Drawing.Size(60, 21)
        Me.LabelX38.TabIndex = 40
        Me.LabelX38.Text = "보훈감액"
        Me.lblGaesi.Location = New System.Drawing.Point(424, 56)
        Me.lblGaesi.Name = "lblGaesi"
        Me.lblGaesi.Size = New System.Drawing.Size(80, 21)
        Me.lblGaesi.TabIndex = 41
        Me.lblNeyuk.Location = New System.Drawing.Point(218, 31)
        Me.lblNeyuk.Name = "lblNeyuk"
        Me.lblNeyuk.Size = New System.Drawing.Size(60, 21)
        Me.lblNeyuk.TabIndex = 42
        Me.lblNeWon.Location = New System.Drawing.Point(198, 81)
        Me.lblNeWon.Name = "lblNeWon"
        Me.lblNeWon.Size = New System.Drawing.Size(50, 21)
        Me.lblNeWon.TabIndex = 43
        Me.LabelX34.Location = New System.Drawing.Point(370, 56)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(50, 21)
        Me.LabelX34.TabIndex = 44
        Me.LabelX34.Text = "개시일"
        Me.LabelX35.Location = New System.Drawing.Point(134, 81)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(60, 21)
        Me.LabelX35.TabIndex = 45
        Me.LabelX35.Text = "내원일수"
        Me.LabelX36.Location = New System.Drawing.Point(252, 81)
        Me.LabelX36.Name = "LabelX36"
        Me.LabelX36.Size = New System.Drawing.Size(60, 21)
        Me.LabelX36.TabIndex = 46
        Me.LabelX36.Text = "투약일수"
        Me.lblBonHwan.Location = New System.Drawing.Point(70, 106)
        Me.lblBonHwan.Name = "lblBonHwan"
        Me.lblBonHwan.Size = New System.Drawing.Size(80, 21)
        Me.lblBonHwan.TabIndex = 47
        Me.LabelX37.Location = New System.Drawing.Point(6, 106)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(60, 21)
        Me.LabelX37.TabIndex = 48
        Me.LabelX37.Text = "본인환급"
        Me.lblSpecial.Location = New System.Drawing.Point(70, 56)
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(60, 21)
        Me.lblSpecial.TabIndex = 49
        Me.LabelX49.Location = New System.Drawing.Point(6, 56)
        Me.LabelX49.Name = "LabelX49"
        Me.LabelX49.Size = New System.Drawing.Size(60, 21)
        Me.LabelX49.TabIndex = 50
        Me.LabelX49.Text = "특정기호"
        Me.lblBoJong.Location = New System.Drawing.Point(198, 56)
        Me.lblBoJong.Name = "lblBoJong"
        Me.lblBoJong.Size = New System.Drawing.Size(40, 21)
        Me.lblBoJong.TabIndex = 51
        Me.LabelX48.Location = New System.Drawing.Point(134, 56)
        Me.LabelX48.Name = "LabelX48"
        Me.LabelX48.Size = New System.Drawing.Size(60, 21)
        Me.LabelX48.TabIndex = 52
        Me.LabelX48.Text = "보장구분"
        Me.SuperTabItem4.Name = "SuperTabItem4"
        Me.SuperTabItem4.Text = "처방조정"
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "위탁정산내역"
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.TabIndex = 53
        Me.btnMenu1.Name = "btnMenu1"
        Me.btnMenu1.Text = "이의신청"
        Me.btnJaeAdd.Name = "btnJaeAdd"
        Me.btnJaeAdd.Text = "재심사조정 추가"
        Me.btnJaeCancel.Name = "btnJaeCancel"
        Me.btnJaeCancel.Text = "재심사조정 취소"
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "이의신청 추가"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "이의신청 취소"
        Me.btnMenu2.Name = "btnMenu2"
        Me.btnMenu2.Text = "원외처방"
        Me.btnOutAdd.Name = "btnOutAdd"
        Me.btnOutAdd.Text = "원외처방 이의신청 추가"
        Me.btnOutCancel.Name = "btnOutCancel"
        Me.btnOutCancel.Text = "원외처방 이의신청 취소"
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1400, 34)
        Me.ItemPanel1.TabIndex = 54
        Me.sprF1.Dock = System.Windows.Forms.DockStyle.Top
        Me.sprF1.Name = "sprF1"
        Me.sprF1.Size = New System.Drawing.Size(440, 330)
        Me.sprF1.TabIndex = 55
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Name = "sprList"
        Me.sprList.TabIndex = 56
        Me.tabF060.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabF060.Name = "tabF060"
        Me.tabF060.Size = New System.Drawing.Size(330, 26)
        Me.tabF060.TabIndex = 57
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "진료정산내역"
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "본인부담률변경"
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "원외처방조정"
        Me.sprF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprF.Name = "sprF"
        Me.sprF.TabIndex = 58
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 846)
        Me.Panel1.TabIndex = 59
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(960, 113)
        Me.Panel2.TabIndex = 60
        Me.lblDamdangName.Location = New System.Drawing.Point(316, 56)
        Me.lblDamdangName.Name = "lblDamdangName"
        Me.lblDamdangName.Size = New System.Drawing.Size(70, 21)
        Me.lblDamdangName.TabIndex = 61
        Me.LabelX12.Location = New System.Drawing.Point(262, 56)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(50, 21)
        Me.LabelX12.TabIndex = 62
        Me.LabelX12.Text = "담당자"
        Me.lblDamdangJo.Location = New System.Drawing.Point(60, 56)
        Me.lblDamdangJo.Name = "lblDamdangJo"
        Me.lblDamdangJo.Size = New System.Drawing.Size(60, 21)
        Me.lblDamdangJo.TabIndex = 63
        Me.LabelX11.Location = New System.Drawing.Point(6, 56)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(50, 21)
        Me.LabelX11.TabIndex = 64
        Me.LabelX11.Text = "담당조"
        Me.lblJiwoncode.Location = New System.Drawing.Point(552, 31)
        Me.lblJiwoncode.Name = "lblJiwoncode"
        Me.lblJiwoncode.Size = New System.Drawing.Size(60, 21)
        Me.lblJiwoncode.TabIndex = 65
        Me.LabelX9.Location = New System.Drawing.Point(488, 31)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(60, 21)
        Me.LabelX9.TabIndex = 66
        Me.LabelX9.Text = "지원코드"
        Me.sprF4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprF4.Name = "sprF4"
        Me.sprF4.TabIndex = 67
        Me.txtChamgo.Location = New System.Drawing.Point(70, 81)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.Size = New System.Drawing.Size(870, 26)
        Me.txtChamgo.TabIndex = 68
        Me.lblSaup.Location = New System.Drawing.Point(356, 6)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.Size = New System.Drawing.Size(40, 21)
        Me.lblSaup.TabIndex = 69
        Me.lblSChasu.Location = New System.Drawing.Point(228, 6)
        Me.lblSChasu.Name = "lblSChasu"
        Me.lblSChasu.Size = New System.Drawing.Size(70, 21)
        Me.lblSChasu.TabIndex = 70
        Me.lblChungNo.Location = New System.Drawing.Point(464, 6)
        Me.lblChungNo.Name = "lblChungNo"
        Me.lblChungNo.Size = New System.Drawing.Size(60, 21)
        Me.lblChungNo.TabIndex = 71
        Me.lblSNum.Location = New System.Drawing.Point(70, 6)
        Me.lblSNum.Name = "lblSNum"
        Me.lblSNum.Size = New System.Drawing.Size(90, 21)
        Me.lblSNum.TabIndex = 72
        Me.LabelX18.Location = New System.Drawing.Point(302, 6)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(50, 21)
        Me.LabelX18.TabIndex = 73
        Me.LabelX18.Text = "사업장"
        Me.LabelX20.Location = New System.Drawing.Point(164, 6)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(60, 21)
        Me.LabelX20.TabIndex = 74
        Me.LabelX20.Text = "심사차수"
        Me.LabelX22.Location = New System.Drawing.Point(6, 6)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(60, 21)
        Me.LabelX22.TabIndex = 75
        Me.LabelX22.Text = "심사번호"
        Me.LabelX24.Location = New System.Drawing.Point(400, 6)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(60, 21)
        Me.LabelX24.TabIndex = 76
        Me.LabelX24.Text = "청구번호"
        Me.lblVersion.Location = New System.Drawing.Point(434, 31)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(50, 21)
        Me.lblVersion.TabIndex = 77
        Me.LabelX25.Location = New System.Drawing.Point(390, 31)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(40, 21)
        Me.LabelX25.TabIndex = 78
        Me.LabelX25.Text = "버전"
        Me.LabelX26.Location = New System.Drawing.Point(764, 31)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(14, 21)
        Me.LabelX26.TabIndex = 79
        Me.LabelX26.Text = "~"
        Me.lblMcNum.Location = New System.Drawing.Point(228, 31)
        Me.lblMcNum.Name = "lblMcNum"
        Me.lblMcNum.Size = New System.Drawing.Size(50, 21)
        Me.lblMcNum.TabIndex = 80
        Me.LabelX27.Location = New System.Drawing.Point(164, 31)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(60, 21)
        Me.LabelX27.TabIndex = 81
        Me.LabelX27.Text = "묶음번호"
        Me.lblChIlyun.Location = New System.Drawing.Point(336, 31)
        Me.lblChIlyun.Name = "lblChIlyun"
        Me.lblChIlyun.Size = New System.Drawing.Size(50, 21)
        Me.lblChIlyun.TabIndex = 82
        Me.LabelX29.Location = New System.Drawing.Point(282, 31)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(50, 21)
        Me.LabelX29.TabIndex = 83
        Me.LabelX29.Text = "청일련"
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 84
        Me.sprF2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprF2.Name = "sprF2"
        Me.sprF2.TabIndex = 85
        Me.txtF2Chamgo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtF2Chamgo.Name = "txtF2Chamgo"
        Me.txtF2Chamgo.Size = New System.Drawing.Size(300, 50)
        Me.txtF2Chamgo.TabIndex = 86
        Me.lblSaupkiho.Location = New System.Drawing.Point(80, 31)
        Me.lblSaupkiho.Name = "lblSaupkiho"
        Me.lblSaupkiho.Size = New System.Drawing.Size(90, 21)
        Me.lblSaupkiho.TabIndex = 87
        Me.lblJumin.Location = New System.Drawing.Point(504, 6)
        Me.lblJumin.Name = "lblJumin"
        Me.lblJumin.Size = New System.Drawing.Size(110, 21)
        Me.lblJumin.TabIndex = 88
        Me.lblSeName.Location = New System.Drawing.Point(356, 6)
        Me.lblSeName.Name = "lblSeName"
        Me.lblSeName.Size = New System.Drawing.Size(80, 21)
        Me.lblSeName.TabIndex = 89
        Me.lblMiLyun.Location = New System.Drawing.Point(90, 6)
        Me.lblMiLyun.Name = "lblMiLyun"
        Me.lblMiLyun.Size = New System.Drawing.Size(60, 21)
        Me.lblMiLyun.TabIndex = 90
        Me.LabelX1.Location = New System.Drawing.Point(6, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(80, 21)
        Me.LabelX1.TabIndex = 91
        Me.LabelX1.Text = "명일련"
        Me.LabelX2.Location = New System.Drawing.Point(302, 6)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(50, 21)
        Me.LabelX2.TabIndex = 92
        Me.LabelX2.Text = "세대주"
        Me.LabelX3.Location = New System.Drawing.Point(440, 6)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(60, 21)
        Me.LabelX3.TabIndex = 93
        Me.LabelX3.Text = "주민번호"
        Me.lblSuname.Location = New System.Drawing.Point(218, 6)
        Me.lblSuname.Name = "lblSuname"
        Me.lblSuname.Size = New System.Drawing.Size(80, 21)
        Me.lblSuname.TabIndex = 94
        Me.LabelX5.Location = New System.Drawing.Point(154, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(60, 21)
        Me.LabelX5.TabIndex = 95
        Me.LabelX5.Text = "수진자명"
        Me.LabelX6.Location = New System.Drawing.Point(174, 31)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(40, 21)
        Me.LabelX6.TabIndex = 96
        Me.LabelX6.Text = "내역"
        Me.lblJinYuhyung.Location = New System.Drawing.Point(346, 31)
        Me.lblJinYuhyung.Name = "lblJinYuhyung"
        Me.lblJinYuhyung.Size = New System.Drawing.Size(90, 21)
        Me.lblJinYuhyung.TabIndex = 97
        Me.LabelX7.Location = New System.Drawing.Point(282, 31)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(60, 21)
        Me.LabelX7.TabIndex = 98
        Me.LabelX7.Text = "진료형태"
        Me.lblSGubun.Location = New System.Drawing.Point(504, 31)
        Me.lblSGubun.Name = "lblSGubun"
        Me.lblSGubun.Size = New System.Drawing.Size(80, 21)
        Me.lblSGubun.TabIndex = 99
        Me.LabelX8.Location = New System.Drawing.Point(440, 31)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(60, 21)
        Me.LabelX8.TabIndex = 100
        Me.LabelX8.Text = "수급구분"
        Me.lblJinGigan2.Location = New System.Drawing.Point(782, 31)
        Me.lblJinGigan2.Name = "lblJinGigan2"
        Me.lblJinGigan2.Size = New System.Drawing.Size(80, 21)
        Me.lblJinGigan2.TabIndex = 101
        Me.lblJinGigan1.Location = New System.Drawing.Point(680, 31)
        Me.lblJinGigan1.Name = "lblJinGigan1"
        Me.lblJinGigan1.Size = New System.Drawing.Size(80, 21)
        Me.lblJinGigan1.TabIndex = 102
        Me.lblDamdangKwa.Location = New System.Drawing.Point(178, 56)
        Me.lblDamdangKwa.Name = "lblDamdangKwa"
        Me.lblDamdangKwa.Size = New System.Drawing.Size(80, 21)
        Me.lblDamdangKwa.TabIndex = 103
        Me.LabelX13.Location = New System.Drawing.Point(616, 31)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(60, 21)
        Me.LabelX13.TabIndex = 104
        Me.LabelX13.Text = "진료기간"
        Me.LabelX14.Location = New System.Drawing.Point(124, 56)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(50, 21)
        Me.LabelX14.TabIndex = 105
        Me.LabelX14.Text = "담당팀"
        Me.lblTel.Location = New System.Drawing.Point(454, 56)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(100, 21)
        Me.lblTel.TabIndex = 106
        Me.LabelX15.Location = New System.Drawing.Point(390, 56)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(60, 21)
        Me.LabelX15.TabIndex = 107
        Me.LabelX15.Text = "전화번호"
        Me.lblTYmd.Location = New System.Drawing.Point(858, 6)
        Me.lblTYmd.Name = "lblTYmd"
        Me.lblTYmd.Size = New System.Drawing.Size(80, 21)
        Me.lblTYmd.TabIndex = 108
        Me.LabelX19.Location = New System.Drawing.Point(794, 6)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(60, 21)
        Me.LabelX19.TabIndex = 109
        Me.LabelX19.Text = "통보일자"
        Me.lblJupNum.Location = New System.Drawing.Point(70, 31)
        Me.lblJupNum.Name = "lblJupNum"
        Me.lblJupNum.Size = New System.Drawing.Size(90, 21)
        Me.lblJupNum.TabIndex = 110
        Me.LabelX21.Location = New System.Drawing.Point(6, 31)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(60, 21)
        Me.LabelX21.TabIndex = 111
        Me.LabelX21.Text = "접수번호"
        Me.dtpYm.Location = New System.Drawing.Point(70, 6)
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(100, 21)
        Me.dtpYm.TabIndex = 112
        Me.dtpYm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.LabelX10.Location = New System.Drawing.Point(6, 6)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(60, 21)
        Me.LabelX10.TabIndex = 113
        Me.LabelX10.Text = "진료년월"
        Me.cmdButton1.Name = "cmdButton1"
        Me.cmdButton1.Text = "명단출력"
        Me.cmdButton1.Tag = 0
        Me.cmdButton2.Name = "cmdButton2"
        Me.cmdButton2.Text = "심사결과"
        Me.cmdButton2.Tag = 1
        Me.cmdButton3.Name = "cmdButton3"
        Me.cmdButton3.Text = "이의신청"
        Me.cmdButton3.Tag = 2
        Me.cmdButton4.Name = "cmdButton4"
        Me.cmdButton4.Text = "재심사청구"
        Me.cmdButton4.Tag = 3
        Me.cmdButton5.Name = "cmdButton5"
        Me.cmdButton5.Text = "출력"
        Me.cmdButton5.Tag = 4
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Text = "종료(&X)"
        Me.lblDup.Location = New System.Drawing.Point(174, 6)
        Me.lblDup.Name = "lblDup"
        Me.lblDup.Size = New System.Drawing.Size(60, 21)
        Me.lblDup.TabIndex = 114
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdButton1, Me.cmdButton2, Me.cmdButton3, Me.cmdButton4, Me.cmdButton5, Me.btnExit})
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnMenu1, Me.btnMenu2})
        Me.btnMenu1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnAdd, Me.btnCancel, Me.btnJaeAdd, Me.btnJaeCancel})
        Me.btnMenu2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnOutAdd, Me.btnOutCancel})
        Me.tabF060.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3, Me.SuperTabItem4, Me.SuperTabItem5})
        Me.sprF1_Sheet1.SheetName = "Sheet1"
        Me.sprF1_Sheet1.AutoGenerateColumns = False
        Me.sprF1_Sheet1.ColumnCount = 8
        Me.sprF1_Sheet1.RowCount = 0
        Me.sprF1_Sheet1.Columns(0).Label = "접수번호"
        Me.sprF1_Sheet1.Columns(1).Label = "통보일자"
        Me.sprF1_Sheet1.Columns(2).Label = "청구번호"
        Me.sprF1_Sheet1.Columns(3).Label = "청구구분"
        Me.sprF1_Sheet1.Columns(4).Label = "진료형태"
        Me.sprF1_Sheet1.Columns(5).Label = "묶음번호"
        Me.sprF1_Sheet1.Columns(6).Label = "청일련"
        Me.sprF1_Sheet1.Columns(7).Label = "심사차수"
        Me.sprF1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF1_Sheet1})
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ColumnCount = 9
        Me.sprList_Sheet1.RowCount = 0
        Me.sprList_Sheet1.Columns(0).Label = "조정구분"
        Me.sprList_Sheet1.Columns(1).Label = "입/외"
        Me.sprList_Sheet1.Columns(2).Label = "접수번호"
        Me.sprList_Sheet1.Columns(3).Label = "묶음번호"
        Me.sprList_Sheet1.Columns(4).Label = "명일련"
        Me.sprList_Sheet1.Columns(5).Label = "수진자명"
        Me.sprList_Sheet1.Columns(6).Label = "청일련"
        Me.sprList_Sheet1.Columns(7).Label = "심사차수"
        Me.sprList_Sheet1.Columns(8).Label = "청구번호"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprF2_Sheet1.SheetName = "Sheet1"
        Me.sprF2_Sheet1.ColumnCount = 4
        Me.sprF2_Sheet1.RowCount = 20
        Me.sprF2_Sheet1.Columns(0).Label = "청구항목"
        Me.sprF2_Sheet1.Columns(0).Width = 110.0!
        Me.sprF2_Sheet1.Columns(1).Label = "청구"
        Me.sprF2_Sheet1.Columns(2).Label = "심사항목"
        Me.sprF2_Sheet1.Columns(2).Width = 110.0!
        Me.sprF2_Sheet1.Columns(3).Label = "심사"
        Me.sprF2_Sheet1.Cells(0, 0).Value = "진료비총액"
        Me.sprF2_Sheet1.Cells(0, 2).Value = "진료비총액"
        Me.sprF2_Sheet1.Cells(1, 0).Value = "본인부담금"
        Me.sprF2_Sheet1.Cells(1, 2).Value = "본인부담금"
        Me.sprF2_Sheet1.Cells(2, 0).Value = "장애인의료비"
        Me.sprF2_Sheet1.Cells(2, 2).Value = "장애인의료비"
        Me.sprF2_Sheet1.Cells(3, 0).Value = "보장기관부담금"
        Me.sprF2_Sheet1.Cells(3, 2).Value = "보장기관부담금"
        Me.sprF2_Sheet1.Cells(4, 0).Value = "상한액초과금"
        Me.sprF2_Sheet1.Cells(4, 2).Value = "상한액초과금"
        Me.sprF2_Sheet1.Cells(5, 0).Value = "100/100 총액"
        Me.sprF2_Sheet1.Cells(5, 2).Value = "100/100 총액"
        Me.sprF2_Sheet1.Cells(6, 0).Value = "100/100 A총액"
        Me.sprF2_Sheet1.Cells(6, 2).Value = "100/100 본인부담"
        Me.sprF2_Sheet1.Cells(7, 0).Value = "100/100 B총액"
        Me.sprF2_Sheet1.Cells(7, 2).Value = "본인부담차등총액"
        Me.sprF2_Sheet1.Cells(8, 0).Value = "100/100 청구액"
        Me.sprF2_Sheet1.Cells(8, 2).Value = "수탁검사액"
        Me.sprF2_Sheet1.Cells(9, 0).Value = "CT등 금액"
        Me.sprF2_Sheet1.Cells(9, 2).Value = "심사결정액"
        Me.sprF2_Sheet1.Cells(10, 0).Value = "약품차액"
        Me.sprF2_Sheet1.Cells(10, 2).Value = "약품차액"
        Me.sprF2_Sheet1.Cells(11, 0).Value = "본인상한차등액"
        Me.sprF2_Sheet1.Cells(11, 2).Value = "본인상한차등액"
        Me.sprF2_Sheet1.Cells(12, 0).Value = "진료비총액2"
        Me.sprF2_Sheet1.Cells(12, 2).Value = "진료비총액2"
        Me.sprF2_Sheet1.Cells(13, 0).Value = "보훈본인부담금"
        Me.sprF2_Sheet1.Cells(13, 2).Value = "보훈본인부담금"
        Me.sprF2_Sheet1.Cells(14, 0).Value = "희귀난치총액"
        Me.sprF2_Sheet1.Cells(14, 2).Value = "희귀난치총액"
        Me.sprF2_Sheet1.Cells(15, 0).Value = "희귀난치본인부담"
        Me.sprF2_Sheet1.Cells(15, 2).Value = "희귀난치본인부담"
        Me.sprF2_Sheet1.Cells(16, 0).Value = "희귀난치청구액"
        Me.sprF2_Sheet1.Cells(16, 2).Value = "희귀난치청구액"
        Me.sprF2_Sheet1.Cells(17, 0).Value = "희귀난치기관청구"
        Me.sprF2_Sheet1.Cells(17, 2).Value = "희귀난치기관청구"
        Me.sprF2_Sheet1.Cells(18, 2).Value = "대불금"
        Me.sprF2_Sheet1.Cells(19, 0).Value = "조정금액"
        Me.sprF2_Sheet1.Cells(19, 2).Value = "조정금액"
        Me.sprF2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF2_Sheet1})
        Me.sprF4_Sheet1.SheetName = "Sheet1"
        Me.sprF4_Sheet1.ColumnCount = 4
        Me.sprF4_Sheet1.RowCount = 29
        Me.sprF4_Sheet1.Columns(0).Label = "청구항목"
        Me.sprF4_Sheet1.Columns(0).Width = 90.0!
        Me.sprF4_Sheet1.Columns(1).Label = "청구"
        Me.sprF4_Sheet1.Columns(2).Label = "심사항목"
        Me.sprF4_Sheet1.Columns(2).Width = 90.0!
        Me.sprF4_Sheet1.Columns(3).Label = "심사"
        Me.sprF4_Sheet1.Cells(0, 0).Value = "청구건수"
        Me.sprF4_Sheet1.Cells(0, 2).Value = "결정건수"
        Me.sprF4_Sheet1.Cells(1, 0).Value = "진료비총액"
        Me.sprF4_Sheet1.Cells(1, 2).Value = "진료비총액"
        Me.sprF4_Sheet1.Cells(2, 0).Value = "본인부담금"
        Me.sprF4_Sheet1.Cells(2, 2).Value = "본인부담금"
        Me.sprF4_Sheet1.Cells(3, 0).Value = "장기입원부담금"
        Me.sprF4_Sheet1.Cells(3, 2).Value = "장기입원부담금"
        Me.sprF4_Sheet1.Cells(4, 0).Value = "보장기관부담금"
        Me.sprF4_Sheet1.Cells(4, 2).Value = "보장기관부담금"
        Me.sprF4_Sheet1.Cells(5, 0).Value = "상한액초과금"
        Me.sprF4_Sheet1.Cells(5, 2).Value = "상한액초과금"
        Me.sprF4_Sheet1.Cells(6, 2).Value = "대불금"
        Me.sprF4_Sheet1.Cells(7, 2).Value = "본인부담환급금"
        Me.sprF4_Sheet1.Cells(8, 0).Value = "건수비율"
        Me.sprF4_Sheet1.Cells(8, 2).Value = "본인부담추가금"
        Me.sprF4_Sheet1.Cells(9, 0).Value = "조정비율"
        Me.sprF4_Sheet1.Cells(9, 2).Value = "수탁검사액"
        Me.sprF4_Sheet1.Cells(10, 2).Value = "심사결정액"
        Me.sprF4_Sheet1.Cells(11, 0).Value = "100/100 총액"
        Me.sprF4_Sheet1.Cells(11, 2).Value = "100/100 총액"
        Me.sprF4_Sheet1.Cells(12, 0).Value = "100/100 청구액"
        Me.sprF4_Sheet1.Cells(12, 2).Value = "100/100 본인부담"
        Me.sprF4_Sheet1.Cells(13, 2).Value = "본인부담차등총액"
        Me.sprF4_Sheet1.Cells(14, 0).Value = "약품차액"
        Me.sprF4_Sheet1.Cells(14, 2).Value = "약품차액"
        Me.sprF4_Sheet1.Cells(15, 0).Value = "본인상한차등액"
        Me.sprF4_Sheet1.Cells(15, 2).Value = "본인상한차등액"
        Me.sprF4_Sheet1.Cells(16, 0).Value = "자활사업건수"
        Me.sprF4_Sheet1.Cells(16, 2).Value = "약품차액(정산)"
        Me.sprF4_Sheet1.Cells(17, 0).Value = "진료비총액2"
        Me.sprF4_Sheet1.Cells(17, 2).Value = "진료비총액2"
        Me.sprF4_Sheet1.Cells(18, 2).Value = "보훈감액"
        Me.sprF4_Sheet1.Cells(19, 2).Value = "보훈추가"
        Me.sprF4_Sheet1.Cells(20, 0).Value = "보훈본인부담금"
        Me.sprF4_Sheet1.Cells(20, 2).Value = "보훈본인부담금"
        Me.sprF4_Sheet1.Cells(21, 0).Value = "희귀난치총액"
        Me.sprF4_Sheet1.Cells(21, 2).Value = "희귀난치총액"
        Me.sprF4_Sheet1.Cells(22, 0).Value = "희귀난치본인부담"
        Me.sprF4_Sheet1.Cells(22, 2).Value = "희귀난치본인부담"
        Me.sprF4_Sheet1.Cells(23, 0).Value = "희귀난치청구액"
        Me.sprF4_Sheet1.Cells(23, 2).Value = "희귀난치청구액"
        Me.sprF4_Sheet1.Cells(24, 0).Value = "희귀난치기관청구"
        Me.sprF4_Sheet1.Cells(24, 2).Value = "희귀난치기관청구"
        Me.sprF4_Sheet1.Cells(25, 2).Value = "본인감액"
        Me.sprF4_Sheet1.Cells(26, 2).Value = "본인추가"
        Me.sprF4_Sheet1.Cells(27, 2).Value = "상한감액"
        Me.sprF4_Sheet1.Cells(28, 2).Value = "상한추가"
        Me.sprF4.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF4_Sheet1})
        Me.sprF_진료정산내역.SheetName = "진료정산내역"
        Me.sprF_진료정산내역.ColumnCount = 22
        Me.sprF_진료정산내역.RowCount = 0
        Me.sprF_진료정산내역.Columns(0).Label = "줄번호"
        Me.sprF_진료정산내역.Columns(1).Label = "구분"
        Me.sprF_진료정산내역.Columns(2).Label = "사유"
        Me.sprF_진료정산내역.Columns(3).Label = "세부사유"
        Me.sprF_진료정산내역.Columns(4).Label = "조정사유"
        Me.sprF_진료정산내역.Columns(4).Width = 150.0!
        Me.sprF_진료정산내역.Columns(5).Label = "코드"
        Me.sprF_진료정산내역.Columns(6).Label = "명칭"
        Me.sprF_진료정산내역.Columns(6).Width = 150.0!
        Me.sprF_진료정산내역.Columns(7).Label = "조정금액"
        Me.sprF_진료정산내역.Columns(8).Label = "일투"
        Me.sprF_진료정산내역.Columns(9).Label = "총투"
        Me.sprF_진료정산내역.Columns(10).Label = "투약일수"
        Me.sprF_진료정산내역.Columns(11).Label = "매입단가"
        Me.sprF_진료정산내역.Columns(12).Label = "약가차액"
        Me.sprF_진료정산내역.Columns(13).Label = "청구금액"
        Me.sprF_진료정산내역.Columns(14).Label = "청구단가"
        Me.sprF_진료정산내역.Columns(15).Label = "청구일투"
        Me.sprF_진료정산내역.Columns(16).Label = "청구총투"
        Me.sprF_진료정산내역.Columns(17).Label = "청구투약일수"
        Me.sprF_진료정산내역.Columns(18).Label = "청구매입단가"
        Me.sprF_진료정산내역.Columns(19).Label = "청구약가차액"
        Me.sprF_진료정산내역.Columns(20).Label = "확인사항"
        Me.sprF_진료정산내역.Columns(20).Width = 200.0!
        Me.sprF_진료정산내역.Columns(21).Label = "이의신청"
        Me.sprF_본인부담률변경사항.SheetName = "본인부담률변경사항"
        Me.sprF_본인부담률변경사항.ColumnCount = 16
        Me.sprF_본인부담률변경사항.RowCount = 0
        Me.sprF_본인부담률변경사항.Columns(0).Label = "줄번호"
        Me.sprF_본인부담률변경사항.Columns(1).Label = "사유"
        Me.sprF_본인부담률변경사항.Columns(2).Label = "사유명"
        Me.sprF_본인부담률변경사항.Columns(2).Width = 150.0!
        Me.sprF_본인부담률변경사항.Columns(3).Label = "코드"
        Me.sprF_본인부담률변경사항.Columns(4).Label = "명칭"
        Me.sprF_본인부담률변경사항.Columns(4).Width = 150.0!
        Me.sprF_본인부담률변경사항.Columns(5).Label = "단가"
        Me.sprF_본인부담률변경사항.Columns(6).Label = "1회투약"
        Me.sprF_본인부담률변경사항.Columns(7).Label = "일투"
        Me.sprF_본인부담률변경사항.Columns(8).Label = "총투"
        Me.sprF_본인부담률변경사항.Columns(9).Label = "금액"
        Me.sprF_본인부담률변경사항.Columns(10).Label = "청구단가"
        Me.sprF_본인부담률변경사항.Columns(11).Label = "청구1회투약"
        Me.sprF_본인부담률변경사항.Columns(12).Label = "청구일투"
        Me.sprF_본인부담률변경사항.Columns(13).Label = "청구총투"
        Me.sprF_본인부담률변경사항.Columns(14).Label = "청구금액"
        Me.sprF_본인부담률변경사항.Columns(15).Label = "비고"
        Me.sprF_본인부담률변경사항.Columns(15).Width = 200.0!
        Me.sprF_Sheet1.SheetName = "원외처방조정"
        Me.sprF_Sheet1.ColumnCount = 6
        Me.sprF_Sheet1.RowCount = 0
        Me.sprF_Sheet1.Columns(0).Label = "교부번호"
        Me.sprF_Sheet1.Columns(0).Width = 110.0!
        Me.sprF_Sheet1.Columns(1).Label = "줄번호"
        Me.sprF_Sheet1.Columns(2).Label = "사유"
        Me.sprF_Sheet1.Columns(3).Label = "사유명"
        Me.sprF_Sheet1.Columns(3).Width = 200.0!
        Me.sprF_Sheet1.Columns(4).Label = "조정횟수"
        Me.sprF_Sheet1.Columns(5).Label = "비고"
        Me.sprF_Sheet1.Columns(5).Width = 250.0!
        Me.sprF_Sheet2.SheetName = "처방조정"
        Me.sprF_Sheet2.ColumnCount = 6
        Me.sprF_Sheet2.RowCount = 0
        Me.sprF_Sheet2.Columns(0).Label = "교부번호"
        Me.sprF_Sheet2.Columns(0).Width = 110.0!
        Me.sprF_Sheet2.Columns(1).Label = "줄번호"
        Me.sprF_Sheet2.Columns(2).Label = "사유"
        Me.sprF_Sheet2.Columns(3).Label = "사유명"
        Me.sprF_Sheet2.Columns(3).Width = 200.0!
        Me.sprF_Sheet2.Columns(4).Label = "횟수"
        Me.sprF_Sheet2.Columns(5).Label = "비고"
        Me.sprF_Sheet2.Columns(5).Width = 250.0!
        Me.sprF_위탁정산내역.SheetName = "위탁정산내역"
        Me.sprF_위탁정산내역.AutoGenerateColumns = False
        Me.sprF_위탁정산내역.ColumnCount = 5
        Me.sprF_위탁정산내역.RowCount = 0
        Me.sprF_위탁정산내역.Columns(0).Label = "줄번호"
        Me.sprF_위탁정산내역.Columns(1).Label = "위탁기관기호"
        Me.sprF_위탁정산내역.Columns(2).Label = "위탁금액"
        Me.sprF_위탁정산내역.Columns(3).Label = "코드"
        Me.sprF_위탁정산내역.Columns(4).Label = "비고"
        Me.sprF_위탁정산내역.Columns(4).Width = 250.0!
        Me.sprF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF_진료정산내역, Me.sprF_본인부담률변경사항, Me.sprF_Sheet1, Me.sprF_Sheet2, Me.sprF_위탁정산내역})
        Me.Panel1.Controls.Add(Me.sprList)
        Me.Panel1.Controls.Add(Me.sprF1)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel9.Controls.Add(Me.LabelX10)
        Me.Panel9.Controls.Add(Me.dtpYm)
        Me.Panel9.Controls.Add(Me.lblDup)
        Me.Panel2.Controls.Add(Me.LabelX22)
        Me.Panel2.Controls.Add(Me.lblSNum)
        Me.Panel2.Controls.Add(Me.LabelX20)
        Me.Panel2.Controls.Add(Me.lblSChasu)
        Me.Panel2.Controls.Add(Me.LabelX18)
        Me.Panel2.Controls.Add(Me.lblSaup)
        Me.Panel2.Controls.Add(Me.LabelX24)
        Me.Panel2.Controls.Add(Me.lblChungNo)
        Me.Panel2.Controls.Add(Me.LabelX17)
        Me.Panel2.Controls.Add(Me.lblChasu)
        Me.Panel2.Controls.Add(Me.LabelX16)
        Me.Panel2.Controls.Add(Me.lblYoyangNum)
        Me.Panel2.Controls.Add(Me.LabelX19)
        Me.Panel2.Controls.Add(Me.lblTYmd)
        Me.Panel2.Controls.Add(Me.LabelX21)
        Me.Panel2.Controls.Add(Me.lblJupNum)
        Me.Panel2.Controls.Add(Me.LabelX27)
        Me.Panel2.Controls.Add(Me.lblMcNum)
        Me.Panel2.Controls.Add(Me.LabelX29)
        Me.Panel2.Controls.Add(Me.lblChIlyun)
        Me.Panel2.Controls.Add(Me.LabelX25)
        Me.Panel2.Controls.Add(Me.lblVersion)
        Me.Panel2.Controls.Add(Me.LabelX9)
        Me.Panel2.Controls.Add(Me.lblJiwoncode)
        Me.Panel2.Controls.Add(Me.LabelX13)
        Me.Panel2.Controls.Add(Me.lblJinGigan1)
        Me.Panel2.Controls.Add(Me.LabelX26)
        Me.Panel2.Controls.Add(Me.lblJinGigan2)
        Me.Panel2.Controls.Add(Me.LabelX11)
        Me.Panel2.Controls.Add(Me.lblDamdangJo)
        Me.Panel2.Controls.Add(Me.LabelX14)
        Me.Panel2.Controls.Add(Me.lblDamdangKwa)
        Me.Panel2.Controls.Add(Me.LabelX12)
        Me.Panel2.Controls.Add(Me.lblDamdangName)
        Me.Panel2.Controls.Add(Me.LabelX15)
        Me.Panel2.Controls.Add(Me.lblTel)
        Me.Panel2.Controls.Add(Me.LabelX4)
        Me.Panel2.Controls.Add(Me.txtChamgo)
        Me.Panel4.Controls.Add(Me.sprF4)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel5.Controls.Add(Me.LabelX31)
        Me.Panel5.Controls.Add(Me.LabelX32)
        Me.Panel5.Controls.Add(Me.lblF4Sub1)
        Me.Panel5.Controls.Add(Me.LabelX33)
        Me.Panel5.Controls.Add(Me.lblF4Sub2)
        Me.Panel5.Controls.Add(Me.LabelX30)
        Me.Panel5.Controls.Add(Me.LabelX23)
        Me.Panel5.Controls.Add(Me.lblF4Sub3)
        Me.Panel5.Controls.Add(Me.LabelX28)
        Me.Panel5.Controls.Add(Me.lblF4Sub4)
        Me.Panel6.Controls.Add(Me.Panel3)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel7.Controls.Add(Me.LabelX1)
        Me.Panel7.Controls.Add(Me.lblMiLyun)
        Me.Panel7.Controls.Add(Me.LabelX5)
        Me.Panel7.Controls.Add(Me.lblSuname)
        Me.Panel7.Controls.Add(Me.LabelX2)
        Me.Panel7.Controls.Add(Me.lblSeName)
        Me.Panel7.Controls.Add(Me.LabelX3)
        Me.Panel7.Controls.Add(Me.lblJumin)
        Me.Panel7.Controls.Add(Me.LabelX40)
        Me.Panel7.Controls.Add(Me.lblSaupkiho)
        Me.Panel7.Controls.Add(Me.LabelX6)
        Me.Panel7.Controls.Add(Me.lblNeyuk)
        Me.Panel7.Controls.Add(Me.LabelX7)
        Me.Panel7.Controls.Add(Me.lblJinYuhyung)
        Me.Panel7.Controls.Add(Me.LabelX8)
        Me.Panel7.Controls.Add(Me.lblSGubun)
        Me.Panel7.Controls.Add(Me.LabelX49)
        Me.Panel7.Controls.Add(Me.lblSpecial)
        Me.Panel7.Controls.Add(Me.LabelX48)
        Me.Panel7.Controls.Add(Me.lblBoJong)
        Me.Panel7.Controls.Add(Me.LabelX42)
        Me.Panel7.Controls.Add(Me.lblJuSkcode)
        Me.Panel7.Controls.Add(Me.LabelX34)
        Me.Panel7.Controls.Add(Me.lblGaesi)
        Me.Panel7.Controls.Add(Me.LabelX43)
        Me.Panel7.Controls.Add(Me.lblGongsang)
        Me.Panel7.Controls.Add(Me.LabelX35)
        Me.Panel7.Controls.Add(Me.lblNeWon)
        Me.Panel7.Controls.Add(Me.LabelX36)
        Me.Panel7.Controls.Add(Me.lblToyak)
        Me.Panel7.Controls.Add(Me.LabelX41)
        Me.Panel7.Controls.Add(Me.lblBonGubun)
        Me.Panel7.Controls.Add(Me.LabelX44)
        Me.Panel7.Controls.Add(Me.lblJohaesu)
        Me.Panel7.Controls.Add(Me.LabelX37)
        Me.Panel7.Controls.Add(Me.lblBonHwan)
        Me.Panel7.Controls.Add(Me.LabelX47)
        Me.Panel7.Controls.Add(Me.lblBonAdd)
        Me.Panel7.Controls.Add(Me.LabelX38)
        Me.Panel7.Controls.Add(Me.lblBhBonMinus)
        Me.Panel7.Controls.Add(Me.LabelX46)
        Me.Panel7.Controls.Add(Me.lblBhBonAdd)
        Me.Panel7.Controls.Add(Me.LabelX39)
        Me.Panel7.Controls.Add(Me.lblSBonMinus)
        Me.Panel7.Controls.Add(Me.LabelX45)
        Me.Panel7.Controls.Add(Me.lblSBonAdd)
        Me.Panel8.Controls.Add(Me.sprF2)
        Me.Panel8.Controls.Add(Me.txtF2Chamgo)
        Me.Panel3.Controls.Add(Me.sprF)
        Me.Panel3.Controls.Add(Me.tabF060)
        Me.ClientSize = New System.Drawing.Size(1400, 880)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.MenuBar)
        Me.Name = "frmEDIBohoSimsa"
        Me.Text = "의료급여 심사결과 (F060)"
        Me.ResumeLayout(False)
    End Sub

End Class
