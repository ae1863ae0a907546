Imports cspModCommon

Partial Module modCheck

    ''' <summary>
    ''' Removes one patient's claim entries for a week, site, ward type, chart and type from the gi
    ''' table named by dbGFile. For each matched gi row it subtracts the row's amounts from the gt
    ''' totals, calls simsaEndUpdate unless onAddSimsa is set, then deletes that entry's rows from
    ''' gi, gc, ge, gn, gs and gy. All queries run against gdbName, and only simsaEndUpdate gets
    ''' jdbName. If nothing matches, it returns without touching any table.
    ''' </summary>
    Public Sub dataDeleteOne(
        ByVal gdbName As String,
        ByVal jdbName As String,
        ByVal dbGFile As String, ByVal dbYm As String, ByVal dbWeek As String,
        ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String,
        ByVal Inymd As String, ByVal Ibymd As String, ByVal Chungymd As String,
        Optional ByVal onSimsa As Boolean = False, Optional ByVal ackGubun As String = "",
        Optional ByVal giDup As Integer = 0, Optional onAddSimsa As Boolean = False,
        Optional ByVal itJabo As String = "0", Optional ByVal itVcode As String = "", Optional ByVal itSanghae As String = ""
        )

        Dim sql As String
        Dim dataTable As DataTable
        ' Holds the current row as read by giReadFromRs. It supplies the amounts subtracted from
        ' gt and the key values used by the deletes.
        Dim giData As cspCalculateStructure.clsCalculateStructure.giRecord

        ' Set to 1 for each row, so each removed entry lowers the matching count column in gt by
        ' exactly one.
        Dim Cnt As Integer = 0

        ' The table name is "gi" plus the dbGFile suffix. The same suffix picks the gt, gc, ge,
        ' gn, gs and gy tables used later. An extra column built by Decryptsql from gi_jumin is
        ' selected with the row.
        sql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & dbGFile & " "
        sql = sql & " WHERE gi_week = '" & dbWeek & "' "
        sql = sql & " AND gi_saup = '" & Saup & "' "
        sql = sql & " AND gi_weibgu = '" & Weibgu & "' "
        sql = sql & " AND gi_chart = '" & Chart & "' "
        sql = sql & " AND gi_yuhyung = '" & Yuhyung & "' "

        ' In review mode the filter can narrow to one ackGubun and one dup value. The other branch
        ' never filters on those, so it can match several entries for the chart, and the loop
        ' removes each of them.
        If onSimsa = True Then
            ' A blank ackGubun adds no filter, so every ackGubun value for the chart matches.
            If Trim(ackGubun) <> "" Then
                sql = sql & " AND gi_ackgubun = '" & ackGubun & "' "
            End If
            ' Weibgu "2" is matched by its start date. Every other Weibgu value is matched by its
            ' two other dates and by the etc1, itsanghae and etc15 columns.
            If Trim(Weibgu) = "2" Then
                ' This is a string comparison. An empty week is below "0", so it adds no date
                ' filter and rows with any gi_inymd match. A week such as "3" compares above "0"
                ' and keeps the filter.
                If Trim(dbWeek) >= "0" Then
                    sql = sql & " AND gi_inymd = '" & Inymd & "' "
                End If
            Else
                sql = sql & " AND gi_ibymd = '" & Ibymd & "' "
                sql = sql & " AND gi_chymd = '" & Chungymd & "' "
                ' Val turns "", "0" and non-numeric text into 0, and all of these take the gi_etc1
                ' < '1' branch. Only a value such as "3" filters on an exact gi_etc1 match.
                If Val(itJabo) > 0.0# Then
                    sql = sql & " AND gi_etc1 = '" & itJabo & "' "
                    If Trim(itJabo) = "3" Then
                        ' This is a string comparison, so "1", "2" and "10" keep the exact
                        ' itsanghae match. An empty or "0" itSanghae instead matches rows whose
                        ' stored value sorts below "1".
                        If Trim(itSanghae) >= "1" Then
                            sql = sql & " AND gi_itsanghae = '" & itSanghae & "' "
                        Else
                            sql = sql & " AND gi_itsanghae < '1' "
                        End If
                    End If
                Else
                    ' This is a string comparison against '1', so stored values like "" or "0"
                    ' match and "1" or "3" do not.
                    sql = sql & " AND gi_etc1 < '1' "
                End If

                ' When onAddSimsa is set the etc15 column is not filtered, so rows with any etc15
                ' value match. In the same mode the simsaEndUpdate call below is also skipped.
                If Not onAddSimsa Then
                    sql = sql & " AND gi_etc15 = '" & itVcode & "' "
                End If

            End If

            ' The default giDup of 0 adds no dup filter, so every dup entry of the chart that
            ' passes the other filters is removed.
            If giDup > 0 Then
                sql = sql & " AND gi_dup = " & giDup & " "
            End If
        Else
            If Trim(Weibgu) = "2" Then
                If Trim(dbWeek) >= "0" Then
                    sql = sql & " AND gi_inymd = '" & Inymd & "' "
                End If
            Else
                sql = sql & " AND gi_ibymd = '" & Ibymd & "' "
                sql = sql & " AND gi_chymd = '" & Chungymd & "' "
                If Val(itJabo) > 0.0# Then
                    sql = sql & " AND gi_etc1 = '" & itJabo & "' "
                    If Trim(itJabo) = "3" Then
                        If Trim(itSanghae) >= "1" Then
                            sql = sql & " AND gi_itsanghae = '" & itSanghae & "' "
                        Else
                            sql = sql & " AND gi_itsanghae < '1' "
                        End If
                    End If
                Else
                    sql = sql & " AND gi_etc1 < '1' "
                End If
                ' Outside review mode the etc15 match is always applied, even when itVcode is
                ' empty.
                sql = sql & " AND gi_etc15 = '" & itVcode & "' "
            End If
        End If

        ' The select runs on gdbName. Every update and delete below also uses gdbName.
        dataTable = My_SELECT(myCon, sql, gdbName)
        ' On an empty result nothing is subtracted or deleted. The reference is dropped before the
        ' early exit.
        If dataTable.Rows.Count = 0 Then
            dataTable = Nothing
            Exit Sub
        End If

        For Each row As DataRow In dataTable.Rows

            ' Each row is handled on its own: first its totals are reversed, then its rows are
            ' deleted. With two matched entries, gt is therefore reduced twice and the count drops
            ' by 2.
            giData = giReadFromRs(row)
            Cnt = 1

            ' This is a string comparison. "01" to "04" sort below "05" and force Saupkiho "0", so
            ' their totals are taken from the gt row keyed with saupkiho '0'. "05" and "10" keep
            ' the stored value.
            If Trim(giData.Yuhyung) < "05" Then giData.Saupkiho = "0"

            ' ackGubun only picks which group of seven columns loses the row's period, days,
            ' count, total, own share, claim and fund amounts. Codes 1, 3, 4 and 5 have their own
            ' groups, and any other code, including blank, uses the yul columns. The remaining
            ' seventeen columns are reduced the same way in every branch.
            Select Case Trim(giData.ackGubun)
                Case "1"   '노인
                    sql = " UPDATE gt" & dbGFile & " SET "
                    ' Each gi amount is taken from the gt column of the same meaning, so a row
                    ' with Kigan 10 and Ilsu 3 lowers toyak by 10 and ilsu by 3. This reverses
                    ' what adding the row had put in.
                    sql = sql & " gt_noontoyak = gt_noontoyak - " & giData.Kigan & ", "
                    sql = sql & " gt_noonilsu = gt_noonilsu - " & giData.Ilsu & ", "
                    sql = sql & " gt_nooncnt = gt_nooncnt - " & Cnt & ", "
                    sql = sql & " gt_noonchong = gt_noonchong - " & giData.Chong & ", "
                    sql = sql & " gt_noonbon = gt_noonbon - " & giData.Bon & ", "
                    sql = sql & " gt_noonchung = gt_noonchung - " & giData.Chung & ", "
                    sql = sql & " gt_noonkikum = gt_noonkikum - " & giData.Jangkikum & ", "
                    sql = sql & " gt_jinhaesu = gt_jinhaesu - " & giData.jinchalHaesu & ", "
                    sql = sql & " gt_jinchong = gt_jinchong - " & giData.jinChongkum & ", "
                    sql = sql & " gt_chachung = gt_chachung - " & giData.chaChungkum & ", "
                    sql = sql & " gt_sang = gt_sang - " & giData.Daebulkum & ", "
                    sql = sql & " gt_chongkumak = gt_chongkumak - " & giData.chongKumak & ", "
                    sql = sql & " gt_bchung = gt_bchung - " & giData.bChung & ", "
                    sql = sql & " gt_bchong = gt_bchong - " & giData.bChong & ", "
                    sql = sql & " gt_achong = gt_achong - " & giData.aChong & ", "
                    sql = sql & " gt_jiwon = gt_jiwon - " & giData.Jiwon & ", "
                    sql = sql & " gt_disjinhaesu = gt_disjinhaesu - " & giData.disJinchalHaesu & ", "
                    sql = sql & " gt_disjinchong = gt_disjinchong - " & giData.disJinChongkum & ", "
                    sql = sql & " gt_achongkumak = gt_achongkumak - " & giData.achongKumak & ", "
                    sql = sql & " gt_bhbonkumak = gt_bhbonkumak - " & giData.bhbonKumak & ", "
                    sql = sql & " gt_pchongkumak = gt_pchongkumak - " & giData.pChongKumak & ", "
                    sql = sql & " gt_pbonkumak = gt_pbonkumak - " & giData.pBonKumak & ", "
                    sql = sql & " gt_pchungkumak = gt_pchungkumak - " & giData.pChungKumak & ", "
                    sql = sql & " gt_pbchungkumak = gt_pbchungkumak - " & giData.pbChungKumak & " "
                    ' The gt row is found by the caller's week, saup and weibgu plus the entry's
                    ' own sutak and the saupkiho set above. If no gt row has that key, the update
                    ' changes nothing and the deletes still run.
                    sql = sql & " WHERE gt_week = '" & dbWeek & "' "
                    sql = sql & " AND gt_saup = '" & Saup & "' "
                    sql = sql & " AND gt_weibgu = '" & Weibgu & "' "
                    sql = sql & " AND gt_sutak = '" & giData.Sutak & "' "
                    sql = sql & " AND gt_saupkiho = '" & giData.Saupkiho & "' "
                    Call My_EXECUTE(myCon, sql, gdbName)
                Case "3"   '장애
                    sql = " UPDATE gt" & dbGFile & " SET "
                    sql = sql & " gt_aektoyak = gt_aektoyak - " & giData.Kigan & ", "
                    sql = sql & " gt_aekilsu = gt_aekilsu - " & giData.Ilsu & ", "
                    sql = sql & " gt_aekcnt = gt_aekcnt - " & Cnt & ", "
                    sql = sql & " gt_aekchong = gt_aekchong - " & giData.Chong & ", "
                    sql = sql & " gt_aekbon = gt_aekbon - " & giData.Bon & ", "
                    sql = sql & " gt_aekchung = gt_aekchung - " & giData.Chung & ", "
                    sql = sql & " gt_aekkikum = gt_aekkikum - " & giData.Jangkikum & ", "
                    sql = sql & " gt_jinhaesu = gt_jinhaesu - " & giData.jinchalHaesu & ", "
                    sql = sql & " gt_jinchong = gt_jinchong - " & giData.jinChongkum & ", "
                    sql = sql & " gt_chachung = gt_chachung - " & giData.chaChungkum & ", "
                    sql = sql & " gt_sang = gt_sang - " & giData.Daebulkum & ", "
                    sql = sql & " gt_chongkumak = gt_chongkumak - " & giData.chongKumak & ", "
                    sql = sql & " gt_bchung = gt_bchung - " & giData.bChung & ", "
                    sql = sql & " gt_bchong = gt_bchong - " & giData.bChong & ", "
                    sql = sql & " gt_achong = gt_achong - " & giData.aChong & ", "
                    sql = sql & " gt_jiwon = gt_jiwon - " & giData.Jiwon & ", "
                    sql = sql & " gt_disjinhaesu = gt_disjinhaesu - " & giData.disJinchalHaesu & ", "
                    sql = sql & " gt_disjinchong = gt_disjinchong - " & giData.disJinChongkum & ", "
                    sql = sql & " gt_achongkumak = gt_achongkumak - " & giData.achongKumak & ", "
                    sql = sql & " gt_bhbonkumak = gt_bhbonkumak - " & giData.bhbonKumak & ", "
                    sql = sql & " gt_pchongkumak = gt_pchongkumak - " & giData.pChongKumak & ", "
                    sql = sql & " gt_pbonkumak = gt_pbonkumak - " & giData.pBonKumak & ", "
                    sql = sql & " gt_pchungkumak = gt_pchungkumak - " & giData.pChungKumak & ", "
                    sql = sql & " gt_pbchungkumak = gt_pbchungkumak - " & giData.pbChungKumak & " "
                    sql = sql & " WHERE gt_week = '" & dbWeek & "' "
                    sql = sql & " AND gt_saup = '" & Saup & "' "
                    sql = sql & " AND gt_weibgu = '" & Weibgu & "' "
                    sql = sql & " AND gt_sutak = '" & giData.Sutak & "' "
                    sql = sql & " AND gt_saupkiho = '" & giData.Saupkiho & "' "
                    Call My_EXECUTE(myCon, sql, gdbName)
                Case "4"
                    sql = " UPDATE gt" & dbGFile & " SET"
                    sql = sql & " gt_oldtoyak = gt_oldtoyak - " & giData.Kigan & ", "
                    sql = sql & " gt_oldilsu = gt_oldilsu - " & giData.Ilsu & ", "
                    sql = sql & " gt_oldcnt = gt_oldcnt - " & Cnt & ", "
                    sql = sql & " gt_oldchong = gt_oldchong - " & giData.Chong & ", "
                    sql = sql & " gt_oldbon = gt_oldbon - " & giData.Bon & ", "
                    sql = sql & " gt_oldchung = gt_oldchung - " & giData.Chung & ", "
                    sql = sql & " gt_oldkikum = gt_oldkikum - " & giData.Jangkikum & ", "
                    sql = sql & " gt_jinhaesu = gt_jinhaesu - " & giData.jinchalHaesu & ", "
                    sql = sql & " gt_jinchong = gt_jinchong - " & giData.jinChongkum & ", "
                    sql = sql & " gt_chachung = gt_chachung - " & giData.chaChungkum & ", "
                    sql = sql & " gt_sang = gt_sang - " & giData.Daebulkum & ", "
                    sql = sql & " gt_chongkumak = gt_chongkumak - " & giData.chongKumak & ", "
                    sql = sql & " gt_bchung = gt_bchung - " & giData.bChung & ", "
                    sql = sql & " gt_bchong = gt_bchong - " & giData.bChong & ", "
                    sql = sql & " gt_achong = gt_achong - " & giData.aChong & ", "
                    sql = sql & " gt_jiwon = gt_jiwon - " & giData.Jiwon & ", "
                    sql = sql & " gt_disjinhaesu = gt_disjinhaesu - " & giData.disJinchalHaesu & ", "
                    sql = sql & " gt_disjinchong = gt_disjinchong - " & giData.disJinChongkum & ", "
                    sql = sql & " gt_achongkumak = gt_achongkumak - " & giData.achongKumak & ", "
                    sql = sql & " gt_bhbonkumak = gt_bhbonkumak - " & giData.bhbonKumak & ", "
                    sql = sql & " gt_pchongkumak = gt_pchongkumak - " & giData.pChongKumak & ", "
                    sql = sql & " gt_pbonkumak = gt_pbonkumak - " & giData.pBonKumak & ", "
                    sql = sql & " gt_pchungkumak = gt_pchungkumak - " & giData.pChungKumak & ", "
                    sql = sql & " gt_pbchungkumak = gt_pbchungkumak - " & giData.pbChungKumak & " "
                    sql = sql & " WHERE gt_week = '" & dbWeek & "' "
                    sql = sql & " AND gt_saup = '" & Saup & "' "
                    sql = sql & " AND gt_weibgu = '" & Weibgu & "' "
                    sql = sql & " AND gt_sutak = '" & giData.Sutak & "' "
                    sql = sql & " AND gt_saupkiho = '" & giData.Saupkiho & "' "
                    Call My_EXECUTE(myCon, sql, gdbName)
                Case "5"
                    sql = " UPDATE gt" & dbGFile & " SET"
                    sql = sql & " gt_santoyak = gt_santoyak - " & giData.Kigan & ", "
                    sql = sql & " gt_sanilsu = gt_sanilsu - " & giData.Ilsu & ", "
                    sql = sql & " gt_sancnt = gt_sancnt - " & Cnt & ", "
                    sql = sql & " gt_sanchong = gt_sanchong - " & giData.Chong & ", "
                    sql = sql & " gt_sanbon = gt_sanbon - " & giData.Bon & ", "
                    sql = sql & " gt_sanchung = gt_sanchung - " & giData.Chung & ", "
                    sql = sql & " gt_sankikum = gt_sankikum - " & giData.Jangkikum & ", "
                    sql = sql & " gt_jinhaesu = gt_jinhaesu - " & giData.jinchalHaesu & ", "
                    sql = sql & " gt_jinchong = gt_jinchong - " & giData.jinChongkum & ", "
                    sql = sql & " gt_chachung = gt_chachung - " & giData.chaChungkum & ", "
                    sql = sql & " gt_sang = gt_sang - " & giData.Daebulkum & ", "
                    sql = sql & " gt_chongkumak = gt_chongkumak - " & giData.chongKumak & ", "
                    sql = sql & " gt_bchung = gt_bchung - " & giData.bChung & ", "
                    sql = sql & " gt_bchong = gt_bchong - " & giData.bChong & ", "
                    sql = sql & " gt_achong = gt_achong - " & giData.aChong & ", "
                    sql = sql & " gt_jiwon = gt_jiwon - " & giData.Jiwon & ", "
                    sql = sql & " gt_disjinhaesu = gt_disjinhaesu - " & giData.disJinchalHaesu & ", "
                    sql = sql & " gt_disjinchong = gt_disjinchong - " & giData.disJinChongkum & ", "
                    sql = sql & " gt_achongkumak = gt_achongkumak - " & giData.achongKumak & ", "
                    sql = sql & " gt_bhbonkumak = gt_bhbonkumak - " & giData.bhbonKumak & ", "
                    sql = sql & " gt_pchongkumak = gt_pchongkumak - " & giData.pChongKumak & ", "
                    sql = sql & " gt_pbonkumak = gt_pbonkumak - " & giData.pBonKumak & ", "
                    sql = sql & " gt_pchungkumak = gt_pchungkumak - " & giData.pChungKumak & ", "
                    sql = sql & " gt_pbchungkumak = gt_pbchungkumak - " & giData.pbChungKumak & " "
                    sql = sql & " WHERE gt_week = '" & dbWeek & "' "
                    sql = sql & " AND gt_saup = '" & Saup & "' "
                    sql = sql & " AND gt_weibgu = '" & Weibgu & "' "
                    sql = sql & " AND gt_sutak = '" & giData.Sutak & "' "
                    sql = sql & " AND gt_saupkiho = '" & giData.Saupkiho & "' "
                    Call My_EXECUTE(myCon, sql, gdbName)
                Case Else
                    sql = " UPDATE gt" & dbGFile & " SET"
                    sql = sql & " gt_yultoyak = gt_yultoyak - " & giData.Kigan & ", "
                    sql = sql & " gt_yulilsu = gt_yulilsu - " & giData.Ilsu & ", "
                    sql = sql & " gt_yulcnt = gt_yulcnt - " & Cnt & ", "
                    sql = sql & " gt_yulchong = gt_yulchong - " & giData.Chong & ", "
                    sql = sql & " gt_yulbon = gt_yulbon - " & giData.Bon & ", "
                    sql = sql & " gt_yulchung = gt_yulchung - " & giData.Chung & ", "
                    sql = sql & " gt_yulkikum = gt_yulkikum - " & giData.Jangkikum & ", "
                    sql = sql & " gt_jinhaesu = gt_jinhaesu - " & giData.jinchalHaesu & ", "
                    sql = sql & " gt_jinchong = gt_jinchong - " & giData.jinChongkum & ", "
                    sql = sql & " gt_chachung = gt_chachung - " & giData.chaChungkum & ", "
                    sql = sql & " gt_sang = gt_sang - " & giData.Daebulkum & ", "
                    sql = sql & " gt_chongkumak = gt_chongkumak - " & giData.chongKumak & ", "
                    sql = sql & " gt_bchung = gt_bchung - " & giData.bChung & ", "
                    sql = sql & " gt_bchong = gt_bchong - " & giData.bChong & ", "
                    sql = sql & " gt_achong = gt_achong - " & giData.aChong & ", "
                    sql = sql & " gt_jiwon = gt_jiwon - " & giData.Jiwon & ", "
                    sql = sql & " gt_disjinhaesu = gt_disjinhaesu - " & giData.disJinchalHaesu & ", "
                    sql = sql & " gt_disjinchong = gt_disjinchong - " & giData.disJinChongkum & ", "
                    sql = sql & " gt_achongkumak = gt_achongkumak - " & giData.achongKumak & ", "
                    sql = sql & " gt_bhbonkumak = gt_bhbonkumak - " & giData.bhbonKumak & ", "
                    sql = sql & " gt_pchongkumak = gt_pchongkumak - " & giData.pChongKumak & ", "
                    sql = sql & " gt_pbonkumak = gt_pbonkumak - " & giData.pBonKumak & ", "
                    sql = sql & " gt_pchungkumak = gt_pchungkumak - " & giData.pChungKumak & ", "
                    sql = sql & " gt_pbchungkumak = gt_pbchungkumak - " & giData.pbChungKumak & " "
                    sql = sql & " WHERE gt_week = '" & dbWeek & "' "
                    sql = sql & " AND gt_saup = '" & Saup & "' "
                    sql = sql & " AND gt_weibgu = '" & Weibgu & "' "
                    sql = sql & " AND gt_sutak = '" & giData.Sutak & "' "
                    sql = sql & " AND gt_saupkiho = '" & giData.Saupkiho & "' "
                    Call My_EXECUTE(myCon, sql, gdbName)
            End Select

            If Not onAddSimsa Then
                ' This call is made before the deletes, while giData still holds the entry's
                ' values. It is skipped in add-review mode.
                Call simsaEndUpdate(jdbName, giData, "0", "0", dbYm)
            End If

            '개인별 지급 테이블에서
            sql = " DELETE FROM gi" & dbGFile & " "
            ' The gi delete is keyed on the entry's own stored values, including ackGubun and Dup.
            ' It therefore removes only rows sharing that exact key, even when the select matched
            ' more broadly.
            sql = sql & " WHERE gi_week = '" & giData.Week & "' "
            sql = sql & " AND gi_saup = '" & giData.Saup & "' "
            sql = sql & " AND gi_weibgu = '" & giData.Weibgu & "' "
            sql = sql & " AND gi_chart = '" & giData.Chart & "' "
            sql = sql & " AND gi_yuhyung = '" & giData.Yuhyung & "' "
            sql = sql & " AND gi_ackgubun = '" & giData.ackGubun & "' "
            sql = sql & " AND gi_dup = " & giData.Dup & " "
            Call My_EXECUTE(myCon, sql, gdbName)
            '개인별 의료 공단 청구액 테이블에서 
            sql = " DELETE FROM gc" & dbGFile & " "
            sql = sql & " WHERE gc_week = '" & giData.Week & "' "
            sql = sql & " AND gc_saup = '" & giData.Saup & "' "
            sql = sql & " AND gc_weibgu = '" & giData.Weibgu & "' "
            sql = sql & " AND gc_chart = '" & giData.Chart & "' "
            sql = sql & " AND gc_yuhyung = '" & giData.Yuhyung & "' "
            sql = sql & " AND gc_ackgubun = '" & giData.ackGubun & "' "
            sql = sql & " AND gc_gidup = " & giData.Dup & " "
            Call My_EXECUTE(myCon, sql, gdbName)
            '개인별 지급제외 테이블에서 
            sql = " DELETE FROM ge" & dbGFile & " "
            sql = sql & " WHERE ge_week = '" & giData.Week & "' "
            sql = sql & " AND ge_saup = '" & giData.Saup & "' "
            sql = sql & " AND ge_weibgu = '" & giData.Weibgu & "' "
            sql = sql & " AND ge_chart = '" & giData.Chart & "' "
            sql = sql & " AND ge_yuhyung = '" & giData.Yuhyung & "' "
            sql = sql & " AND ge_ackgubun = '" & giData.ackGubun & "' "
            sql = sql & " AND ge_gidup = " & giData.Dup & " "
            Call My_EXECUTE(myCon, sql, gdbName)

            '개인별 내역 테이블에서
            sql = " DELETE FROM gn" & dbGFile & " "
            sql = sql & " WHERE gn_week = '" & giData.Week & "' "
            sql = sql & " AND gn_saup = '" & giData.Saup & "' "
            sql = sql & " AND gn_weibgu = '" & giData.Weibgu & "' "
            sql = sql & " AND gn_chart = '" & giData.Chart & "' "
            sql = sql & " AND gn_yuhyung = '" & giData.Yuhyung & "' "
            sql = sql & " AND gn_ackgubun = '" & giData.ackGubun & "' "
            sql = sql & " AND gn_gidup = " & giData.Dup & " "
            Call My_EXECUTE(myCon, sql, gdbName)
            '월별 내역 테이블에서
            sql = " DELETE FROM gs" & dbGFile & " "
            sql = sql & " WHERE gs_week = '" & giData.Week & "' "
            ' Unlike the other deletes, this one takes saup, weibgu, chart and yuhyung from the
            ' method's parameters rather than from giData. The select filtered gi on those same
            ' parameters, while week, ackGubun and dup still come from the entry.
            sql = sql & " AND gs_saup = '" & Saup & "' "
            sql = sql & " AND gs_weibgu = '" & Weibgu & "' "
            sql = sql & " AND gs_chart = '" & Chart & "' "
            sql = sql & " AND gs_yuhyung = '" & Yuhyung & "' "
            sql = sql & " AND gs_ackgubun = '" & giData.ackGubun & "' "
            sql = sql & " AND gs_gidup = " & giData.Dup & " "
            Call My_EXECUTE(myCon, sql, gdbName)
            '요양 기본 테이블에서
            sql = " DELETE FROM gy" & dbGFile & " "
            sql = sql & " WHERE gy_week = '" & giData.Week & "' "
            sql = sql & " AND gy_saup = '" & giData.Saup & "' "
            sql = sql & " AND gy_weibgu = '" & giData.Weibgu & "' "
            sql = sql & " AND gy_chart = '" & giData.Chart & "' "
            sql = sql & " AND gy_yuhyung = '" & giData.Yuhyung & "' "
            sql = sql & " AND gy_ackgubun = '" & giData.ackGubun & "' "
            sql = sql & " AND gy_gidup = " & giData.Dup & " "
            Call My_EXECUTE(myCon, sql, gdbName)
        Next

        ' Only the reference is cleared here. Unlike fixedFormCheck, the table is not disposed.
        dataTable = Nothing
    End Sub


End Module
