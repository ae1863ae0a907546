Imports cspModCommon.modCommon

''' <summary>
''' Shows one patient's diet history (foodhistory: diet per meal) within the period.
''' The order follows the list ascending setting (WSREC.listAscending), as ward treatments do.
''' </summary>
Public Class frmFoodHistory

    Public Symd As String
    Public Eymd As String
    Public Chart As String

    ''' <summary>
    ''' embedded: True when placed on another screen (a screen review tab); hides the title bar.
    ''' </summary>
    Public Sub firstSetting(ByVal embedded As Boolean)
        lblTitle.Visible = Not embedded
        Call ComNameSeek()
    End Sub

    Public Sub foodList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd

        Dim sSql As String = String.Format("SELECT DATE_FORMAT(fh_ymd, '%Y-%m-%d') AS 일자, CASE fh_meal WHEN '1' THEN '조식' WHEN '2' THEN '중식' WHEN '3' THEN '석식' ELSE fh_meal END AS 식사, fh_code AS 식이코드, fh_myung AS 식이명, fh_gubun AS 구분, fh_chamgo AS 참고 FROM foodhistory WHERE fh_chart = @Chart AND fh_ymd BETWEEN @Symd AND @Eymd AND fh_dc <> '1' ORDER BY fh_ymd {0}, fh_meal {0}", If(WSREC.listAscending, "ASC", "DESC"))
        sprFoodHistory.ActiveSheet.DataSource = My_SELECT(myCon, sSql, "", New With {.Chart = Chart, .Symd = Symd, .Eymd = Eymd})
    End Sub
End Class
