' Reverses the effect of stored gi rows on the running gt totals for the current week, saup and
' weibgu. GtReSet selects the gi rows that match one GumData record, or every row for that
' record's chart and yuhyung when Alldelete is True. It reads each row's amounts, treating null
' columns as zero, and issues one UPDATE per row that subtracts those amounts from the gt row
' keyed by saup, weibgu, sutak, saupkiho and week. Each row's gi_ackgubun picks which family of
' per-category columns is reduced, while the shared totals are reduced in every case. The gi rows
' are only read here, so the method must run while they still exist: if they are removed first,
' the SELECT finds nothing and the totals stay unchanged.
Option Strict Off
Option Explicit On

Imports cspModCommon
Imports cspModComRecord
Imports cspwTypeSimsa
Imports MySql.Data.MySqlClient

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ogData identifies the source record through Chart, Yuhyung, Ymd, ackGubun and giDup. With
    ''' Alldelete False, only rows matching all of those are reversed. With True, ymd, ackgubun and
    ''' dup are ignored, so every gi row for that chart and yuhyung in the current week, saup and
    ''' weibgu is subtracted, whatever its category. The form-level values dbGFile, dbWeek, dbSaup,
    ''' dbWeibgu, myCon and dbGDbName must already be set, since both the query and the updates are
    ''' built from them.
    ''' </summary>
    Private Sub GtReSet(ByVal ogData As GumData, Optional ByVal Alldelete As Boolean = False)

        ' The gi and gt tables share the dbGFile suffix, so the SELECT here and the UPDATEs below
        ' address the same pair of tables. The form-level keys pass through SqlText, while the
        ' record fields pass through MySqlHelper.EscapeString before being placed inside quotes.
        Dim Sql As String = " SELECT * FROM gi" & dbGFile & " "
        Sql = Sql & ControlChars.CrLf & " WHERE gi_week = '" & SqlText(dbWeek) & "' "
        Sql = Sql & ControlChars.CrLf & " AND gi_saup = '" & SqlText(dbSaup) & "' "
        Sql = Sql & ControlChars.CrLf & " AND gi_weibgu = '" & SqlText(dbWeibgu) & "' "
        ' Appending "" turns a Nothing field into an empty string before escaping, so a missing
        ' Chart is matched against an empty gi_chart value rather than passed on as Nothing.
        Sql = Sql & ControlChars.CrLf & " AND gi_chart = '" & MySqlHelper.EscapeString(ogData.Chart & "") & "' "
        Sql = Sql & ControlChars.CrLf & " AND gi_yuhyung = '" & MySqlHelper.EscapeString(ogData.Yuhyung & "") & "' "
        ' This block is the only difference between the one-record mode and the all-records mode;
        ' everything outside it applies to both.
        If Alldelete = False Then
            ' The entry date takes part in the match only when dbWeibgu is "2". For any other
            ' weibgu, two visits on different days with the same chart, yuhyung, ackgubun and dup
            ' both match and are both reversed.
            If dbWeibgu = "2" Then
                Sql = Sql & ControlChars.CrLf & " AND gi_inymd = '" & MySqlHelper.EscapeString(ogData.Ymd & "") & "' "
            End If
            Sql = Sql & ControlChars.CrLf & " AND gi_ackgubun = '" & MySqlHelper.EscapeString(ogData.ackGubun & "") & "' "
            ' giDup is concatenated without quotes, so it is compared as a number. If several rows
            ' still match after all these filters, each one is subtracted and each lowers the
            ' category count by one.
            Sql = Sql & ControlChars.CrLf & " AND gi_dup = " & ogData.giDup & " "
        End If
        Dim Sql2 As String
        ' My_SELECT runs the query on myCon against the dbGDbName database and returns the result
        ' as a DataTable. The loop below only reads its Rows collection.
        Dim Dt As DataTable = My_SELECT(myCon, Sql, dbGDbName)
        ' Sutak and SaupKiho become the key of the gt row to update. The remaining variables hold
        ' one gi row's amounts and are reset for every row. Despite the str prefix they are
        ' numeric: counts and day totals are Long or Integer, and money amounts are Double.
        Dim Sutak As String
        Dim SaupKiho As String
        Dim strIlsu As Long
        Dim strNoontoyak As Long
        Dim strChong As Double
        Dim strChung As Double
        Dim strBon As Double
        Dim strKikum As Double
        Dim strJinHaesu As Integer
        Dim strJinChong As Double
        Dim strChachung As Double
        Dim strDisHaesu As Long
        Dim strDisChong As Double
        Dim strJiwon As Double
        Dim strDaebul As Double

        Dim strChongkumak As Double
        Dim strBChung As Double
        Dim strBChong As Double
        Dim strAChong As Double
        Dim StrAChongkumak As Double
        Dim StrBhbonkumak As Double
        Dim StrPchongkumak As Double
        Dim StrPbonkumak As Double
        Dim StrPchungkumak As Double
        Dim StrPbchungkumak As Double

        ' With no matching gi rows, nothing is updated. This is also the outcome if the gi rows
        ' were already removed before this call.
        If Dt.Rows.Count > 0 Then
            For Each w As DataRow In Dt.Rows
                ' The sutak value is trimmed and escaped here because it is later placed inside
                ' quotes in the WHERE clause of the UPDATE.
                Sutak = MySqlHelper.EscapeString(Trim(w("gi_sutak") & ""))
                ' This test reads the form-level gData.Yuhyung, not the parameter ogData, and
                ' compares it as text character by character. So "01" to "04" give SaupKiho "0",
                ' while "05" and above use the row's gi_saupkiho. An unpadded "5" also counts as
                ' not below "05", because "5" sorts after "0".
                If Trim(gData.Yuhyung) < "05" Then
                    SaupKiho = "0"
                Else
                    SaupKiho = MySqlHelper.EscapeString(Trim(w("gi_saupkiho") & ""))
                End If
                ' Each amount starts at zero and is replaced only when its column is not DBNull,
                ' so a null column subtracts nothing from its gt counterpart. The check must come
                ' before CLng, CDbl or CInt, because those conversions raise an
                ' InvalidCastException on DBNull.
                strIlsu = 0
                If Not IsDBNull(w("gi_ilsu")) Then
                    strIlsu = CLng(w("gi_ilsu"))
                End If
                strNoontoyak = 0
                ' gi_kigan is read into strNoontoyak and later subtracted from the category's
                ' toyak column. gi_ilsu, read above, goes to the category's ilsu column.
                If Not IsDBNull(w("gi_kigan")) Then
                    strNoontoyak = CLng(w("gi_kigan"))
                End If
                strChong = 0
                If Not IsDBNull(w("gi_chong")) Then
                    strChong = CDbl(w("gi_chong"))
                End If
                strChung = 0
                If Not IsDBNull(w("gi_chung")) Then
                    strChung = CDbl(w("gi_chung"))
                End If
                strBon = 0
                If Not IsDBNull(w("gi_bon")) Then
                    strBon = CDbl(w("gi_bon"))
                End If
                strKikum = 0
                If Not IsDBNull(w("gi_jangkikum")) Then
                    strKikum = CDbl(w("gi_jangkikum"))
                End If
                strJinHaesu = 0
                If Not IsDBNull(w("gi_jinchalhaesu")) Then
                    ' CInt raises an OverflowException for a value outside the Integer range. The
                    ' other columns use Long or Double conversions, which have wider ranges.
                    strJinHaesu = CInt(w("gi_jinchalhaesu"))
                End If
                strJinChong = 0
                If Not IsDBNull(w("gi_jinchongkum")) Then
                    strJinChong = CDbl(w("gi_jinchongkum"))
                End If
                strChachung = 0
                If Not IsDBNull(w("gi_chachungkum")) Then
                    strChachung = CDbl(w("gi_chachungkum"))
                End If
                strDisHaesu = 0
                If Not IsDBNull(w("gi_disjinchalhaesu")) Then
                    strDisHaesu = CLng(w("gi_disjinchalhaesu"))
                End If
                strDisChong = 0
                If Not IsDBNull(w("gi_disjinchongkum")) Then
                    strDisChong = CDbl(w("gi_disjinchongkum"))
                End If
                strJiwon = 0
                If Not IsDBNull(w("gi_jiwon")) Then
                    strJiwon = CDbl(w("gi_jiwon"))
                End If
                ' gi_daebulkum is subtracted from gt_sang in every branch, not from a column with
                ' a similar name.
                strDaebul = 0
                If Not IsDBNull(w("gi_daebulkum")) Then
                    strDaebul = CDbl(w("gi_daebulkum"))
                End If
                ' The fields from here on are subtracted from gt columns with the same suffix:
                ' chongkumak, bchung, bchong, achong, achongkumak, bhbonkumak and the p amounts.
                ' The SET lists are identical in every branch.
                strChongkumak = 0
                If Not IsDBNull(w("gi_chongkumak")) Then
                    strChongkumak = CDbl(w("gi_chongkumak"))
                End If
                strBChung = 0
                If Not IsDBNull(w("gi_bchung")) Then
                    strBChung = CDbl(w("gi_bchung"))
                End If
                strBChong = 0
                If Not IsDBNull(w("gi_bchong")) Then
                    strBChong = CDbl(w("gi_bchong"))
                End If
                strAChong = 0
                If Not IsDBNull(w("gi_achong")) Then
                    strAChong = CDbl(w("gi_achong"))
                End If
                StrAChongkumak = 0
                If Not IsDBNull(w("gi_achongkumak")) Then
                    StrAChongkumak = CDbl(w("gi_achongkumak"))
                End If
                StrBhbonkumak = 0
                If Not IsDBNull(w("gi_bhbonkumak")) Then
                    StrBhbonkumak = CDbl(w("gi_bhbonkumak"))
                End If
                StrPchongkumak = 0
                If Not IsDBNull(w("gi_pchongkumak")) Then
                    StrPchongkumak = CDbl(w("gi_pchongkumak"))
                End If
                StrPbonkumak = 0
                If Not IsDBNull(w("gi_pbonkumak")) Then
                    StrPbonkumak = CDbl(w("gi_pbonkumak"))
                End If
                StrPchungkumak = 0
                If Not IsDBNull(w("gi_pchungkumak")) Then
                    StrPchungkumak = CDbl(w("gi_pchungkumak"))
                End If
                StrPbchungkumak = 0
                If Not IsDBNull(w("gi_pbchungkumak")) Then
                    StrPbchungkumak = CDbl(w("gi_pbchungkumak"))
                End If

                ' Trim plus "" turns a padded or null gi_ackgubun into comparable text. Anything
                ' other than "1" to "5", including an empty value, falls to Case Else and is
                ' handled like "2".
                Select Case Trim(w("gi_ackgubun") & "")
                    ' Every branch builds the same UPDATE shape. First come seven columns of one
                    ' category family (toyak, ilsu, cnt, chong, bon, chung, kikum), then the
                    ' shared jin, chachung, sang, chongkumak, b, achong, jiwon, disjin,
                    ' achongkumak, bhbonkumak and p columns. Only those first seven column names
                    ' differ between branches.
                    Case "1"
                        Sql2 = " UPDATE gt" & dbGFile & " SET "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_noontoyak  = gt_noontoyak - " & strNoontoyak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_noonilsu   = gt_noonilsu - " & strIlsu & ", "
                        ' The count drops by exactly one per gi row, whatever the row's amounts.
                        ' For example, gt_nooncnt 3 becomes 2 after one row with ackgubun "1" is
                        ' reversed.
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_nooncnt    = gt_nooncnt - 1, "
                        ' Worked example: a row with gi_chong 12000 and gi_bon 3000 produces
                        ' "gt_noonchong = gt_noonchong - 12000" and "gt_noonbon = gt_noonbon -
                        ' 3000". The subtraction happens inside the database, so the current gt
                        ' values never need to be read first.
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_noonchong  = gt_noonchong - " & strChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_noonbon    = gt_noonbon - " & strBon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_noonchung  = gt_noonchung - " & strChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_noonkikum  = gt_noonkikum - " & strKikum & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinhaesu   = gt_jinhaesu - " & strJinHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinchong   = gt_jinchong - " & strJinChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chachung   = gt_chachung - " & strChachung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sang       = gt_sang - " & strDaebul & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chongkumak = gt_chongkumak - " & strChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchung     = gt_bchung - " & strBChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchong     = gt_bchong - " & strBChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achong     = gt_achong - " & strAChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jiwon = gt_jiwon - " & strJiwon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinhaesu = gt_disjinhaesu - " & strDisHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinchong = gt_disjinchong - " & strDisChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achongkumak = gt_achongkumak - " & StrAChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bhbonkumak = gt_bhbonkumak - " & StrBhbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchongkumak = gt_pchongkumak - " & StrPchongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbonkumak = gt_pbonkumak - " & StrPbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchungkumak = gt_pchungkumak - " & StrPchungkumak & ", "
                        ' The last SET item has no trailing comma because the WHERE clause follows
                        ' directly. Any column added to the list must keep this pattern.
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbchungkumak = gt_pbchungkumak - " & StrPbchungkumak & " "
                        ' The gt row is found by saup, weibgu and week from the form, plus sutak
                        ' and saupkiho from the gi row. So different gi rows in one call can
                        ' reduce different gt rows. If no gt row matches, the UPDATE changes
                        ' nothing and no row is created.
                        Sql2 = Sql2 & ControlChars.CrLf & " WHERE gt_saup = '" & SqlText(dbSaup) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_weibgu = '" & SqlText(dbWeibgu) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_sutak = '" & Sutak & "' "
                        ' SaupKiho is "0" or the escaped gi_saupkiho, as decided above. A gt row
                        ' stored under any other saupkiho for a low yuhyung is not touched.
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_saupkiho = '" & SaupKiho & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_week = '" & SqlText(dbWeek) & "' "
                        ' Each gi row is sent as its own statement through My_EXECUTE, so n
                        ' matching rows produce n UPDATEs. A total reduced by several rows ends up
                        ' lower by the sum of their amounts.
                        My_EXECUTE(myCon, Sql2, dbGDbName)
                    ' Code "2" targets the yul family. Apart from the column prefix, the statement
                    ' matches the "1" branch.
                    Case "2"
                        Sql2 = " UPDATE gt" & dbGFile & " SET"
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yultoyak   = gt_yultoyak - " & strNoontoyak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulilsu    = gt_yulilsu - " & strIlsu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulcnt     = gt_yulcnt - 1 , "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulchong   = gt_yulchong - " & strChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulbon     = gt_yulbon - " & strBon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulchung   = gt_yulchung - " & strChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulkikum   = gt_yulkikum - " & strKikum & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinhaesu   = gt_jinhaesu - " & strJinHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinchong   = gt_jinchong - " & strJinChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chachung   = gt_chachung - " & strChachung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sang       = gt_sang - " & strDaebul & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chongkumak = gt_chongkumak - " & strChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchung     = gt_bchung - " & strBChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchong     = gt_bchong - " & strBChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achong     = gt_achong - " & strAChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jiwon = gt_jiwon - " & strJiwon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinhaesu = gt_disjinhaesu - " & strDisHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinchong = gt_disjinchong - " & strDisChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achongkumak = gt_achongkumak - " & StrAChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bhbonkumak = gt_bhbonkumak - " & StrBhbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchongkumak = gt_pchongkumak - " & StrPchongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbonkumak = gt_pbonkumak - " & StrPbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchungkumak = gt_pchungkumak - " & StrPchungkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbchungkumak = gt_pbchungkumak - " & StrPbchungkumak & " "
                        Sql2 = Sql2 & ControlChars.CrLf & " WHERE gt_saup = '" & SqlText(dbSaup) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_weibgu = '" & SqlText(dbWeibgu) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_sutak = '" & Sutak & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_saupkiho = '" & SaupKiho & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_week = '" & SqlText(dbWeek) & "' "
                        My_EXECUTE(myCon, Sql2, dbGDbName)
                    ' Code "3" targets the aek family, with the same shared columns and WHERE
                    ' clause as the other branches.
                    Case "3"
                        Sql2 = " UPDATE gt" & dbGFile & " SET "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_aektoyak   = gt_aektoyak - " & strNoontoyak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_aekilsu    = gt_aekilsu - " & strIlsu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_aekcnt     = gt_aekcnt - 1, "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_aekchong   = gt_aekchong - " & strChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_aekbon     = gt_aekbon - " & strBon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_aekchung   = gt_aekchung - " & strChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_aekkikum   = gt_aekkikum - " & strKikum & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinhaesu   = gt_jinhaesu - " & strJinHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinchong   = gt_jinchong - " & strJinChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chachung   = gt_chachung - " & strChachung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sang       = gt_sang - " & strDaebul & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chongkumak = gt_chongkumak - " & strChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchung     = gt_bchung - " & strBChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchong     = gt_bchong - " & strBChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achong     = gt_achong - " & strAChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jiwon = gt_jiwon - " & strJiwon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinhaesu = gt_disjinhaesu - " & strDisHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinchong = gt_disjinchong - " & strDisChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achongkumak = gt_achongkumak - " & StrAChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bhbonkumak = gt_bhbonkumak - " & StrBhbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchongkumak = gt_pchongkumak - " & StrPchongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbonkumak = gt_pbonkumak - " & StrPbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchungkumak = gt_pchungkumak - " & StrPchungkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbchungkumak = gt_pbchungkumak - " & StrPbchungkumak & " "
                        Sql2 = Sql2 & ControlChars.CrLf & " WHERE gt_saup = '" & SqlText(dbSaup) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_weibgu = '" & SqlText(dbWeibgu) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_sutak = '" & Sutak & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_saupkiho = '" & SaupKiho & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_week = '" & SqlText(dbWeek) & "' "
                        My_EXECUTE(myCon, Sql2, dbGDbName)
                    ' Code "4" targets the old family. The extra spaces before the comma after
                    ' achong do not change the SQL.
                    Case "4"
                        Sql2 = " UPDATE gt" & dbGFile & " SET"
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_oldtoyak   = gt_oldtoyak - " & strNoontoyak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_oldilsu    = gt_oldilsu - " & strIlsu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_oldcnt     = gt_oldcnt - 1, "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_oldchong   = gt_oldchong - " & strChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_oldbon     = gt_oldbon - " & strBon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_oldchung   = gt_oldchung - " & strChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_oldkikum   = gt_oldkikum - " & strKikum & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinhaesu   = gt_jinhaesu - " & strJinHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinchong   = gt_jinchong - " & strJinChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chachung   = gt_chachung - " & strChachung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sang       = gt_sang - " & strDaebul & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chongkumak = gt_chongkumak - " & strChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchung     = gt_bchung - " & strBChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchong     = gt_bchong - " & strBChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achong     = gt_achong - " & strAChong & " , "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jiwon = gt_jiwon - " & strJiwon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinhaesu = gt_disjinhaesu - " & strDisHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinchong = gt_disjinchong - " & strDisChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achongkumak = gt_achongkumak - " & StrAChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bhbonkumak = gt_bhbonkumak - " & StrBhbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchongkumak = gt_pchongkumak - " & StrPchongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbonkumak = gt_pbonkumak - " & StrPbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchungkumak = gt_pchungkumak - " & StrPchungkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbchungkumak = gt_pbchungkumak - " & StrPbchungkumak & " "
                        Sql2 = Sql2 & ControlChars.CrLf & " WHERE gt_saup = '" & SqlText(dbSaup) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_weibgu = '" & SqlText(dbWeibgu) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_sutak = '" & Sutak & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_saupkiho = '" & SaupKiho & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_week = '" & SqlText(dbWeek) & "' "
                        My_EXECUTE(myCon, Sql2, dbGDbName)
                    ' Code "5" targets the san family and is the last code handled explicitly.
                    Case "5"
                        Sql2 = " UPDATE gt" & dbGFile & " SET"
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_santoyak   = gt_santoyak - " & strNoontoyak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sanilsu    = gt_sanilsu - " & strIlsu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sancnt     = gt_sancnt - 1, "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sanchong   = gt_sanchong - " & strChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sanbon     = gt_sanbon - " & strBon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sanchung   = gt_sanchung - " & strChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sankikum   = gt_sankikum - " & strKikum & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinhaesu   = gt_jinhaesu - " & strJinHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinchong   = gt_jinchong - " & strJinChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chachung   = gt_chachung - " & strChachung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sang       = gt_sang - " & strDaebul & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chongkumak = gt_chongkumak - " & strChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchung     = gt_bchung - " & strBChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchong     = gt_bchong - " & strBChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achong     = gt_achong - " & strAChong & " ,  "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jiwon = gt_jiwon - " & strJiwon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinhaesu = gt_disjinhaesu - " & strDisHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinchong = gt_disjinchong - " & strDisChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achongkumak = gt_achongkumak - " & StrAChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bhbonkumak = gt_bhbonkumak - " & StrBhbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchongkumak = gt_pchongkumak - " & StrPchongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbonkumak = gt_pbonkumak - " & StrPbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchungkumak = gt_pchungkumak - " & StrPchungkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbchungkumak = gt_pbchungkumak - " & StrPbchungkumak & " "
                        Sql2 = Sql2 & ControlChars.CrLf & " WHERE gt_saup = '" & SqlText(dbSaup) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_weibgu = '" & SqlText(dbWeibgu) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_sutak = '" & Sutak & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_saupkiho = '" & SaupKiho & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_week = '" & SqlText(dbWeek) & "' "
                        My_EXECUTE(myCon, Sql2, dbGDbName)
                    ' The fallback repeats the "2" branch column for column, so an unknown or
                    ' empty ackgubun reduces the yul totals. A new category code needs its own
                    ' Case placed above this one to reach other columns.
                    Case Else
                        Sql2 = " UPDATE gt" & dbGFile & " SET"
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yultoyak   = gt_yultoyak - " & strNoontoyak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulilsu    = gt_yulilsu - " & strIlsu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulcnt     = gt_yulcnt - 1 , "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulchong   = gt_yulchong - " & strChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulbon     = gt_yulbon - " & strBon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulchung   = gt_yulchung - " & strChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_yulkikum   = gt_yulkikum - " & strKikum & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinhaesu   = gt_jinhaesu - " & strJinHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jinchong   = gt_jinchong - " & strJinChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chachung   = gt_chachung - " & strChachung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_sang       = gt_sang - " & strDaebul & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_chongkumak = gt_chongkumak - " & strChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchung     = gt_bchung - " & strBChung & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bchong     = gt_bchong - " & strBChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achong     = gt_achong - " & strAChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_jiwon = gt_jiwon - " & strJiwon & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinhaesu = gt_disjinhaesu - " & strDisHaesu & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_disjinchong = gt_disjinchong - " & strDisChong & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_achongkumak = gt_achongkumak - " & StrAChongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_bhbonkumak = gt_bhbonkumak - " & StrBhbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchongkumak = gt_pchongkumak - " & StrPchongkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbonkumak = gt_pbonkumak - " & StrPbonkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pchungkumak = gt_pchungkumak - " & StrPchungkumak & ", "
                        Sql2 = Sql2 & ControlChars.CrLf & " gt_pbchungkumak = gt_pbchungkumak - " & StrPbchungkumak & " "
                        Sql2 = Sql2 & ControlChars.CrLf & " WHERE gt_saup = '" & SqlText(dbSaup) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_weibgu = '" & SqlText(dbWeibgu) & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_sutak = '" & Sutak & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_saupkiho = '" & SaupKiho & "' "
                        Sql2 = Sql2 & ControlChars.CrLf & " AND gt_week = '" & SqlText(dbWeek) & "' "
                        My_EXECUTE(myCon, Sql2, dbGDbName)
                End Select
            Next
        End If
        ' Drops the reference to the result table once every row's values have been used in the
        ' updates.
        Dt = Nothing
    End Sub

End Class
