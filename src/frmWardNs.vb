Imports cspModCommon.modCommon

''' <summary>
''' Shows one patient's nursing notes (ns) within the period by date and time.
''' The order follows the list ascending setting (WSREC.listAscending), as ward treatments do.
''' </summary>
Public Class frmWardNs

    Public Symd As String
    Public Eymd As String
    Public Chart As String

    Public Sub firstSetting()
        Call ComNameSeek()
    End Sub

    Public Sub nsList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd

        Dim sSql As String = String.Format("SELECT DATE_FORMAT(ns_ymd, '%Y-%m-%d') AS 일자, ns_time AS 시간, ns_focus AS 포커스, ns_content AS 간호기록, ns_nurse AS 간호사 FROM ns WHERE ns_chart = @Chart AND ns_ymd BETWEEN @Symd AND @Eymd AND ns_dc <> '1' ORDER BY ns_ymd {0}, ns_time {0}", If(WSREC.listAscending, "ASC", "DESC"))
        sprWardNs.ActiveSheet.DataSource = My_SELECT(myCon, sSql, "", New With {.Chart = Chart, .Symd = Symd, .Eymd = Eymd})
    End Sub
End Class
