' Handles the review-complete action and the recheck actions of the review screen. The OK button
' marks the current patient or visit date as done and moves the list selection on. The two search
' buttons rerun the chart check for the selected patient, either as one record or as one record
' per sub-list row. A recheck builds a checkSubjectListRecord from deR and gData and runs
' oneChartCheck on it. It then reapplies an on-screen advance payment through DaeBulSave and a
' period through KiganSave, writes the stored gi_dup back into the grid and simulates a double
' click to redisplay the row. Both flows share gData, deR, the sprMyungdan and sprMdsub grids and
' the cmdOk/ClickChk state, and SQL is built as strings with string values passed through
' EscapeSql.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ' 거동분석 화면 두개

    Private Shared Function EscapeSql(ByVal value As String) As String
        ' A null value becomes an empty string before MySqlHelper.EscapeString escapes it. Every
        ' string value spliced between single quotes in this file passes through here, while
        ' numeric values such as gi_dup and amounts are appended unquoted with CStr.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    '대불금액 처리해준다.
    Private Sub DaeBulSave(ByVal DaebulKumak As Double)
        ' Moves an advance payment from the insurer share to the patient share of the current
        ' claim row in gi, then shifts the matching gt totals by the same amount. Example: gi_bon
        ' 100000, gi_chung 20000 and DaebulKumak 5000 give gi_bon 95000 and gi_chung 25000, and
        ' the gt pair changes by minus 5000 and plus 5000.
        Dim Query As String

        Dim com_dtl_chong As Double
        Dim com_dtl_bon As Double      '/* 공단총금액 , 공단본인부담 */
        Dim com_dtl_chung As Double    '/* 본인납부총금액 */
        Dim com_dtl_bonin As Double
        Dim com_dtl_daebul As Double
        Dim com_dtl_saupkiho As String
        Dim new_dtl_bon As Double      '/* 대불금 반영 공단부담금 */
        Dim new_dtl_chung As Double    '/* 대불금 반영 본인부담금 */
        Dim mData As System.Data.DataTable
        Dim mRow As DataRow()

        Query = " SELECT gi_saupkiho, gi_chong, gi_chung, gi_bon, gi_jangkikum, gi_daebulkum "
        Query += VB.vbCrLf + " FROM gi" + deR.dbGFile
        Query += VB.vbCrLf + " WHERE  gi_saup = '" + EscapeSql(deR.dbSaup) + "' "
        Query += VB.vbCrLf + " AND gi_weibgu = '" + EscapeSql(deR.dbWeibgu) + "' "
        Query += VB.vbCrLf + " AND gi_chart = '" + EscapeSql(gData.Chart) + "'  "
        Query += VB.vbCrLf + " AND gi_yuhyung = '" + EscapeSql(gData.Yuhyung) + "' "
        Query += VB.vbCrLf + " AND gi_ackgubun = '" + EscapeSql(gData.ackGubun) + "'  "
        Query += VB.vbCrLf + " AND gi_dup = " + CStr(gData.giDup) + " "
        ' The week is added to the lookup keys only when dbWeibgu is "2".
        If deR.dbWeibgu = "2" Then
            Query += VB.vbCrLf + " AND gi_week = '" + EscapeSql(gData.Week) + "' "
        End If

        mData = My_SELECT(myCon, Query, deR.dbGDbName)
        ' No matching claim row means there is nothing to shift, so the sub returns without
        ' writing gi or gt.
        If mData.Rows.Count = 0 Then
            mData = Nothing
            Exit Sub
        Else
            mRow = mData.Select()
            com_dtl_chong = mRow(0).Item("gi_chong")         '/* 공단총금액  */
            com_dtl_bon = mRow(0).Item("gi_bon")             '/* 공단부담금  */
            com_dtl_chung = mRow(0).Item("gi_chung")         '/* 본인부담금  */
            com_dtl_bonin = mRow(0).Item("gi_jangkikum")     '/* 장기본인부담금 */
            com_dtl_daebul = mRow(0).Item("gi_daebulkum")    '/* 대불금 */
            ' The contractor number is kept to pick the gt totals row that the later UPDATE
            ' adjusts.
            com_dtl_saupkiho = Trim(mRow(0).Item("gi_saupkiho"))     '/* 계약처사업자 */
            mData = Nothing
        End If

        ' gi_daebulkum is set to the new amount, while gi_bon and gi_chung are adjusted from their
        ' currently stored values.
        new_dtl_bon = com_dtl_bon - DaebulKumak
        new_dtl_chung = com_dtl_chung + DaebulKumak

        ' The UPDATE targets the same keys as the SELECT, plus gi_week taken from deR.dbWeek.
        Query = " UPDATE gi" + deR.dbGFile + "  SET "
        Query += VB.vbCrLf + " gi_daebulkum =  " + CStr(DaebulKumak) + "  ,  "
        Query += VB.vbCrLf + " gi_bon = " + CStr(new_dtl_bon) + " ,"
        Query += VB.vbCrLf + " gi_chung =  " + CStr(new_dtl_chung) + "  "
        Query += VB.vbCrLf + " WHERE  gi_saup = '" + EscapeSql(deR.dbSaup) + "' "
        Query += VB.vbCrLf + " AND gi_weibgu = '" + EscapeSql(deR.dbWeibgu) + "' "
        Query += VB.vbCrLf + " AND gi_chart = '" + EscapeSql(gData.Chart) + "'  "
        Query += VB.vbCrLf + " AND gi_yuhyung = '" + EscapeSql(gData.Yuhyung) + "' "
        Query += VB.vbCrLf + " AND gi_ackgubun = '" + EscapeSql(gData.ackGubun) + "'  "
        Query += VB.vbCrLf + " AND gi_dup = " + CStr(gData.giDup) + " "
        Query += VB.vbCrLf + " AND gi_week = '" + EscapeSql(deR.dbWeek) + "' "

        My_EXECUTE(myCon, Query, deR.dbGDbName)

        ' ackGubun picks the gt column pair that holds the totals: "1" noon, "2" yul, "3" aek, "4"
        ' old. Each update subtracts the old gi value and adds the new one, so the total moves by
        ' exactly the change instead of being recomputed. Any other ackGubun leaves gt untouched.
        Select Case Trim(gData.ackGubun)
            Case "1"
                Query = " UPDATE gt" + deR.dbGFile + " SET "
                Query += VB.vbCrLf + " gt_noonchung = gt_noonchung - " + CStr(com_dtl_chung) + " + " + CStr(new_dtl_chung) + " ,"
                Query += VB.vbCrLf + " gt_noonbon = gt_noonbon - " + CStr(com_dtl_bon) + " + " + CStr(new_dtl_bon) + "  "
                Query += VB.vbCrLf + " WHERE  gt_saup = '" + EscapeSql(deR.dbSaup) + "' "
                Query += VB.vbCrLf + " AND gt_weibgu = '" + EscapeSql(deR.dbWeibgu) + "' "
                ' gt rows are keyed by business, dbWeibgu, SutakGu, contractor number and week, so
                ' one gt row aggregates many gi rows.
                Query += VB.vbCrLf + " AND gt_sutak  = '" + EscapeSql(gData.SutakGu) + "' "
                Query += VB.vbCrLf + " AND gt_saupkiho = '" + EscapeSql(com_dtl_saupkiho) + "' "
                Query += VB.vbCrLf + " AND gt_week = '" + EscapeSql(deR.dbWeek) + "' "

                My_EXECUTE(myCon, Query, deR.dbGDbName)
            Case "2"
                Query = " UPDATE gt" + deR.dbGFile + " SET "
                Query += VB.vbCrLf + " gt_yulchung = gt_yulchung - " + CStr(com_dtl_chung) + " + " + CStr(new_dtl_chung) + " ,"
                Query += VB.vbCrLf + " gt_yulbon = gt_yulbon - " + CStr(com_dtl_bon) + " + " + CStr(new_dtl_bon) + "  "
                Query += VB.vbCrLf + " WHERE  gt_saup = '" + EscapeSql(deR.dbSaup) + "' "
                Query += VB.vbCrLf + " AND gt_weibgu = '" + EscapeSql(deR.dbWeibgu) + "' "
                Query += VB.vbCrLf + " AND gt_sutak  = '" + EscapeSql(gData.SutakGu) + "' "
                Query += VB.vbCrLf + " AND gt_saupkiho = '" + EscapeSql(com_dtl_saupkiho) + "' "
                Query += VB.vbCrLf + " AND gt_week = '" + EscapeSql(deR.dbWeek) + "' "

                My_EXECUTE(myCon, Query, deR.dbGDbName)
            Case "3"
                Query = " UPDATE gt" + deR.dbGFile + " SET "
                Query += VB.vbCrLf + " gt_aekchung = gt_aekchung - " + CStr(com_dtl_chung) + " + " + CStr(new_dtl_chung) + " ,"
                Query += VB.vbCrLf + " gt_aekbon = gt_aekbon - " + CStr(com_dtl_bon) + " + " + CStr(new_dtl_bon) + "  "
                Query += VB.vbCrLf + " WHERE  gt_saup = '" + EscapeSql(deR.dbSaup) + "' "
                Query += VB.vbCrLf + " AND gt_weibgu = '" + EscapeSql(deR.dbWeibgu) + "' "
                Query += VB.vbCrLf + " AND gt_sutak  = '" + EscapeSql(gData.SutakGu) + "' "
                Query += VB.vbCrLf + " AND gt_saupkiho = '" + EscapeSql(com_dtl_saupkiho) + "' "
                Query += VB.vbCrLf + " AND gt_week = '" + EscapeSql(deR.dbWeek) + "' "

                My_EXECUTE(myCon, Query, deR.dbGDbName)
            Case "4"
                Query = " UPDATE gt" + deR.dbGFile + " SET "
                Query += VB.vbCrLf + " gt_oldchung = gt_oldchung - " + CStr(com_dtl_chung) + " + " + CStr(new_dtl_chung) + " ,"
                Query += VB.vbCrLf + " gt_oldbon = gt_oldbon - " + CStr(com_dtl_bon) + " + " + CStr(new_dtl_bon) + "  "
                Query += VB.vbCrLf + " WHERE  gt_saup = '" + EscapeSql(deR.dbSaup) + "' "
                Query += VB.vbCrLf + " AND gt_weibgu = '" + EscapeSql(deR.dbWeibgu) + "' "
                Query += VB.vbCrLf + " AND gt_sutak  = '" + EscapeSql(gData.SutakGu) + "' "
                Query += VB.vbCrLf + " AND gt_saupkiho = '" + EscapeSql(com_dtl_saupkiho) + "' "
                Query += VB.vbCrLf + " AND gt_week = '" + EscapeSql(deR.dbWeek) + "' "

                My_EXECUTE(myCon, Query, deR.dbGDbName)
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Completes review of the current selection and moves on. With NewMoni, visit dates in
    ''' sprMdsub are checked off one by one, and the main list advances only once no unchecked date
    ''' remains. Otherwise the sprMyungdan row is completed and the next row is opened by a
    ''' simulated double click. In both cases the active row keeps its distance from the viewport
    ''' top, so the list does not jump.
    ''' </summary>
    Private Sub okClicked(ByVal ogData As modChunggu.GumData)
        ' 심사ok 클릭시 발생..
        Dim Row, checkTop, nowActive As Integer
        Dim bChk As Boolean = False

        ' 모니터링청구 일경우.
        If NewMoni Then
            With sprMdsub.Sheets(0)
                ' A blank column 1 in the sub-list's active row means no date is selected, so
                ' nothing is done.
                If .Cells(.ActiveRowIndex, 1).Text = "" Then Exit Sub
            End With
            If txtNum.Text = "" Then
                Msg("완료할 날짜를 더블클릭하시고, 완료하여 주십시요.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            ' cmdOk and ClickChk stay locked until one of the exits below restores them.
            cmdOk.Enabled = False
            _frmChungGu.ClickChk = True

            ' 명단이 몇번째 있는지 기억. 
            Row = sprMyungdan.ActiveSheet.ActiveRowIndex
            checkTop = sprMyungdan.GetViewportTopRow(0)
            ' nowActive is the row's offset from the top visible row and is used at GoteEnd to
            ' restore the scroll. Example: active row 12 with top row 8 gives 4; if the selection
            ' moves to row 13, the top row becomes 9.
            nowActive = Row - checkTop
            ' 심사완료가 되어 있음으로. 다음줄로 이동하고.  전줄로 돌아감. 
            If sprMyungdan.ActiveSheetIndex = 1 Then
                ' On sheet index 1, ChkOk is not called; the selection simply moves one row down
                ' after codeClear.
                Row = Row + 1
                bChk = False
                Call codeClear()
            Else
                ' 심사완료 동작 실행.
                ChkOk(ogData, "1", bChk)
                ' 청구화면 초기화. 
                Dim r As Integer
                ' A check box cell whose checked picture is okCheck marks the completed date in
                ' column 0.
                Dim chkAc As New FarPoint.Win.Spread.CellType.CheckBoxCellType
                With sprMdsub.Sheets(0)
                    ' 명단에서 업무구분을 변경한다..
                    chkAc.Picture.True = My.Resources.okCheck
                    .Cells(.ActiveRowIndex, 0).CellType = chkAc
                    .Cells(.ActiveRowIndex, 0).Value = True

                    ' 선택된줄이 완료 됨으로. 다른줄이 청구가 아니면. 그로 이동한다. 
                    For r = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        ' The first row whose column 0 is False is an uncompleted date. Selecting
                        ' it and jumping to Gote keeps the same patient open instead of reloading
                        ' the list.
                        If .Cells(r, 0).Value = False Then
                            .SetActiveCell(r, 0)
                            sprMdsub.SetViewportTopRow(0, r)
                            bChk = True
                            Exit For
                        End If
                    Next

                End With
                If bChk Then
                    GoTo Gote
                End If

                ' 화면클리어.
                Call SimsaClear("1") ' 거동돌아온후 심사완료 클릭시 화면깨끗, 
                ' Reached only when every date of the patient is checked, so the header labels and
                ' the sub-list are emptied before the list is reloaded.
                lblChart.Text = ""
                lblBirth.Text = ""
                lblJungno.Text = ""
                lblSuname.Text = ""
                lblGongsang.Text = ""

                If sprMdsub.Visible Then
                    With sprMdsub.Sheets(0)
                        .ClearRange(0, 0, .RowCount, .ColumnCount, True)
                    End With
                End If

                ' Or evaluates both sides. A failed reload or an empty list ends here with the
                ' buttons re-enabled.
                If GumseakListLoad("일련번호", -1) = False Or sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
                    cmdOk.Enabled = True
                    _frmChungGu.ClickChk = False
                    Exit Sub
                End If
            End If

            ' 끝까지 심사가 완료되서, 다음줄이 없음. 
            With sprMyungdan.ActiveSheet
                ' Clamping keeps Row inside the list when the reload shrank it or Row moved past
                ' the end.
                If Row > sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then
                    Row = sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                End If
                If sprMyungdan.ActiveSheetIndex = 2 Then
                    ' On sheet index 2 the completed row is removed from the list, so the same
                    ' index then refers to the next entry.
                    .Rows(Row).Remove()
                Else
                    .SetActiveCell(Row, 0)
                    sprMyungdan.SetViewportTopRow(0, Row)
                End If
                Call GaumseakDetailDisplay_1(sprMyungdan.ActiveSheetIndex, Row)
            End With

            If NewMoni Then
                GaumseakDetailDisplay_2(sprMdsub.ActiveSheet.ActiveRowIndex, False)
            Else
                GaumseakDetailDisplay_2(sprMyungdan.ActiveSheet.ActiveRowIndex, False)
            End If
            GoTo GoteEnd

Gote:       ' 남은 진료일자로 이동.
            ' Row is unchanged here, so the main list stays on the current patient while the
            ' sub-list detail shows the newly selected date.
            sprMyungdan.ActiveSheet.SetActiveCell(Row, 0)
            sprMyungdan.SetViewportTopRow(0, Row)
            SimsaClear("3")
            GaumseakDetailDisplay_2(sprMdsub.ActiveSheet.ActiveRowIndex, False)

GoteEnd:    ' 명단 위치 복원.
            checkTop = Row - nowActive
            ' Clamped at zero so that a row near the top cannot give a negative viewport index.
            If checkTop < 0 Then checkTop = 0
            With sprMyungdan.ActiveSheet
                If .RowCount > 0 Then
                    .SetActiveCell(Row, 0)
                    sprMyungdan.Focus()
                    sprMyungdan.SetViewportTopRow(0, checkTop)
                End If
            End With

            cmdOk.Enabled = True
            _frmChungGu.ClickChk = False
        Else
            ' 현 active row 번호 기억.
            Row = sprMyungdan.ActiveSheet.ActiveRowIndex
            checkTop = sprMyungdan.GetViewportTopRow(0)
            nowActive = Row - checkTop

            With sprMyungdan.ActiveSheet
                ' 꼬리표 달린게 빠진 라인  ' 끝까지 심사가 완료되서, 다음줄이 없음. 
                If Row > sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then
                    Row = sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                End If

                ' A blank column 1 means an empty row. Nothing happens then, and the buttons stay
                ' as they were.
                If .Cells(Row, 1).Value <> "" Then
                    ' 첵크가 되어 있으면. 다음 줄로 날린다. 
                    If .Cells(Row, 0).Value Then
                        ' An already checked row is not completed again; the next row is opened
                        ' instead, and the sub ends when no row follows.
                        Row = Row + 1
                        If Row > sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then
                            Exit Sub
                        End If
                    Else
                        cmdOk.Enabled = False
                        ChkOk(ogData, "1", True)

                        ' 심사완료후 모니링일 경우 남는 rows 에 대한 처리
                        If GumseakListLoad("일련번호", -1) = False Or sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
                            cmdOk.Enabled = True
                            _frmChungGu.ClickChk = False
                            Exit Sub
                        End If
                        With sprMyungdan.ActiveSheet
                            If Row > sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then
                                Row = sprMyungdan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                            End If
                            ' On sheet index 7 the completed row leaves the list, so Row then
                            ' points at the next entry.
                            If sprMyungdan.ActiveSheetIndex = 7 Then .Rows(Row).Remove()
                        End With
                    End If
                    ' 다음 심사행을 더블클릭한 효과 
                    If Row >= 0 Then
                        ' Calling the double-click handler directly with a synthetic left-button
                        ' event reuses its loading of the row's details.
                        sprMyungdan_CellDoubleClick(sprMyungdan, New FarPoint.Win.Spread.CellClickEventArgs(Nothing, Row, 0, 0, 0, MouseButtons.Left, False, False))
                    End If
                    ' 명단이 몇번째 있는지 기억. 
                    checkTop = Row - nowActive
                    If checkTop < 0 Then checkTop = 0
                    With sprMyungdan.ActiveSheet
                        If .RowCount > 0 Then
                            .SetActiveCell(Row, 0)
                            sprMyungdan.Focus()
                            sprMyungdan.SetViewportTopRow(0, checkTop)
                        End If
                    End With

                    cmdOk.Enabled = True
                    _frmChungGu.ClickChk = False
                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' Ignores the click until a patient is shown in lblChart, then passes the current gData to
    ''' okClicked.
    ''' </summary>
    Public Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' 심사 교통 정리

        If lblChart.Text = "" Then Exit Sub

        okClicked(gData)

    End Sub

    ''' <summary>
    ''' Reads Naewonil as one character per day from 1 to 31, where a "1" or "9" marks a day. Any
    ''' other character, including positions past the end of the string, counts as unmarked. Returns
    ''' Ym plus the two-digit first marked day and writes the last marked day to Eymd. Example:
    ''' marks at positions 3 and 17 give Ym &amp; "03", with Eymd set to Ym &amp; "17". With no
    ''' marks the result is "" and Eymd keeps its incoming value.
    ''' </summary>
    Private Function naewonDateSeek(ByVal Ym As String, ByVal Naewonil As String, Optional ByRef Eymd As String = "") As String
        ' 설정된 년월에서 일수에 해당 되면, 일자를 만든다. 
        Dim date_Renamed As String
        Dim I As Integer

        naewonDateSeek = ""
        For I = 1 To 31
            date_Renamed = Mid(Naewonil, I, 1)
            If Val(date_Renamed) = 1 Or Val(date_Renamed) = 9 Then
                ' Only the first marked day sets the result, while Eymd is overwritten on every
                ' mark and ends at the last one.
                If Trim(naewonDateSeek) = "" Then
                    naewonDateSeek = Ym + VB.Format(I, "00")
                End If
                Eymd = Ym + VB.Format(I, "00")  ' 20080203
            End If
        Next

    End Function

    '일괄심사
    Private Sub btnBatchGumsaek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBatchGumsaek.Click
        ' Batch mode lets simsaReCheck check every visit date listed in sprMdsub.
        Call simsaReCheck(True)
    End Sub

    Private Sub cmdGumsaek_PopupOpen(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGumsaek.PopupOpen
        ' The batch button is offered only when dbWeibgu is "2", the only case in which
        ' simsaReCheck builds a per-date list.
        btnBatchGumsaek.Visible = Trim(deR.dbWeibgu) = "2"

    End Sub
    '미수 확인
    Private Sub cmdGumsaek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGumsaek.Click
        ' Rechecks only the current record.
        Call simsaReCheck(False)

    End Sub

    ''' <summary>
    ''' Builds the record passed to oneChartCheck from deR and gData. For dbWeibgu "1" the check
    ''' period runs from Firstymd to Lastymd, and Kwamok comes from one matching ich row. For
    ''' Yuhyung "08" it runs from Chungymd to Teymd, and otherwise it is the single day Ymd.
    ''' simsaEnd and checkEnd start empty.
    ''' </summary>
    Private Function cclRecordSetting() As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord
        Dim oclR As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord
        oclR.Initialize()
        oclR.Saup = deR.dbSaup
        oclR.Weibgu = deR.dbWeibgu
        oclR.Chart = gData.Chart
        oclR.Yuhyung = gData.Yuhyung
        oclR.Suname = gData.Suname
        oclR.Ymd = gData.Ymd
        oclR.simsaEnd = ""
        oclR.checkEnd = ""

        If Trim(deR.dbWeibgu) = "1" Then
            oclR.Ibymd = gData.Ibymd
            oclR.Startymd = gData.Firstymd
            oclR.Endymd = gData.Lastymd
            oclR.Jabo = gData.jaboYN
            Dim msgQuery As String =
             $" SELECT ch_jabo, ch_kwamok FROM ich 
          WHERE ch_saup = '{EscapeSql(deR.dbSaup)}'  
          AND ch_chart = '{EscapeSql(gData.Chart)}' 
          AND ch_yuhyung = '{EscapeSql(gData.Yuhyung)}' 
          AND ch_ibymd = '{EscapeSql(gData.Ibymd)}' 
          AND ch_startymd = '{EscapeSql(gData.Firstymd)}' 
          AND ch_jabo = '{EscapeSql(gData.jaboYN)}' 
          AND ch_etc7 = '{EscapeSql(gData.itVcode)}' "
            If Trim(gData.jaboYN) = "3" Then
                ' This is a string comparison, so an empty or "0" itSanghae sorts below "1". Such
                ' records then match any ch_etc5 below "1" instead of an exact value.
                If Trim(gData.itSanghae) < "1" Then
                    msgQuery += " AND ch_etc5 < '1' "
                Else
                    msgQuery += $" AND ch_etc5 = '{EscapeSql(gData.itSanghae)}' "
                End If
            End If
            msgQuery += " LIMIT 1"
            Dim cIch As cspModels.Cs2002.Ich = DpQueryFirst(Of cspModels.Cs2002.Ich)(myCon, msgQuery, Nothing, "cs2002")
            ' If no ich row matches, Kwamok keeps whatever Initialize set.
            If IsNothing(cIch) = False Then
                oclR.Kwamok = cIch.Kwamok
            End If
            oclR.Symd = gData.Firstymd
            oclR.Eymd = gData.Lastymd
            oclR.itVcode = gData.itVcode
            If Trim(oclR.Jabo) = "3" Then
                oclR.itSanghae = gData.itSanghae
            End If

        ElseIf Trim(gData.Yuhyung) = "08" Then
            oclR.Symd = gData.Chungymd
            oclR.Eymd = gData.Teymd
        Else
            oclR.Symd = gData.Ymd
            oclR.Eymd = gData.Ymd
        End If

        cclRecordSetting = oclR
    End Function

    ''' <summary>
    ''' Adds one record per non-empty row of sprMdsub. Ymd, Symd and Eymd are set to that row's 진료일자
    ''' with the dashes removed, so a 10-character dashed date becomes its 8 digits.
    ''' </summary>
    Private Function batchListSetting(ByVal occlR As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord) As List(Of cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord)
        Dim oclL As New List(Of cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord)
        With sprMdsub.Sheets(0)
            For r As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                With occlR
                    .Ymd = Replace(CellX(sprMdsub.Sheets(0), r, "진료일자").Value, "-", "")
                    .Symd = .Ymd
                    .Eymd = .Ymd
                End With
                oclL.Add(occlR)
            Next
        End With
        batchListSetting = oclL
    End Function

    ''' <summary>
    ''' Reruns the chart check for the selected patient, then reapplies values entered on screen:
    ''' the advance payment shown in frmDetail_Y and the period typed in txtGigan. Afterwards the
    ''' stored gi_dup is written to the active row, and a simulated double click redisplays it.
    ''' After the buttons are disabled, every path, including a failed check, ends at ReCheckEnd
    ''' with GTQuery and the buttons re-enabled.
    ''' </summary>
    Private Sub simsaReCheck(Optional ByVal isBatch As Boolean = False)
        ' 미수확인.
        ' 환자선택이 되었을때. 
        '한번더 심사를 다시 해서. 중복 처리 되는것을 방지.
        If lblChart.Text = "" Then Exit Sub
        If Trim(gData.Chart) = "" Then Exit Sub
        ' 검색 버튼 구분 한다. (일괄이면 전부 검색한다.)

        ButtonEnable(False)
        Dim daebulKumak As Double = 0.0# ' '대불금
        Dim Kigan As Integer = 0 ' 진행기간
        ' 화면에 대불금이 뿌려저 있으면. 대불금액, 진행기간을 환자정보로 넣어준다. 
        If deR.dbDAebul Then
            With frmDetail_Y.sprDetail.Sheets(1)
                If IsNumeric(.Cells(66, 4).Value) Then
                    daebulKumak = CDec(.Cells(66, 4).Value)
                End If
            End With
        End If
        With txtGigan
            Kigan = 0
            ' The box is cleared once read. Non-numeric or empty text leaves Kigan at 0, so
            ' KiganSave is skipped.
            If IsNumeric(.Text) Then
                Kigan = CInt(.Text)
                .Text = ""
            Else
            End If
        End With

        ' The sheet and row are saved before SimsaClear so the list can be redisplayed at the same
        ' place when several dates were checked.
        Dim saveSpdIndex As Integer = sprMyungdan.ActiveSheetIndex
        Dim saveRow As Integer = sprMyungdan.ActiveSheet.ActiveRowIndex

        SimsaClear("1") ' 거동돌아온후 심사완료 클릭시 화면깨끗,
        Dim occlR As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord = cclRecordSetting()
        ' B 일경우 배치 심사 이후 자동으로 검색하기 때문에 체크를 한번 더해준다.
        Dim oclTemp As New List(Of cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord)
        ' A per-date list is built only for batch runs with dbWeibgu "2" and a Yuhyung other than
        ' "08"; every other case checks the single record.
        If Trim(occlR.Weibgu) = "2" AndAlso Trim(gData.Yuhyung) <> "08" AndAlso isBatch Then
            oclTemp = batchListSetting(occlR)
        Else
            oclTemp.Add(occlR)
        End If
        frmDetail2.cBar.Visible = True
        frmDetail2.cBar.IsRunning = True

        For Each oclR As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord In oclTemp
            ' The error table and messages are reset before each record, so errorMessageMaking
            ' reports only the failing record.
            errorTableCreate(deR)
            errorMessageSetting(deR.eclR)

            If oneChartCheck(deR, oclR, True, Nothing, False) = False Then
                Dim errMsg As String
                errMsg = errorMessageMaking(deR.elR)
                MsgBox("재검색중 오류가 발생하였습니다." + vbCrLf + "청구검색화면에서 재검색 해 주세요.!!" + vbCrLf + vbCrLf + errMsg, MsgBoxStyle.Information, "예제 업체")
                ' A failed record stops the loop and skips the advance payment, period and gi_dup
                ' updates, jumping straight to the cleanup.
                GoTo ReCheckEnd
            End If
        Next
        ' 대불금이 넘어와 있으면. 다시 설정 해준다. 
        If deR.dbDAebul And daebulKumak > 0 Then
            ' The advance payment and period are read before SimsaClear and the recheck, so the
            ' values on screen at click time are the ones saved here.
            DaeBulSave(daebulKumak)
        End If
        '   kigan
        If Kigan > 0 Then
            KiganSave(Kigan)
        End If
        ' oclTemp 가 1건 초과일 경우 화면을 명단갱신한다.
        If oclTemp.Count > 1 Then
            ' With one record the double click below is enough; several rechecked dates also need
            ' the main list redisplayed.
            GaumseakDetailDisplay_1(saveSpdIndex, saveRow)
        End If

        ' 심사완료후 모니링일 경우 남는 rows 에 대한 처리
        Dim DmData As DataTable
        Dim Query As String = ""
        ' Looks up the claim row written by the check. For dbWeibgu "1" the keys are Ibymd,
        ' Startymd, Endymd and itVcode, plus itSanghae when Jabo is "3"; otherwise the key is Ymd.
        Query = $" 
      SELECT * FROM {"gi" + deR.dbGFile} 
      WHERE gi_saup = '{EscapeSql(occlR.Saup)}' 
      AND gi_weibgu = '{EscapeSql(occlR.Weibgu)}' 
      AND gi_chart = '{EscapeSql(occlR.Chart)}' 
      AND gi_yuhyung = '{EscapeSql(occlR.Yuhyung)}'"
        If Trim(deR.dbWeibgu) = "1" Then
            Query += $" 
      AND gi_ibymd = '{EscapeSql(occlR.Ibymd)}'
      AND gi_chymd = '{EscapeSql(occlR.Startymd)}'
      AND gi_teymd = '{EscapeSql(occlR.Endymd)}'
      AND gi_etc15 = '{EscapeSql(occlR.itVcode)}' "
            If Trim(occlR.Jabo) = "3" Then
                Query += $" 
          AND gi_itsanghae = '{EscapeSql(occlR.itSanghae)}' "
            End If
        Else
            Query += $" 
          AND gi_inymd = '{EscapeSql(occlR.Ymd)}' "
        End If

        DmData = My_SELECT(myCon, Query, deR.dbGDbName)
        If NewMoni Then
            ' Only the first returned row's gi_dup is copied into the "dup" column, and NewMoni
            ' decides which grid receives it.
            If DmData.Rows.Count > 0 Then
                With sprMdsub.ActiveSheet
                    .Cells(.ActiveRowIndex, .Columns("dup").Index).Value = Trim(DmData.Rows(0).Item("gi_dup"))
                End With
            End If
            sprMdsub_CellDoubleClick(sprMdsub, New FarPoint.Win.Spread.CellClickEventArgs(Nothing, sprMdsub.ActiveSheet.ActiveRowIndex, 0, 0, 0, MouseButtons.Left, False, False))
        Else
            If DmData.Rows.Count > 0 Then
                With sprMyungdan.ActiveSheet
                    .Cells(.ActiveRowIndex, .Columns("dup").Index).Value = Trim(DmData.Rows(0).Item("gi_dup"))
                End With
            End If
            sprMyungdan_CellDoubleClick(sprMyungdan, New FarPoint.Win.Spread.CellClickEventArgs(Nothing, sprMyungdan.ActiveSheet.ActiveRowIndex, 0, 0, 0, MouseButtons.Left, False, False))
        End If

ReCheckEnd:
        ' The bar is hidden here on success and on failure alike.
        frmDetail2.cBar.Visible = False
        Call GTQuery()
        ButtonEnable(True)

    End Sub

    Private Sub ButtonEnable(ByVal TF As Boolean, Optional ByVal Print As Boolean = False)
        ' Enables or disables the action buttons and the sprSk grid together. Print forces
        ' cmdPrint on regardless of TF, so ButtonEnable(False, True) locks everything except
        ' printing.
        cmdOk.Enabled = TF
        cmdGumsaek.Enabled = TF
        If Print Then
            cmdPrint.Enabled = Print
        Else
            cmdPrint.Enabled = TF
        End If

        cmdDelete.Enabled = TF
        cmdOrder.Enabled = TF '  청구 순서 정리.

        sprSk.Enabled = TF

    End Sub


    Private Function pdfFileSelect(ByVal Title As String) As String
        ' Asks for a PDF save path, using Title as the default file name and, with "저장" appended,
        ' as the dialog title. Returns the chosen path, or "" if the dialog is cancelled.
        Dim iSD As New SaveFileDialog()
        pdfFileSelect = ""
        With iSD
            .FileName = Title
            .Title = Title & "저장"
            .Filter = "(*.pdf)|*.pdf|All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                pdfFileSelect = .FileName
            End If
        End With

    End Function


End Class
