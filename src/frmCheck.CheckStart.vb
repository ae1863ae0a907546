' Runs a batch check of a claim subject list and keeps one search-history row up to date while the
' batch runs, then lets the user open related list forms from the grids. checkStart validates the
' batch and prepares the error table. It may delete earlier result rows, then passes each record
' (or its expanded sub-records) to oneChartCheck. The progress text boxes are shared state:
' countClear, ingCount and errorCount write them, and checkHistoryInsert reads them on every call.
' The first checkHistoryInsert call inserts the history row and stores its key in the record, so
' every later call with that record updates the same row. A double-click on the chasu grid copies
' the row's values into the parent form and fills the chart grid through giListLoad.
Option Strict Off
Option Explicit On

Imports cspModCommon
Imports cspCalculateStructure

Partial Public Class frmCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Inserts the history row when chisR.Auto is 0 and updates it otherwise. Because chisR is
    ''' ByRef, the key stored at the end of the insert branch stays in the caller's record, and
    ''' every later call takes the UPDATE branch for that same row.
    ''' </summary>
    Public Sub checkHistoryInsert(ByRef chisR As checkHistoryRecord)

        Dim strSql As String
        Dim tmpHistoryDir As String

        '검색이력 테이블명
        tmpHistoryDir = "gumhis"
        ' The dbYh test ignores case, so "h" also selects hgumhis; any other value uses gumhis.
        If UCase$(deR.dbYh) = "H" Then tmpHistoryDir = "hgumhis"

        chisR.Cnt = 0
        ' Each count is copied from its text box only when the text is numeric. For example, "12"
        ' gives 12, while blank or "abc" leaves 0, so the SQL never gets an empty number.
        If IsNumeric(txtTotalCount.Text) = True Then chisR.Cnt = txtTotalCount.Text
        chisR.cCnt = 0
        If IsNumeric(txtIngCount.Text) = True Then chisR.cCnt = txtIngCount.Text
        chisR.rCnt = 0
        If IsNumeric(txtCount.Text) = True Then chisR.rCnt = txtCount.Text
        chisR.eCnt = 0
        If IsNumeric(txtErrorCount.Text) = True Then chisR.eCnt = txtErrorCount.Text

        If chisR.Auto = 0 Then
            ' gum_auto is sent as NULL so the table assigns the key. gum_etc1 gets the client
            ' clock, gum_sdate gets the server's now(), and gum_edate starts empty until an update
            ' fills it.
            strSql = " REPLACE INTO " & tmpHistoryDir & " "
            strSql = strSql & " ( gum_auto, gum_week, gum_ym, gum_sde, gum_weibgu, gum_gubun, gum_chasu, gum_chunggu, gum_saup, gum_yuhyung, gum_symd, gum_eymd, gum_schart, "
            strSql = strSql & " gum_echart, gum_cnt, gum_ccnt, gum_rcnt, gum_ecnt, gum_juminchk, gum_simchk, gum_delchk, gum_skchk, gum_ymd, gum_etc1, gum_etc2, gum_etc3, "
            strSql = strSql & " gum_sdate, gum_edate, gum_username, gum_etc4, gum_etc5 ) "
            strSql = strSql & " VALUES ( "
            strSql = strSql & " NULL, '" & sqlStr(chisR.Week) & "', '" & sqlStr(chisR.Ym) & "', '" & sqlStr(chisR.Sde) & "', '" & sqlStr(chisR.Weibgu) & "', '" & sqlStr(chisR.Gubun) & "', '" & sqlStr(chisR.Chasu) & "', '" & sqlStr(chisR.Chunggu) & "', "
            strSql = strSql & " '" & sqlStr(chisR.Saup) & "',  '" & sqlStr(chisR.Yuhyung) & "', '" & sqlStr(chisR.Symd) & "', '" & sqlStr(chisR.Eymd) & "', '" & sqlStr(chisR.sChart) & "', '" & sqlStr(chisR.eChart) & "', " & chisR.Cnt & ", "
            strSql = strSql & " " & chisR.cCnt & ", " & chisR.rCnt & ", " & chisR.eCnt & ", '" & sqlStr(chisR.juminChk) & "', '" & sqlStr(chisR.simChk) & "', '" & sqlStr(chisR.delChk) & "', '" & sqlStr(chisR.skChk) & "', '" & sqlStr(chisR.Ymd) & "', "
            strSql = strSql & " '" & Format(Now, "yyyyMMddHHmmss") & "', '" & sqlStr(chisR.Etc2) & "', '" & sqlStr(chisR.Etc3) & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '" & sqlStr(USERNAME) & "', '" & sqlStr(COMNAME) & "', '' ) "
            My_EXECUTE(myCon, strSql, WSREC.DBDir)
            ' The key returned by gumAutoSeek becomes chisR.Auto, which is what switches later
            ' calls to the UPDATE branch.
            chisR.Auto = gumAutoSeek(tmpHistoryDir)
        Else
            ' Only Etc3, the four counts and gum_edate are rewritten, so gum_edate always holds
            ' the server time of the latest call.
            strSql = " UPDATE " & tmpHistoryDir & " SET "
            strSql = strSql & " gum_etc3 = '" & sqlStr(chisR.Etc3) & "', "
            strSql = strSql & " gum_cnt = " & chisR.Cnt & ", "
            strSql = strSql & " gum_ccnt = " & chisR.cCnt & ", "
            strSql = strSql & " gum_rcnt = " & chisR.rCnt & ", "
            strSql = strSql & " gum_ecnt = " & chisR.eCnt & ", "
            strSql = strSql & " gum_edate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
            strSql = strSql & " WHERE gum_auto = " & chisR.Auto & " "
            My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End If

    End Sub
    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string. EscapeString then escapes quotes and
    ''' backslashes so a value cannot end the quoted SQL literal it is placed in.
    ''' </summary>
    Private Shared Function sqlStr(ByVal value As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function
    ''' <summary>
    ''' Returns True only when matching result rows already exist and the user answers No to
    ''' continuing; the caller then stops. If there are no rows, the user answers Yes, or the query
    ''' throws, it returns False and the check goes on.
    ''' </summary>
    Private Function giExists(ByVal sYuhyung As String, ByVal eYuhyung As String) As Boolean

        Dim strSql As String

        giExists = False

        strSql = ""
        Try
            strSql = " SELECT * FROM gi" & deR.dbGFile & " "
            strSql = strSql & " WHERE gi_week = '" & sqlStr(deR.dbWeek) & "' "
            strSql = strSql & " AND gi_saup = '" & sqlStr(deR.dbSaup) & "' "
            strSql = strSql & " AND gi_weibgu = '" & sqlStr(deR.dbWeibgu) & "' "
            ' The type filter is added only when start and end types match. For example, "04" to
            ' "04" limits the query to type 04, while "01" to "08" checks every type for that
            ' week, saup and weibgu.
            If Trim$(sYuhyung) = Trim$(eYuhyung) Then
                strSql = strSql & " AND gi_yuhyung = '" & sqlStr(sYuhyung) & "' "
            End If
            strSql = strSql & " ORDER BY gi_chart ASC, gi_dup ASC "

            ' Only the row count is used, so the ORDER BY does not affect the result.
            If My_SELECT(myCon, strSql, deR.dbGDbName).Rows.Count < 1 Then
                giExists = False
            Else
                If MsgBox("이미 검색한 자료가 존재합니다.!!" & Chr(13) & Chr(10) & "그래도, 계속하시겠습니까?", MsgBoxStyle.YesNo, "가 나 정 보 (주)") = vbNo Then
                    giExists = True
                Else
                    giExists = False
                End If
            End If

        Catch ex As Exception
            Msg(ex.Message, MessageBoxButtons.OK, 1, "")
            giExists = False
        End Try

    End Function
    ''' <summary>
    ''' cclR is used as a 1-based array: index 0 is never read, and UBound is the number of records.
    ''' Returns False when the lock check fails, for claim type "2", when the user declines to
    ''' overwrite existing results, or when the form or parent closes mid-run.
    ''' </summary>
    Public Function checkStart(ByRef odeR As modChunggu.DBEntri, ByVal cclR() As clsCalculateStructure.checkSubjectListRecord) As Boolean

        Dim i As Integer
        Dim icount As Integer
        Dim checkHistoryR As checkHistoryRecord
        Dim cclR2() As clsCalculateStructure.checkSubjectListRecord

        i = 0
        icount = 0
        checkHistoryR = New checkHistoryRecord
        cclR2 = Nothing

        checkStart = True

        If chasuListLockingCheck(odeR) = False Then Return False

        ' Claim type "2" is turned away with a message pointing the user to screen review instead.
        If Trim(odeR.dbChunggu) = "2" Then
            '청구구분 추가청구인경우
            MsgBox("청구유형을 확인하세요.!!" & vbCrLf & "추가청구는 화면심사에서 가능합니다.!!", MsgBoxStyle.Information, "가 나 정 보 (주):")
            checkStart = False
            Exit Function
        End If

        LogoutTimerMessageList.Add("청구검색 진행중...")

        sprStatus.ActiveSheet.RowCount = 0 '진행사항을 넣는 SPREAD.CLEAR
        countClear()                        '진행사항 COUNT CLEAR

        ' The error table and messages must be ready before the loop, because every failed record
        ' is written to odeR.errorTable.
        Call errorTableCreate(odeR) 'table 생성
        errorMessageSetting(odeR.eclR)
        gTableCheck(odeR, odeR.dbGFile)     '심사_대상_테이블_CHECK

        ' The existing-data prompt is skipped when deletion is chosen, because those rows are
        ' removed below.
        If odeR.dbDeleteCheck = False Then
            If giExists(odeR.dbSYuhyung, odeR.dbEYuhyung) = True Then
                checkStart = False
                Exit Function
            End If
        End If

        ' For example, a cclR with elements 0..5 gives icount 5 and processes five records. With
        ' only element 0, icount is 0 and the loop body never runs.
        icount = UBound(cclR)
        Call formEnabled(False) '버튼 및 콤보 비 활성화 
        txtTotalCount.Text = icount

        ' The history row is created here, after the total is shown and the counters are cleared,
        ' so it starts with the total and zero progress. Each later call updates this same row.
        Call checkHistoryRecordSetting(checkHistoryR)
        Call checkHistoryInsert(checkHistoryR)

        If odeR.dbDeleteCheck = True Then
            ' The ByRef parameter is copied to a local because a VB lambda cannot capture a ByRef
            ' parameter.
            Dim delDeR As modChunggu.DBEntri = odeR
            Transaction(CType(myCon, System.Data.IDbConnection), _
                        Sub()
                            Dim strSql As String
                            strSql = "DELETE FROM gi" & delDeR.dbGFile ''해당심사 테이블
                            strSql = strSql & " WHERE gi_week = '" & sqlStr(delDeR.dbWeek) & "' "
                            strSql = strSql & " AND gi_saup = '" & sqlStr(delDeR.dbSaup) & "' "
                            strSql = strSql & " AND gi_weibgu = '" & sqlStr(delDeR.dbWeibgu) & "' "
                            ' Rows are deleted within the selected type range, chart range and
                            ' month for the current week, saup and weibgu. The two optional
                            ' filters below narrow the deletion further.
                            strSql = strSql & " AND gi_yuhyung BETWEEN '" & sqlStr(delDeR.dbSYuhyung) & "' AND '" & sqlStr(delDeR.dbEYuhyung) & "' "
                            strSql = strSql & " AND gi_chart BETWEEN '" & sqlStr(delDeR.dbSChart) & "' AND '" & sqlStr(delDeR.dbEChart) & "' "
                            strSql = strSql & " AND gi_ym = '" & sqlStr(delDeR.dbYm) & "' "
                            If delDeR.dbScahrtCheck = True Then
                                strSql = strSql & " AND gi_schartclos = 0 "
                            End If
                            If delDeR.dbAEndCheck = True Then
                                strSql = strSql & " AND gi_okchk = " & delDeR.dbAutoEndOkchk & " "
                            End If
                            My_EXECUTE(myCon, strSql, deR.dbGDbName)
                        End Sub)
        End If

        barCheck.Value = 0

        For i = 1 To icount Step 1


            ' DoEvents keeps the form responsive and lets a close of this form or the parent be
            ' noticed between records.
            Application.DoEvents()

            If _frmChungGu.subFormEnd = True Then
                checkStart = False
                Exit Function
            End If
            If Me.IsDisposed = True Then
                checkStart = False
                Exit Function
            End If

            ' The first six characters of the record's Eymd must equal dbYm. A record from another
            ' month gets a message and is skipped, but it still reaches loopEnd, so it counts as
            ' processed and is added to Etc3.
            If Trim(odeR.dbYm) <> Strings.Left(cclR(i).Eymd, 6) Then
                MsgBox("해당건(" & cclR(i).Chart & "-" & cclR(i).Suname & ")은 해당월의 청구건이 아닙니다.!!", MsgBoxStyle.Information, "가 나 정 보 (주)")
                GoTo loopEnd
            End If


            cclR2 = Nothing
            ' Element 0 is a placeholder so that the real sub-records start at index 1, which is
            ' what the inner loop expects.
            ReDim Preserve cclR2(0)

            ' For weibgu "2", type "08" with Setup24 "Y", tongwonListRead expands the record into
            ' several sub-records. Any other record is checked as the single entry cclR2(1).
            If Trim(cclR(i).Weibgu) = "2" And Trim(cclR(i).Yuhyung) = "08" And UCase(WSREC.Setup24) = "Y" Then
                '양방통원
                If tongwonListRead(odeR, cclR(i), cclR2) = False Then
                    erorrTableInsert(odeR.errorTable, odeR.elR)
                    errorCount()
                    GoTo loopEnd
                End If
            Else
                ReDim Preserve cclR2(1)
                cclR2(1) = cclR(i)
            End If

            ' elR is reset before each sub-record, and the last argument is True from the second
            ' one on. The first failure logs one error and skips the remaining sub-records of this
            ' record.
            For j As Integer = 1 To UBound(cclR2) Step 1
                odeR.elR.Initialize()
                If oneChartCheck(odeR, cclR2(j), False, Me, (j > 1)) = False Then
                    erorrTableInsert(odeR.errorTable, odeR.elR)
                    errorCount()
                    Exit For
                End If
            Next

' Every record, whether checked, skipped or failed, is counted and added to Etc3 as chart-type.
' For example, two records give "A-01,B-08". The history row is updated after each one.
loopEnd:
            ingCount()
            checkHistoryR.Etc3 = If(Trim(checkHistoryR.Etc3) = "", cclR(i).Chart & "-" & cclR(i).Yuhyung, checkHistoryR.Etc3 & "," & cclR(i).Chart & "-" & cclR(i).Yuhyung)
            Call checkHistoryInsert(checkHistoryR)

            ' The percentage is a fraction of the whole batch. For example, i = 3 and icount = 4
            ' gives 0.75 × 100 = 75, shown as "75 %".
            barCheck.Value = (i / icount) * 100
            barCheck.Text = CStr(barCheck.Value) & " %"

        Next


        If UCase(WKSREC(odeR.dbSaup).kSetup10) <> "M" And UCase(odeR.dbYh) = "H" And (UCase(odeR.dbGubun) = "B" Or UCase(deR.dbGubun) = "Q") _
            And (Trim(odeR.dbSYuhyung) <> Trim(odeR.dbEYuhyung) Or (Trim(odeR.dbSYuhyung) = Trim(odeR.dbEYuhyung) And Trim(odeR.dbSYuhyung = "04"))) _
            And Trim(odeR.dbWeibgu) = "2" Then '차지수가 검색 추가
            Call chajisuStart()
        End If

        ' This last history update runs after chasuListInsert, so the row ends with the final
        ' counts and end time.
        Call chasuListInsert(odeR)
        Call checkHistoryInsert(checkHistoryR)

        Call formEnabled(True) '버튼 및 콤보 활성화
        LogoutTimerMessageList.Remove("청구검색 진행중...")

    End Function
    ''' <summary>
    ''' Resets the parent form's delete and not-ended check boxes.
    ''' </summary>
    Private Sub checkBoxClear()

        With _frmChungGu
            .chkDelete.Checked = False
            .chkNotEnd.Checked = False
        End With

    End Sub
    ''' <summary>
    ''' Adds one to the processed count. checkHistoryInsert reads this box on its next call.
    ''' </summary>
    Public Sub ingCount()
        With txtIngCount
            .Text = myVal(.Text) + 1
        End With
    End Sub
    ''' <summary>
    ''' Adds one to the error count, which checkHistoryInsert saves with the other counts.
    ''' </summary>
    Public Sub errorCount()
        With txtErrorCount
            .Text = myVal(.Text) + 1
        End With
    End Sub
    Private Sub cmdError_Click(sender As Object, e As EventArgs) Handles cmdError.Click
        errorListShow("A")
    End Sub
    ''' <summary>
    ''' erIndex is "A" to "D", depending on which of the four buttons was clicked. Jogun must
    ''' succeed first because it fills deR. The error table name replaces "-" in COMNAME with "_",
    ''' so "PC-01" becomes "PC_01".
    ''' </summary>
    Private Sub errorListShow(ByVal erIndex As String)

        If _frmChungGu.Jogun(deR) = False Then Exit Sub

        deR.errorTable = deR.dbSaup & deR.dbWeibgu & deR.dbGFile & Replace(COMNAME, "-", "_")

        Dim f As New frmCheckErrorList(_frmChungGu, Me)
        f.errorIndex = erIndex
        f.deR = deR

        ' The list form opens without blocking this form, and only when its firstSetting returns
        ' True. Clearing the local reference does not close it.
        If f.firstSetting Then
            f.Show()
        End If
        f = Nothing

    End Sub
    Private Sub btiJaeryo_Click(sender As Object, e As EventArgs) Handles btiJaeryo.Click
        errorListShow("B")
    End Sub
    Private Sub btiWhakin_Click(sender As Object, e As EventArgs) Handles btiWhakin.Click
        errorListShow("C")
    End Sub
    Private Sub btiJunyong_Click(sender As Object, e As EventArgs) Handles btiJunyong.Click
        errorListShow("D")
    End Sub
    ''' <summary>
    ''' Works like errorListShow but opens the extra error list form, and does not rebuild the error
    ''' table name.
    ''' </summary>
    Private Sub exErrorListShow()
        If _frmChungGu.Jogun(deR) = False Then Exit Sub

        Dim f As New frmCheckExErrorList
        f.deR = deR
        If f.firstSetting Then
            f.Show()
        End If
        f = Nothing

    End Sub
    Private Sub btnExErrorList_Click(sender As Object, e As EventArgs) Handles btnExErrorList.Click

        Call exErrorListShow()

    End Sub
    ''' <summary>
    ''' A right-click on a data cell (not a header) attaches the check context menu to the chasu
    ''' grid.
    ''' </summary>
    Private Sub sprChasu_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprChasu.CellClick

        With sprChasu.ActiveSheet
            If e.ColumnHeader = False Then
                If e.Button = System.Windows.Forms.MouseButtons.Right Then
                    mnubCheck.SetContextMenuEx(sprChasu, mnuCheckMenu)
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Copies the clicked row's chasu, week and period into the parent form, then revalidates
    ''' through Jogun and loads that row's type into the chart grid. A row with a blank chasu does
    ''' nothing.
    ''' </summary>
    Private Sub sprChasu_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprChasu.CellDoubleClick

        Dim chasu As String = ""
        Dim ldate As String = ""
        Dim Yuhyung As String = ""
        Dim w__symd As String = ""
        Dim w__eymd As String = ""

        If e.ColumnHeader = False Then
            With sprChasu.ActiveSheet
                chasu = CStr(.Cells(e.Row, .Columns("차수").Index).Value)
                If Trim(chasu) = "" Then Exit Sub
                ldate = Trim(CStr(.Cells(e.Row, .Columns("접수번호").Index).Value))
                w__symd = Replace(Trim(CStr(.Cells(e.Row, .Columns("시작일자").Index).Value)), "-", "")
                w__eymd = Replace(Trim(CStr(.Cells(e.Row, .Columns("종료일자").Index).Value)), "-", "")
                Yuhyung = Strings.Left(CStr(.Cells(e.Row, .Columns("yuhyung").Index).Value), 2)
                ' The index found in cmbOldWeek is applied to cmbWeek, so both lists need their
                ' items in the same order for the right week to be selected.
                ldate = Strings.Left(CStr(.Cells(e.Row, .Columns("week").Index).Value), 1)

                With _frmChungGu
                    .txtChasu.Text = chasu
                    .cmbWeek.SelectedIndex = .cmbOldWeek.FindString(ldate)
                    ' The slice (installment) period is set only for inpatient rows that have both
                    ' dates. Dashes are removed, then Format rebuilds the value as 0000-00-00.
                    If Trim(deR.dbWeibgu) = "1" AndAlso Trim(w__symd) <> "" AndAlso Trim(w__eymd) <> "" Then
                        .chkSlice.Checked = True  '분납
                        .dtpISymd.Value = Format(Val(w__symd), "0000-00-00")  '시작일자
                        .dtpIEymd.Value = Format(Val(w__eymd), "0000-00-00")  '종료일자
                    Else
                        .chkSlice.Checked = False  '분납
                    End If
                End With

                If _frmChungGu.Jogun(deR) = False Then Exit Sub
                Call giListLoad(Yuhyung)

            End With
        End If


    End Sub
    ''' <summary>
    ''' Fills the chart grid with the saved results for one type in the current week, saup and
    ''' weibgu. Every row is blue, rows already reviewed are red, and the total and reviewed counts
    ''' are updated.
    ''' </summary>
    Private Sub giListLoad(ByVal Yuhyung As String)

        Dim dt As DataTable
        Dim SelectStr As String
        Dim r As DataRow
        Dim rowI As Integer
        Dim cclR As clsCalculateStructure.checkSubjectListRecord
        Dim s As Integer

        dt = Nothing
        SelectStr = ""
        rowI = 0
        s = 0
        cclR = New clsCalculateStructure.checkSubjectListRecord

        With sprChart.ActiveSheet
            ' The grid is emptied first, so an empty result or an error leaves it blank.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        pnlListCenter.Visible = True
        lblChasuMessage.Text = Format(Val(deR.dbYm), "0000년 00월") & "_" & If(Trim(deR.dbYh) = "H", "한방", "양방") & "_" & If(Trim(deR.dbWeibgu) = "1", "입원", "외래") & "_" & deR.dbChasu & "차_" & yuhyungCategorySeek(Yuhyung) & " 선택됨 "

        Try
            SelectStr = " SELECT gi_chart AS chart, gi_yuhyung AS yuhyung, gi_suname AS suname, gi_inymd AS ymd, gi_ibymd AS ibymd, gi_chymd AS startymd, gi_teymd AS endymd, gi_etc1 AS jabo, gi_okchk AS simsaend, gi_etc15 AS itvcode, gi_itsanghae AS itsanghae FROM gi" & deR.dbGFile & " "
            SelectStr = SelectStr & " WHERE gi_week = '" & sqlStr(deR.dbWeek) & "' "
            SelectStr = SelectStr & " AND gi_saup = '" & sqlStr(deR.dbSaup) & "' "
            SelectStr = SelectStr & " AND gi_weibgu = '" & sqlStr(deR.dbWeibgu) & "' "
            SelectStr = SelectStr & " AND gi_yuhyung = '" & sqlStr(Yuhyung) & "' "
            SelectStr = SelectStr & " ORDER BY gi_chart ASC, gi_dup ASC "

            dt = My_SELECT(myCon, SelectStr, deR.dbGDbName)

            ' With no rows, the method returns without changing the total or end counts.
            If dt.Rows.Count = 0 Then
                dt = Nothing
                Exit Sub
            End If

            rowI = -1
            With sprChart.ActiveSheet
                .RowCount = dt.Rows.Count
                For Each r In dt.Rows

                    Application.DoEvents()
                    ' Closing the parent mid-load leaves the grid partly filled, with the counts
                    ' unchanged.
                    If _frmChungGu.subFormEnd = True Then Exit Sub
                    cclR.Initialize()

                    cclR.Chart = Trim(r("chart") & "")
                    cclR.Yuhyung = Trim(r("yuhyung") & "")
                    cclR.Suname = Trim(r("suname") & "")

                    ' Inpatient rows (weibgu "1") take their dates from the admission and claim
                    ' start/end columns. Other rows use the single visit date as Ymd, Symd and
                    ' Eymd.
                    If Trim(deR.dbWeibgu) = "1" Then
                        cclR.Ibymd = Trim(r("ibymd") & "")
                        cclR.Startymd = Trim(r("startymd") & "")
                        cclR.Endymd = Trim(r("endymd") & "")
                        cclR.Jabo = Trim(r("jabo") & "")
                        cclR.Ymd = cclR.Ibymd
                        cclR.Symd = cclR.Startymd
                        cclR.Eymd = cclR.Endymd
                        cclR.itVcode = Trim(r("itvcode") & "")
                        ' Injury data is read only when the collaboration value is "3"; otherwise
                        ' itSanghae stays empty after Initialize.
                        If Trim(cclR.Jabo) = "3" Then cclR.itSanghae = Trim(r("itsanghae") & "")

                    Else
                        cclR.Ymd = Trim(r("ymd") & "")
                        cclR.Symd = cclR.Ymd
                        cclR.Eymd = cclR.Ymd
                    End If

                    cclR.simsaEnd = Trim(r("simsaend") & "")
                    ' Any review flag other than "1", including blank, is stored as "0".
                    If Trim(cclR.simsaEnd) <> "1" Then cclR.simsaEnd = "0"

                    cclR.checkEnd = "1"

                    rowI = rowI + 1
                    .Cells(rowI, .Columns("차트번호").Index).Text = cclR.Chart
                    .Cells(rowI, .Columns("유형명칭").Index).Text = CodeMyungSeek("유형", cclR.Yuhyung, False, "", False)
                    .Cells(rowI, .Columns("수진자명").Index).Text = cclR.Suname
                    .Cells(rowI, .Columns("입원일자").Index).Text = Dtrim(cclR.Ymd)
                    .Cells(rowI, .Columns("청구시작").Index).Text = Dtrim(cclR.Startymd)
                    .Cells(rowI, .Columns("청구종료").Index).Text = Dtrim(cclR.Endymd)
                    .Cells(rowI, .Columns("유형").Index).Text = cclR.Yuhyung
                    .Cells(rowI, .Columns("심사").Index).Text = cclR.simsaEnd
                    .Cells(rowI, .Columns("검색").Index).Text = cclR.checkEnd
                    .Cells(rowI, .Columns("협진").Index).Text = cclR.Jabo
                    .Cells(rowI, .Columns("과목").Index).Text = cclR.Kwamok
                    .Cells(rowI, .Columns("특정기호").Index).Text = cclR.itVcode
                    .Cells(rowI, .Columns("상해").Index).Text = cclR.itSanghae

                    ' Color is set from column 1 to the last column, leaving column 0 alone. Red
                    ' is applied after blue, so reviewed rows end up red.
                    If Trim(cclR.checkEnd) = "1" Then .Cells(rowI, 1, rowI, .ColumnCount - 1).ForeColor = Drawing.Color.Blue
                    If Trim(cclR.simsaEnd) = "1" Then
                        .Cells(rowI, 1, rowI, .ColumnCount - 1).ForeColor = Drawing.Color.Red
                        s = s + 1
                    End If

                Next
            End With

            dt = Nothing

            ' rowI is the last filled row index, so rowI + 1 is the number of rows shown. s is the
            ' number of reviewed rows.
            txtTotalCount.Text = rowI + 1
            txtEndCount.Text = s

        Catch ex As Exception
            Msg(ex.Message, MessageBoxButtons.OK, 1, "")

        End Try

    End Sub
    Private Sub mnuMissCheck_Click(sender As Object, e As EventArgs) Handles mnuMissCheck.Click
        missListShow()
    End Sub
    Private Sub missListShow()

        If _frmChungGu.Jogun(deR) = False Then Exit Sub

        ' Unlike errorListShow, this name uses COMNAME exactly as it is.
        deR.errorTable = deR.dbSaup & deR.dbWeibgu & deR.dbGFile & COMNAME

        Dim f As New frmCheckMissList(_frmChungGu, Me)
        f.deR = deR

        If f.firstSetting Then
            f.Show()
        End If
        f = Nothing

    End Sub
    Private Sub mnuModifyCheck_Click(sender As Object, e As EventArgs) Handles mnuModifyCheck.Click
        modifyListShow()
    End Sub
End Class
