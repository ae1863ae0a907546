Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmChungGu
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' Claim conditions
    Friend WithEvents pnlJogun As PanelEx
    Friend WithEvents pnlWeib As FlowLayoutPanel
    Friend WithEvents pnlHan As FlowLayoutPanel
    Friend WithEvents pnlCheck As FlowLayoutPanel
    Friend WithEvents pnlKind As FlowLayoutPanel
    Friend WithEvents pnlBo As FlowLayoutPanel
    Friend WithEvents pnlEDIRecv As FlowLayoutPanel
    Friend WithEvents pnlJabokiho As PanelEx
    Friend WithEvents pnlButtons As FlowLayoutPanel
    Friend WithEvents lblKind As LabelX
    Friend WithEvents lblBo As LabelX
    Friend WithEvents lblEDIRecv As LabelX

    Friend WithEvents cmbSaup As ComboBoxEx
    Friend WithEvents cmbYuhyung As ComboBoxEx
    Friend WithEvents cmbWeek As ComboBoxEx
    Friend WithEvents cmbOldWeek As ComboBoxEx
    Friend WithEvents cmbChungYuhyung As ComboBoxEx
    Friend WithEvents cmbJaboKiho1 As ComboBoxEx
    Friend WithEvents cmbsimsajogun As ComboBoxEx

    Friend WithEvents dtpMonth As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNow As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSymd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEymd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpISymd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpIEymd As System.Windows.Forms.DateTimePicker

    Friend WithEvents txtChasu As TextBoxX
    Friend WithEvents txtChungguNo As TextBoxX
    Friend WithEvents txtChamgo As TextBoxX
    Friend WithEvents txtTitle As TextBoxX
    Friend WithEvents txtSiteID As TextBoxX
    Friend WithEvents txtOldChasu As TextBoxX
    Friend WithEvents txtMoveChamgo As TextBoxX

    Friend WithEvents chkDelete As CheckBoxX
    Friend WithEvents chkNotEnd As CheckBoxX
    Friend WithEvents chkNotJumin As CheckBoxX
    Friend WithEvents chkNotDuplicate As CheckBoxX
    Friend WithEvents chkNotSk As CheckBoxX
    Friend WithEvents chkNotCareAdmission As CheckBoxX
    Friend WithEvents chkNotAdmission As CheckBoxX
    Friend WithEvents chkBoPrintAll As CheckBoxX
    Friend WithEvents chkAll As CheckBoxX
    Friend WithEvents chkMoveNot As CheckBoxX
    Friend WithEvents chkSlice As CheckBoxX
    Friend WithEvents chkHan As CheckBoxX
    Friend WithEvents chkYang As CheckBoxX

    ' Inpatient / outpatient
    Friend WithEvents optIb As CheckBoxX
    Friend WithEvents optWe As CheckBoxX
    ' Claim kinds
    Friend WithEvents optAll As CheckBoxX
    Friend WithEvents optBohum As CheckBoxX
    Friend WithEvents optBoho As CheckBoxX
    Friend WithEvents optNpboho As CheckBoxX
    Friend WithEvents optNpNoon As CheckBoxX
    Friend WithEvents optSanjae As CheckBoxX
    Friend WithEvents optSanHu As CheckBoxX
    Friend WithEvents optJabo As CheckBoxX
    Friend WithEvents optJaboLDRG As CheckBoxX
    Friend WithEvents optDrg As CheckBoxX
    Friend WithEvents optDrgBohoon As CheckBoxX
    Friend WithEvents optLDRG As CheckBoxX
    Friend WithEvents optLDRG4 As CheckBoxX
    Friend WithEvents optLDRG5 As CheckBoxX
    Friend WithEvents optWDRG As CheckBoxX
    Friend WithEvents optWDRG4 As CheckBoxX
    Friend WithEvents optWDRG5 As CheckBoxX
    Friend WithEvents optTusuk As CheckBoxX
    Friend WithEvents optHomeHospice As CheckBoxX
    Friend WithEvents optHomeHospice4 As CheckBoxX
    Friend WithEvents optHomeHospice5 As CheckBoxX
    Friend WithEvents optIlban As CheckBoxX
    Friend WithEvents optBohoon As CheckBoxX
    Friend WithEvents optBohoonLDRG As CheckBoxX
    Friend WithEvents optNosuk As CheckBoxX
    Friend WithEvents opt100 As CheckBoxX
    ' Archive prints
    Friend WithEvents optBoBohum As CheckBoxX
    Friend WithEvents optBoBoho As CheckBoxX
    Friend WithEvents optBoIlban As CheckBoxX
    Friend WithEvents optBoJabo As CheckBoxX
    Friend WithEvents optBoJaboLDRG As CheckBoxX
    Friend WithEvents optBoSanjae As CheckBoxX
    Friend WithEvents optBoSanHu As CheckBoxX
    Friend WithEvents optBo100 As CheckBoxX
    Friend WithEvents optBoNpboho As CheckBoxX
    Friend WithEvents optBoNpNoon As CheckBoxX
    Friend WithEvents optBoDrg As CheckBoxX
    Friend WithEvents optBoDrgBohoon As CheckBoxX
    Friend WithEvents optBoLDRG4 As CheckBoxX
    Friend WithEvents optBoLDRG5 As CheckBoxX
    Friend WithEvents optBoWDRG4 As CheckBoxX
    Friend WithEvents optBoWDRG5 As CheckBoxX
    Friend WithEvents optBoNosuk As CheckBoxX
    Friend WithEvents optBoBohoon As CheckBoxX
    Friend WithEvents optBoBohoonLDRG As CheckBoxX
    Friend WithEvents optBoTusuk As CheckBoxX
    Friend WithEvents optBoHomeHospice4 As CheckBoxX
    Friend WithEvents optBoHomeHospice5 As CheckBoxX
    Friend WithEvents optBoHerbs As CheckBoxX
    Friend WithEvents optBo As CheckBoxX
    Friend WithEvents optBohoKiho As CheckBoxX
    Friend WithEvents optNpKiho As CheckBoxX
    Friend WithEvents optLDRGKiho As CheckBoxX
    Friend WithEvents optWDRGKiho As CheckBoxX
    Friend WithEvents optJaboKiho As CheckBoxX
    Friend WithEvents optBOJaboLDRGKiho As CheckBoxX
    Friend WithEvents OptSjKiho As CheckBoxX
    ' EDI receivers
    Friend WithEvents optEDIHira As CheckBoxX
    Friend WithEvents OptEDIJabo As CheckBoxX
    Friend WithEvents OptEDISanjae As CheckBoxX

    ' Screen buttons
    Friend WithEvents btnCheck As ButtonX
    Friend WithEvents btnEDIReady As ButtonX
    Friend WithEvents btnEDI As ButtonX
    Friend WithEvents btnEDISanjae As ButtonX
    Friend WithEvents btnSimsa As ButtonX
    Friend WithEvents btnChungMyungdan As ButtonX
    Friend WithEvents btnChungboPrint As ButtonX
    Friend WithEvents btnChungHyunHyang As ButtonX
    Friend WithEvents btnChungHyunHyangDetail As ButtonX
    Friend WithEvents btnDataMove As ButtonX
    Friend WithEvents btnList As ButtonX
    Friend WithEvents btnEDIBohun As ButtonX
    Friend WithEvents btnComwelAPI As ButtonX
    Friend WithEvents btnDocIlsu As ButtonX
    Friend WithEvents btnExit As ButtonX

    ' Batch list
    Friend WithEvents sprChasu As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChasu_Sheet1 As FarPoint.Win.Spread.SheetView

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlJogun = New PanelEx()
        Me.pnlWeib = NewGroup(True)
        Me.pnlHan = NewGroup(True)
        Me.pnlCheck = NewGroup(False)
        Me.pnlKind = NewGroup(True)
        Me.pnlBo = NewGroup(True)
        Me.pnlEDIRecv = NewGroup(False)
        Me.pnlJabokiho = New PanelEx()
        Me.pnlButtons = New FlowLayoutPanel()
        Me.sprChasu = New FarPoint.Win.Spread.FpSpread()
        Me.sprChasu_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlJogun.SuspendLayout()
        Me.SuspendLayout()

        '
        'pnlJogun: row 1 business, claim month, in/outpatient, Western/Korean medicine, week, batch, claim type
        '
        Me.pnlJogun.Name = "pnlJogun"
        Me.pnlJogun.Dock = DockStyle.Top
        Me.pnlJogun.Height = 470
        Me.cmbSaup = NewCombo("cmbSaup", 8, 110)
        Me.dtpMonth = NewDate("dtpMonth", 8, "yyyy-MM", 80, 250, "청구월")
        Me.optWe = NewOpt("optWe", "외래", True)
        Me.optIb = NewOpt("optIb", "입원", True)
        Me.pnlWeib.Controls.AddRange(New Control() {Me.optWe, Me.optIb})
        Place(Me.pnlWeib, 336, 8, 120, 26, "")
        Me.chkYang = NewOpt("chkYang", "양방", True)
        Me.chkHan = NewOpt("chkHan", "한방", True)
        Me.pnlHan.Controls.AddRange(New Control() {Me.chkYang, Me.chkHan})
        Place(Me.pnlHan, 460, 8, 120, 26, "")
        Me.cmbWeek = NewCombo("cmbWeek", 8, 100, 620, "주차")
        Me.txtChasu = NewText("txtChasu", 760, 8, 50, "차수")
        Me.cmbChungYuhyung = NewCombo("cmbChungYuhyung", 8, 130, 880, "청구구분")
        Me.cmbsimsajogun = NewCombo("cmbsimsajogun", 8, 130, 1080, "심사조건")
        '
        ' row 2 supplementary claim (old batch), claim number, claim date, site ID, title, remark
        '
        Me.txtOldChasu = NewText("txtOldChasu", 70, 40, 50, "구차수")
        Me.cmbOldWeek = NewCombo("cmbOldWeek", 40, 100, 190, "구주차")
        Me.txtChungguNo = NewText("txtChungguNo", 370, 40, 60, "청구번호")
        Me.dtpNow = NewDate("dtpNow", 40, "yyyy-MM-dd", 100, 510, "청구일자")
        Me.txtSiteID = NewText("txtSiteID", 690, 40, 90, "사이트ID")
        Me.txtTitle = NewText("txtTitle", 830, 40, 180, "제목")
        Me.txtChamgo = NewText("txtChamgo", 1060, 40, 180, "참고")
        '
        ' row 3 split period, data move conditions
        '
        Me.chkSlice = NewOpt("chkSlice", "분납", False)
        Place(Me.chkSlice, 8, 72, 56, 24, "")
        Me.dtpISymd = NewDate("dtpISymd", 72, "yyyy-MM-dd", 100, 70, "")
        Me.dtpIEymd = NewDate("dtpIEymd", 72, "yyyy-MM-dd", 100, 180, "")
        Me.dtpSymd = NewDate("dtpSymd", 72, "yyyy-MM-dd", 100, 360, "이동기간")
        Me.dtpEymd = NewDate("dtpEymd", 72, "yyyy-MM-dd", 100, 470, "")
        Me.cmbYuhyung = NewCombo("cmbYuhyung", 72, 110, 620, "유형")
        Me.chkAll = NewOpt("chkAll", "전체차트", False)
        Place(Me.chkAll, 740, 72, 80, 24, "")
        Me.chkMoveNot = NewOpt("chkMoveNot", "이동안함", False)
        Place(Me.chkMoveNot, 825, 72, 80, 24, "")
        Me.txtMoveChamgo = NewText("txtMoveChamgo", 970, 72, 180, "이동참고")
        '
        ' row 4 check conditions
        '
        Me.chkDelete = NewOpt("chkDelete", "기존자료삭제", False)
        Me.chkNotEnd = NewOpt("chkNotEnd", "완료제외", False)
        Me.chkNotJumin = NewOpt("chkNotJumin", "주민번호점검안함", False)
        Me.chkNotDuplicate = NewOpt("chkNotDuplicate", "중복점검안함", False)
        Me.chkNotSk = NewOpt("chkNotSk", "상병점검안함", False)
        Me.chkNotCareAdmission = NewOpt("chkNotCareAdmission", "급여입원확인안함", False)
        Me.chkNotAdmission = NewOpt("chkNotAdmission", "진료확인번호점검안함", False)
        Me.pnlCheck.Controls.AddRange(New Control() {Me.chkDelete, Me.chkNotEnd, Me.chkNotJumin, Me.chkNotDuplicate,
                                                     Me.chkNotSk, Me.chkNotCareAdmission, Me.chkNotAdmission})
        Place(Me.pnlCheck, 8, 104, 880, 28, "")
        Me.pnlJabokiho.Name = "pnlJabokiho"
        Me.pnlJabokiho.Visible = False
        Place(Me.pnlJabokiho, 900, 104, 260, 28, "")
        Me.cmbJaboKiho1 = NewCombo("cmbJaboKiho1", 2, 160, 90, "자보기호", Me.pnlJabokiho)
        '
        ' Claim kinds
        '
        Me.lblKind = NewLabel("lblKind", "청구유형", 8, 140)
        Me.optAll = NewOpt("optAll", "전체(보험+급여)", True)
        Me.optBohum = NewOpt("optBohum", "건강보험", True)
        Me.optBoho = NewOpt("optBoho", "의료급여", True)
        Me.optNpboho = NewOpt("optNpboho", "정신과보호", True)
        Me.optNpNoon = NewOpt("optNpNoon", "정신과낮병동", True)
        Me.optSanjae = NewOpt("optSanjae", "산재", True)
        Me.optSanHu = NewOpt("optSanHu", "산재후유", True)
        Me.optJabo = NewOpt("optJabo", "자보", True)
        Me.optJaboLDRG = NewOpt("optJaboLDRG", "자보(장기)", True)
        Me.optDrg = NewOpt("optDrg", "DRG", True)
        Me.optDrgBohoon = NewOpt("optDrgBohoon", "DRG(보훈)", True)
        Me.optLDRG = NewOpt("optLDRG", "장기요양", True)
        Me.optLDRG4 = NewOpt("optLDRG4", "장기(보험)", True)
        Me.optLDRG5 = NewOpt("optLDRG5", "장기(급여)", True)
        Me.optWDRG = NewOpt("optWDRG", "완화의료", True)
        Me.optWDRG4 = NewOpt("optWDRG4", "완화(보험)", True)
        Me.optWDRG5 = NewOpt("optWDRG5", "완화(급여)", True)
        Me.optTusuk = NewOpt("optTusuk", "투석정액", True)
        Me.optHomeHospice = NewOpt("optHomeHospice", "가정형완화", True)
        Me.optHomeHospice4 = NewOpt("optHomeHospice4", "가정형(보험)", True)
        Me.optHomeHospice5 = NewOpt("optHomeHospice5", "가정형(급여)", True)
        Me.optIlban = NewOpt("optIlban", "일반", True)
        Me.optBohoon = NewOpt("optBohoon", "보훈", True)
        Me.optBohoonLDRG = NewOpt("optBohoonLDRG", "보훈(장기)", True)
        Me.optNosuk = NewOpt("optNosuk", "노숙/외국인", True)
        Me.opt100 = NewOpt("opt100", "100%", True)
        Me.pnlKind.Controls.AddRange(New Control() {Me.optAll, Me.optBohum, Me.optBoho, Me.optNpboho, Me.optNpNoon, Me.optSanjae,
            Me.optSanHu, Me.optJabo, Me.optJaboLDRG, Me.optDrg, Me.optDrgBohoon, Me.optLDRG, Me.optLDRG4, Me.optLDRG5,
            Me.optWDRG, Me.optWDRG4, Me.optWDRG5, Me.optTusuk, Me.optHomeHospice, Me.optHomeHospice4, Me.optHomeHospice5,
            Me.optIlban, Me.optBohoon, Me.optBohoonLDRG, Me.optNosuk, Me.opt100})
        Place(Me.pnlKind, 80, 136, 1180, 88, "")
        '
        ' Archive prints
        '
        Me.lblBo = NewLabel("lblBo", "보관용출력", 8, 236)
        Me.optBoBohum = NewOpt("optBoBohum", "보험", True)
        Me.optBoBoho = NewOpt("optBoBoho", "의료급여", True)
        Me.optBoIlban = NewOpt("optBoIlban", "일반", True)
        Me.optBoJabo = NewOpt("optBoJabo", "자보", True)
        Me.optBoJaboLDRG = NewOpt("optBoJaboLDRG", "장기요양(자보)", True)
        Me.optBoSanjae = NewOpt("optBoSanjae", "산재", True)
        Me.optBoSanHu = NewOpt("optBoSanHu", "산재후유증상", True)
        Me.optBo100 = NewOpt("optBo100", "100%", True)
        Me.optBoNpboho = NewOpt("optBoNpboho", "정신과보호", True)
        Me.optBoNpNoon = NewOpt("optBoNpNoon", "정신과낮병동", True)
        Me.optBoDrg = NewOpt("optBoDrg", "DRG", True)
        Me.optBoDrgBohoon = NewOpt("optBoDrgBohoon", "DRG(보훈무자격)", True)
        Me.optBoLDRG4 = NewOpt("optBoLDRG4", "장기요양(보험)", True)
        Me.optBoLDRG5 = NewOpt("optBoLDRG5", "장기요양(의급)", True)
        Me.optBoWDRG4 = NewOpt("optBoWDRG4", "완화의료(보험)", True)
        Me.optBoWDRG5 = NewOpt("optBoWDRG5", "완화의료(의급)", True)
        Me.optBoNosuk = NewOpt("optBoNosuk", "외국인/노숙자", True)
        Me.optBoBohoon = NewOpt("optBoBohoon", "보훈(무자격)", True)
        Me.optBoBohoonLDRG = NewOpt("optBoBohoonLDRG", "보훈(장기요양)", True)
        Me.optBoTusuk = NewOpt("optBoTusuk", "의료급여투석정액", True)
        Me.optBoHomeHospice4 = NewOpt("optBoHomeHospice4", "가정형완화(보험)", True)
        Me.optBoHomeHospice5 = NewOpt("optBoHomeHospice5", "가정형완화(의급)", True)
        Me.optBoHerbs = NewOpt("optBoHerbs", "한방첩약시범사업", True)
        Me.optBo = NewOpt("optBo", "시설기호별", True)
        Me.optBohoKiho = NewOpt("optBohoKiho", "의급기호별", True)
        Me.optNpKiho = NewOpt("optNpKiho", "정신과기호별", True)
        Me.optLDRGKiho = NewOpt("optLDRGKiho", "장기기호별", True)
        Me.optWDRGKiho = NewOpt("optWDRGKiho", "완화기호별", True)
        Me.optJaboKiho = NewOpt("optJaboKiho", "자보기호별", True)
        Me.optBOJaboLDRGKiho = NewOpt("optBOJaboLDRGKiho", "자보장기기호별", True)
        Me.OptSjKiho = NewOpt("OptSjKiho", "산재기호별", True)
        Me.chkBoPrintAll = NewOpt("chkBoPrintAll", "전체청구차트", False)
        Me.pnlBo.Controls.AddRange(New Control() {Me.optBoBohum, Me.optBoBoho, Me.optBoIlban, Me.optBoJabo, Me.optBoJaboLDRG,
            Me.optBoSanjae, Me.optBoSanHu, Me.optBo100, Me.optBoNpboho, Me.optBoNpNoon, Me.optBoDrg, Me.optBoDrgBohoon,
            Me.optBoLDRG4, Me.optBoLDRG5, Me.optBoWDRG4, Me.optBoWDRG5, Me.optBoNosuk, Me.optBoBohoon, Me.optBoBohoonLDRG,
            Me.optBoTusuk, Me.optBoHomeHospice4, Me.optBoHomeHospice5, Me.optBoHerbs, Me.optBo, Me.optBohoKiho, Me.optNpKiho,
            Me.optLDRGKiho, Me.optWDRGKiho, Me.optJaboKiho, Me.optBOJaboLDRGKiho, Me.OptSjKiho, Me.chkBoPrintAll})
        Place(Me.pnlBo, 80, 232, 1180, 124, "")
        '
        ' EDI receivers
        '
        Me.lblEDIRecv = NewLabel("lblEDIRecv", "EDI수신", 8, 368)
        Me.optEDIHira = NewOpt("optEDIHira", "심평원", False)
        Me.OptEDIJabo = NewOpt("OptEDIJabo", "자보", False)
        Me.OptEDISanjae = NewOpt("OptEDISanjae", "산재", False)
        Me.optEDIHira.Checked = True
        Me.pnlEDIRecv.Controls.AddRange(New Control() {Me.optEDIHira, Me.OptEDIJabo, Me.OptEDISanjae})
        Place(Me.pnlEDIRecv, 80, 364, 400, 28, "")
        '
        'pnlButtons: screen buttons
        '
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Dock = DockStyle.Top
        Me.pnlButtons.Height = 44
        Me.pnlButtons.Padding = New Padding(4)
        Me.btnCheck = NewButton("btnCheck", "청구검색")
        Me.btnEDIReady = NewButton("btnEDIReady", "EDI준비")
        Me.btnEDI = NewButton("btnEDI", "EDI송수신")
        Me.btnEDI.AutoExpandOnClick = True
        Me.btnEDISanjae = NewButton("btnEDISanjae", "산재EDI")
        Me.btnEDISanjae.AutoExpandOnClick = True
        Me.btnSimsa = NewButton("btnSimsa", "화면심사")
        Me.btnChungMyungdan = NewButton("btnChungMyungdan", "청구명단")
        Me.btnChungboPrint = NewButton("btnChungboPrint", "보관용출력")
        Me.btnChungHyunHyang = NewButton("btnChungHyunHyang", "청구현황")
        Me.btnChungHyunHyangDetail = NewButton("btnChungHyunHyangDetail", "청구세부현황")
        Me.btnDataMove = NewButton("btnDataMove", "자료이동")
        Me.btnList = NewButton("btnList", "청구리스트")
        Me.btnEDIBohun = NewButton("btnEDIBohun", "보훈명단")
        Me.btnComwelAPI = NewButton("btnComwelAPI", "산재API")
        Me.btnDocIlsu = NewButton("btnDocIlsu", "의사일수")
        Me.btnExit = NewButton("btnExit", "종료")
        Me.pnlButtons.Controls.AddRange(New Control() {Me.btnCheck, Me.btnEDIReady, Me.btnEDI, Me.btnEDISanjae, Me.btnSimsa,
            Me.btnChungMyungdan, Me.btnChungboPrint, Me.btnChungHyunHyang, Me.btnChungHyunHyangDetail, Me.btnDataMove,
            Me.btnList, Me.btnEDIBohun, Me.btnComwelAPI, Me.btnDocIlsu, Me.btnExit})
        '
        'sprChasu: batch list
        '
        Me.sprChasu.Name = "sprChasu"
        Me.sprChasu.Dock = DockStyle.Fill
        Me.sprChasu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChasu_Sheet1})
        Me.sprChasu_Sheet1.SheetName = "차수"
        Me.sprChasu_Sheet1.RowCount = 0
        '
        'frmChungGu
        '
        Me.AutoScaleMode = AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1280, 860)
        Me.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.Controls.Add(Me.sprChasu)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.pnlJogun)
        Me.Name = "frmChungGu"
        Me.StartPosition = FormStartPosition.Manual
        Me.Text = "청구업무"
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlJogun.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ' ---- Layout helpers (InitializeComponent only) ----

    ''' <summary>Adds c to parent (pnlJogun unless given) at x, y with width w; a caption puts a LabelX in front.</summary>
    Private Sub Place(c As Control, x As Integer, y As Integer, w As Integer, h As Integer, caption As String, Optional parent As Control = Nothing)
        If parent Is Nothing Then parent = Me.pnlJogun
        If caption <> "" Then
            parent.Controls.Add(New LabelX() With {.Text = caption, .Location = New Point(x - 70, y), .Size = New Size(66, h),
                                                   .TextAlignment = StringAlignment.Far})
        End If
        c.Location = New Point(x, y)
        c.Size = New Size(w, h)
        parent.Controls.Add(c)
    End Sub

    Private Function NewCombo(name As String, y As Integer, w As Integer, Optional x As Integer = 70, Optional caption As String = "사업자", Optional parent As Control = Nothing) As ComboBoxEx
        Dim c As New ComboBoxEx() With {.Name = name, .DropDownStyle = ComboBoxStyle.DropDownList}
        Place(c, x, y, w, 24, caption, parent)
        Return c
    End Function

    Private Function NewDate(name As String, y As Integer, fmt As String, w As Integer, x As Integer, caption As String) As DateTimePicker
        Dim c As New DateTimePicker() With {.Name = name, .Format = DateTimePickerFormat.Custom, .CustomFormat = fmt}
        Place(c, x, y, w, 24, caption)
        Return c
    End Function

    Private Function NewText(name As String, x As Integer, y As Integer, w As Integer, caption As String) As TextBoxX
        Dim c As New TextBoxX() With {.Name = name}
        Place(c, x, y, w, 24, caption)
        Return c
    End Function

    Private Function NewOpt(name As String, text As String, radio As Boolean) As CheckBoxX
        Return New CheckBoxX() With {.Name = name, .Text = text, .AutoSize = True,
                                     .CheckBoxStyle = If(radio, eCheckBoxStyle.RadioButton, eCheckBoxStyle.CheckBox)}
    End Function

    Private Function NewLabel(name As String, text As String, x As Integer, y As Integer) As LabelX
        Dim c As New LabelX() With {.Name = name, .Text = text, .FontBold = True}
        Place(c, x, y, 70, 24, "")
        Return c
    End Function

    ' Option group: radio-style CheckBoxX items of one group clear each other.
    Private Function NewGroup(framed As Boolean) As FlowLayoutPanel
        Return New FlowLayoutPanel() With {.BorderStyle = If(framed, BorderStyle.FixedSingle, BorderStyle.None), .WrapContents = True}
    End Function

    Private Function NewButton(name As String, text As String) As ButtonX
        Return New ButtonX() With {.Name = name, .Text = text, .Size = New Size(82, 32)}
    End Function

End Class
