' Stands in for the EMR's pre-check viewer cspPreCheck. Shows the claim pre-check results (called late through DllReflection("cspPreCheck.dll", ...)).
' Per check site: 1 smart check (smartcheckbase), 2 error check (pcheckrslt, written by the pre-check program), 3 ROI check (roicheckresult). Result tables are in the main DB (WSREC.DBDir).
Imports cspModCommon.modCommon

Namespace cspPreCheck

    Public Module modPreCheck
        ''' <summary>Shows the check contents as a read-only grid, one item a row.</summary>
        Public Sub DetailShow(ByVal Title As String, ByVal dt As DataTable)
            If dt.Rows.Count = 0 Then
                Msg(Title & " : 점검 내용이 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            Using f As New Form With {.Text = Title, .Size = New Size(760, 420), .StartPosition = FormStartPosition.CenterScreen}
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = dt, .ReadOnly = True, .AllowUserToAddRows = False,
                                                   .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
                ' Only changes the default cell style (a new style would have no font and could not paint)
                grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                f.Controls.Add(grid)
                f.ShowDialog()
            End Using
        End Sub
    End Module

    ''' <summary>Smart check: the basis of an error (task) code (kind, group, type, period, reason, improvement).</summary>
    Public Class clsSmartCheck
        Public Sub smartCheckResultDetail(ByVal usrR As Object, ByVal TaskID As String)
            DetailShow("스마트점검 상세 (" & TaskID & ")",
                       My_SELECT(myCon, " SELECT scb_sgbn AS 구분, scb_group AS 그룹, scb_gubun AS 유형, scb_code AS 코드, " &
                                        " scb_symd AS 시작일자, scb_eymd AS 종료일자, scb_reason AS 선정사유, scb_plan AS 개선방안 " &
                                        " FROM smartcheckbase WHERE scb_taskid = @TaskID ORDER BY scb_symd DESC ", WSREC.DBDir,
                                 New With {.TaskID = Trim(TaskID)}))
        End Sub
    End Class

    ''' <summary>Error check: the contents of a check ID and message number (pHandle, pIndex are the check program's window numbers, unused here).</summary>
    Public Class clsPreCheck
        Public Sub preCheckResultDetail(ByVal usrR As Object, ByVal pHandle As Integer, ByVal pIndex As Integer, ByVal RuleID As String,
                                        ByVal MessageNo As String, ByVal Ymd As String)
            DetailShow("사전점검 상세 (" & RuleID & " / " & MessageNo & ", 기준일자 " & Ymd & ")",
                       My_SELECT(myCon, " SELECT DISTINCT ck_id AS 점검ID, msg_numb AS 메세지번호, msg_lvl AS 레벨, msg_desc AS 메세지설명 " &
                                        " FROM pcheckrslt WHERE ck_id = @RuleID AND msg_numb = @MessageNo ", WSREC.DBDir,
                                 New With {.RuleID = Trim(RuleID), .MessageNo = Trim(MessageNo)}))
        End Sub
    End Class

    ''' <summary>ROI check: the adjustments of a message code (the same code among this site's claim numbers).</summary>
    Public Class clsROICheck
        Public Sub ROICheckResultDetail(ByVal usrR As Object, ByVal msgCode As String, ByVal msgName As String, ByVal Ymd As String,
                                       ByVal Saup As String)
            DetailShow("ROI 점검 상세 (" & msgCode & " " & msgName & ")",
                       My_SELECT(myCon, " SELECT rcr_chungno AS 청구번호, rcr_ilyun AS 일련번호, rcr_lineno AS 줄번호, rcr_ycode AS 코드, " &
                                        " rcr_msgname AS 메세지, rcr_comment AS 설명, rcr_completion AS 조치 " &
                                        " FROM roicheckresult WHERE rcr_msgcode = @Code ORDER BY rcr_chungno DESC, rcr_ilyun ", WSREC.DBDir,
                                 New With {.Code = Trim(msgCode)}))
        End Sub
    End Class

End Namespace
