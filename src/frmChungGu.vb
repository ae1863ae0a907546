Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon

''' <summary>
''' Main claims window: picks the claim conditions (business, claim month, week, in/outpatient, claim kind, batch)
''' and opens each screen. The screens get this form in their constructor and read the conditions through Jogun.
''' </summary>
Partial Public Class frmChungGu

    ''' <summary>Stop request: the sub-screens' long loops check it on every record and stop.</summary>
    Public subFormEnd As Boolean = False
    ''' <summary>A sub-screen is working: the window does not close meanwhile.</summary>
    Public subFormIng As Boolean = False
    ''' <summary>Screen review is handling a list click (set and cleared by frmSimsa).</summary>
    Public ClickChk As Boolean = False

    ''' <summary>
    ''' Holds the claim conditions for the screens opened from here. Jogun refills it before each
    ''' opening, and a double-click on the batch list also refills it. Each screen gets it through
    ''' its deR property.
    ''' </summary>
    Private deR As DBEntri
    ''' <summary>
    ''' Stays False while Load fills the combos, dates and options, so the change handlers skip
    ''' ChungNoRead and ChasuListShow until the form is ready. Load sets it True just before the one
    ''' list load it does itself.
    ''' </summary>
    Private formLoaded As Boolean = False
    ' Claim kind option -> (claim group, first type, last type)
    Private kindList As List(Of Tuple(Of CheckBoxX, String, String, String))
    ' Last eligibility answer that careRequest got (careRead returns it)
    Private careJumin As String = ""
    ''' <summary>
    ''' careYmd and careJumin together form the key that careRead matches. careRequest clears both
    ''' first, so a failed request leaves nothing that matches.
    ''' </summary>
    Private careYmd As String = ""
    ''' <summary>
    ''' careRequest replaces it only after a successful request; careRead returns it only when its
    ''' key matches.
    ''' </summary>
    Private careR As careRecord

    ''' <summary>
    ''' Builds the claim-kind table, hooks every kind option to the shared condition handler, then
    ''' builds both EDI drop-down menus from code/label strings.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' k only shortens Tuple.Create. Each tuple is (option, claim group, first type, last
        ' type). For example, optAll gives group "b" with types "04" to "05", so Jogun's range
        ' covers both insurance and medical aid, and DataRead's BETWEEN reads both.
        Dim k = Function(o As CheckBoxX, g As String, s As String, e As String) Tuple.Create(o, g, s, e)
        ' Order matters: Jogun takes the first checked entry, and KindSet searches in this order.
        ' Several options share one group letter with different ranges: "l" has 04-05, 04-04 and
        ' 05-05.
        kindList = New List(Of Tuple(Of CheckBoxX, String, String, String)) From {
            k(optAll, "b", "04", "05"), k(optBohum, "b", "04", "04"), k(optBoho, "b", "05", "05"),
            k(optNpboho, "n", "05", "05"), k(optNpNoon, "p", "05", "05"), k(optSanjae, "s", "08", "08"),
            k(optSanHu, "f", "08", "08"), k(optJabo, "j", "07", "07"), k(optJaboLDRG, "k", "07", "07"),
            k(optDrg, "d", "04", "05"), k(optDrgBohoon, "o", "04", "04"), k(optLDRG, "l", "04", "05"),
            k(optLDRG4, "l", "04", "04"), k(optLDRG5, "l", "05", "05"), k(optWDRG, "w", "04", "05"),
            k(optWDRG4, "w", "04", "04"), k(optWDRG5, "w", "05", "05"), k(optTusuk, "t", "05", "05"),
            k(optHomeHospice, "x", "04", "05"), k(optHomeHospice4, "x", "04", "04"), k(optHomeHospice5, "x", "05", "05"),
            k(optIlban, "i", "06", "06"), k(optBohoon, "m", "04", "04"), k(optBohoonLDRG, "u", "04", "04"),
            k(optNosuk, "c", "05", "05"), k(opt100, "a", "09", "09")}
        ' Every kind option shares jogun_Changed with optIb and optWe. That handler ignores the
        ' option being unchecked, so one change reloads the batch list once.
        For Each t In kindList
            AddHandler t.Item1.CheckedChanged, AddressOf jogun_Changed
        Next

        ' EDI menus: each item's code is a frmEDI.programLoad / programLoad_sanjae code, labelled for what it opens.
        EDIMenuSet(btnEDI, {"3101 변환", "3102 변환송신", "3103 송신", "3104 매핑오류", "3105 변환오류", "3106 송신내역",
                            "3201 수신", "3202 수신변환", "3203 수신내역", "3301 재료대신고", "3302 자체조제신고",
                            "3401 접수증", "3402 보험심사결과", "3403 의료급여심사결과", "3404 심사총괄", "3405 수탁심사결과",
                            "3406 수탁추가심사결과", "3501 보완요청", "3502 보완제출", "3601 보험정산", "3602 의료급여정산",
                            "3603 수탁정산", "3701 결정서(이의신청)", "3702 결정서(재심사조정청구)", "3703 결정서(정산심사)",
                            "5101 자보 변환", "5102 자보 변환송신", "5103 자보 송신", "5104 자보 매핑오류", "5105 자보 변환오류",
                            "5106 자보 송신내역", "5201 자보 수신", "5202 자보 수신변환", "5203 자보 수신내역",
                            "5301 자보 재료대신고", "5303 자보 비용산정통보서", "5401 자보 접수증", "5402 자보 심사결과",
                            "5403 자보 이의제기결과", "5404 자보 정산심사결과", "6001 심사결과 리스트", "6002 심사결과 현황",
                            "8001 EDI 설정", "8002 송신환경", "8003 수신환경", "8004 버전정보"})
        ' Codes from 9000 up go to this menu; EDIMenu_Click uses that threshold to choose
        ' programLoad_sanjae.
        EDIMenuSet(btnEDISanjae, {"9101 산재 변환", "9102 산재 변환송신", "9103 산재 송신", "9104 산재 매핑오류",
                                  "9105 산재 변환오류", "9106 산재 송신내역", "9201 산재 수신", "9202 산재 수신변환",
                                  "9203 산재 수신내역", "9501 산재 EDI 설정", "9502 송신환경", "9503 수신환경", "9504 버전정보"})
    End Sub

    ''' <summary>
    ''' Each string must start with a four-digit code, then one separator, then the label. For
    ''' example, "3101 변환" gives Name "mnu3101", Text "변환" and Tag 3101. A code that is not numeric
    ''' makes CLng throw.
    ''' </summary>
    Private Sub EDIMenuSet(btn As ButtonX, items As String())
        For Each s In items
            ' The numeric code sits in Tag, so the click handler sends it on without parsing the
            ' text.
            Dim it As New ButtonItem With {.Name = "mnu" & Strings.Left(s, 4), .Text = Mid(s, 6), .Tag = CLng(Strings.Left(s, 4))}
            AddHandler it.Click, AddressOf EDIMenu_Click
            btn.SubItems.Add(it)
        Next
    End Sub

#Region "Load and condition changes"
    ''' <summary>
    ''' Fills the combos, then sets the dates and options while formLoaded is still False, so their
    ''' handlers do nothing. After that it applies the business settings, shows the claim number,
    ''' and loads the batch list once.
    ''' </summary>
    Private Sub frmChungGu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboSaupSet(cmbSaup)
        ComboBaseListSet(6, cmbWeek)
        ComboBaseListSet(6, cmbOldWeek)
        ' ComboFill selects index 0, so type "04" and claim type 0 are the starting values.
        ComboFill(cmbYuhyung, New Dictionary(Of String, String) From {
                  {"04", "04 건강보험"}, {"05", "05 의료급여"}, {"06", "06 일반"}, {"07", "07 자보"},
                  {"08", "08 산재"}, {"09", "09 보험100%"}, {"00", "00 전체"}})
        ' Integer keys: SelectedValue is compared both with 1 and with "1".
        ComboFill(cmbChungYuhyung, New Dictionary(Of Integer, String) From {{0, "0 원청구"}, {1, "1 보완청구"}, {2, "2 추가청구"}})

        Dim today As Date = Date.Today
        dtpMonth.Value = today
        dtpNow.Value = today
        ' The search range and the split period both start as the first of the current month
        ' through today.
        dtpSymd.Value = New Date(today.Year, today.Month, 1)
        dtpEymd.Value = today
        dtpISymd.Value = New Date(today.Year, today.Month, 1)
        dtpIEymd.Value = today
        optWe.Checked = True
        optAll.Checked = True

        SaupSetting()
        ' The next number is padded to four digits; 7 shows as "0007".
        txtChungguNo.Text = Format(Val(ChungNoRead()), "0000")
        formLoaded = True
        ChasuListShow()
    End Sub

    ''' <summary>
    ''' A BindingSource over a Dictionary lists KeyValuePair items, so "Key" and "Value" can serve
    ''' as the member names. SelectedValue then returns the typed key.
    ''' </summary>
    Private Sub ComboFill(Of TKey)(cmb As ComboBoxEx, items As Dictionary(Of TKey, String))
        cmb.DisplayMember = "Value"
        cmb.ValueMember = "Key"
        cmb.DataSource = New BindingSource(items, Nothing)
        cmb.SelectedIndex = 0
    End Sub

    ''' <summary>The business's Western/Korean medicine setting and whether it claims by week.</summary>
    Private Sub SaupSetting()
        ' Appending "" turns a Nothing SelectedValue into an empty string. Val then gives 0, which
        ' is read as "no business chosen".
        Dim saup As String = Trim(cmbSaup.SelectedValue & "")
        If Val(saup) < 1 Then Exit Sub
        ' kSetup11 = "Y" marks the business as Korean medicine. The two check boxes are kept
        ' opposite, and Jogun reads chkHan for dbYh.
        Dim han As Boolean = UCase(WKSREC(saup).kSetup11) = "Y"
        chkHan.Checked = han
        chkYang.Checked = Not han
        ' Only a business that claims by week picks a week.
        cmbWeek.Enabled = UCase(WKSREC(saup).kSetup12) = "Y"
        ' A disabled week combo is reset to its first item, so Jogun reads that item's value and
        ' not a week left from another business.
        If Not cmbWeek.Enabled AndAlso cmbWeek.Items.Count > 0 Then cmbWeek.SelectedIndex = 0
    End Sub

    Private Sub cmbSaup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSaup.SelectedIndexChanged
        ' Same load guard as the other change handlers.
        If Not formLoaded Then Exit Sub
        SaupSetting()
        ChasuListShow()
    End Sub

    Private Sub dtpMonth_ValueChanged(sender As Object, e As EventArgs) Handles dtpMonth.ValueChanged
        If Not formLoaded Then Exit Sub
        ' Claim numbers are counted per claim month, so a month change must recompute the number
        ' before the list is reloaded.
        txtChungguNo.Text = Format(Val(ChungNoRead()), "0000")
        ChasuListShow()
    End Sub

    ''' <summary>
    ''' Also receives every kind option through AddHandler. Acting only when sender is now checked
    ''' skips the event of the option being cleared.
    ''' </summary>
    Private Sub jogun_Changed(sender As Object, e As EventArgs) Handles optIb.CheckedChanged, optWe.CheckedChanged
        If formLoaded AndAlso CType(sender, CheckBoxX).Checked Then ChasuListShow()
    End Sub

    Private Sub cmbJaboKiho1_DropDown(sender As Object, e As EventArgs) Handles cmbJaboKiho1.DropDown
        ' Car-insurer codes: those in the current batch's checked claims
        cmbJaboKiho1.Items.Clear()
        cmbJaboKiho1.Items.Add("00 전체")
        ' Short-circuit order matters. Jogun refills deR and may show a message; then the batch
        ' must be non-empty and the statement table must exist. If any of these fails, the list
        ' keeps only the "all" entry.
        If Jogun(deR) AndAlso deR.dbChasu <> "" AndAlso TableExist(myCon, "gumsaek", deR.dbGDbName, "gi" & deR.dbGFile, False) Then
            Dim dt = My_SELECT(myCon, $"SELECT DISTINCT gi_saupkiho FROM gi{deR.dbGFile}
                                   WHERE gi_yuhyung = '07' AND gi_saup = @Saup AND gi_weibgu = @Weibgu ORDER BY gi_saupkiho",
                               deR.dbGDbName, New With {.Saup = deR.dbSaup, .Weibgu = deR.dbWeibgu})
            ' Blank insurer codes are skipped. DISTINCT with ORDER BY keeps the list unique and
            ' sorted.
            For Each r As DataRow In dt.Rows
                If Trim(r(0) & "") <> "" Then cmbJaboKiho1.Items.Add(Trim(r(0) & ""))
            Next
        End If
        ' Always selects the "all" entry, even after refilling.
        cmbJaboKiho1.SelectedIndex = 0
    End Sub

    Private Sub frmChungGu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The question is asked only while a sub-screen is working. Any answer but Yes cancels the
        ' close.
        If subFormIng AndAlso Msg("작업중인 화면이 있습니다. 종료하시겠습니까?", MessageBoxButtons.YesNo, 0, "") <> DialogResult.Yes Then
            e.Cancel = True
            Exit Sub
        End If
        ' Stops the sub-screens' loops.
        subFormEnd = True
    End Sub

    ''' <summary>
    ''' Goes through FormClosing, so the working-screen check applies here too.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region "Claim conditions"
    ''' <summary>
    ''' Fills odeR with the screen's claim conditions. Without a business, in/outpatient or claim kind, or with a
    ''' wrong batch or split period, shows a message and returns False.
    ''' </summary>
    Public Function Jogun(ByRef odeR As DBEntri) As Boolean
        ' Checks run in order, and the first failure shows its message and returns False. Only the
        ' business, batch and split-period failures move the focus.
        Dim saup As String = Trim(cmbSaup.SelectedValue & "")
        If Val(saup) < 1 Then
            Msg("사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "") : cmbSaup.Focus() : Return False
        End If
        If Not optIb.Checked AndAlso Not optWe.Checked Then
            Msg("입원/외래를 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Return False
        End If
        ' If several kind options are checked, the earliest one in kindList wins.
        Dim kind = kindList.FirstOrDefault(Function(t) t.Item1.Checked)
        If kind Is Nothing Then
            Msg("청구유형을 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Return False
        End If
        ' An empty batch passes. It then adds nothing to dbGFile, and DataRead and the insurer
        ' drop-down reject it.
        Dim chasu As String = Trim(txtChasu.Text)
        If chasu <> "" AndAlso Not IsNumeric(chasu) Then
            Msg("차수를 확인하세요.!!", MessageBoxButtons.OK, 1, "") : txtChasu.Focus() : Return False
        End If
        ' Dates are compared without time, and only when a split period is on.
        If chkSlice.Checked AndAlso dtpISymd.Value.Date > dtpIEymd.Value.Date Then
            Msg("분납기간을 확인하세요.!!", MessageBoxButtons.OK, 1, "") : dtpISymd.Focus() : Return False
        End If

        ' Only a fresh record is initialised (other values the caller filled stay).
        If odeR.dbYm Is Nothing Then odeR.Initialize()
        With odeR
            .dbSaup = saup
            ' Korean medicine becomes "H", anything else "Y". ChasuListLoad and GetDBName recode
            ' this value again.
            .dbYh = If(chkHan.Checked, "H", "Y")
            .dbYm = Format(dtpMonth.Value, "yyyyMM")
            ' Inpatient is "1" and outpatient "2"; DataRead and the statement queries filter on
            ' this value.
            .dbWeibgu = If(optIb.Checked, "1", "2")
            .dbWeek = Trim(cmbWeek.SelectedValue & "")
            .dbOldWeek = Trim(cmbOldWeek.SelectedValue & "")
            .dbSde = "e"
            .dbGubun = kind.Item2
            .dbSYuhyung = kind.Item3
            .dbEYuhyung = kind.Item4
            ' The single type starts as the first of the range, so a range kind such as 04-05
            ' reports "04".
            .dbYuhyung = kind.Item3
            .dbChasu = chasu
            .dbOldChasu = Trim(txtOldChasu.Text)
            ' The combo keys are integers 0 to 2; Val of the key text gives the Short claim type.
            .dbChunggu = CShort(Val(cmbChungYuhyung.SelectedValue & ""))
            ' gFile = sde + gubun + chasu + ym
            .dbGFile = .dbSde & .dbGubun & .dbChasu & .dbYm
            ' With sde "e", group "b" and batch "3", the file name is "eb3" plus the yyyyMM month,
            ' and the statement table is "gi" plus that name. GetDBName gets "Y" only for Korean
            ' medicine.
            .dbGDbName = GetDBName(.dbWeibgu, saup, If(.dbYh = "H", "Y", "N"))
            .dbJDbName = If(.dbYh = "H", WSREC.MisDir, WSREC.JinryoDir) & saup
            ' Claim period: the split period when split, else the whole claim month
            If chkSlice.Checked Then
                ' The split period's dates are written as yyyyMMdd, the same form as the
                ' whole-month case below.
                .dbSymd = Format(dtpISymd.Value, "yyyyMMdd")
                .dbEymd = Format(dtpIEymd.Value, "yyyyMMdd")
            Else
                .dbSymd = .dbYm & "01"
                ' DaysInMonth gives the real last day, so February of a leap year ends in "29".
                .dbEymd = .dbYm & Format(Date.DaysInMonth(dtpMonth.Value.Year, dtpMonth.Value.Month), "00")
            End If
            ' The main window has no chart range, so all charts
            .dbSChart = ""
            ' An empty start and a run of '~', which sorts after digits and letters in ASCII
            ' order, bound every chart number.
            .dbEChart = "~~~~~~~~~~"
        End With
        Return True
    End Function

    ''' <summary>
    ''' EDI preparation conditions: checks the service contract (checkAS), batch, site ID and title, and fills odeR with the claim number and send details.
    ''' </summary>
    Public Function EDIReadyJogun(ByRef odeR As DBEntri, ByVal checkAS As Boolean, ByVal showMsg As Boolean) As Boolean
        ' Only the first failing check sets the text, so one message at most is shown.
        Dim msgText As String = ""
        If Not checkAS Then
            msgText = "A/S 계약기간이 지났습니다. 담당자에게 문의하세요.!!"
        ElseIf Trim(odeR.dbChasu) = "" Then
            msgText = "차수를 입력하세요.!!"
        ElseIf Trim(txtSiteID.Text) = "" Then
            msgText = "사이트ID를 확인하세요.!!"
        ElseIf Trim(txtTitle.Text) = "" Then
            msgText = "청구 제목을 입력하세요.!!"
        End If
        If msgText <> "" Then
            ' With showMsg False the caller gets a plain False and no dialog appears.
            If showMsg Then Msg(msgText, MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' The claim number is refreshed only when the box is empty or zero; a typed number is
        ' kept.
        If Val(txtChungguNo.Text) < 1 Then txtChungguNo.Text = Format(Val(ChungNoRead()), "0000")
        With odeR
            ' Val drops the padding, so "0007" is stored as "7".
            .dbChungguNO = CStr(Val(txtChungguNo.Text))
            .dbSiteID = Trim(txtSiteID.Text)
            ' The send ID's 9th character on is the department ID (the site ID is the first 8)
            Dim sendID As String = If(UCase(.dbGubun) = "S" OrElse UCase(.dbGubun) = "F", WKSREC(.dbSaup).kSetup5, WKSREC(.dbSaup).EdiAcceptID) & ""
            .dbBuseoID = Trim(Mid(sendID, 9))
            .dbTitle = Trim(txtTitle.Text)
            .dbChamgo = Trim(txtChamgo.Text)
            .dbCymd = Format(dtpNow.Value, "yyyyMMdd")
            ' The group letter is stored in upper case for the EDI program.
            .dbPGubun = UCase(.dbGubun)
            .dbPVersion = Trim(WSREC.EdiDir)
        End With
        Return True
    End Function

    ''' <summary>The claim month's next claim number (highest in chasu + 1).</summary>
    Public Function ChungNoRead() As String
        TableExist(myCon, "", WSREC.DBDir, "chasu", True)
        ' IFNULL makes a month with no rows start at 1; a month whose highest number is 12 returns
        ' 13.
        Return CStr(DpQuerySingle(Of Long)(myCon, "SELECT IFNULL(MAX(chasu_chungno), 0) + 1 FROM chasu WHERE chasu_ym = @Ym",
                                           New With {.Ym = Format(dtpMonth.Value, "yyyyMM")}, WSREC.DBDir))
    End Function
#End Region

#Region "Batch list"
    ''' <summary>
    ''' Batch list (chasulist) of the current conditions. Columns: 0 lock, 1 batch, 4 claim type, 12 Auto (cl_auto), 13 yuhyung, 14 week, 15 chunggu.
    ''' Gubun 3 = screen review (all), 4 = EDI preparation (no additional claims).
    ''' </summary>
    Public Function ChasuListLoad(ByVal Gubun As Integer) As DataTable
        ' A separate record is used so deR stays unchanged. If Jogun fails, its message is shown
        ' and Nothing is returned, which ChasuListShow treats as an empty list.
        Dim jr As New DBEntri
        If Not Jogun(jr) Then Return Nothing
        Dim sql As String = "SELECT cl_lock AS 잠금, cl_chasu AS 차수,
                CASE cl_yuhyung WHEN '04' THEN '04 건강보험' WHEN '05' THEN '05 의료급여' WHEN '06' THEN '06 일반'
                     WHEN '07' THEN '07 자보' WHEN '08' THEN '08 산재' WHEN '09' THEN '09 보험100%' ELSE cl_yuhyung END AS 유형,
                CASE WHEN cl_week = '0' THEN '월단위' WHEN cl_week BETWEEN '1' AND '6' THEN CONCAT(cl_week, '주차') ELSE '월통합' END AS 주차,
                CASE WHEN cl_chunggu = '1' THEN '보완청구' WHEN cl_chunggu = '2' AND cl_etc3 = '1' THEN '추가청구'
                     WHEN cl_chunggu IN ('2', '4') THEN '누락청구' WHEN cl_chunggu = '3' THEN '분리청구' ELSE '원청구' END AS 청구유형,
                DATE_FORMAT(cl_symd, '%Y-%m-%d') AS 시작일자, DATE_FORMAT(cl_eymd, '%Y-%m-%d') AS 종료일자,
                cl_chungno AS 청구번호, cl_jupsuno AS 접수번호, DATE_FORMAT(cl_jupsudate, '%Y-%m-%d') AS 접수일자,
                cl_inuser AS 작업자, DATE_FORMAT(cl_indate, '%Y-%m-%d %H:%i') AS 작업일시,
                cl_auto AS Auto, cl_yuhyung AS yuhyung, cl_week AS week, cl_chunggu AS chunggu, cl_gubun AS gubun
              FROM chasulist
             WHERE cl_yh = @Yh AND cl_saup = @Saup AND cl_ym = @Ym AND cl_weibgu = @Weibgu
               AND cl_sde = @Sde AND cl_gubun = @Gubun AND cl_dc <> '1'"
        ' Gubun 4 leaves out the rows labelled additional claims (chunggu 2 with etc3 1); every
        ' other Gubun value adds no filter.
        If Gubun = 4 Then sql &= " AND NOT (cl_chunggu = '2' AND cl_etc3 = '1')"
        sql &= " ORDER BY cl_chasu, cl_yuhyung, cl_week"
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
        ' chasulist stores Korean medicine as "1" and else "0", so "H"/"Y" is recoded here.
        Dim dt = My_SELECT(myCon, sql, WSREC.DBDir, New With {.Yh = If(jr.dbYh = "H", "1", "0"), .Saup = jr.dbSaup, .Ym = jr.dbYm,
                                                             .Weibgu = jr.dbWeibgu, .Sde = jr.dbSde, .Gubun = jr.dbGubun})
        ' The lock column is a check box, so it becomes Boolean.
        Dim lockCol = dt.Columns.Add("잠금여부", GetType(Boolean))
        ' NULL becomes False; any other value goes through CBool, so the check-box column gets a
        ' real Boolean.
        For Each r As DataRow In dt.Rows
            r(lockCol) = Not IsDBNull(r("잠금")) AndAlso CBool(r("잠금"))
        Next
        ' Removing the original column, renaming the new one and moving it to ordinal 0 keeps "잠금"
        ' as column 0, where the grid expects the lock.
        dt.Columns.Remove("잠금")
        lockCol.ColumnName = "잠금"
        lockCol.SetOrdinal(0)
        Return dt
    End Function

    ''' <summary>Locks ("1") or unlocks ("0") a batch.</summary>
    Public Sub chasuListEnd(ByVal clAuto As Double, ByVal nLock As String)
        ' After trimming, any nLock other than "1" unlocks. Each change stores the current user
        ' and the server time.
        My_EXECUTE(myCon, "UPDATE chasulist SET cl_lock = @Lock, cl_upuser = @User, cl_update = NOW() WHERE cl_auto = @Auto",
                   WSREC.DBDir, New With {.Lock = If(Trim(nLock) = "1", 1, 0), .User = cUsrR.ID, .Auto = clAuto})
    End Sub

    ''' <summary>
    ''' The grid is unbound and emptied first, so an empty or failed load leaves no rows from the
    ''' last conditions.
    ''' </summary>
    Private Sub ChasuListShow()
        Dim dt = ChasuListLoad(3)
        With sprChasu.Sheets(0)
            .DataSource = Nothing
            .RowCount = 0
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then .DataSource = dt
        End With
    End Sub

    Private Sub sprChasu_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprChasu.CellDoubleClick
        ' Refills this form's own deR, the one the screen buttons pass on.
        sprChasuCellDoubleClick(deR, sprChasu.Sheets(0), e)
    End Sub

    ''' <summary>Moves the batch, its type, week and claim type picked in the batch list into the conditions and refills odeR.</summary>
    Public Sub sprChasuCellDoubleClick(ByRef odeR As DBEntri, ByVal sheet As SheetView, ByVal e As CellClickEventArgs)
        ' A click outside the data rows, such as on a header, is ignored.
        If e.Row < 0 OrElse e.Row >= sheet.RowCount Then Exit Sub
        ' Cells are read by column name, so the grid's column order does not matter.
        Dim cell = Function(key As String) Trim(sheet.Cells(e.Row, sheet.Columns(key).Index).Value & "")
        ' The kind is set before Jogun so the group and type range match the row.
        KindSet(cell("gubun"), cell("yuhyung"))
        txtChasu.Text = cell("차수")
        ' FindString matches a prefix; with no match, the week stays as it was.
        Dim wk = cmbWeek.FindString(cell("week"))
        If wk >= 0 Then cmbWeek.SelectedIndex = wk
        Dim cg = Val(cell("chunggu"))
        cmbChungYuhyung.SelectedValue = If(cg = 1 OrElse cg = 2, CInt(cg), 0)
        ' Jogun rebuilds odeR from the controls. The row's claim type and period then override it,
        ' because Jogun would use the whole month.
        If Not Jogun(odeR) Then Exit Sub
        odeR.dbChunggu = CShort(cg)
        ' The grid shows yyyy-MM-dd; removing the dashes gives the yyyyMMdd form used by Jogun.
        If cell("시작일자") <> "" Then odeR.dbSymd = Replace(cell("시작일자"), "-", "")
        If cell("종료일자") <> "" Then odeR.dbEymd = Replace(cell("종료일자"), "-", "")
    End Sub
#End Region

#Region "Screen review, statements, eligibility"
    ''' <summary>
    ''' Sets the conditions to the claim batch of a received review result (Yuhyung "04" insurance, "05" medical aid)
    ''' and opens screen review. The other arguments are what modEDIResult.ChasuChk found in chasu.
    ''' </summary>
    Public Sub SimsaFormLoad(ByVal Yuhyung As String, ByVal Weibgu As String, ByVal Chasu As String, ByVal Ilyun As String,
                             ByVal Ym As String, ByVal Sde As String, ByVal Gubun As String, ByVal Saup As String, ByVal Week As String)
        ' Setting this value fires cmbSaup_SelectedIndexChanged, which reapplies the business
        ' settings and reloads the list.
        cmbSaup.SelectedValue = Trim(Saup)
        ' Ym is read as yyyyMM and set to the first of the month. The change handler then
        ' recomputes the claim number.
        If Val(Ym) > 0 Then dtpMonth.Value = New Date(CInt(Strings.Left(Ym, 4)), CInt(Mid(Ym, 5, 2)), 1)
        ' Any value other than "1" is treated as outpatient.
        If Trim(Weibgu) = "1" Then optIb.Checked = True Else optWe.Checked = True
        txtChasu.Text = Trim(Chasu)
        Dim wk = cmbWeek.FindString(Trim(Week))
        If wk >= 0 Then cmbWeek.SelectedIndex = wk
        ' The kind is chosen last, and SimsaShow's Jogun then checks the combined conditions.
        KindSet(Gubun, Yuhyung)
        Dim f = SimsaShow()
        ' Only when the screen opened and a line number exists: 42 becomes "00042".
        If f IsNot Nothing AndAlso Val(Ilyun) > 0 Then f.txtNum.Text = Format(Val(Ilyun), "00000")
    End Sub

    ''' <summary>Checks the option of the claim group that holds the type alone (insurance 04 / medical aid 05), else the group's first.</summary>
    Private Sub KindSet(ByVal Gubun As String, ByVal Yuhyung As String)
        ' The types are two-digit strings, so string comparison orders them. For group "L" with
        ' type "05", optLDRG (04-05) is not single and optLDRG4 does not contain 05, so optLDRG5
        ' is chosen. Group "b" with "04" picks optBohum.
        Dim kind = kindList.FirstOrDefault(Function(t) t.Item2 = LCase(Trim(Gubun)) AndAlso t.Item3 <= Yuhyung AndAlso t.Item4 >= Yuhyung AndAlso t.Item3 = t.Item4)
        ' A group with no single-type entry, such as "d", falls back to its first entry, here
        ' optDrg.
        If kind Is Nothing Then kind = kindList.FirstOrDefault(Function(t) t.Item2 = LCase(Trim(Gubun)))
        ' For an unknown group nothing is checked, and the current option stays.
        If kind IsNot Nothing Then kind.Item1.Checked = True
    End Sub

    ''' <summary>
    ''' Statements (gi) of the current claim (odeR). onlyEnd: reviewed only, searchKey: list search kind (not filtered yet),
    ''' withJumin: with the decrypted resident number, isAll: all weeks.
    ''' </summary>
    Public Function DataRead(ByVal odeR As DBEntri, ByRef dt As DataTable, ByVal onlyEnd As Boolean, ByVal searchKey As String,
                             ByVal withJumin As Boolean, ByVal isAll As Boolean) As Boolean
        ' Cleared first, so every early return leaves dt as Nothing.
        dt = Nothing
        ' An empty batch fails without a message; a missing table shows one.
        If Trim(odeR.dbChasu) = "" Then Return False
        If Not TableExist(myCon, "gumsaek", odeR.dbGDbName, "gi" & odeR.dbGFile, False) Then
            Msg(Format(Val(odeR.dbYm), "0000년 00월") & " " & odeR.dbChasu & "차 검색자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        ' With withJumin, an extra decrypted column named gijumin is added next to all the
        ' columns.
        Dim sql As String = "SELECT *" & If(withJumin, ", " & Decryptsql("gi_jumin", "gijumin"), "") &
                            " FROM gi" & odeR.dbGFile & " WHERE gi_saup = @Saup AND gi_weibgu = @Weibgu" &
                            " AND gi_yuhyung BETWEEN @SYuhyung AND @EYuhyung"
        ' The Week parameter is always sent but used only when isAll is False.
        If Not isAll Then sql &= " AND gi_week = @Week"
        ' Only statements with gi_okchk '1' are kept.
        If onlyEnd Then sql &= " AND gi_okchk = '1'"
        dt = My_SELECT(myCon, sql, odeR.dbGDbName, New With {.Saup = odeR.dbSaup, .Weibgu = odeR.dbWeibgu, .SYuhyung = odeR.dbSYuhyung,
                                       .EYuhyung = odeR.dbEYuhyung, .Week = odeR.dbWeek})
        ' An empty result returns False but still leaves an empty table in dt.
        Return dt.Rows.Count > 0
    End Function

    ''' <summary>Medical-aid eligibility request (cspCareSupply); careRead reads the answer.</summary>
    Public Function careRequest(ByVal crObject As Object, ByVal Saup As String, ByVal Jumin As String, ByVal Suname As String,
                                ByVal Ymd As String, ByVal Jinchal As String, ByVal motherJumin As String, ByVal motherName As String) As Boolean
        ' The stored answer and key are reset before anything can fail, so careRead cannot return
        ' an older patient's answer.
        careR.Initialize()
        careJumin = "" : careYmd = ""
        If crObject Is Nothing Then Return False
        Dim r As New careRecord
        r.Initialize()
        ' The call is late-bound on crObject. r's fields are passed as the answer arguments, after
        ' the settings, the institution number and the patient details.
        Dim ok As Boolean = crObject.SendMessage1In(myCon, Trim(WSREC.Setup158), WKSREC(Saup).Yoyangno, Jumin, Suname, Ymd, Jinchal,
                                                    motherJumin, motherName, Trim(WSREC.Setup159), Trim(WSREC.Setup160),
                                                    Trim(WSREC.Setup62), Trim(WSREC.Setup63),
                                                    r.Yuhyung, r.Jongbl, r.Saupkiho, r.Gongsang, r.Chymd, r.Symd, r.Eymd,
                                                    r.Resymd, r.resGubun, r.disRegPrsonText)
        If Not ok Then Return False
        ' The comma list is split into an array; an empty text gives one empty element.
        r.disRegPrson = Split(r.disRegPrsonText & "", ",")
        careR = r
        ' The key is stored only here, after success.
        careJumin = Jumin : careYmd = Ymd
        Return True
    End Function

    ''' <summary>The eligibility careRequest got for the same patient and date (else an empty record).</summary>
    Public Function careRead(ByVal Saup As String, ByVal Chart As String, ByVal Jinchal As String, ByVal Ymd As String,
                             ByVal Jumin As String, ByVal Suname As String) As careRecord
        ' Only the resident number and date are compared with the stored key; a miss returns a
        ' freshly initialised record.
        If careJumin = Jumin AndAlso careYmd = Ymd Then Return careR
        Dim r As New careRecord
        r.Initialize()
        Return r
    End Function
#End Region

#Region "Opening the screens"
    ' A screen that needs the conditions opens only when Jogun passes (it reads deR in Load).

    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        ' Opens without Jogun; firstSetting decides whether the screen shows.
        Dim f As New frmCheck(Me)
        If f.firstSetting() Then f.Show()
    End Sub

    Private Sub btnEDIReady_Click(sender As Object, e As EventArgs) Handles btnEDIReady.Click
        If Not Jogun(deR) Then Exit Sub
        ' Each screen gets deR only after Jogun has just refilled it.
        Dim f As New frmEDIReady(Me) With {.deR = deR}
        f.Show()
        ' Outpatient passes 2 and inpatient 1. These setting calls run after Show.
        f.ReadyFormSetting(If(optWe.Checked, 2, 1))
        f.EDIReadyChasuListLoad()
    End Sub

    Private Sub EDIMenu_Click(sender As Object, e As EventArgs)
        Dim it = CType(sender, ButtonItem)
        Dim f As New frmEDI(Me)
        f.Show()
        ' Tags 9000 and up are the industrial-accident codes and go to programLoad_sanjae; the
        ' rest go to programLoad.
        If CLng(it.Tag) >= 9000 Then f.programLoad_sanjae(CLng(it.Tag), it.Text) Else f.programLoad(CLng(it.Tag), it.Text)
    End Sub

    Private Function SimsaShow() As frmSimsa
        ' Returns Nothing when the conditions fail, so SimsaFormLoad skips setting the line
        ' number.
        If Not Jogun(deR) Then Return Nothing
        Dim f As New frmSimsa(Me) With {.deR = deR}
        f.Show()
        Return f
    End Function

    Private Sub btnSimsa_Click(sender As Object, e As EventArgs) Handles btnSimsa.Click
        SimsaShow()
    End Sub

    Private Sub btnChungMyungdan_Click(sender As Object, e As EventArgs) Handles btnChungMyungdan.Click
        If Not Jogun(deR) Then Exit Sub
        Dim f As New frmChungMyungdan(Me) With {.deR = deR}
        f.Show()
    End Sub

    Private Sub btnChungboPrint_Click(sender As Object, e As EventArgs) Handles btnChungboPrint.Click
        If Not Jogun(deR) Then Exit Sub
        Dim f As New frmChungboPrint(Me) With {.deR = deR}
        f.Show()
    End Sub

    Private Sub btnChungHyunHyang_Click(sender As Object, e As EventArgs) Handles btnChungHyunHyang.Click
        If Not Jogun(deR) Then Exit Sub
        Dim f As New frmChungHyunHyang(Me) With {.deR = deR}
        f.Show()
    End Sub

    Private Sub btnChungHyunHyangDetail_Click(sender As Object, e As EventArgs) Handles btnChungHyunHyangDetail.Click
        If Not Jogun(deR) Then Exit Sub
        Dim f As New frmChungHyunHyangDetail(Me) With {.deR = deR}
        f.Show()
    End Sub

    Private Sub btnDataMove_Click(sender As Object, e As EventArgs) Handles btnDataMove.Click
        ' Opens with a reference to this form but without checking the conditions.
        Dim f As New frmDataMove(Me)
        f.Show()
    End Sub

    Private Sub btnList_Click(sender As Object, e As EventArgs) Handles btnList.Click
        ' MainForm is set as well as the constructor argument.
        Dim f As New frmList(Me) With {.MainForm = Me}
        f.Show()
    End Sub

    Private Sub btnEDIBohun_Click(sender As Object, e As EventArgs) Handles btnEDIBohun.Click
        Dim f As New frmEDIBohun()
        ' No reference to this form is passed; firstSetting alone decides whether it shows.
        If f.firsetSetting() Then f.Show()
    End Sub

    Private Sub btnComwelAPI_Click(sender As Object, e As EventArgs) Handles btnComwelAPI.Click
        Dim f As New frmComwelAPI()
        If f.firstSetting() Then f.Show()
    End Sub

    Private Sub btnDocIlsu_Click(sender As Object, e As EventArgs) Handles btnDocIlsu.Click
        If Not Jogun(deR) Then Exit Sub
        ' This screen gets no reference to this form, so it gets the Korean-medicine flag, month
        ' and week directly. It is set up before it is shown.
        Dim f As New frmDocIlsu() With {.Hanbang = chkHan.Checked}
        f.firstSetting(deR.dbYm, deR.dbWeek)
        f.Show()
    End Sub
#End Region

End Class
