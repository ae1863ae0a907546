Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon

''' <summary>
''' 청구 메인 화면: 청구조건(사업자, 청구월, 주차, 입원/외래, 청구유형, 차수)을 고르고 각 업무 화면을 연다.
''' 업무 화면들은 생성자로 이 폼을 받아 Jogun으로 조건을 읽는다.
''' </summary>
Partial Public Class frmChungGu

    ''' <summary>종료 요청: 하위 화면의 긴 작업 루프가 매 건마다 보고 멈춘다.</summary>
    Public subFormEnd As Boolean = False
    ''' <summary>하위 화면 작업중: 작업중에는 창을 닫지 않는다.</summary>
    Public subFormIng As Boolean = False
    ''' <summary>화면심사 명단 클릭 처리중 표시 (frmSimsa가 세우고 내린다).</summary>
    Public ClickChk As Boolean = False

    Private deR As DBEntri
    Private formLoaded As Boolean = False
    ' 청구유형 옵션 -> (청구구분, 시작유형, 종료유형)
    Private kindList As List(Of Tuple(Of CheckBoxX, String, String, String))
    ' careRequest가 받은 마지막 자격조회 결과 (careRead가 돌려준다)
    Private careJumin As String = ""
    Private careYmd As String = ""
    Private careR As careRecord

    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        Dim k = Function(o As CheckBoxX, g As String, s As String, e As String) Tuple.Create(o, g, s, e)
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
        EDIMenuSet(btnEDISanjae, {"9101 산재 변환", "9102 산재 변환송신", "9103 산재 송신", "9104 산재 매핑오류",
                                  "9105 산재 변환오류", "9106 산재 송신내역", "9201 산재 수신", "9202 산재 수신변환",
                                  "9203 산재 수신내역", "9501 산재 EDI 설정", "9502 송신환경", "9503 수신환경", "9504 버전정보"})
    End Sub

    Private Sub EDIMenuSet(btn As ButtonX, items As String())
        For Each s In items
            Dim it As New ButtonItem With {.Name = "mnu" & Strings.Left(s, 4), .Text = Mid(s, 6), .Tag = CLng(Strings.Left(s, 4))}
            AddHandler it.Click, AddressOf EDIMenu_Click
            btn.SubItems.Add(it)
        Next
    End Sub

#Region "폼 로드 / 조건 변경"
    Private Sub frmChungGu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboSaupSet(cmbSaup)
        ComboBaseListSet(6, cmbWeek)
        ComboBaseListSet(6, cmbOldWeek)
        ComboFill(cmbYuhyung, New Dictionary(Of String, String) From {
                  {"04", "04 건강보험"}, {"05", "05 의료급여"}, {"06", "06 일반"}, {"07", "07 자보"},
                  {"08", "08 산재"}, {"09", "09 보험100%"}, {"10", "10 전체"}})
        ' 정수 키: SelectedValue = 1 로도, = "1" 비교로도 쓰인다.
        ComboFill(cmbChungYuhyung, New Dictionary(Of Integer, String) From {{0, "0 원청구"}, {1, "1 보완청구"}, {2, "2 추가청구"}})

        Dim today As Date = Date.Today
        dtpMonth.Value = today
        dtpNow.Value = today
        dtpSymd.Value = New Date(today.Year, today.Month, 1)
        dtpEymd.Value = today
        dtpISymd.Value = New Date(today.Year, today.Month, 1)
        dtpIEymd.Value = today
        optWe.Checked = True
        optAll.Checked = True

        SaupSetting()
        txtChungguNo.Text = Format(Val(ChungNoRead()), "0000")
        formLoaded = True
        ChasuListShow()
    End Sub

    Private Sub ComboFill(Of TKey)(cmb As ComboBoxEx, items As Dictionary(Of TKey, String))
        cmb.DisplayMember = "Value"
        cmb.ValueMember = "Key"
        cmb.DataSource = New BindingSource(items, Nothing)
        cmb.SelectedIndex = 0
    End Sub

    ''' <summary>사업자별 양/한방 구분과 주차 사용 여부.</summary>
    Private Sub SaupSetting()
        Dim saup As String = Trim(cmbSaup.SelectedValue & "")
        If Val(saup) < 1 Then Exit Sub
        Dim han As Boolean = UCase(WKSREC(saup).kSetup11) = "Y"
        chkHan.Checked = han
        chkYang.Checked = Not han
        ' 주차청구를 쓰는 사업자만 주차를 고른다.
        cmbWeek.Enabled = UCase(WKSREC(saup).kSetup12) = "Y"
        If Not cmbWeek.Enabled AndAlso cmbWeek.Items.Count > 0 Then cmbWeek.SelectedIndex = 0
    End Sub

    Private Sub cmbSaup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSaup.SelectedIndexChanged
        If Not formLoaded Then Exit Sub
        SaupSetting()
        ChasuListShow()
    End Sub

    Private Sub dtpMonth_ValueChanged(sender As Object, e As EventArgs) Handles dtpMonth.ValueChanged
        If Not formLoaded Then Exit Sub
        txtChungguNo.Text = Format(Val(ChungNoRead()), "0000")
        ChasuListShow()
    End Sub

    Private Sub jogun_Changed(sender As Object, e As EventArgs) Handles optIb.CheckedChanged, optWe.CheckedChanged
        If formLoaded AndAlso CType(sender, CheckBoxX).Checked Then ChasuListShow()
    End Sub

    Private Sub cmbJaboKiho1_DropDown(sender As Object, e As EventArgs) Handles cmbJaboKiho1.DropDown
        ' 자보 보험사기호: 현 차수 검색자료의 자보 사업장기호
        cmbJaboKiho1.Items.Clear()
        cmbJaboKiho1.Items.Add("00 전체")
        If Jogun(deR) AndAlso deR.dbChasu <> "" AndAlso TableExist(myCon, "gumsaek", deR.dbGDbName, "gi" & deR.dbGFile, False) Then
            Dim dt = My_SELECT(myCon, $"SELECT DISTINCT gi_saupkiho FROM gi{deR.dbGFile}
                                   WHERE gi_yuhyung = '07' AND gi_saup = @Saup AND gi_weibgu = @Weibgu ORDER BY gi_saupkiho",
                               deR.dbGDbName, New With {.Saup = deR.dbSaup, .Weibgu = deR.dbWeibgu})
            For Each r As DataRow In dt.Rows
                If Trim(r(0) & "") <> "" Then cmbJaboKiho1.Items.Add(Trim(r(0) & ""))
            Next
        End If
        cmbJaboKiho1.SelectedIndex = 0
    End Sub

    Private Sub frmChungGu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If subFormIng AndAlso Msg("작업중인 화면이 있습니다. 종료하시겠습니까?", MessageBoxButtons.YesNo, 0, "") <> DialogResult.Yes Then
            e.Cancel = True
            Exit Sub
        End If
        ' 하위 화면의 작업 루프를 멈춘다.
        subFormEnd = True
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region "청구조건"
    ''' <summary>
    ''' 화면의 청구조건을 odeR에 채운다. 사업자, 입원/외래, 청구유형이 없거나 차수·분납기간이 잘못되면
    ''' 메시지를 보이고 False.
    ''' </summary>
    Public Function Jogun(ByRef odeR As DBEntri) As Boolean
        Dim saup As String = Trim(cmbSaup.SelectedValue & "")
        If Val(saup) < 1 Then
            Msg("사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "") : cmbSaup.Focus() : Return False
        End If
        If Not optIb.Checked AndAlso Not optWe.Checked Then
            Msg("입원/외래를 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Return False
        End If
        Dim kind = kindList.FirstOrDefault(Function(t) t.Item1.Checked)
        If kind Is Nothing Then
            Msg("청구유형을 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Return False
        End If
        Dim chasu As String = Trim(txtChasu.Text)
        If chasu <> "" AndAlso Not IsNumeric(chasu) Then
            Msg("차수를 확인하세요.!!", MessageBoxButtons.OK, 1, "") : txtChasu.Focus() : Return False
        End If
        If chkSlice.Checked AndAlso dtpISymd.Value.Date > dtpIEymd.Value.Date Then
            Msg("분납기간을 확인하세요.!!", MessageBoxButtons.OK, 1, "") : dtpISymd.Focus() : Return False
        End If

        ' 처음 쓰는 레코드만 초기화한다 (호출한 화면이 채운 나머지 값은 그대로 둔다).
        If odeR.dbYm Is Nothing Then odeR.Initialize()
        With odeR
            .dbSaup = saup
            .dbYh = If(chkHan.Checked, "H", "Y")
            .dbYm = Format(dtpMonth.Value, "yyyyMM")
            .dbWeibgu = If(optIb.Checked, "1", "2")
            .dbWeek = Trim(cmbWeek.SelectedValue & "")
            .dbOldWeek = Trim(cmbOldWeek.SelectedValue & "")
            .dbSde = "e"
            .dbGubun = kind.Item2
            .dbSYuhyung = kind.Item3
            .dbEYuhyung = kind.Item4
            .dbYuhyung = kind.Item3
            .dbChasu = chasu
            .dbOldChasu = Trim(txtOldChasu.Text)
            .dbChunggu = CShort(Val(cmbChungYuhyung.SelectedValue & ""))
            ' gFile = sde + gubun + chasu + ym
            .dbGFile = .dbSde & .dbGubun & .dbChasu & .dbYm
            .dbGDbName = GetDBName(.dbWeibgu, saup, If(.dbYh = "H", "Y", "N"))
            .dbJDbName = If(.dbYh = "H", WSREC.MisDir, WSREC.JinryoDir) & saup
            ' 청구기간: 분납이면 분납기간, 아니면 청구월 전체
            If chkSlice.Checked Then
                .dbSymd = Format(dtpISymd.Value, "yyyyMMdd")
                .dbEymd = Format(dtpIEymd.Value, "yyyyMMdd")
            Else
                .dbSymd = .dbYm & "01"
                .dbEymd = .dbYm & Format(Date.DaysInMonth(dtpMonth.Value.Year, dtpMonth.Value.Month), "00")
            End If
            ' 메인 화면에는 차트 범위가 없으므로 전체 차트
            .dbSChart = ""
            .dbEChart = "~~~~~~~~~~"
        End With
        Return True
    End Function

    ''' <summary>
    ''' EDI 준비 조건: A/S 계약(checkAS), 차수, 사이트ID, 제목을 확인하고 청구번호와 송신정보를 odeR에 채운다.
    ''' </summary>
    Public Function EDIReadyJogun(ByRef odeR As DBEntri, ByVal checkAS As Boolean, ByVal showMsg As Boolean) As Boolean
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
            If showMsg Then Msg(msgText, MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If Val(txtChungguNo.Text) < 1 Then txtChungguNo.Text = Format(Val(ChungNoRead()), "0000")
        With odeR
            .dbChungguNO = CStr(Val(txtChungguNo.Text))
            .dbSiteID = Trim(txtSiteID.Text)
            ' 송신 ID의 9번째 자리부터가 부서 ID (사이트ID는 앞 8자리)
            Dim sendID As String = If(UCase(.dbGubun) = "S" OrElse UCase(.dbGubun) = "F", WKSREC(.dbSaup).kSetup5, WKSREC(.dbSaup).EdiAcceptID) & ""
            .dbBuseoID = Trim(Mid(sendID, 9))
            .dbTitle = Trim(txtTitle.Text)
            .dbChamgo = Trim(txtChamgo.Text)
            .dbCymd = Format(dtpNow.Value, "yyyyMMdd")
            .dbPGubun = UCase(.dbGubun)
            .dbPVersion = Trim(WSREC.EdiDir)
        End With
        Return True
    End Function

    ''' <summary>청구월의 다음 청구번호 (chasu 테이블의 최대 청구번호 + 1).</summary>
    Public Function ChungNoRead() As String
        TableExist(myCon, "", WSREC.DBDir, "chasu", True)
        Return CStr(DpQuerySingle(Of Long)(myCon, "SELECT IFNULL(MAX(chasu_chungno), 0) + 1 FROM chasu WHERE chasu_ym = @Ym",
                                           New With {.Ym = Format(dtpMonth.Value, "yyyyMM")}, WSREC.DBDir))
    End Function
#End Region

#Region "차수 목록"
    ''' <summary>
    ''' 현 조건의 차수 목록(chasulist). 열: 0 잠금, 1 차수, 4 청구유형, 12 Auto(cl_auto), 13 yuhyung, 14 week, 15 chunggu.
    ''' Gubun 3 = 화면심사(전체), 4 = EDI준비(추가청구 제외).
    ''' </summary>
    Public Function ChasuListLoad(ByVal Gubun As Integer) As DataTable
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
        If Gubun = 4 Then sql &= " AND NOT (cl_chunggu = '2' AND cl_etc3 = '1')"
        sql &= " ORDER BY cl_chasu, cl_yuhyung, cl_week"
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
        Dim dt = My_SELECT(myCon, sql, WSREC.DBDir, New With {.Yh = If(jr.dbYh = "H", "1", "0"), .Saup = jr.dbSaup, .Ym = jr.dbYm,
                                                             .Weibgu = jr.dbWeibgu, .Sde = jr.dbSde, .Gubun = jr.dbGubun})
        ' 잠금은 체크박스 열이므로 Boolean으로 바꾼다.
        Dim lockCol = dt.Columns.Add("잠금여부", GetType(Boolean))
        For Each r As DataRow In dt.Rows
            r(lockCol) = Not IsDBNull(r("잠금")) AndAlso CBool(r("잠금"))
        Next
        dt.Columns.Remove("잠금")
        lockCol.ColumnName = "잠금"
        lockCol.SetOrdinal(0)
        Return dt
    End Function

    ''' <summary>차수 잠금("1") / 잠금해제("0").</summary>
    Public Sub chasuListEnd(ByVal clAuto As Double, ByVal nLock As String)
        My_EXECUTE(myCon, "UPDATE chasulist SET cl_lock = @Lock, cl_upuser = @User, cl_update = NOW() WHERE cl_auto = @Auto",
                   WSREC.DBDir, New With {.Lock = If(Trim(nLock) = "1", 1, 0), .User = cUsrR.ID, .Auto = clAuto})
    End Sub

    Private Sub ChasuListShow()
        Dim dt = ChasuListLoad(3)
        With sprChasu.Sheets(0)
            .DataSource = Nothing
            .RowCount = 0
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then .DataSource = dt
        End With
    End Sub

    Private Sub sprChasu_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprChasu.CellDoubleClick
        sprChasuCellDoubleClick(deR, sprChasu.Sheets(0), e)
    End Sub

    ''' <summary>차수 목록에서 고른 차수·주차·청구구분을 조건에 옮기고 odeR을 다시 채운다.</summary>
    Public Sub sprChasuCellDoubleClick(ByRef odeR As DBEntri, ByVal sheet As SheetView, ByVal e As CellClickEventArgs)
        If e.Row < 0 OrElse e.Row >= sheet.RowCount Then Exit Sub
        Dim cell = Function(key As String) Trim(sheet.Cells(e.Row, sheet.Columns(key).Index).Value & "")
        txtChasu.Text = cell("차수")
        Dim wk = cmbWeek.FindString(cell("week"))
        If wk >= 0 Then cmbWeek.SelectedIndex = wk
        Dim cg = Val(cell("chunggu"))
        cmbChungYuhyung.SelectedValue = If(cg = 1 OrElse cg = 2, CInt(cg), 0)
        If Not Jogun(odeR) Then Exit Sub
        odeR.dbChunggu = CShort(cg)
        If cell("시작일자") <> "" Then odeR.dbSymd = Replace(cell("시작일자"), "-", "")
        If cell("종료일자") <> "" Then odeR.dbEymd = Replace(cell("종료일자"), "-", "")
    End Sub
#End Region

#Region "화면심사 / 명세서 / 자격조회"
    ''' <summary>
    ''' 수신한 심사결과(Yuhyung "04" 보험, "05" 의료급여)의 청구 차수로 조건을 맞추고 화면심사를 연다.
    ''' 나머지 인자는 modEDIResult.ChasuChk가 chasu에서 찾은 값이다.
    ''' </summary>
    Public Sub SimsaFormLoad(ByVal Yuhyung As String, ByVal Weibgu As String, ByVal Chasu As String, ByVal Ilyun As String,
                             ByVal Ym As String, ByVal Sde As String, ByVal Gubun As String, ByVal Saup As String, ByVal Week As String)
        cmbSaup.SelectedValue = Trim(Saup)
        If Val(Ym) > 0 Then dtpMonth.Value = New Date(CInt(Strings.Left(Ym, 4)), CInt(Mid(Ym, 5, 2)), 1)
        If Trim(Weibgu) = "1" Then optIb.Checked = True Else optWe.Checked = True
        txtChasu.Text = Trim(Chasu)
        Dim wk = cmbWeek.FindString(Trim(Week))
        If wk >= 0 Then cmbWeek.SelectedIndex = wk
        ' 같은 청구구분 중 결과의 유형을 담는 옵션 (보험 04 / 급여 05)
        Dim kind = kindList.FirstOrDefault(Function(t) t.Item2 = LCase(Trim(Gubun)) AndAlso t.Item3 <= Yuhyung AndAlso t.Item4 >= Yuhyung AndAlso t.Item3 = t.Item4)
        If kind Is Nothing Then kind = kindList.FirstOrDefault(Function(t) t.Item2 = LCase(Trim(Gubun)))
        If kind IsNot Nothing Then kind.Item1.Checked = True
        Dim f = SimsaShow()
        If f IsNot Nothing AndAlso Val(Ilyun) > 0 Then f.txtNum.Text = Format(Val(Ilyun), "00000")
    End Sub

    ''' <summary>
    ''' 현 청구(odeR)의 명세서(gi) 자료. onlyEnd: 심사완료만, searchKey: 명단 검색구분(아직 거르지 않음),
    ''' withJumin: 복호화 주민번호 포함, isAll: 주차 구분 없이 전체.
    ''' </summary>
    Public Function DataRead(ByVal odeR As DBEntri, ByRef dt As DataTable, ByVal onlyEnd As Boolean, ByVal searchKey As String,
                             ByVal withJumin As Boolean, ByVal isAll As Boolean) As Boolean
        dt = Nothing
        If Trim(odeR.dbChasu) = "" Then Return False
        If Not TableExist(myCon, "gumsaek", odeR.dbGDbName, "gi" & odeR.dbGFile, False) Then
            Msg(Format(Val(odeR.dbYm), "0000년 00월") & " " & odeR.dbChasu & "차 검색자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        Dim sql As String = "SELECT *" & If(withJumin, ", " & Decryptsql("gi_jumin", "gijumin"), "") &
                            " FROM gi" & odeR.dbGFile & " WHERE gi_saup = @Saup AND gi_weibgu = @Weibgu" &
                            " AND gi_yuhyung BETWEEN @SYuhyung AND @EYuhyung"
        If Not isAll Then sql &= " AND gi_week = @Week"
        If onlyEnd Then sql &= " AND gi_okchk = '1'"
        dt = My_SELECT(myCon, sql, odeR.dbGDbName, New With {.Saup = odeR.dbSaup, .Weibgu = odeR.dbWeibgu, .SYuhyung = odeR.dbSYuhyung,
                                       .EYuhyung = odeR.dbEYuhyung, .Week = odeR.dbWeek})
        Return dt.Rows.Count > 0
    End Function

    ''' <summary>의료급여 자격조회 요청 (cspCareSupply). 결과는 careRead로 읽는다.</summary>
    Public Function careRequest(ByVal crObject As Object, ByVal Saup As String, ByVal Jumin As String, ByVal Suname As String,
                                ByVal Ymd As String, ByVal Jinchal As String, ByVal motherJumin As String, ByVal motherName As String) As Boolean
        careR.Initialize()
        careJumin = "" : careYmd = ""
        If crObject Is Nothing Then Return False
        Dim r As New careRecord
        r.Initialize()
        Dim ok As Boolean = crObject.SendMessage1In(myCon, Trim(WSREC.Setup158), WKSREC(Saup).Yoyangno, Jumin, Suname, Ymd, Jinchal,
                                                    motherJumin, motherName, Trim(WSREC.Setup159), Trim(WSREC.Setup160),
                                                    Trim(WSREC.Setup62), Trim(WSREC.Setup63),
                                                    r.Yuhyung, r.Jongbl, r.Saupkiho, r.Gongsang, r.Chymd, r.Symd, r.Eymd,
                                                    r.Resymd, r.resGubun, r.disRegPrsonText)
        If Not ok Then Return False
        r.disRegPrson = Split(r.disRegPrsonText & "", ",")
        careR = r
        careJumin = Jumin : careYmd = Ymd
        Return True
    End Function

    ''' <summary>careRequest로 받은 같은 수진자·일자의 자격 (없으면 빈 레코드).</summary>
    Public Function careRead(ByVal Saup As String, ByVal Chart As String, ByVal Jinchal As String, ByVal Ymd As String,
                             ByVal Jumin As String, ByVal Suname As String) As careRecord
        If careJumin = Jumin AndAlso careYmd = Ymd Then Return careR
        Dim r As New careRecord
        r.Initialize()
        Return r
    End Function
#End Region

#Region "업무 화면 열기"
    ' 조건이 필요한 화면은 Jogun이 통과해야 열린다 (Load에서 deR을 읽는다).

    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        Dim f As New frmCheck(Me)
        If f.firstSetting() Then f.Show()
    End Sub

    Private Sub btnEDIReady_Click(sender As Object, e As EventArgs) Handles btnEDIReady.Click
        If Not Jogun(deR) Then Exit Sub
        Dim f As New frmEDIReady(Me) With {.deR = deR}
        f.Show()
        f.ReadyFormSetting(If(optWe.Checked, 2, 1))
        f.EDIReadyChasuListLoad()
    End Sub

    Private Sub EDIMenu_Click(sender As Object, e As EventArgs)
        Dim it = CType(sender, ButtonItem)
        Dim f As New frmEDI(Me)
        f.Show()
        If CLng(it.Tag) >= 9000 Then f.programLoad_sanjae(CLng(it.Tag), it.Text) Else f.programLoad(CLng(it.Tag), it.Text)
    End Sub

    Private Function SimsaShow() As frmSimsa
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
        Dim f As New frmDataMove(Me)
        f.Show()
    End Sub

    Private Sub btnList_Click(sender As Object, e As EventArgs) Handles btnList.Click
        Dim f As New frmList(Me) With {.MainForm = Me}
        f.Show()
    End Sub

    Private Sub btnEDIBohun_Click(sender As Object, e As EventArgs) Handles btnEDIBohun.Click
        Dim f As New frmEDIBohun()
        If f.firsetSetting() Then f.Show()
    End Sub

    Private Sub btnComwelAPI_Click(sender As Object, e As EventArgs) Handles btnComwelAPI.Click
        Dim f As New frmComwelAPI()
        If f.firstSetting() Then f.Show()
    End Sub

    Private Sub btnDocIlsu_Click(sender As Object, e As EventArgs) Handles btnDocIlsu.Click
        If Not Jogun(deR) Then Exit Sub
        Dim f As New frmDocIlsu() With {.Hanbang = chkHan.Checked}
        f.firstSetting(deR.dbYm, deR.dbWeek)
        f.Show()
    End Sub
#End Region

End Class
