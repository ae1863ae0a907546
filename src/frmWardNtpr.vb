Imports cspModCommon.modCommon

''' <summary>
''' Shows one patient's PRN (as needed) medication records (ntpr) within the period.
''' The order follows the list ascending setting (WSREC.listAscending), as ward treatments do.
''' </summary>
Public Class frmWardNtpr

    Public Symd As String
    Public Eymd As String
    Public Chart As String

    Public Sub firstSetting()
        Call ComNameSeek()
    End Sub

    Public Sub ntprList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd

        Dim sSql As String = String.Format("SELECT DATE_FORMAT(ntpr_ymd, '%Y-%m-%d') AS 일자, ntpr_time AS 시간, ntpr_yscode AS 코드, ntpr_myung AS 약품명, ntpr_qty AS 투여량, ntpr_reason AS 투여사유, ntpr_result AS 결과, ntpr_nurse AS 간호사 FROM ntpr WHERE ntpr_chart = @Chart AND ntpr_ymd BETWEEN @Symd AND @Eymd AND ntpr_dc <> '1' ORDER BY ntpr_ymd {0}, ntpr_time {0}", If(WSREC.listAscending, "ASC", "DESC"))
        sprWardNtpr.ActiveSheet.DataSource = My_SELECT(myCon, sSql, "", New With {.Chart = Chart, .Symd = Symd, .Eymd = Eymd})
    End Sub
End Class
