Partial Class frmEDIBohumJungsan

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.lblSaup = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprF0402 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF0402_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblChungDanwi = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblDamdangBuseo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.lblJy = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSkcode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblGaesiil = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJoKumak1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblHyungTae = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.lblJoKumak2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.lblSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprF0403 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF0403_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtBigo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblSaupKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblMilyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangJa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDamdangNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSimsaGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.lblSimsaChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangJo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.lblWorkName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.lblChilyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblMcNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblYeonNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.lblJupsuNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lblTYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblJChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblVersion = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.lblJiwoncode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lblChungguNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.tabF040 = New DevComponents.DotNetBar.SuperTabStrip()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sprJungsanList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.btnExit = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.dtpYm = New System.Windows.Forms.DateTimePicker()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprF040 = New FarPoint.Win.Spread.FpSpread()
        Me.sprF040_진료정산내역 = New FarPoint.Win.Spread.SheetView()
        Me.sprF040_본인부담률변경사항 = New FarPoint.Win.Spread.SheetView()
        Me.sprF040_위탁정산내역 = New FarPoint.Win.Spread.SheetView()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.sprJungsanList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.lblBojongGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprChadung = New FarPoint.Win.Spread.FpSpread()
        Me.sprChadung_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblJungNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.lblSeosik = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        Me.LabelX16.Location = New System.Drawing.Point(144, 56)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(40, 21)
        Me.LabelX16.TabIndex = 0
        Me.LabelX16.Text = "연번"
        Me.lblSaup.Location = New System.Drawing.Point(808, 6)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.Size = New System.Drawing.Size(40, 21)
        Me.lblSaup.TabIndex = 1
        Me.sprF0402.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprF0402.Name = "sprF0402"
        Me.sprF0402.Size = New System.Drawing.Size(300, 596)
        Me.sprF0402.TabIndex = 2
        Me.lblChungDanwi.Location = New System.Drawing.Point(868, 31)
        Me.lblChungDanwi.Name = "lblChungDanwi"
        Me.lblChungDanwi.Size = New System.Drawing.Size(80, 21)
        Me.lblChungDanwi.TabIndex = 3
        Me.txtChamgo.Location = New System.Drawing.Point(70, 106)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.Size = New System.Drawing.Size(900, 26)
        Me.txtChamgo.TabIndex = 4
        Me.lblDamdangBuseo.Location = New System.Drawing.Point(424, 56)
        Me.lblDamdangBuseo.Name = "lblDamdangBuseo"
        Me.lblDamdangBuseo.Size = New System.Drawing.Size(80, 21)
        Me.lblDamdangBuseo.TabIndex = 5
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(680, 120)
        Me.Panel3.TabIndex = 6
        Me.lblGubun.Location = New System.Drawing.Point(228, 31)
        Me.lblGubun.Name = "lblGubun"
        Me.lblGubun.Size = New System.Drawing.Size(80, 21)
        Me.lblGubun.TabIndex = 7
        Me.LabelX35.Location = New System.Drawing.Point(6, 56)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(40, 21)
        Me.LabelX35.TabIndex = 8
        Me.LabelX35.Text = "상병"
        Me.lblJy.Location = New System.Drawing.Point(376, 31)
        Me.lblJy.Name = "lblJy"
        Me.lblJy.Size = New System.Drawing.Size(70, 21)
        Me.lblJy.TabIndex = 9
        Me.lblSkcode.Location = New System.Drawing.Point(50, 56)
        Me.lblSkcode.Name = "lblSkcode"
        Me.lblSkcode.Size = New System.Drawing.Size(70, 21)
        Me.lblSkcode.TabIndex = 10
        Me.lblGaesiil.Location = New System.Drawing.Point(504, 31)
        Me.lblGaesiil.Name = "lblGaesiil"
        Me.lblGaesiil.Size = New System.Drawing.Size(80, 21)
        Me.lblGaesiil.TabIndex = 11
        Me.lblJoKumak1.Location = New System.Drawing.Point(188, 56)
        Me.lblJoKumak1.Name = "lblJoKumak1"
        Me.lblJoKumak1.Size = New System.Drawing.Size(80, 21)
        Me.lblJoKumak1.TabIndex = 12
        Me.lblHyungTae.Location = New System.Drawing.Point(70, 31)
        Me.lblHyungTae.Name = "lblHyungTae"
        Me.lblHyungTae.Size = New System.Drawing.Size(90, 21)
        Me.lblHyungTae.TabIndex = 13
        Me.LabelX33.Location = New System.Drawing.Point(164, 31)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(60, 21)
        Me.LabelX33.TabIndex = 14
        Me.LabelX33.Text = "정산구분"
        Me.LabelX34.Location = New System.Drawing.Point(450, 31)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(50, 21)
        Me.LabelX34.TabIndex = 15
        Me.LabelX34.Text = "개시일"
        Me.LabelX36.Location = New System.Drawing.Point(124, 56)
        Me.LabelX36.Name = "LabelX36"
        Me.LabelX36.Size = New System.Drawing.Size(60, 21)
        Me.LabelX36.TabIndex = 16
        Me.LabelX36.Text = "조정금액1"
        Me.LabelX37.Location = New System.Drawing.Point(272, 56)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(60, 21)
        Me.LabelX37.TabIndex = 17
        Me.LabelX37.Text = "조정금액2"
        Me.lblJoKumak2.Location = New System.Drawing.Point(336, 56)
        Me.lblJoKumak2.Name = "lblJoKumak2"
        Me.lblJoKumak2.Size = New System.Drawing.Size(80, 21)
        Me.lblJoKumak2.TabIndex = 18
        Me.LabelX39.Location = New System.Drawing.Point(312, 31)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(60, 21)
        Me.LabelX39.TabIndex = 19
        Me.LabelX39.Text = "정액구분"
        Me.lblSuname.Location = New System.Drawing.Point(188, 6)
        Me.lblSuname.Name = "lblSuname"
        Me.lblSuname.Size = New System.Drawing.Size(80, 21)
        Me.lblSuname.TabIndex = 20
        Me.sprF0403.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprF0403.Name = "sprF0403"
        Me.sprF0403.Size = New System.Drawing.Size(280, 456)
        Me.sprF0403.TabIndex = 21
        Me.txtBigo.Location = New System.Drawing.Point(6, 81)
        Me.txtBigo.Name = "txtBigo"
        Me.txtBigo.Size = New System.Drawing.Size(660, 30)
        Me.txtBigo.TabIndex = 22
        Me.lblSaupKiho.Location = New System.Drawing.Point(346, 6)
        Me.lblSaupKiho.Name = "lblSaupKiho"
        Me.lblSaupKiho.Size = New System.Drawing.Size(90, 21)
        Me.lblSaupKiho.TabIndex = 23
        Me.lblMilyun.Location = New System.Drawing.Point(60, 6)
        Me.lblMilyun.Name = "lblMilyun"
        Me.lblMilyun.Size = New System.Drawing.Size(60, 21)
        Me.lblMilyun.TabIndex = 24
        Me.LabelX17.Location = New System.Drawing.Point(242, 56)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(60, 21)
        Me.LabelX17.TabIndex = 25
        Me.LabelX17.Text = "심사구분"
        Me.LabelX21.Location = New System.Drawing.Point(626, 56)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(50, 21)
        Me.LabelX21.TabIndex = 26
        Me.LabelX21.Text = "담당자"
        Me.LabelX23.Location = New System.Drawing.Point(6, 81)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(50, 21)
        Me.LabelX23.TabIndex = 27
        Me.LabelX23.Text = "업무명"
        Me.LabelX28.Location = New System.Drawing.Point(272, 6)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(70, 21)
        Me.LabelX28.TabIndex = 28
        Me.LabelX28.Text = "사업장기호"
        Me.lblDamdangJa.Location = New System.Drawing.Point(680, 56)
        Me.lblDamdangJa.Name = "lblDamdangJa"
        Me.lblDamdangJa.Size = New System.Drawing.Size(70, 21)
        Me.lblDamdangJa.TabIndex = 29
        Me.lblChasu.Location = New System.Drawing.Point(750, 31)
        Me.lblChasu.Name = "lblChasu"
        Me.lblChasu.Size = New System.Drawing.Size(50, 21)
        Me.lblChasu.TabIndex = 30
        Me.lblDamdangNumber.Location = New System.Drawing.Point(818, 56)
        Me.lblDamdangNumber.Name = "lblDamdangNumber"
        Me.lblDamdangNumber.Size = New System.Drawing.Size(70, 21)
        Me.lblDamdangNumber.TabIndex = 31
        Me.lblSimsaGubun.Location = New System.Drawing.Point(306, 56)
        Me.lblSimsaGubun.Name = "lblSimsaGubun"
        Me.lblSimsaGubun.Size = New System.Drawing.Size(50, 21)
        Me.lblSimsaGubun.TabIndex = 32
        Me.LabelX18.Location = New System.Drawing.Point(360, 56)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(60, 21)
        Me.LabelX18.TabIndex = 33
        Me.LabelX18.Text = "담당부서"
        Me.LabelX20.Location = New System.Drawing.Point(508, 56)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(50, 21)
        Me.LabelX20.TabIndex = 34
        Me.LabelX20.Text = "담당조"
        Me.lblSimsaChasu.Location = New System.Drawing.Point(414, 6)
        Me.lblSimsaChasu.Name = "lblSimsaChasu"
        Me.lblSimsaChasu.Size = New System.Drawing.Size(70, 21)
        Me.lblSimsaChasu.TabIndex = 35
        Me.LabelX22.Location = New System.Drawing.Point(754, 56)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(60, 21)
        Me.LabelX22.TabIndex = 36
        Me.LabelX22.Text = "담당번호"
        Me.LabelX24.Location = New System.Drawing.Point(154, 81)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(60, 21)
        Me.LabelX24.TabIndex = 37
        Me.LabelX24.Text = "전화번호"
        Me.lblDamdangJo.Location = New System.Drawing.Point(562, 56)
        Me.lblDamdangJo.Name = "lblDamdangJo"
        Me.lblDamdangJo.Size = New System.Drawing.Size(60, 21)
        Me.lblDamdangJo.TabIndex = 38
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(980, 280)
        Me.Panel2.TabIndex = 39
        Me.LabelX25.Location = New System.Drawing.Point(6, 106)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(60, 21)
        Me.LabelX25.TabIndex = 40
        Me.LabelX25.Text = "참고사항"
        Me.LabelX26.Location = New System.Drawing.Point(6, 6)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(50, 21)
        Me.LabelX26.TabIndex = 41
        Me.LabelX26.Text = "명일련"
        Me.lblWorkName.Location = New System.Drawing.Point(60, 81)
        Me.lblWorkName.Name = "lblWorkName"
        Me.lblWorkName.Size = New System.Drawing.Size(90, 21)
        Me.lblWorkName.TabIndex = 42
        Me.LabelX27.Location = New System.Drawing.Point(124, 6)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(60, 21)
        Me.LabelX27.TabIndex = 43
        Me.LabelX27.Text = "수진자명"
        Me.lblDamdangTel.Location = New System.Drawing.Point(218, 81)
        Me.lblDamdangTel.Name = "lblDamdangTel"
        Me.lblDamdangTel.Size = New System.Drawing.Size(100, 21)
        Me.lblDamdangTel.TabIndex = 44
        Me.LabelX29.Location = New System.Drawing.Point(6, 31)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(60, 21)
        Me.LabelX29.TabIndex = 45
        Me.LabelX29.Text = "진료형태"
        Me.lblChilyun.Location = New System.Drawing.Point(632, 31)
        Me.lblChilyun.Name = "lblChilyun"
        Me.lblChilyun.Size = New System.Drawing.Size(50, 21)
        Me.lblChilyun.TabIndex = 46
        Me.lblMcNumber.Location = New System.Drawing.Point(356, 31)
        Me.lblMcNumber.Name = "lblMcNumber"
        Me.lblMcNumber.Size = New System.Drawing.Size(60, 21)
        Me.lblMcNumber.TabIndex = 47
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 846)
        Me.Panel1.TabIndex = 48
        Me.lblYeonNO.Location = New System.Drawing.Point(188, 56)
        Me.lblYeonNO.Name = "lblYeonNO"
        Me.lblYeonNO.Size = New System.Drawing.Size(50, 21)
        Me.lblYeonNO.TabIndex = 49
        Me.LabelX5.Location = New System.Drawing.Point(488, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(60, 21)
        Me.LabelX5.TabIndex = 50
        Me.LabelX5.Text = "통보일자"
        Me.LabelX13.Location = New System.Drawing.Point(686, 31)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(60, 21)
        Me.LabelX13.TabIndex = 51
        Me.LabelX13.Text = "청구차수"
        Me.LabelX1.Location = New System.Drawing.Point(6, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(40, 21)
        Me.LabelX1.TabIndex = 52
        Me.LabelX1.Text = "서식"
        Me.lblJupsuNO.Location = New System.Drawing.Point(484, 31)
        Me.lblJupsuNO.Name = "lblJupsuNO"
        Me.lblJupsuNO.Size = New System.Drawing.Size(90, 21)
        Me.lblJupsuNO.TabIndex = 53
        Me.LabelX14.Location = New System.Drawing.Point(804, 31)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(60, 21)
        Me.LabelX14.TabIndex = 54
        Me.LabelX14.Text = "청구단위"
        Me.LabelX3.Location = New System.Drawing.Point(202, 6)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(60, 21)
        Me.LabelX3.TabIndex = 55
        Me.LabelX3.Text = "요양기관"
        Me.lblTYmd.Location = New System.Drawing.Point(552, 6)
        Me.lblTYmd.Name = "lblTYmd"
        Me.lblTYmd.Size = New System.Drawing.Size(80, 21)
        Me.lblTYmd.TabIndex = 56
        Me.LabelX15.Location = New System.Drawing.Point(6, 56)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(60, 21)
        Me.LabelX15.TabIndex = 57
        Me.LabelX15.Text = "정산차수"
        Me.LabelX2.Location = New System.Drawing.Point(104, 6)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(40, 21)
        Me.LabelX2.TabIndex = 58
        Me.LabelX2.Text = "버전"
        Me.lblJChasu.Location = New System.Drawing.Point(70, 56)
        Me.lblJChasu.Name = "lblJChasu"
        Me.lblJChasu.Size = New System.Drawing.Size(70, 21)
        Me.lblJChasu.TabIndex = 59
        Me.lblVersion.Location = New System.Drawing.Point(148, 6)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(50, 21)
        Me.lblVersion.TabIndex = 60
        Me.LabelX9.Location = New System.Drawing.Point(292, 31)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(60, 21)
        Me.LabelX9.TabIndex = 61
        Me.LabelX9.Text = "묶음번호"
        Me.LabelX4.Location = New System.Drawing.Point(350, 6)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(60, 21)
        Me.LabelX4.TabIndex = 62
        Me.LabelX4.Text = "심사차수"
        Me.lblJiwoncode.Location = New System.Drawing.Point(208, 31)
        Me.lblJiwoncode.Name = "lblJiwoncode"
        Me.lblJiwoncode.Size = New System.Drawing.Size(80, 21)
        Me.lblJiwoncode.TabIndex = 63
        Me.LabelX11.Location = New System.Drawing.Point(420, 31)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(60, 21)
        Me.LabelX11.TabIndex = 64
        Me.LabelX11.Text = "접수번호"
        Me.LabelX8.Location = New System.Drawing.Point(164, 31)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(40, 21)
        Me.LabelX8.TabIndex = 65
        Me.LabelX8.Text = "지원"
        Me.lblYoyangKiho.Location = New System.Drawing.Point(266, 6)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.Size = New System.Drawing.Size(80, 21)
        Me.lblYoyangKiho.TabIndex = 66
        Me.LabelX12.Location = New System.Drawing.Point(578, 31)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(50, 21)
        Me.LabelX12.TabIndex = 67
        Me.LabelX12.Text = "청일련"
        Me.LabelX7.Location = New System.Drawing.Point(6, 31)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(60, 21)
        Me.LabelX7.TabIndex = 68
        Me.LabelX7.Text = "청구번호"
        Me.lblChungguNO.Location = New System.Drawing.Point(70, 31)
        Me.lblChungguNO.Name = "lblChungguNO"
        Me.lblChungguNO.Size = New System.Drawing.Size(90, 21)
        Me.lblChungguNO.TabIndex = 69
        Me.LabelX6.Location = New System.Drawing.Point(754, 6)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(50, 21)
        Me.LabelX6.TabIndex = 70
        Me.LabelX6.Text = "사업장"
        Me.tabF040.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabF040.Name = "tabF040"
        Me.tabF040.Size = New System.Drawing.Size(400, 26)
        Me.tabF040.TabIndex = 71
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "진료정산내역"
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "본인부담률변경사항"
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "위탁정산내역"
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "정산심사내역"
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Text = "종료(&X)"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "초기화"
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Text = "출력(&P)"
        Me.dtpYm.Location = New System.Drawing.Point(494, 6)
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(100, 21)
        Me.dtpYm.TabIndex = 72
        Me.dtpYm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.LabelX10.Location = New System.Drawing.Point(430, 6)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(60, 21)
        Me.LabelX10.TabIndex = 73
        Me.LabelX10.Text = "진료년월"
        Me.sprF040.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprF040.Name = "sprF040"
        Me.sprF040.TabIndex = 74
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1400, 34)
        Me.ItemPanel1.TabIndex = 75
        Me.sprJungsanList.Dock = System.Windows.Forms.DockStyle.Top
        Me.sprJungsanList.Name = "sprJungsanList"
        Me.sprJungsanList.Size = New System.Drawing.Size(420, 330)
        Me.sprJungsanList.TabIndex = 76
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Name = "sprList"
        Me.sprList.TabIndex = 77
        Me.LabelX38.Location = New System.Drawing.Point(636, 6)
        Me.LabelX38.Name = "LabelX38"
        Me.LabelX38.Size = New System.Drawing.Size(60, 21)
        Me.LabelX38.TabIndex = 78
        Me.LabelX38.Text = "보장구분"
        Me.lblBojongGubun.Location = New System.Drawing.Point(700, 6)
        Me.lblBojongGubun.Name = "lblBojongGubun"
        Me.lblBojongGubun.Size = New System.Drawing.Size(50, 21)
        Me.lblBojongGubun.TabIndex = 79
        Me.sprChadung.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sprChadung.Name = "sprChadung"
        Me.sprChadung.Size = New System.Drawing.Size(980, 140)
        Me.sprChadung.TabIndex = 80
        Me.lblJungNO.Location = New System.Drawing.Point(494, 6)
        Me.lblJungNO.Name = "lblJungNO"
        Me.lblJungNO.Size = New System.Drawing.Size(100, 21)
        Me.lblJungNO.TabIndex = 81
        Me.LabelX30.Location = New System.Drawing.Point(440, 6)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(50, 21)
        Me.LabelX30.TabIndex = 82
        Me.LabelX30.Text = "증번호"
        Me.lblSeosik.Location = New System.Drawing.Point(50, 6)
        Me.lblSeosik.Name = "lblSeosik"
        Me.lblSeosik.Size = New System.Drawing.Size(50, 21)
        Me.lblSeosik.TabIndex = 83
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.btnCancel, Me.btnPrint, Me.btnExit})
        Me.tabF040.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3})
        Me.sprJungsanList_Sheet1.SheetName = "Sheet1"
        Me.sprJungsanList_Sheet1.AutoGenerateColumns = False
        Me.sprJungsanList_Sheet1.ColumnCount = 6
        Me.sprJungsanList_Sheet1.RowCount = 0
        Me.sprJungsanList_Sheet1.Columns(0).Label = "통보일자"
        Me.sprJungsanList_Sheet1.Columns(1).Label = "접수번호"
        Me.sprJungsanList_Sheet1.Columns(2).Label = "청일련"
        Me.sprJungsanList_Sheet1.Columns(3).Label = "연번"
        Me.sprJungsanList_Sheet1.Columns(4).Label = "청구번호"
        Me.sprJungsanList_Sheet1.Columns(5).Label = "정산차수"
        Me.sprJungsanList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJungsanList_Sheet1})
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.AutoGenerateColumns = False
        Me.sprList_Sheet1.ColumnCount = 11
        Me.sprList_Sheet1.RowCount = 0
        Me.sprList_Sheet1.Columns(0).Label = "구분"
        Me.sprList_Sheet1.Columns(1).Label = "진료형태"
        Me.sprList_Sheet1.Columns(2).Label = "줄일련"
        Me.sprList_Sheet1.Columns(3).Label = "명일련"
        Me.sprList_Sheet1.Columns(4).Label = "수진자명"
        Me.sprList_Sheet1.Columns(5).Label = "정액구분"
        Me.sprList_Sheet1.Columns(6).Label = "정산차수"
        Me.sprList_Sheet1.Columns(7).Label = "통보일자"
        Me.sprList_Sheet1.Columns(8).Label = "접수번호"
        Me.sprList_Sheet1.Columns(9).Label = "청일련"
        Me.sprList_Sheet1.Columns(10).Label = "연번"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprChadung_Sheet1.SheetName = "Sheet1"
        Me.sprChadung_Sheet1.ColumnCount = 4
        Me.sprChadung_Sheet1.RowCount = 7
        Me.sprChadung_Sheet1.Columns(0).Label = "심사항목"
        Me.sprChadung_Sheet1.Columns(0).Width = 110.0!
        Me.sprChadung_Sheet1.Columns(1).Label = "심사"
        Me.sprChadung_Sheet1.Columns(1).Width = 100.0!
        Me.sprChadung_Sheet1.Columns(2).Label = "정산항목"
        Me.sprChadung_Sheet1.Columns(2).Width = 110.0!
        Me.sprChadung_Sheet1.Columns(3).Label = "정산"
        Me.sprChadung_Sheet1.Columns(3).Width = 100.0!
        Me.sprChadung_Sheet1.Cells(0, 0).Value = "차등지수"
        Me.sprChadung_Sheet1.Cells(0, 2).Value = "차등지수"
        Me.sprChadung_Sheet1.Cells(1, 0).Value = "진찰횟수"
        Me.sprChadung_Sheet1.Cells(1, 2).Value = "진찰횟수"
        Me.sprChadung_Sheet1.Cells(2, 0).Value = "진료일수"
        Me.sprChadung_Sheet1.Cells(2, 2).Value = "진료일수"
        Me.sprChadung_Sheet1.Cells(3, 0).Value = "일평균진찰횟수"
        Me.sprChadung_Sheet1.Cells(3, 2).Value = "일평균진찰횟수"
        Me.sprChadung_Sheet1.Cells(4, 0).Value = "진찰료"
        Me.sprChadung_Sheet1.Cells(4, 2).Value = "진찰료"
        Me.sprChadung_Sheet1.Cells(5, 0).Value = "차등청구액"
        Me.sprChadung_Sheet1.Cells(5, 2).Value = "차등청구액"
        Me.sprChadung_Sheet1.Cells(6, 2).Value = "차등차액"
        Me.sprChadung.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChadung_Sheet1})
        Me.sprF0402_Sheet1.SheetName = "Sheet1"
        Me.sprF0402_Sheet1.ColumnCount = 4
        Me.sprF0402_Sheet1.RowCount = 29
        Me.sprF0402_Sheet1.Columns(0).Label = "심사항목"
        Me.sprF0402_Sheet1.Columns(0).Width = 100.0!
        Me.sprF0402_Sheet1.Columns(1).Label = "심사"
        Me.sprF0402_Sheet1.Columns(2).Label = "정산항목"
        Me.sprF0402_Sheet1.Columns(2).Width = 100.0!
        Me.sprF0402_Sheet1.Columns(3).Label = "정산"
        Me.sprF0402_Sheet1.Cells(0, 0).Value = "본인환급금"
        Me.sprF0402_Sheet1.Cells(0, 2).Value = "본인환급금"
        Me.sprF0402_Sheet1.Cells(1, 0).Value = "본인추가금"
        Me.sprF0402_Sheet1.Cells(1, 2).Value = "본인추가금"
        Me.sprF0402_Sheet1.Cells(2, 0).Value = "진료비총액"
        Me.sprF0402_Sheet1.Cells(2, 2).Value = "진료비총액"
        Me.sprF0402_Sheet1.Cells(3, 0).Value = "본인부담금"
        Me.sprF0402_Sheet1.Cells(3, 2).Value = "본인부담금"
        Me.sprF0402_Sheet1.Cells(4, 0).Value = "장애인의료비"
        Me.sprF0402_Sheet1.Cells(4, 2).Value = "장애인의료비"
        Me.sprF0402_Sheet1.Cells(5, 0).Value = "지원금"
        Me.sprF0402_Sheet1.Cells(5, 2).Value = "지원금"
        Me.sprF0402_Sheet1.Cells(6, 0).Value = "상한액초과금"
        Me.sprF0402_Sheet1.Cells(6, 2).Value = "상한액초과금"
        Me.sprF0402_Sheet1.Cells(7, 0).Value = "상한차액"
        Me.sprF0402_Sheet1.Cells(7, 2).Value = "상한차액"
        Me.sprF0402_Sheet1.Cells(8, 0).Value = "청구액"
        Me.sprF0402_Sheet1.Cells(8, 2).Value = "청구액"
        Me.sprF0402_Sheet1.Cells(9, 0).Value = "100/100 청구액"
        Me.sprF0402_Sheet1.Cells(9, 2).Value = "100/100 청구액"
        Me.sprF0402_Sheet1.Cells(10, 0).Value = "심사결정액"
        Me.sprF0402_Sheet1.Cells(10, 2).Value = "심사결정액"
        Me.sprF0402_Sheet1.Cells(11, 0).Value = "수탁검사액"
        Me.sprF0402_Sheet1.Cells(11, 2).Value = "수탁검사액"
        Me.sprF0402_Sheet1.Cells(12, 0).Value = "약품차액"
        Me.sprF0402_Sheet1.Cells(12, 2).Value = "약품차액"
        Me.sprF0402_Sheet1.Cells(13, 0).Value = "본인상한차등액"
        Me.sprF0402_Sheet1.Cells(13, 2).Value = "본인상한차등액"
        Me.sprF0402_Sheet1.Cells(14, 0).Value = "요양급여비용총액2"
        Me.sprF0402_Sheet1.Cells(14, 2).Value = "요양급여비용총액2"
        Me.sprF0402_Sheet1.Cells(15, 0).Value = "보훈감액"
        Me.sprF0402_Sheet1.Cells(15, 2).Value = "보훈감액"
        Me.sprF0402_Sheet1.Cells(16, 0).Value = "보훈추가"
        Me.sprF0402_Sheet1.Cells(16, 2).Value = "보훈추가"
        Me.sprF0402_Sheet1.Cells(17, 0).Value = "보훈본인부담금"
        Me.sprF0402_Sheet1.Cells(17, 2).Value = "보훈본인부담금"
        Me.sprF0402_Sheet1.Cells(18, 0).Value = "희귀감액"
        Me.sprF0402_Sheet1.Cells(18, 2).Value = "희귀감액"
        Me.sprF0402_Sheet1.Cells(19, 0).Value = "희귀추가"
        Me.sprF0402_Sheet1.Cells(19, 2).Value = "희귀추가"
        Me.sprF0402_Sheet1.Cells(20, 0).Value = "희귀난치총액"
        Me.sprF0402_Sheet1.Cells(20, 2).Value = "희귀난치총액"
        Me.sprF0402_Sheet1.Cells(21, 0).Value = "희귀난치본인부담"
        Me.sprF0402_Sheet1.Cells(21, 2).Value = "희귀난치본인부담"
        Me.sprF0402_Sheet1.Cells(22, 0).Value = "희귀난치청구액"
        Me.sprF0402_Sheet1.Cells(22, 2).Value = "희귀난치청구액"
        Me.sprF0402_Sheet1.Cells(23, 0).Value = "희귀난치공단청구"
        Me.sprF0402_Sheet1.Cells(23, 2).Value = "희귀난치공단청구"
        Me.sprF0402_Sheet1.Cells(24, 0).Value = "상한감액"
        Me.sprF0402_Sheet1.Cells(24, 2).Value = "상한감액"
        Me.sprF0402_Sheet1.Cells(25, 0).Value = "상한추가"
        Me.sprF0402_Sheet1.Cells(25, 2).Value = "상한추가"
        Me.sprF0402_Sheet1.Cells(27, 0).Value = "정산건수"
        Me.sprF0402_Sheet1.Cells(28, 0).Value = "정산금액"
        Me.sprF0402.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF0402_Sheet1})
        Me.sprF0403_Sheet1.SheetName = "Sheet1"
        Me.sprF0403_Sheet1.ColumnCount = 4
        Me.sprF0403_Sheet1.RowCount = 44
        Me.sprF0403_Sheet1.Columns(0).Label = "심사항목"
        Me.sprF0403_Sheet1.Columns(0).Width = 100.0!
        Me.sprF0403_Sheet1.Columns(1).Label = "심사"
        Me.sprF0403_Sheet1.Columns(2).Label = "정산항목"
        Me.sprF0403_Sheet1.Columns(2).Width = 100.0!
        Me.sprF0403_Sheet1.Columns(3).Label = "정산"
        Me.sprF0403_Sheet1.Cells(0, 0).Value = "특정기호"
        Me.sprF0403_Sheet1.Cells(0, 2).Value = "특정기호"
        Me.sprF0403_Sheet1.Cells(1, 0).Value = "DRG코드"
        Me.sprF0403_Sheet1.Cells(1, 2).Value = "DRG코드"
        Me.sprF0403_Sheet1.Cells(2, 0).Value = "공상"
        Me.sprF0403_Sheet1.Cells(2, 2).Value = "공상"
        Me.sprF0403_Sheet1.Cells(3, 0).Value = "본인환급금"
        Me.sprF0403_Sheet1.Cells(3, 2).Value = "본인환급금"
        Me.sprF0403_Sheet1.Cells(4, 0).Value = "본인추가금"
        Me.sprF0403_Sheet1.Cells(4, 2).Value = "본인추가금"
        Me.sprF0403_Sheet1.Cells(5, 0).Value = "초진"
        Me.sprF0403_Sheet1.Cells(5, 2).Value = "초진"
        Me.sprF0403_Sheet1.Cells(6, 0).Value = "재진"
        Me.sprF0403_Sheet1.Cells(6, 2).Value = "재진"
        Me.sprF0403_Sheet1.Cells(7, 0).Value = "진료비총액"
        Me.sprF0403_Sheet1.Cells(7, 2).Value = "진료비총액"
        Me.sprF0403_Sheet1.Cells(8, 0).Value = "CT등 금액"
        Me.sprF0403_Sheet1.Cells(8, 2).Value = "CT등 금액"
        Me.sprF0403_Sheet1.Cells(9, 0).Value = "재료대"
        Me.sprF0403_Sheet1.Cells(9, 2).Value = "재료대"
        Me.sprF0403_Sheet1.Cells(10, 0).Value = "100/100 A총액"
        Me.sprF0403_Sheet1.Cells(10, 2).Value = "100/100 A총액"
        Me.sprF0403_Sheet1.Cells(11, 0).Value = "100/100 B총액"
        Me.sprF0403_Sheet1.Cells(11, 2).Value = "100/100 B총액"
        Me.sprF0403_Sheet1.Cells(12, 0).Value = "본인부담금"
        Me.sprF0403_Sheet1.Cells(12, 2).Value = "본인부담금"
        Me.sprF0403_Sheet1.Cells(13, 0).Value = "장애인의료비"
        Me.sprF0403_Sheet1.Cells(13, 2).Value = "장애인의료비"
        Me.sprF0403_Sheet1.Cells(14, 0).Value = "지원금"
        Me.sprF0403_Sheet1.Cells(14, 2).Value = "지원금"
        Me.sprF0403_Sheet1.Cells(15, 0).Value = "상한액초과금"
        Me.sprF0403_Sheet1.Cells(15, 2).Value = "상한액초과금"
        Me.sprF0403_Sheet1.Cells(16, 0).Value = "상한차액"
        Me.sprF0403_Sheet1.Cells(16, 2).Value = "상한차액"
        Me.sprF0403_Sheet1.Cells(17, 0).Value = "청구액"
        Me.sprF0403_Sheet1.Cells(17, 2).Value = "청구액"
        Me.sprF0403_Sheet1.Cells(18, 0).Value = "100/100 총액"
        Me.sprF0403_Sheet1.Cells(18, 2).Value = "100/100 총액"
        Me.sprF0403_Sheet1.Cells(19, 0).Value = "100/100 청구액"
        Me.sprF0403_Sheet1.Cells(19, 2).Value = "100/100 청구액"
        Me.sprF0403_Sheet1.Cells(20, 0).Value = "심사결정액"
        Me.sprF0403_Sheet1.Cells(20, 2).Value = "정산금액"
        Me.sprF0403_Sheet1.Cells(21, 0).Value = "수탁검사액"
        Me.sprF0403_Sheet1.Cells(21, 2).Value = "수탁검사액"
        Me.sprF0403_Sheet1.Cells(22, 0).Value = "약품차액"
        Me.sprF0403_Sheet1.Cells(22, 2).Value = "약품차액"
        Me.sprF0403_Sheet1.Cells(23, 0).Value = "본인상한차등액"
        Me.sprF0403_Sheet1.Cells(23, 2).Value = "본인상한차등액"
        Me.sprF0403_Sheet1.Cells(24, 0).Value = "요양급여비용총액2"
        Me.sprF0403_Sheet1.Cells(24, 2).Value = "요양급여비용총액2"
        Me.sprF0403_Sheet1.Cells(25, 0).Value = "보훈감액"
        Me.sprF0403_Sheet1.Cells(25, 2).Value = "보훈감액"
        Me.sprF0403_Sheet1.Cells(26, 0).Value = "보훈추가"
        Me.sprF0403_Sheet1.Cells(26, 2).Value = "보훈추가"
        Me.sprF0403_Sheet1.Cells(27, 0).Value = "보훈본인부담금"
        Me.sprF0403_Sheet1.Cells(27, 2).Value = "보훈본인부담금"
        Me.sprF0403_Sheet1.Cells(28, 0).Value = "희귀감액"
        Me.sprF0403_Sheet1.Cells(28, 2).Value = "희귀감액"
        Me.sprF0403_Sheet1.Cells(29, 0).Value = "희귀추가"
        Me.sprF0403_Sheet1.Cells(29, 2).Value = "희귀추가"
        Me.sprF0403_Sheet1.Cells(30, 0).Value = "희귀난치총액"
        Me.sprF0403_Sheet1.Cells(30, 2).Value = "희귀난치총액"
        Me.sprF0403_Sheet1.Cells(31, 0).Value = "희귀난치본인부담"
        Me.sprF0403_Sheet1.Cells(31, 2).Value = "희귀난치본인부담"
        Me.sprF0403_Sheet1.Cells(32, 0).Value = "희귀난치청구액"
        Me.sprF0403_Sheet1.Cells(32, 2).Value = "희귀난치청구액"
        Me.sprF0403_Sheet1.Cells(33, 0).Value = "희귀난치공단청구"
        Me.sprF0403_Sheet1.Cells(33, 2).Value = "희귀난치공단청구"
        Me.sprF0403_Sheet1.Cells(34, 0).Value = "상한감액"
        Me.sprF0403_Sheet1.Cells(34, 2).Value = "상한감액"
        Me.sprF0403_Sheet1.Cells(35, 0).Value = "상한추가"
        Me.sprF0403_Sheet1.Cells(35, 2).Value = "상한추가"
        Me.sprF0403_Sheet1.Cells(36, 0).Value = "정산차액"
        Me.sprF0403_Sheet1.Cells(36, 2).Value = "정산차액"
        Me.sprF0403_Sheet1.Cells(37, 0).Value = "초진횟수"
        Me.sprF0403_Sheet1.Cells(37, 2).Value = "초진횟수"
        Me.sprF0403_Sheet1.Cells(38, 0).Value = "심사초진횟수"
        Me.sprF0403_Sheet1.Cells(38, 2).Value = "심사초진횟수"
        Me.sprF0403_Sheet1.Cells(39, 0).Value = "재진횟수"
        Me.sprF0403_Sheet1.Cells(39, 2).Value = "재진횟수"
        Me.sprF0403_Sheet1.Cells(40, 0).Value = "심사재진횟수"
        Me.sprF0403_Sheet1.Cells(40, 2).Value = "심사재진횟수"
        Me.sprF0403_Sheet1.Cells(41, 0).Value = "일수"
        Me.sprF0403_Sheet1.Cells(41, 2).Value = "일수"
        Me.sprF0403_Sheet1.Cells(42, 0).Value = "기간"
        Me.sprF0403_Sheet1.Cells(42, 2).Value = "기간"
        Me.sprF0403_Sheet1.Cells(43, 0).Value = "처방횟수"
        Me.sprF0403_Sheet1.Cells(43, 2).Value = "처방횟수"
        Me.sprF0403.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF0403_Sheet1})
        Me.sprF040_진료정산내역.SheetName = "진료정산내역"
        Me.sprF040_진료정산내역.ColumnCount = 26
        Me.sprF040_진료정산내역.RowCount = 0
        Me.sprF040_진료정산내역.Columns(0).Label = "줄번호"
        Me.sprF040_진료정산내역.Columns(1).Label = "심사사유"
        Me.sprF040_진료정산내역.Columns(2).Label = "심사세부사유"
        Me.sprF040_진료정산내역.Columns(3).Label = "가산"
        Me.sprF040_진료정산내역.Columns(4).Label = "심사코드"
        Me.sprF040_진료정산내역.Columns(5).Label = "심사단가"
        Me.sprF040_진료정산내역.Columns(6).Label = "심사일투"
        Me.sprF040_진료정산내역.Columns(7).Label = "심사총투"
        Me.sprF040_진료정산내역.Columns(8).Label = "심사투약"
        Me.sprF040_진료정산내역.Columns(9).Label = "심사조정금액"
        Me.sprF040_진료정산내역.Columns(10).Label = "심사금액"
        Me.sprF040_진료정산내역.Columns(11).Label = "매입단가"
        Me.sprF040_진료정산내역.Columns(12).Label = "약가차액"
        Me.sprF040_진료정산내역.Columns(13).Label = "약가차액2"
        Me.sprF040_진료정산내역.Columns(14).Label = "정산사유"
        Me.sprF040_진료정산내역.Columns(15).Label = "정산세부사유"
        Me.sprF040_진료정산내역.Columns(16).Label = "정산단가"
        Me.sprF040_진료정산내역.Columns(17).Label = "정산일투"
        Me.sprF040_진료정산내역.Columns(18).Label = "정산총투"
        Me.sprF040_진료정산내역.Columns(19).Label = "정산투약"
        Me.sprF040_진료정산내역.Columns(20).Label = "정산조정금액"
        Me.sprF040_진료정산내역.Columns(21).Label = "정산금액"
        Me.sprF040_진료정산내역.Columns(22).Label = "정산매입단가"
        Me.sprF040_진료정산내역.Columns(23).Label = "정산약가차액"
        Me.sprF040_진료정산내역.Columns(24).Label = "정산약가차액2"
        Me.sprF040_진료정산내역.Columns(25).Label = "비고"
        Me.sprF040_진료정산내역.Columns(25).Width = 200.0!
        Me.sprF040_본인부담률변경사항.SheetName = "본인부담률변경사항"
        Me.sprF040_본인부담률변경사항.ColumnCount = 18
        Me.sprF040_본인부담률변경사항.RowCount = 0
        Me.sprF040_본인부담률변경사항.Columns(0).Label = "줄번호"
        Me.sprF040_본인부담률변경사항.Columns(1).Label = "심사사유"
        Me.sprF040_본인부담률변경사항.Columns(2).Label = "심사항목"
        Me.sprF040_본인부담률변경사항.Columns(3).Label = "심사코드"
        Me.sprF040_본인부담률변경사항.Columns(4).Label = "심사단가"
        Me.sprF040_본인부담률변경사항.Columns(5).Label = "심사1회투약"
        Me.sprF040_본인부담률변경사항.Columns(6).Label = "심사일투"
        Me.sprF040_본인부담률변경사항.Columns(7).Label = "심사총투"
        Me.sprF040_본인부담률변경사항.Columns(8).Label = "심사금액"
        Me.sprF040_본인부담률변경사항.Columns(9).Label = "정산사유"
        Me.sprF040_본인부담률변경사항.Columns(10).Label = "정산항목"
        Me.sprF040_본인부담률변경사항.Columns(11).Label = "정산코드"
        Me.sprF040_본인부담률변경사항.Columns(12).Label = "정산단가"
        Me.sprF040_본인부담률변경사항.Columns(13).Label = "정산1회투약"
        Me.sprF040_본인부담률변경사항.Columns(14).Label = "정산일투"
        Me.sprF040_본인부담률변경사항.Columns(15).Label = "정산총투"
        Me.sprF040_본인부담률변경사항.Columns(16).Label = "정산금액"
        Me.sprF040_본인부담률변경사항.Columns(17).Label = "비고"
        Me.sprF040_본인부담률변경사항.Columns(17).Width = 200.0!
        Me.sprF040_위탁정산내역.SheetName = "위탁정산내역"
        Me.sprF040_위탁정산내역.AutoGenerateColumns = False
        Me.sprF040_위탁정산내역.ColumnCount = 5
        Me.sprF040_위탁정산내역.RowCount = 0
        Me.sprF040_위탁정산내역.Columns(0).Label = "줄번호"
        Me.sprF040_위탁정산내역.Columns(1).Label = "위탁기관기호"
        Me.sprF040_위탁정산내역.Columns(2).Label = "위탁금액"
        Me.sprF040_위탁정산내역.Columns(3).Label = "코드"
        Me.sprF040_위탁정산내역.Columns(4).Label = "비고"
        Me.sprF040_위탁정산내역.Columns(4).Width = 250.0!
        Me.sprF040.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprF040_진료정산내역, Me.sprF040_본인부담률변경사항, Me.sprF040_위탁정산내역})
        Me.ItemPanel1.Controls.Add(Me.LabelX10)
        Me.ItemPanel1.Controls.Add(Me.dtpYm)
        Me.Panel1.Controls.Add(Me.sprList)
        Me.Panel1.Controls.Add(Me.sprJungsanList)
        Me.Panel2.Controls.Add(Me.LabelX1)
        Me.Panel2.Controls.Add(Me.lblSeosik)
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Controls.Add(Me.lblVersion)
        Me.Panel2.Controls.Add(Me.LabelX3)
        Me.Panel2.Controls.Add(Me.lblYoyangKiho)
        Me.Panel2.Controls.Add(Me.LabelX4)
        Me.Panel2.Controls.Add(Me.lblSimsaChasu)
        Me.Panel2.Controls.Add(Me.LabelX5)
        Me.Panel2.Controls.Add(Me.lblTYmd)
        Me.Panel2.Controls.Add(Me.LabelX38)
        Me.Panel2.Controls.Add(Me.lblBojongGubun)
        Me.Panel2.Controls.Add(Me.LabelX6)
        Me.Panel2.Controls.Add(Me.lblSaup)
        Me.Panel2.Controls.Add(Me.LabelX7)
        Me.Panel2.Controls.Add(Me.lblChungguNO)
        Me.Panel2.Controls.Add(Me.LabelX8)
        Me.Panel2.Controls.Add(Me.lblJiwoncode)
        Me.Panel2.Controls.Add(Me.LabelX9)
        Me.Panel2.Controls.Add(Me.lblMcNumber)
        Me.Panel2.Controls.Add(Me.LabelX11)
        Me.Panel2.Controls.Add(Me.lblJupsuNO)
        Me.Panel2.Controls.Add(Me.LabelX12)
        Me.Panel2.Controls.Add(Me.lblChilyun)
        Me.Panel2.Controls.Add(Me.LabelX13)
        Me.Panel2.Controls.Add(Me.lblChasu)
        Me.Panel2.Controls.Add(Me.LabelX14)
        Me.Panel2.Controls.Add(Me.lblChungDanwi)
        Me.Panel2.Controls.Add(Me.LabelX15)
        Me.Panel2.Controls.Add(Me.lblJChasu)
        Me.Panel2.Controls.Add(Me.LabelX16)
        Me.Panel2.Controls.Add(Me.lblYeonNO)
        Me.Panel2.Controls.Add(Me.LabelX17)
        Me.Panel2.Controls.Add(Me.lblSimsaGubun)
        Me.Panel2.Controls.Add(Me.LabelX18)
        Me.Panel2.Controls.Add(Me.lblDamdangBuseo)
        Me.Panel2.Controls.Add(Me.LabelX20)
        Me.Panel2.Controls.Add(Me.lblDamdangJo)
        Me.Panel2.Controls.Add(Me.LabelX21)
        Me.Panel2.Controls.Add(Me.lblDamdangJa)
        Me.Panel2.Controls.Add(Me.LabelX22)
        Me.Panel2.Controls.Add(Me.lblDamdangNumber)
        Me.Panel2.Controls.Add(Me.LabelX23)
        Me.Panel2.Controls.Add(Me.lblWorkName)
        Me.Panel2.Controls.Add(Me.LabelX24)
        Me.Panel2.Controls.Add(Me.lblDamdangTel)
        Me.Panel2.Controls.Add(Me.LabelX25)
        Me.Panel2.Controls.Add(Me.txtChamgo)
        Me.Panel2.Controls.Add(Me.sprChadung)
        Me.Panel3.Controls.Add(Me.LabelX26)
        Me.Panel3.Controls.Add(Me.lblMilyun)
        Me.Panel3.Controls.Add(Me.LabelX27)
        Me.Panel3.Controls.Add(Me.lblSuname)
        Me.Panel3.Controls.Add(Me.LabelX28)
        Me.Panel3.Controls.Add(Me.lblSaupKiho)
        Me.Panel3.Controls.Add(Me.LabelX30)
        Me.Panel3.Controls.Add(Me.lblJungNO)
        Me.Panel3.Controls.Add(Me.LabelX29)
        Me.Panel3.Controls.Add(Me.lblHyungTae)
        Me.Panel3.Controls.Add(Me.LabelX33)
        Me.Panel3.Controls.Add(Me.lblGubun)
        Me.Panel3.Controls.Add(Me.LabelX39)
        Me.Panel3.Controls.Add(Me.lblJy)
        Me.Panel3.Controls.Add(Me.LabelX34)
        Me.Panel3.Controls.Add(Me.lblGaesiil)
        Me.Panel3.Controls.Add(Me.LabelX35)
        Me.Panel3.Controls.Add(Me.lblSkcode)
        Me.Panel3.Controls.Add(Me.LabelX36)
        Me.Panel3.Controls.Add(Me.lblJoKumak1)
        Me.Panel3.Controls.Add(Me.LabelX37)
        Me.Panel3.Controls.Add(Me.lblJoKumak2)
        Me.Panel3.Controls.Add(Me.txtBigo)
        Me.ClientSize = New System.Drawing.Size(1400, 880)
        Me.Controls.Add(Me.sprF040)
        Me.Controls.Add(Me.tabF040)
        Me.Controls.Add(Me.sprF0403)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.sprF0402)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Name = "frmEDIBohumJungsan"
        Me.Text = "요양급여비용 정산심사내역서"
        Me.ResumeLayout(False)
    End Sub

End Class
