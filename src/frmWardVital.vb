Imports cspModCommon.modCommon

''' <summary>
''' Shows one patient's vital signs (vital: blood pressure, pulse, respiration, temperature, oxygen
''' saturation) within the period. The order follows the list ascending setting
''' (WSREC.listAscending), as ward treatments do.
''' </summary>
Public Class frmWardVital

    Public Symd As String
    Public Eymd As String
    Public Chart As String

    Public Sub firstSetting()
        Call ComNameSeek()
    End Sub

    Public Sub vitalList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd

        Dim sSql As String = String.Format("SELECT DATE_FORMAT(vs_ymd, '%Y-%m-%d') AS 일자, vs_time AS 시간, CONCAT(vs_sbp, '/', vs_dbp) AS 혈압, vs_pulse AS 맥박, vs_resp AS 호흡, vs_temp AS 체온, vs_spo2 AS 산소포화도, vs_nurse AS 간호사 FROM vital WHERE vs_chart = @Chart AND vs_ymd BETWEEN @Symd AND @Eymd AND vs_dc <> '1' ORDER BY vs_ymd {0}, vs_time {0}", If(WSREC.listAscending, "ASC", "DESC"))
        sprWardVital.ActiveSheet.DataSource = My_SELECT(myCon, sSql, "", New With {.Chart = Chart, .Symd = Symd, .Eymd = Eymd})
    End Sub
End Class
