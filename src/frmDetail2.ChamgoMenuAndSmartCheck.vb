' Context-menu handlers on the sprYs grid and click handlers on the sprSmartCheck grid for one
' detail record, described by the shared gData and deR state. The handlers delete reference notes
' (gc table), change a change-date (gn table), look up a drug's sequence (gy table), and open the
' notes form, the medicine-info view or check-result detail views. Table names are the prefixes
' gc, gn or gy joined to deR.dbGFile, and every SQL statement runs on modCommon.myCon against
' deR.dbGDbName. Text values pass through SqlText before they are concatenated into quoted SQL
' literals. WSREC.preCheckSite decides what a click or double-click on sprSmartCheck does.
Imports cspRefInterface
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup
Imports MySql.Data.MySqlClient

Partial Public Class frmDetail2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the gc row keyed by the gData fields plus the active row's "항" number, then drops
    ''' that grid row. A blank or non-numeric "항" leaves myDup at 0 and exits before any prompt.
    ''' </summary>
    Private Sub mnuChamgoDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChamgoDelete.Click
        Dim myDup As Long
        Dim mySql As String

        With sprYs.ActiveSheet
            myDup = 0
            If IsNumeric(.Cells(.ActiveRowIndex, .Columns("항").Index).Value) Then myDup = CLng(.Cells(.ActiveRowIndex, .Columns("항").Index).Value)
            If myDup <> 0 Then
                Dim Ymd As String = Trim(.Cells(.ActiveRowIndex, .Columns("수탁일자").Index).Value)
                Dim ackgubun As String = Trim(.Cells(.ActiveRowIndex, .Columns("수탁구분").Index).Value)
                Dim ysCode As String = Trim(.Cells(.ActiveRowIndex, .Columns("확인코드").Index).Value)
                Dim jCode As String = Trim(.Cells(.ActiveRowIndex, .Columns("준용코드").Index).Value)
            Else
                Exit Sub
            End If
        End With

        ' vbDefaultButton2 makes No the default, so pressing Enter cancels the delete.
        If MsgBox("참고사항을 삭제하시겟습니까?", vbYesNo Or vbDefaultButton2, "가 나 다 시 스 템 (주)") = vbNo Then Exit Sub

        mySql = " DELETE FROM gc" & deR.dbGFile & " "
        mySql = mySql & ControlChars.CrLf & " WHERE gc_week = '" & SqlText(gData.Week) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gc_saup = '" & SqlText(gData.Saup) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gc_weibgu = '" & SqlText(gData.Weibgu) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gc_chart = '" & SqlText(gData.Chart) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gc_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gc_ackgubun = '" & SqlText(gData.ackGubun) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gc_inymd = '" & SqlText(gData.Inymd) & "' "
        ' giDup and myDup are numbers, so they go into the SQL unquoted and skip SqlText.
        mySql = mySql & ControlChars.CrLf & " AND gc_gidup = " & gData.giDup & " "
        mySql = mySql & ControlChars.CrLf & " AND gc_dup = " & myDup & " "
        My_EXECUTE(modCommon.myCon, mySql, deR.dbGDbName)

        ' Runs only after My_EXECUTE returns. If the DELETE throws, the grid row stays.
        With sprYs.ActiveSheet
            .RemoveRows(.ActiveRowIndex, 1)
        End With
    End Sub

    ''' <summary>
    ''' Returns gy_etc3 of the first matching gy row as an Integer, or 0 when no row matches. Week,
    ''' saup and weibgu come from deR, and the other keys from gData. Val turns a blank gy_etc3 into
    ''' 0 and reads leading digits, so "3" gives 3.
    ''' </summary>
    Private Function gyJySeqSeek(ysCode As String, Ymd As String) As Integer
        Dim mySql As String
        Dim myDt As DataTable
        Dim myCount As Integer

        gyJySeqSeek = 0
        mySql = " SELECT * FROM gy" & deR.dbGFile & " "
        mySql = mySql & " WHERE gy_week = '" & SqlText(deR.dbWeek) & "' "
        mySql = mySql & " AND gy_saup = '" & SqlText(deR.dbSaup) & "' "
        mySql = mySql & " AND gy_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        mySql = mySql & " AND gy_chart = '" & SqlText(gData.Chart) & "' "
        mySql = mySql & " AND gy_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        mySql = mySql & " AND gy_ackgubun = '" & SqlText(gData.ackGubun) & "' "
        mySql = mySql & " AND gy_inymd = '" & SqlText(gData.Inymd) & "' "
        mySql = mySql & " AND gy_gidup = " & gData.giDup & " "
        mySql = mySql & " AND gy_ymd = '" & SqlText(Ymd) & "' "
        mySql = mySql & " AND gy_yscode = '" & SqlText(ysCode) & "' "
        myDt = My_SELECT(modCommon.myCon, mySql, deR.dbGDbName)
        myCount = myDt.Rows.Count

        ' A missing row and a blank gy_etc3 both give 0. mnuChamgoJinryo_Click treats either one
        ' as nothing to open.
        If myCount < 1 Then
            gyJySeqSeek = 0
        Else
            gyJySeqSeek = Val(Trim(myDt.Rows(0).Item("gy_etc3") & ""))
        End If
        myDt.Dispose()
        myDt = Nothing
    End Function

    Private Sub mnuChamgo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChamgo.Click
        Dim Ymd As String
        Dim Eymd As String

        ' Picks the note period. When Weibgu is "1" or Yuhyung is "08", it runs from Chungymd to
        ' Teymd. Otherwise both ends are Inymd, e.g. Weibgu "2" with Yuhyung "01" gives Inymd to
        ' Inymd.
        Ymd = If(Trim(gData.Weibgu) = "1", gData.Chungymd, If(gData.Yuhyung = "08", gData.Chungymd, gData.Inymd))
        Eymd = If(Trim(gData.Weibgu) = "1", gData.Teymd, If(gData.Yuhyung = "08", gData.Teymd, gData.Inymd))

        chamgoShow("1", Ymd, Eymd)
    End Sub

    ''' <summary>
    ''' Copies deR, gData and the optional drug details into a new frmChamgoInsert and shows it only
    ''' if firstSetting accepts the dates. spGubun is "1" from the record menu and "2" from a drug
    ''' row. The return value is always True.
    ''' </summary>
    Private Function chamgoShow(spGubun As String, Ymd As String, Eymd As String, Optional ysCode As String = "", Optional jyDup As Integer = 0, Optional ysMyung As String = "") As Boolean
        Dim f As New frmChamgoInsert

        chamgoShow = True

        f.deR = deR
        f.gData = gData
        f.spGubun = spGubun
        f.ysCode = ysCode
        f.jyDup = jyDup
        f.ysMyung = ysMyung
        ' Show is modeless, so this method returns at once. Setting f to Nothing only drops the
        ' local reference.
        If f.firstSetting(Ymd, Eymd) Then f.Show()
        f = Nothing
    End Function

    ''' <summary>
    ''' Opens notes for a drug row only when "구분" is GN or GE, ignoring case. Any other row exits.
    ''' </summary>
    Private Sub mnuChamgoJinryo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChamgoJinryo.Click
        Dim myGubun As String
        Dim ysCode As String
        Dim jyDup As Integer
        Dim ysMyung As String
        Dim ysYmd As String

        myGubun = ""
        ysCode = ""
        jyDup = 0
        ysMyung = ""
        ysYmd = ""
        With sprYs.ActiveSheet
            Dim pos As Integer = .ActiveRowIndex
            Dim Gubun As String = UCase(Trim(.Cells(pos, .Columns("구분").Index).Value))
            Select Case Gubun
                Case "GN", "GE"
                    myGubun = "2"

                    ysCode = Trim(.Cells(pos, .Columns("약수가코드").Index).Value)
                    ysMyung = Trim(.Cells(pos, .Columns("약품명").Index).Value)
                    ' Strips dashes so the start date matches gy_ymd's digit-only form.
                    ysYmd = Replace(Trim(.Cells(pos, .Columns("시작일자").Index).Value), "-", "")
                    jyDup = gyJySeqSeek(ysCode, ysYmd)
                    ' Without a gy sequence there is no note to attach to, so no form opens.
                    If jyDup = 0 Then Exit Sub
                Case Else
                    Exit Sub
            End Select
        End With
        ' A drug note covers the single start date, so both ends of the range are the same.
        chamgoShow(myGubun, ysYmd, ysYmd, ysCode, jyDup, ysMyung)
    End Sub

    ''' <summary>
    ''' Prompts for a new change-date and writes it to gn_ymd of the row identified by "순번". The
    ''' WHERE clause takes the week from deR.dbWeek and the other keys from gData.
    ''' </summary>
    Private Sub mnuChangeDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChangeDate.Click
        Dim pos As Integer
        Dim myDup As Long
        Dim myYmd As String
        Dim mySql As String

        With sprYs.ActiveSheet
            pos = .ActiveRowIndex
            myDup = 0
            If IsNumeric(.Cells(pos, .Columns("순번").Index).Text) Then myDup = CInt(.Cells(pos, .Columns("순번").Index).Text)
            myYmd = Replace(.Cells(pos, .Columns("변경일자").Index).Text, "-", "")
        End With

        ' Also stops on a blank or zero "순번".
        If myDup < 1 Then Exit Sub

        ' A blank cell defaults to Chungymd. Format inserts dashes 4-2-2, e.g. 12345678 becomes
        ' "1234-56-78".
        If Trim(myYmd) = "" Then myYmd = Format(Val(gData.Chungymd), "0000-00-00")

        ' Cancel returns "". That fails the check below (Val gives 0, and "0000-00-00" is not a
        ' date), so the error message is shown.
        myYmd = InputBox("변경할 변경일자를 입력하세요(숫자만입력).!!", "변경일자수정", myYmd, -1, -1)
        myYmd = Replace(myYmd, "-", "")
        ' Input is accepted only when, with dashes removed, it is exactly eight digits and also
        ' forms a valid date in the 0000-00-00 layout.
        If IsDate(Format(Val(myYmd), "0000-00-00")) = False Or Not (Trim(myYmd) Like "########") Then
            Msg("변경일자 입력이 잘 못되었습니다.!!" & ControlChars.CrLf & ControlChars.CrLf & "수정되지 않았습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Plain string comparison is enough because both sides are eight-digit year-month-day
        ' text. The range includes both Chungymd and Teymd.
        If Trim(myYmd) < Trim(gData.Chungymd) Or Trim(myYmd) > Trim(gData.Teymd) Then
            Msg("변경일자 입력이 잘 못되었습니다.!!" & ControlChars.CrLf & ControlChars.CrLf & "수정되지 않았습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        mySql = " UPDATE gn" & deR.dbGFile & " SET "
        mySql = mySql & ControlChars.CrLf & " gn_ymd = '" & SqlText(myYmd) & "' "
        mySql = mySql & ControlChars.CrLf & " WHERE gn_week = '" & SqlText(Trim(deR.dbWeek)) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gn_saup = '" & SqlText(gData.Saup) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gn_weibgu = '" & SqlText(gData.Weibgu) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gn_chart = '" & SqlText(gData.Chart) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gn_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gn_ackgubun = '" & SqlText(gData.ackGubun) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gn_inymd = '" & SqlText(gData.Inymd) & "' "
        mySql = mySql & ControlChars.CrLf & " AND gn_gidup = " & gData.giDup & " "
        mySql = mySql & ControlChars.CrLf & " AND gn_dup = " & myDup & " "
        My_EXECUTE(modCommon.myCon, mySql, deR.dbGDbName)

        With sprYs.ActiveSheet
            ' Rewrites the grid cell from the same validated value only after the UPDATE has been
            ' sent.
            .Cells(pos, .Columns("변경일자").Index).Text = Dtrim(myYmd)
        End With
    End Sub

    ''' <summary>
    ''' Loads cspSeek.dll's clsSeek by reflection. It passes the active row's "코드" and the Yoyangno
    ''' of WKSREC for the current deR.dbSaup.
    ''' </summary>
    Private Sub mnuMediInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMediInfo.Click
        With sprYs.ActiveSheet
            Dim lsYoyangno As String = WKSREC(deR.dbSaup).Yoyangno
            Dim lscode As String = Trim(.Cells(.ActiveRowIndex, .Columns("코드").Index).Value)

            DllReflection("cspSeek.dll", "clsSeek").MediInfo(WSREC, modCommon.myCon, lscode, modCommon.BasePath, lsYoyangno)
        End With
    End Sub

    ''' <summary>
    ''' A single click acts only when preCheckSite is "1". It jumps sprYs to the row named in "줄번호",
    ''' and a zero or non-numeric value does nothing.
    ''' </summary>
    Private Sub sprSmartCheck_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSmartCheck.CellClick
        If e.ColumnHeader = True Then Exit Sub

        Dim mySite As String
        Dim Row As Integer

        mySite = Trim(WSREC.preCheckSite)

        Select Case mySite
            Case "1"
                With sprSmartCheck.Sheets(0)
                    Row = 0
                    If IsNumeric(.Cells(e.Row, .Columns("줄번호").Index).Text) Then Row = Val(.Cells(e.Row, .Columns("줄번호").Index).Text)
                End With
                If Row = 0 Then Exit Sub
                spreadLineNOSeek(Row)
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Scans sprYs from row 0 to the last row with data and stops at the first GN row whose "NO"
    ''' equals LineNO. Non-numeric "NO" counts as 0. The found row is made active at column 1, and
    ''' sprYs gets focus even when nothing matched.
    ''' </summary>
    Private Sub spreadLineNOSeek(LineNO As Integer)
        Dim Row As Integer
        Dim r As Integer
        Dim LinesNo As Integer

        Row = 0

        With sprYs.ActiveSheet
            For r = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                If UCase(.Cells(r, .Columns("구분").Index).Text) = "GN" Then
                    LinesNo = 0
                    If IsNumeric(.Cells(r, .Columns("NO").Index).Text) Then LinesNo = Val(.Cells(r, .Columns("NO").Index).Text)
                    If LinesNo = LineNO Then
                        Row = r
                        Exit For
                    End If
                End If
            Next
        End With

        If Row > 0 Then
            With sprYs.ActiveSheet
                .SetActiveCell(Row, 1)
            End With
        End If

        sprYs.Focus()
    End Sub

    Private Sub sprSmartCheck_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSmartCheck.CellDoubleClick
        Dim mySite As String

        ' Cancels the grid's own double-click handling before anything else, so header
        ' double-clicks are cancelled too.
        e.Cancel = True
        If e.ColumnHeader = True Then Exit Sub

        mySite = Trim(WSREC.preCheckSite)

        ' Site "1" opens smart-check detail from "오류코드". Site "2" needs "점검구분" and "오류코드" plus the
        ' dash-free "처방일자". Site "3" sends "오류코드", "오류메세지", the date and deR.dbSaup. A blank
        ' required cell exits without opening anything.
        Select Case mySite
            Case "1"
                Dim ERRCD As String
                With sprSmartCheck.Sheets(0)
                    ERRCD = Trim(.Cells(e.Row, .Columns("오류코드").Index).Text)
                    If Trim(ERRCD) = "" Then Exit Sub
                End With
                smartCheckResultDetailShow(ERRCD)
            Case "2"
                Dim tgubun As String
                Dim ERRCD As String
                Dim jymd As String
                With sprSmartCheck.Sheets(0)
                    tgubun = Trim(.Cells(e.Row, .Columns("점검구분").Index).Text)
                    If Trim(tgubun) = "" Then Exit Sub
                    ERRCD = Trim(.Cells(e.Row, .Columns("오류코드").Index).Text)
                    If Trim(ERRCD) = "" Then Exit Sub
                    jymd = Replace(.Cells(e.Row, .Columns("처방일자").Index).Text, "-", "")
                End With
                preCheckResultDetailShow(0, tgubun, ERRCD, jymd)

            Case "3"
                Dim ERRCD As String
                Dim ERRNM As String
                Dim Ymd As String

                With sprSmartCheck.Sheets(0)
                    ERRCD = Trim(.Cells(e.Row, .Columns("오류코드").Index).Text)
                    If Trim(ERRCD) = "" Then Exit Sub
                    ERRNM = Trim(.Cells(e.Row, .Columns("오류메세지").Index).Text)
                    Ymd = Replace(.Cells(e.Row, .Columns("처방일자").Index).Text, "-", "")
                End With
                roiCheckResultDetailShow(ERRCD, ERRNM, Ymd, deR.dbSaup)

            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Each of these three helpers late-binds a class in cspPreCheck.dll through DllReflection and
    ''' passes cUsrR as the first argument.
    ''' </summary>
    Private Sub smartCheckResultDetailShow(sTaskID As String)
        With cUsrR
            DllReflection("cspPreCheck.dll", "clsSmartCheck").smartCheckResultDetail(cUsrR, sTaskID)
        End With
    End Sub
    Private Sub preCheckResultDetailShow(pHandle As Integer, pRuleID As String, pMessageNo As String, pDate As String)
        With cUsrR
            DllReflection("cspPreCheck.dll", "clsPreCheck").preCheckResultDetail(cUsrR, pHandle, 0, pRuleID, pMessageNo, pDate)
        End With
    End Sub
    Private Sub roiCheckResultDetailShow(msgCode As String, msgName As String, Ymd As String, Saup As String)
        With cUsrR
            DllReflection("cspPreCheck.dll", "clsROICheck").ROICheckResultDetail(cUsrR, msgCode, msgName, Ymd, Saup)
        End With
    End Sub
    ''' <summary>
    ''' Nothing becomes "" before MySqlHelper.EscapeString escapes quotes and backslashes. Callers
    ''' wrap the result in single quotes in the SQL.
    ''' </summary>
    Private Function SqlText(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private Sub frmDetail2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
