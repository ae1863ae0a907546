' The frmSimsa form is loaded and reset here. On Load it shows panels, tabs and detail views
' according to fields of deR, wires header-search repositioning to grid layout events, fills the
' filter combos and loads the round list. SimsaClear empties grids, labels and detail sheets, with
' the amount cleared set by its mode argument, and then hands the current deR to the detail forms.
' Double-clicking a round in sprChasu works out the lock state, resets with mode "2", chooses
' which list sheet to show and reloads the lists. WndProc also accepts copy-data messages and
' forwards their payload to beforeCheckBatchUpdate.
Imports DevComponents
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspModCommon.modCommon

Imports braneTec.modChunggu
Imports braneTec.ModuleOther
Imports braneTec.modOtherPublic
Imports cspModComSpread.modComSpread
Imports cspCalculate.modCalculate

Partial Public Class frmSimsa

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only message 74 is inspected, and only when WSREC.preCheckUsing is set. Site "1" is accepted
    ''' but does nothing, and only site "2" reads the payload. Any exception is written to debug
    ''' output only, so MyBase.WndProc still runs for every message, handled or not.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Try
            Select Case m.Msg
                Case 74 ' WM_COPYDATA
                    If WSREC.preCheckUsing Then
                        Select Case Trim(WSREC.preCheckSite)
                            Case "1"

                            Case "2"
                                Dim lpCopy As COPYDATASTRUCTURE
                                Dim strMsg As String
                                Dim strGubun As String

                                ' The sender's structure is marshalled out of LParam, and its
                                ' lpData field is read as a string.
                                lpCopy = CType(m.GetLParam(GetType(COPYDATASTRUCTURE)),
                                    COPYDATASTRUCTURE)

                                If Trim(lpCopy.lpData) <> "" Then
                                    ' The first character, case-insensitive, marks the payload
                                    ' type, and only "A" is acted on.
                                    strGubun = UCase(Strings.Left(lpCopy.lpData, 1))

                                    If strGubun = "A" Then
                                        ' Mid is 1-based, so this takes characters 3 to 12 and
                                        ' skips the second character. For example "A|1234567890XY"
                                        ' yields "1234567890". Shorter payloads yield what is
                                        ' there, and an all-blank result is ignored.
                                        strMsg = Mid(lpCopy.lpData, 3, 10)
                                        If Trim(strMsg) <> "" Then beforeCheckBatchUpdate(strMsg)
                                    End If

                                End If
                        End Select
                    End If
            End Select

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.ToString())
        End Try

        MyBase.WndProc(m)
    End Sub

    'frm결과
    Dim frmLabResultListCopy As New frmLabResultList
    Dim frmXrayResultListCopy As New frmXrayResultList
    Dim frmPandokResultListCopy As New frmPandokResultList
    Dim frmPtResultListCopy As New frmPtResultList
    Dim frmWardNsCopy As New frmWardNs
    Dim frmWardVitalCopy As New frmWardVital
    Dim frmWardNtpCopy As New frmWardNtp
    Dim frmWardNtprCopy As New frmWardNtpr
    Dim frmWardActingCopy As New frmWardActing
    Dim frmFoodHistoryCopy As New frmFoodHistory
    Private SortColumn As String = ""

    ''' <summary>
    ''' The caller's frmChungGu is kept because Load and the double-click handler read its chkYang,
    ''' cmbsimsajogun and txtChasu and call Jogun on it, so it must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal frmChungGu As frmChungGu)
        InitializeComponent()
        Me._frmChungGu = frmChungGu

    End Sub

    ''' <summary>
    ''' Chch selects the scope. "", "0" and "2" clear both lists. "0" to "3" also clear the code
    ''' sheets, sprSk and the header fields, and "3" keeps the lists and the patient labels. Any
    ''' other value, such as the default "", clears only the lists. Every mode ends by clearing
    ''' results and giving deR to the detail forms.
    ''' </summary>
    Public Sub SimsaClear(Optional Chch As String = "")
        Dim i As Integer

        Dim SS1 As SheetView

        ' The name lists are kept only for modes "1" and "3".
        If Chch <> "1" And Chch <> "3" Then
            sTabNaeyok.SelectedTabIndex = 0
            With sprMyungdan.ActiveSheet

                'Clear
                If .RowCount > 0 Then .RemoveRows(0, .RowCount)

                ' Setting RowCount to 0 after RemoveRows leaves the sheet empty whether or not it
                ' had rows.
                .RowCount = 0
            End With


            With sprMdsub.Sheets(0)
                'Clear
                If .RowCount > 0 Then .RemoveRows(0, .RowCount)

                .RowCount = 0
            End With
        End If


        If Chch = "0" Or Chch = "1" Or Chch = "2" Or Chch = "3" Then
            sTabNaeyok.SelectedTabIndex = 0

            If Chch <> "3" Then LblClear()

            ' Both sheets of sprYs are cleared. Passing False clears formatting as well as data.
            For i = 0 To 1
                With Me.frmDetail2.sprYs.Sheets(i)
                    'Clear
                    .ClearRange(0, 0, .RowCount, .ColumnCount, False)
                    .RowCount = 0
                End With
            Next


            ' Yuhyung "08" uses sheet 1 and every other value uses sheet 0. codeClear applies the
            ' same rule.
            If deR.dbYuhyung = "08" Then
                Me.frmDetail2.sprYs.ActiveSheetIndex = 1
            Else
                Me.frmDetail2.sprYs.ActiveSheetIndex = 0
            End If

            SS1 = sprSk.Sheets(0)
            'Clear
            SS1.ClearRange(0, 0, SS1.RowCount, SS1.ColumnCount, False)
            SS1.RowCount = 0

            ' Chch is passed on so that mode "3" keeps the chart, birth, number and name labels.
            GnClear(Chch)

            With Me.frmDetail2.sprSmartCheck.Sheets(0)
                'Clear
                .ClearRange(0, 0, .RowCount, .ColumnCount, False)
                .RowCount = 0
            End With
        End If


        simsaResultClear(deR.dbYuhyung)

        xtabSimsa.SelectedTabPageIndex = 0

        ' deR is handed over only after clearing, so the detail forms see the current selection.
        Me.frmDetail2.deR = deR

        ' Only one detail form, the Y or the H form chosen by dbYh, gets the new deR.
        If deR.dbYh = "Y" Then
            frmDetail_Y.deR = deR
        Else
            frmDetail_H.deR = deR
        End If

    End Sub
    ''' <summary>
    ''' The code-check reset from SimsaClear, without touching the lists, labels or sprSk.
    ''' </summary>
    Private Sub codeClear()
        Dim i As Integer
        '코드심사
        For i = 0 To 1
            With Me.frmDetail2.sprYs.Sheets(i)
                .ClearRange(0, 0, .RowCount, .ColumnCount, False)
                .RowCount = 0
            End With
        Next

        If deR.dbYuhyung = "08" Then
            Me.frmDetail2.sprYs.ActiveSheetIndex = 1
        Else
            Me.frmDetail2.sprYs.ActiveSheetIndex = 0
        End If

        With Me.frmDetail2.sprSmartCheck.Sheets(0)
            'Clear
            .ClearRange(0, 0, .RowCount, .ColumnCount, False)
            .RowCount = 0
        End With
    End Sub

    ''' <summary>
    ''' Header fields are blanked. pnlDrg is shown at (0,93) only for dbGubun "D" or "O", ignoring
    ''' case, which is the same spot Load uses. txtGigan is hidden, and DetailClear runs last.
    ''' </summary>
    Private Sub GnClear(Optional Chch As String = "")

        If Chch <> "3" Then
            lblChart.Text = ""
            lblBirth.Text = ""
            lblJungno.Text = ""
            lblSuname.Text = ""
            lblGongsang.Text = ""
        End If
        '/* 자료구분 드레그인 경우 */
        If deR.dbGubun.ToUpper() = "D" Or deR.dbGubun.ToUpper() = "O" Then
            Me.pnlDrg.Location = New Point(0, 93)
            Me.pnlDrg.Visible = True
        Else
            Me.pnlDrg.Visible = False
        End If


        lblDRGCode.Text = ""
        lblDRGName.Text = ""

        lblJupNo.Text = ""
        lblKiho.Text = ""
        lblJong.Text = ""
        lblMyung.Text = ""

        Txtilsu1.Text = ""

        mTxtFIbymd.Text = ""

        mTxtIbymd.Text = ""
        txtSpGubun.Text = ""
        txtItVCode.Text = ""

        mTxtSYmd.Text = ""
        mTxtEymd.Text = ""
        lblacceptNo.Text = ""
        lblVouchNo.Text = ""
        optIb.Checked = False
        optTe.Checked = False
        lblAckGubun.Text = ""
        txtNum.Text = ""
        txtGigan.Text = ""
        txtGigan.Visible = False
        DetailClear()

    End Sub
    ''' <summary>
    ''' Column 0 of the round grid is shown only when Gubun is 2.
    ''' </summary>
    Private Sub sprChasuSetting(ByVal Gubun As Integer)

        If Gubun = 2 Then
            sprChasu.Sheets(0).Columns(0).Visible = True
        Else
            sprChasu.Sheets(0).Columns(0).Visible = False
        End If

    End Sub

    Private Sub sprChasu_CellClick(sender As Object, e As CellClickEventArgs) Handles sprChasu.CellClick

        '마우스 오른쪽 클릭인경우
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ChasuLock As Boolean
            Dim Stype As String

            With sprChasu.Sheets(0)
                ' The lock flag and the claim type both come from the active row, the row that the
                ' menu items act on.
                ChasuLock = .Cells(.ActiveRowIndex, 0).Value
                Stype = Trim(.Cells(.ActiveRowIndex, .Columns("청구유형").Index).Value)
            End With


            ' Lock, unlock and delete are offered only to users whose cUsrR.Part is "9". For them
            ' a locked round shows only the cancel-lock item, and an unlocked round shows lock and
            ' delete.
            If cUsrR.Part <> "9" Then
                btnChungLock.Visible = False
                btnChungLockCancel.Visible = False
                mnuChasuDelete.Visible = False
            Else
                If ChasuLock = True Then
                    btnChungLock.Visible = False
                    btnChungLockCancel.Visible = True
                    mnuChasuDelete.Visible = False
                Else
                    btnChungLock.Visible = True
                    btnChungLockCancel.Visible = False
                    mnuChasuDelete.Visible = True
                End If
            End If

            ' A round whose claim type is already "추가청구" cannot get another add-claim item.
            If Trim(Stype) = "추가청구" Then
                mnuAddChunggu.Visible = False
            Else
                mnuAddChunggu.Visible = True
            End If
            ' The context menu is attached only after item visibility is set for this row.
            MenuBar.SetContextMenuEx(sprChasu, btnLock)

        End If

    End Sub

    ''' <summary>
    ''' ChasuLock here is the form-level field, not the local in CellClick. It becomes True when
    ''' column 0 is checked or column 4 reads "추가청구", so later handlers see the state of the last
    ''' opened round.
    ''' </summary>
    Private Sub sprChasu_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprChasu.CellDoubleClick


        ChasuLock = CType(sprChasu.Sheets(0).Cells(e.Row, 0).Value, Boolean)

        '추가청구방식
        ChasuLock = ChasuLock OrElse If(sprChasu.Sheets(0).Cells(e.Row, 4).Value = "추가청구", True, False)

        ' A failed Jogun check leaves without changing any selection or screen state.
        If _frmChungGu.Jogun(deR) = False Then
            Exit Sub
        End If


        ' The first argument of ButtonEnable follows the lock. Locked rounds keep this state
        ' because the later toggles skip them.
        If ChasuLock = True Then
            ButtonEnable(False, True)

        Else
            ButtonEnable(True, True)

        End If

        '정구에 차수선택값 셋팅
        _frmChungGu.sprChasuCellDoubleClick(deR, sprChasu.Sheets(0), e)
        ' The round is passed to frmChungGu first, then its number from column 1 is copied into
        ' txtChasu, before the screen is reset.
        _frmChungGu.txtChasu.Text = CStr(sprChasu.Sheets(0).Cells(e.Row, 1).Value)

        '심사내역 초기화
        SimsaClear("2")

        '2018.02.05 수정
        '일련번호 폼 활성화
        If deR.dbGubun.ToUpper() <> "S" And deR.dbWeek <> "" Then
            'Sheet 0번 활성화(의뢰서번호)
            sprMyungdanSheetVisible(0)
            ' NewMoni is True when dbGubun is not "S" and dbWeek is set. It makes the search box
            ' follow sprMdsub instead of sprMyungdan.
            NewMoni = True
            sprMdsub.Visible = True

            '메뉴바 셋팅
            If ChasuLock = False Then
                MenuBar.SetContextMenuEx(sprMdsub, btnData1)
            End If

        Else
            'Sheet 1번 활성화(건강보험증번호)
            sprMyungdanSheetVisible(1)
            NewMoni = False
            sprMdsub.Visible = False

            '메뉴바 셋팅
            If ChasuLock = False Then
                MenuBar.SetContextMenuEx(sprMyungdan, btnData1)
            End If
        End If

        If deR.dbYh = "Y" Then
            frmDetail_Y.sprDetail.SetViewportTopRow(0, 0)
        Else
            frmDetail_H.sprDetail.SetViewportTopRow(0, 0)
        End If


        ' For unlocked rounds, buttons are disabled while the table check, list load and query
        ' run, and are enabled again at 338.
        If ChasuLock = False Then ButtonEnable(False, True) '버튼셋팅

        ' The table check runs before any list or query reads from deR.dbGFile.
        gTableCheck(deR, deR.dbGFile)    '테이블존재 확인여부

        GumseakListLoad("일련번호", -1)

        GTQuery()

        If ChasuLock = False Then ButtonEnable(True, True) '버튼셋팅

        simsaEndUpdateAll(deR, deR.dbYuhyung, True)
        ' ChasuClicked is set only after a full load. Load resets it to False.
        ChasuClicked = True

    End Sub
    ''' <summary>
    ''' txtSchart, txtSSuname and txtSilyun1 are tied to header columns 1, 3 and 5. With NewMoni,
    ''' txtSilyun1 follows sprMdsub column 3 instead. Load hooks this to resize, scroll and
    ''' column-width events so the boxes track the layout.
    ''' </summary>
    Private Sub sprMyungdanSearchLoaction()

        If NewMoni = True Then
            SprHeader_Ctrl(sprMyungdan, 1, txtSchart, sprMyungdan.ActiveSheetIndex, -1)
            SprHeader_Ctrl(sprMyungdan, 3, txtSSuname, sprMyungdan.ActiveSheetIndex, -1)
            SprHeader_Ctrl(sprMdsub, 3, txtSilyun1, 0, -1)
        Else
            SprHeader_Ctrl(sprMyungdan, 1, txtSchart, sprMyungdan.ActiveSheetIndex, -1)
            SprHeader_Ctrl(sprMyungdan, 3, txtSSuname, sprMyungdan.ActiveSheetIndex, -1)
            SprHeader_Ctrl(sprMyungdan, 5, txtSilyun1, sprMyungdan.ActiveSheetIndex, -1)
        End If

    End Sub
    Private Sub sprMdSubSearchLoaction()

        If NewMoni = True Then SprHeader_Ctrl(sprMdsub, 3, txtSilyun1, 0, -1)

    End Sub
    ''' <summary>
    ''' The order is cursor setup, first search-box placement, sheet choice, event hooks, panels and
    ''' detail forms, optional smart check, combos, and the round list last. FormLoad and
    ''' ChasuClicked are set at the end.
    ''' </summary>
    Private Sub frmSimsa_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'FarPoint 초기화
        SpreadSetCursor(Me)
        sprMyungdanSearchLoaction()

        '로딩시 시트번호 판단하여 시트오픈(의뢰서번호/신환)
        If Trim(deR.dbWeibgu) = "1" Then
            ' dbWeibgu "1" opens sheet 1 and anything else opens sheet 0.
            sprMyungdanSheetVisible(1)
        Else
            sprMyungdanSheetVisible(0)
        End If

        ' Hooks are added after the first placement so that later layout changes re-run it.
        AddHandler sprMdsub.Resize, AddressOf sprMdSubSearchLoaction
        AddHandler sprMdsub.LeftChange, AddressOf sprMdSubSearchLoaction
        AddHandler sprMdsub.ColumnWidthChanged, AddressOf sprMdSubSearchLoaction

        AddHandler sprMyungdan.Resize, AddressOf sprMyungdanSearchLoaction
        AddHandler sprMyungdan.LeftChange, AddressOf sprMyungdanSearchLoaction
        AddHandler sprMyungdan.ColumnWidthChanged, AddressOf sprMyungdanSearchLoaction

        WeIbPanelSet()

        '자료구분 드레그
        If deR.dbGubun.ToUpper = "D" Or deR.dbGubun.ToUpper = "O" Then
            pnlDrg.Location = New Point(0, 93)
            pnlDrg.Visible = True
        End If

        '00.09.01 통합 - 양방 - 조회구분 체크 없을 경우에는 양방으로 조회
        If _frmChungGu.chkYang.CheckState = CheckState.Checked Then
            ' An unchecked chkYang falls back to the H detail form.
            DetailShow("Y")
        Else
            DetailShow("H")
        End If


        DetailChogiSetting()
        Detail2Show()


        'Smart Check
        If WSREC.preCheckUsing = True Then
            ' Smart-check columns and buttons are set up only when pre-check is enabled.
            SmartCheckSet()
        End If

        sTabNaeyok.SelectedTabIndex = 0

        If deR.dbWeibgu = "1" Then
            tabVisibled(True)
        Else
            tabVisibled(False)
        End If

        '차수점검-콤보박스
        With _frmChungGu.cmbsimsajogun
            ' Each item begins with a two-digit code followed by a display label.
            .Items.Add("00 전       체")
            .Items.Add("06 물 리 치 료")
            .Items.Add("09 검  사   료")
            .Items.Add("11 C   T 촬 영")
            .Items.Add("12 M R I 촬 영")
            .SelectedIndex = 0
        End With

        searchComboSet()
        lblOKCnt.Text = 0
        lblNonOkCnt.Text = 0

        '영상조회 출력 보안 작업
        btnViewer_.Visible = WSREC.Setup153 = "Y" AndAlso cls열람.AuthCheck(modChunggu.cUsrR.ID, "의무기록출력", cls열람.Auth.출력)

        ' The round list loads last, after every panel and combo is ready.
        SimsaChasuListLoad()
        FormLoad = True
        ChasuClicked = False
    End Sub

    ''' <summary>
    ''' Keys "0" to "4" are always present. Weibgu "1" adds "10" to "15", and other values add "10"
    ''' to "20". Binding the Dictionary shows Value and returns Key, and keys skip from "4" to "10",
    ''' so index 5 gives key "10". Read SelectedValue, not SelectedIndex, to get the code.
    ''' </summary>
    Private Sub searchComboSet()

        Dim dic As Dictionary(Of String, String) = New Dictionary(Of String, String)
        With dic
            .Add("0", "전체환자")
            .Add("1", "가정간호")
            .Add("2", "위탁진료")
            .Add("3", "위탁검사")
            .Add("4", "CT,MRI,PET환자")
            If Trim(deR.dbWeibgu) = "1" Then
                .Add("10", "코로나19본인부담지원대상")
                .Add("11", "코로나19본인부담지원대상-확진환자")
                .Add("12", "코로나19본인부담지원대상-의사환자")
                .Add("13", "코로나19본인부담지원대상-원인미상폐렴")
                .Add("14", "코로나19본인부담지원대상-유증상자")
                .Add("15", "코로나19본인부담지원대상-취합검사")
            Else
                .Add("10", "코로나19본인부담지원대상")
                .Add("11", "호흡기전담클리닉-전화상담")
                .Add("12", "호흡기전담클리닉")
                .Add("13", "코로나19외래진료센터")
                .Add("14", "재택치료(의료기관주도형)")
                .Add("15", "재택치료(지자체주도형)")
                .Add("16", "재택치료(전화상담처방형)")
                .Add("17", "재택치료(의료상담센터형)")
                .Add("18", "신속항원검사 확진후 처방")
                .Add("19", "신속항원검사 확진후 처방(타상병)")
                .Add("20", "대면진료(코로나19확진자)")
            End If
        End With

        With cmbListSearch
            .DataSource = New BindingSource(dic, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
            .SelectedIndex = 0
        End With
    End Sub
    Public Sub SmartCheckSet()

        btnButton2.Visible = True
        btnButton3.Visible = True

        Me.frmDetail2.sprSmartCheck.Visible = True
        With Me.frmDetail2.sprSmartCheck.Sheets(0)
            Select Case Trim(WSREC.preCheckSite)
                Case "2"
                    .Columns(.Columns("내역구분").Index).Visible = True
                    .Columns(.Columns("병원코드").Index).Visible = False
                    .Columns(.Columns("전산코드").Index).Visible = False
                    .Columns(.Columns("코드명칭").Index).Visible = False
                    .Columns(.Columns("sclAuto").Index).Visible = False
                    .Columns(.Columns("Seq").Index).Visible = False

                    .Columns(.Columns("처방일자").Index).Label = "기준일자"
                    .Columns(.Columns("제외").Index).Label = "레벨"
                Case Else
                    .Columns(.Columns("병원코드").Index).Visible = False
                    .Columns(.Columns("내역구분").Index).Visible = False
            End Select
        End With


        ' With dbWeibgu "2", button 1 is hidden and dbGubun "B" or "T" shows sheet 2.
        If deR.dbWeibgu = "2" Then

            btnButton1.Visible = False

            If UCase(deR.dbGubun) = "B" Or Trim(deR.dbGubun) = "T" Then
                sprMyungdanSheetVisible(2)
            End If
        Else
            btnButton1.Visible = True

            ' For other weibgu values, buttons 2 and 3 stay visible only when gData.Yuhyung is
            ' "04", and dbGubun "B" or "T" shows sheet 7.
            If Trim(gData.Yuhyung) <> "04" Then
                btnButton2.Visible = False
                btnButton3.Visible = False
            End If

            If UCase(deR.dbGubun) = "B" Or Trim(deR.dbGubun) = "T" Then
                sprMyungdanSheetVisible(7)
            End If

        End If

        ' The result tables are created for the configured site. An unknown site creates none.
        Select Case Trim(WSREC.preCheckSite)
            Case "1"
                TableCreate(myCon, "", WSREC.DBDir, "smartcheckbase")
                TableCreate(myCon, "", WSREC.DBDir, "smartchecklist")
                TableCreate(myCon, "", WSREC.DBDir, "smartcheckresult")
            Case "2"
                TableCreate(myCon, "", WSREC.DBDir, "pcheckrslt")
            Case "3"
                TableCreate(myCon, "", WSREC.DBDir, "roicheckresult")
            Case Else
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' pnlJungNo starts hidden and is shown again only for a dbGubun other than "S" or "F" with
    ''' yuhyung other than "07". Tabs 6 to 11 and the top panel follow dbWeibgu. sprMdsub visibility
    ''' set here can be changed again by the double-click handler.
    ''' </summary>
    Public Sub WeIbPanelSet()

        pnlJungNo.Visible = False

        If deR.dbGubun.ToUpper = "S" Or deR.dbGubun.ToUpper = "F" Then
            pnlTopB_Ib.Visible = False
            pnlTopB_we.Visible = False
            pnlsanjae1.Location = New Point(0, 93)
            pnlsanjae1.Visible = True
            pnlSanjea2.Visible = True
            pnlJabo_sub.Visible = False

            sprMdsub.Visible = False
        Else
            pnlsanjae1.Visible = False
            pnlSanjea2.Visible = False


            If deR.dbWeibgu = "1" Then
                pnlTopB_we.Visible = False
                pnlTopB_Ib.Visible = True

                sTabNaeyok.Tabs(6).Visible = True
                sTabNaeyok.Tabs(7).Visible = True
                sTabNaeyok.Tabs(8).Visible = True
                sTabNaeyok.Tabs(9).Visible = True
                sTabNaeyok.Tabs(10).Visible = True
                sTabNaeyok.Tabs(11).Visible = True

                sprMdsub.Visible = False

            Else
                '/* 외래 */
                pnlTopB_we.Visible = True
                pnlTopB_Ib.Visible = False

                sTabNaeyok.Tabs(6).Visible = False
                sTabNaeyok.Tabs(7).Visible = False
                sTabNaeyok.Tabs(8).Visible = False
                sTabNaeyok.Tabs(9).Visible = False
                sTabNaeyok.Tabs(10).Visible = False
                sTabNaeyok.Tabs(11).Visible = False

                sprMdsub.Visible = True
            End If

            If deR.dbYuhyung = "07" Then
                pnlJabo_sub.Visible = True
            Else
                pnlJungNo.Visible = True
                pnlJabo_sub.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' H maps to cl_yh "1" and every other dbYh to "0", so "h" also gives "1". Rows with cl_dc '1'
    ''' are excluded. Only whether any row exists matters: none means chasuListMaking builds the
    ''' list.
    ''' </summary>
    Private Sub chasuListMake()
        Dim strSQL As String
        Dim MyDR As DataTable

        strSQL = " SELECT * FROM chasulist "
        strSQL &= ControlChars.NewLine & " WHERE cl_yh = '" & If(UCase(deR.dbYh) = "H", "1", "0") & "' "
        strSQL &= ControlChars.NewLine & " AND cl_saup = '" & MySqlHelper.EscapeString(deR.dbSaup) & "' "
        strSQL &= ControlChars.NewLine & " AND cl_weibgu = '" & MySqlHelper.EscapeString(deR.dbWeibgu) & "' "
        strSQL &= ControlChars.NewLine & " AND cl_ym = '" & MySqlHelper.EscapeString(deR.dbYm) & "' "
        strSQL &= ControlChars.NewLine & " AND cl_dc <> '1' "

        MyDR = My_SELECT(myCon, strSQL, WSREC.DBDir)

        If MyDR.Rows.Count < 1 Then
            chasuListMaking()
        End If

        MyDR.Dispose()
    End Sub


End Class
