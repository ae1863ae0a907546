Imports braneTec
Imports cspModCommon

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' DataMove_JS copies JS rows for the jr key into CJsTable with REPLACE INTO, linking each to
    ''' Jr.Auto. Weibgu "2" also matches on jinchal; any other Weibgu takes every jinchal of the
    ''' chart and yuhyung.
    ''' </summary>
    Private Sub DataMove_JS(ByVal Jr As cspCalculateStructure.clsCalculateStructure.jrRecord, ByVal JsTable As String, ByVal CJsTable As String, Optional Symd As String = "")
        Dim SELECTSql As String
        Dim SJsDt As DataTable
        Dim INSERTSql As String
        Dim RowYmd As String = ""

        SELECTSql = " SELECT * FROM " & JsTable & " "
        SELECTSql = SELECTSql & vbCrLf & " WHERE js_saup = '" & Jr.Saup & "' "
        SELECTSql = SELECTSql & vbCrLf & " AND js_weibgu = '" & Jr.Weibgu & "' "
        SELECTSql = SELECTSql & vbCrLf & " AND js_chart = '" & Jr.Chart & "' "
        SELECTSql = SELECTSql & vbCrLf & " AND js_yuhyung = '" & Jr.Yuhyung & "' "

        If Trim(Jr.Weibgu) = "2" Then
            SELECTSql = SELECTSql & vbCrLf & " AND js_jinchal = '" & Jr.Jinchal & "' "
        End If

        ' When Symd is given, rows from Symd through Jr.Ymd (inclusive) are taken; otherwise only
        ' rows on Jr.Ymd.
        If Trim(Symd) <> "" Then
            SELECTSql = SELECTSql & vbCrLf & " AND js_ymd >= '" & Symd & "' "
            SELECTSql = SELECTSql & vbCrLf & " AND js_ymd <= '" & Jr.Ymd & "' "
        Else
            SELECTSql = SELECTSql & vbCrLf & " AND js_ymd = '" & Jr.Ymd & "' "
        End If

        SJsDt = modCommon.My_SELECT(myCon, SELECTSql, MovR.dbJDbName)

        If SJsDt.Rows.Count > 0 Then
            For Each NRow As DataRow In SJsDt.Rows
                RowYmd = Trim(NRow("js_ymd") & "")

                ' In range mode, any row dated before Jr.Ymd is moved to Jr.Ymd. RowYmd fills both
                ' js_ymd and js_symd, so the source js_symd value is not carried over.
                If Trim(Symd) <> "" AndAlso Trim(RowYmd) < Trim(Jr.Ymd) Then
                    RowYmd = Trim(Jr.Ymd)
                End If

                INSERTSql = " REPLACE  INTO " & CJsTable & " "
                INSERTSql = INSERTSql & vbCrLf & " ( js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_symd, js_sanghae, js_specialcode, js_result, js_username, js_part, "
                INSERTSql = INSERTSql & vbCrLf & " js_etc1, js_etc2, js_etc3, js_dockind, js_docmeonheo, js_etc4, js_etc5, js_indate, js_etc6, js_etc7, js_etc8, js_etc9, js_etc10 ) "
                INSERTSql = INSERTSql & vbCrLf & " VALUES ( "
                ' The key columns from Jr are written as they are, while every value from the
                ' source row is trimmed and passed through SqlStr.
                INSERTSql = INSERTSql & vbCrLf & " " & Jr.Auto & ", '" & Jr.Saup & "', '" & Jr.Weibgu & "', '" & Jr.Chart & "', '" & Jr.Yuhyung & "', '" & Jr.Jinchal & "', '" & SqlStr(Trim(NRow("js_dd") & ""), 0) & "', '" & SqlStr(Trim(RowYmd & ""), 0) & "', "
                INSERTSql = INSERTSql & vbCrLf & " '" & SqlStr(Trim(NRow("js_dup") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_skcode") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_kwamok") & ""), 0) & "', '" & SqlStr(Trim(RowYmd & ""), 0) & "', "
                INSERTSql = INSERTSql & vbCrLf & " '" & SqlStr(Trim(NRow("js_sanghae") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_specialcode") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_result") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_username") & ""), 0) & "', "
                INSERTSql = INSERTSql & vbCrLf & " '" & SqlStr(Trim(NRow("js_part") & ""), 0) & "',  '" & SqlStr(Trim(NRow("js_etc1") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_etc2") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_etc3") & ""), 0) & "', "
                INSERTSql = INSERTSql & vbCrLf & " '" & SqlStr(Trim(NRow("js_dockind") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_docmeonheo") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_etc4") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_etc5") & ""), 0) & "', "
                INSERTSql = INSERTSql & vbCrLf & " '" & SqlStr(Trim(NRow("js_indate") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_etc6") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_etc7") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_etc8") & ""), 0) & "', "
                INSERTSql = INSERTSql & vbCrLf & " '" & SqlStr(Trim(NRow("js_etc9") & ""), 0) & "', '" & SqlStr(Trim(NRow("js_etc10") & ""), 0) & "') "

                modCommon.My_EXECUTE(myCon, INSERTSql, MovR.dbJDbName)
            Next
        End If
        SJsDt = Nothing
    End Sub

    ''' <summary>
    ''' DataMove_JC copies the JC rows with the same key and ymd as Jr into CJcTable with REPLACE
    ''' INTO. jc_jrauto is set to Jr.Auto. Unlike JS, each row keeps its own jc_ymd and jc_dup.
    ''' </summary>
    Private Sub DataMove_JC(ByVal Jr As cspCalculateStructure.clsCalculateStructure.jrRecord, ByVal JcTable As String, ByVal CJcTable As String)
        Dim SELECTSql As String
        Dim SJcDt As DataTable
        Dim INSERTsql As String

        SELECTSql = " SELECT * FROM " & JcTable & " "
        SELECTSql = SELECTSql & vbCrLf & " WHERE jc_saup = '" & Jr.Saup & "' "
        SELECTSql = SELECTSql & vbCrLf & " AND jc_weibgu = '" & Jr.Weibgu & "' "
        SELECTSql = SELECTSql & vbCrLf & " AND jc_chart = '" & Jr.Chart & "' "
        SELECTSql = SELECTSql & vbCrLf & " AND jc_yuhyung = '" & Jr.Yuhyung & "' "
        SELECTSql = SELECTSql & vbCrLf & " AND jc_jinchal = '" & Jr.Jinchal & "' "
        SELECTSql = SELECTSql & vbCrLf & " AND jc_ymd = '" & Jr.Ymd & "' "

        SJcDt = modCommon.My_SELECT(myCon, SELECTSql, MovR.dbJDbName)

        ' With no matching rows nothing is written.
        If SJcDt.Rows.Count > 0 Then
            For Each NRow As DataRow In SJcDt.Rows
                INSERTsql = " REPLACE  INTO " & CJcTable & " "
                INSERTsql = INSERTsql & vbCrLf & " ( jc_jrauto, jc_saup, jc_weibgu, jc_chart, jc_yuhyung, jc_jinchal, jc_dd, jc_ymd, jc_dup, jc_chgubun, jc_spgubun, jc_spcode, jc_yscode, jc_jydup, jc_chamgo, jc_username, jc_indate, "
                INSERTsql = INSERTsql & vbCrLf & " jc_etc1, jc_etc2, jc_etc3, jc_etc4, jc_etc5 ) "
                INSERTsql = INSERTsql & vbCrLf & " VALUES ( "
                INSERTsql = INSERTsql & vbCrLf & " " & Jr.Auto & ", '" & Jr.Saup & "', '" & Jr.Weibgu & "', '" & Jr.Chart & "', '" & Jr.Yuhyung & "', '" & Jr.Jinchal & "', '" & SqlStr(Trim(NRow("jc_dd") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_ymd") & ""), 0) & "', "
                INSERTsql = INSERTsql & vbCrLf & " '" & SqlStr(Trim(NRow("jc_dup") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_chgubun") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_spgubun") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_spcode") & ""), 0) & "', "
                INSERTsql = INSERTsql & vbCrLf & " '" & SqlStr(Trim(NRow("jc_yscode") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_jydup") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_chamgo") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_username") & ""), 0) & "', "
                INSERTsql = INSERTsql & vbCrLf & " '" & SqlStr(Trim(NRow("jc_indate") & ""), 0) & "',  '" & SqlStr(Trim(NRow("jc_etc1") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_etc2") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_etc3") & ""), 0) & "', "
                INSERTsql = INSERTsql & vbCrLf & " '" & SqlStr(Trim(NRow("jc_etc4") & ""), 0) & "', '" & SqlStr(Trim(NRow("jc_etc5") & ""), 0) & "' )"

                modCommon.My_EXECUTE(myCon, INSERTsql, MovR.dbJDbName)
            Next
        End If

        SJcDt = Nothing
    End Sub

End Class
