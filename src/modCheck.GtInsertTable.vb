Imports cspModCommon

Partial Module modCheck
    ''' <summary>
    ''' Accumulates one set of totals into a per-call table named "gt" followed by gFile, keyed by
    ''' five values: week, saup, weibgu and sutak from giR, and saupkiho from gtR. It first looks
    ''' the key up. When no row exists, it writes a new row carrying every column from gtR and giR
    ''' plus dbVersion. When a row exists, it adds gtR's amounts onto the stored ones, and
    ''' giR.ackGubun picks which one of five seven-column groups (noon, yul, aek, old, san) grows,
    ''' while sixteen shared columns grow in every case. All statements go through
    ''' modCommon.My_SELECT and modCommon.My_EXECUTE on modCommon.myCon against database gdbName, so
    ''' that connection must be usable before the call.
    ''' </summary>
    Public Sub gtInsertTable(ByVal gtR As cspCalculateStructure.clsCalculateStructure.gtRecord, ByVal giR As cspCalculateStructure.clsCalculateStructure.giRecord, ByVal gFile As String, ByVal gdbName As String, ByVal dbVersion As String)
        '자료 조회하는 sql문
        Dim tStr01 As String = " SELECT * FROM gt" & gFile & " "
        ' These five equality conditions form the lookup key, and the UPDATE statements below
        ' repeat the same five conditions so they touch exactly the rows this SELECT counted.
        ' Every key value is wrapped in single quotes and compared as text.
        tStr01 = tStr01 & " WHERE gt_week = '" & giR.Week & "' "
        tStr01 = tStr01 & " AND gt_saup = '" & giR.Saup & "' "
        tStr01 = tStr01 & " AND gt_weibgu = '" & giR.Weibgu & "' "
        tStr01 = tStr01 & " AND gt_sutak = '" & giR.Sutak & "' "
        tStr01 = tStr01 & " AND gt_saupkiho = '" & gtR.Saupkiho & "' "

        ' Only the row count of the result is used: zero sends control to the insert path, and any
        ' positive count, one row or several, sends it to the add path, where each matching row
        ' receives the same increments.
        If modCommon.My_SELECT(modCommon.myCon, tStr01, gdbName).Rows.Count = 0 Then
            ' The SELECT has just found no row for these five key values, so this statement writes
            ' the first row for the key. With REPLACE, a row that collides on a unique key of the
            ' table is deleted and replaced instead of raising a duplicate-key error.
            Dim tStr02 As String = " REPLACE INTO gt" & gFile & " ( "
            ' The 66 column names listed here pair by position with the 66 values built after
            ' VALUES. The line breaks in the two lists fall at different places, so when adding or
            ' removing a column, count positions across the whole list rather than matching line
            ' to line.
            tStr02 = tStr02 & " gt_week, gt_section, gt_saup, gt_weibgu, gt_sutak, gt_saupkiho, "
            tStr02 = tStr02 & " gt_noontoyak, gt_noonilsu, gt_nooncnt, gt_noonchong, gt_noonbon, gt_noonchung,gt_noonkikum, "
            tStr02 = tStr02 & " gt_yultoyak, gt_yulilsu, gt_yulcnt, gt_yulchong, gt_yulbon, gt_yulchung,gt_yulkikum, "
            tStr02 = tStr02 & " gt_aektoyak, gt_aekilsu, gt_aekcnt, gt_aekchong, gt_aekbon, gt_aekchung,gt_aekkikum, "
            tStr02 = tStr02 & " gt_oldtoyak, gt_oldilsu, gt_oldcnt, gt_oldchong, gt_oldbon, gt_oldchung,gt_oldkikum, gt_sang, "
            tStr02 = tStr02 & " gt_doctorcnt, gt_sililsu, gt_chongilsu, gt_dayhaesu, gt_chajisu, gt_chachung, gt_jinhaesu, "
            tStr02 = tStr02 & " gt_jinchong, gt_chunggu, gt_recordcnt, "
            tStr02 = tStr02 & " gt_santoyak, gt_sanilsu, gt_sancnt, gt_sanchong, gt_sanbon, gt_sanchung, gt_sankikum, "
            tStr02 = tStr02 & " gt_chongkumak, gt_bchung, gt_bchong, gt_achong, gt_jiwon, gt_disjinhaesu, gt_disjinchong, gt_achongkumak, gt_bhbonkumak, "
            tStr02 = tStr02 & " gt_pchongkumak, gt_pbonkumak, gt_pchungkumak, gt_pbchungkumak, gt_version ) "

            tStr02 = tStr02 & " VALUES ( "
            ' Key values, Section and later Chunggu and dbVersion are quoted as text, while every
            ' other gtR field goes in unquoted as a number. All five groups (noon, yul, aek, old,
            ' san) are written from gtR here whatever ackGubun holds, so the first call for a key
            ' stores every group, not only the one that ackGubun would select on later calls.
            tStr02 = tStr02 & " '" & giR.Week & "', '" & giR.Section & "', '" & giR.Saup & "', '" & giR.Weibgu & "', '" & giR.Sutak & "', '" & gtR.Saupkiho & "', "
            tStr02 = tStr02 & " " & gtR.noonToyak & ", " & gtR.noonIlsu & ", " & gtR.noonCnt & ", " & gtR.noonChong & ", " & gtR.noonBon & ", " & gtR.noonChung & ", " & gtR.noonKikum & ", "
            tStr02 = tStr02 & " " & gtR.yulToyak & ", " & gtR.yulIlsu & ", " & gtR.yulCnt & ", " & gtR.yulChong & ", " & gtR.yulBon & ", " & gtR.yulChung & ", " & gtR.yulKikum & ", "
            tStr02 = tStr02 & " " & gtR.aekToyak & ", " & gtR.aekIlsu & ", " & gtR.aekCnt & ", " & gtR.aekChong & ", " & gtR.aekBon & ", " & gtR.aekChung & ", " & gtR.aekKikum & ", "
            tStr02 = tStr02 & " " & gtR.oldToyak & ", " & gtR.oldIlsu & ", " & gtR.oldCnt & ", " & gtR.oldChong & ", " & gtR.oldBon & ", " & gtR.oldChung & ", " & gtR.oldKikum & ", " & gtR.Sang & ", "
            tStr02 = tStr02 & " " & gtR.doctorCnt & ", " & gtR.silIlsu & ", " & gtR.chongIlsu & ", " & gtR.dayHaesu & ", " & gtR.chaJisu & ", " & gtR.chaChung & ", " & gtR.jinHaesu & ", " & gtR.jinChong & ", "
            ' Chunggu is the only non-key gtR value placed inside quotes; it lines up with
            ' gt_chunggu, the second name on the gt_jinchong, gt_chunggu, gt_recordcnt column
            ' line.
            tStr02 = tStr02 & " '" & gtR.Chunggu & "', " & gtR.recordCnt & ", " & gtR.sanToyak & ", " & gtR.sanIlsu & ", " & gtR.sanCnt & ", " & gtR.sanChong & ", " & gtR.sanBon & ", " & gtR.sanChung & ", "
            tStr02 = tStr02 & " " & gtR.sanKikum & ", " & gtR.chongKumak & ", " & gtR.bChung & ", " & gtR.bChong & ", " & gtR.aChong & ", " & gtR.Jiwon & ", " & gtR.disJinHaesu & ", " & gtR.disJinChong & ", "
            ' dbVersion is stored only on insert; none of the UPDATE branches touch gt_version, so
            ' a row keeps the version string of the call that created it.
            tStr02 = tStr02 & " " & gtR.aChongKumak & ", " & gtR.bhBonKumak & ", " & gtR.pChongKumak & ", " & gtR.pBonKumak & ", " & gtR.pChungKumak & ", " & gtR.pbChungKumak & ", '" & dbVersion & "' ) "

            ' The method returns no result, so a caller cannot learn from it whether the insert or
            ' the update path ran.
            modCommon.My_EXECUTE(modCommon.myCon, tStr02, gdbName)
        Else
            ' From here a row for the key already exists, and each branch adds gtR's amounts onto
            ' it with column = column + value, so calling the method twice with the same gtR
            ' doubles the stored amounts. Columns outside a branch's list, such as gt_section,
            ' gt_doctorcnt, gt_sililsu, gt_chongilsu, gt_dayhaesu, gt_chajisu, gt_chachung,
            ' gt_chunggu and gt_recordcnt, keep the values written by the first insert.
            Select Case giR.ackGubun
                ' ackGubun "1" grows the noon group. For example, a stored gt_noonchong of 1000
                ' with gtR.noonChong of 250 becomes 1250 after this statement, while gt_yulchong
                ' and the other groups stay as they were.
                Case "1"
                    Dim tStr02 As String = " UPDATE gt" & gFile & " SET "
                    ' Each gtR value is concatenated unquoted after the plus sign, so the
                    ' statement is valid SQL only if every such field renders as a numeric
                    ' literal.
                    tStr02 = tStr02 & " gt_noontoyak = gt_noontoyak + " & gtR.noonToyak & ", "
                    tStr02 = tStr02 & " gt_noonilsu = gt_noonilsu + " & gtR.noonIlsu & ", "
                    tStr02 = tStr02 & " gt_nooncnt = gt_nooncnt + " & gtR.noonCnt & ", "
                    tStr02 = tStr02 & " gt_noonchong = gt_noonchong + " & gtR.noonChong & ", "
                    tStr02 = tStr02 & " gt_noonbon = gt_noonbon + " & gtR.noonBon & ", "
                    tStr02 = tStr02 & " gt_noonchung = gt_noonchung + " & gtR.noonChung & ", "
                    tStr02 = tStr02 & " gt_noonkikum = gt_noonkikum + " & gtR.noonKikum & ", "

                    ' The sixteen shared columns from gt_jinhaesu to gt_pbchungkumak are added
                    ' identically in every branch, so a change to that list has to be made in all
                    ' five branches to keep them in step.
                    tStr02 = tStr02 & " gt_jinhaesu = gt_jinhaesu + " & gtR.jinHaesu & ", "
                    tStr02 = tStr02 & " gt_jinchong = gt_jinchong + " & gtR.jinChong & ", "
                    tStr02 = tStr02 & " gt_sang = gt_sang + " & gtR.Sang & ", "
                    tStr02 = tStr02 & " gt_chongkumak = gt_chongkumak + " & gtR.chongKumak & ", "

                    tStr02 = tStr02 & " gt_bchung = gt_bchung + " & gtR.bChung & ", "
                    tStr02 = tStr02 & " gt_bchong = gt_bchong + " & gtR.bChong & ", "
                    tStr02 = tStr02 & " gt_achong = gt_achong + " & gtR.aChong & ", "
                    tStr02 = tStr02 & " gt_jiwon = gt_jiwon + " & gtR.Jiwon & ", "
                    tStr02 = tStr02 & " gt_disjinhaesu = gt_disjinhaesu + " & gtR.disJinHaesu & ", "
                    tStr02 = tStr02 & " gt_disjinchong = gt_disjinchong + " & gtR.disJinChong & ", "
                    tStr02 = tStr02 & " gt_achongkumak = gt_achongkumak + " & gtR.aChongKumak & ", "

                    tStr02 = tStr02 & " gt_bhbonkumak = gt_bhbonkumak + " & gtR.bhBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchongkumak = gt_pchongkumak + " & gtR.pChongKumak & ", "
                    tStr02 = tStr02 & " gt_pbonkumak = gt_pbonkumak + " & gtR.pBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchungkumak = gt_pchungkumak + " & gtR.pChungKumak & ", "
                    ' The last assignment ends without a comma because the WHERE clause follows
                    ' directly; a column appended after it needs a comma added here.
                    tStr02 = tStr02 & " gt_pbchungkumak = gt_pbchungkumak + " & gtR.pbChungKumak & " "

                    ' These are the same five conditions as the initial SELECT, so this updates
                    ' the row or rows that made the count positive.
                    tStr02 = tStr02 & " WHERE gt_week = '" & giR.Week & "' "
                    tStr02 = tStr02 & " AND gt_saup = '" & giR.Saup & "' "
                    tStr02 = tStr02 & " AND gt_weibgu = '" & giR.Weibgu & "' "
                    tStr02 = tStr02 & " AND gt_sutak = '" & giR.Sutak & "' "
                    tStr02 = tStr02 & " AND gt_saupkiho = '" & gtR.Saupkiho & "' "

                    modCommon.My_EXECUTE(modCommon.myCon, tStr02, gdbName)

                ' ackGubun "3" grows the aek group; the shared columns below match branch "1". The
                ' missing or extra spaces around the plus signs in this branch make no difference
                ' to the SQL.
                Case "3"
                    Dim tStr02 As String = " UPDATE gt" & gFile & " SET "
                    tStr02 = tStr02 & " gt_aektoyak = gt_aektoyak + " & gtR.aekToyak & ", "
                    tStr02 = tStr02 & " gt_aekilsu = gt_aekilsu + " & gtR.aekIlsu & ", "
                    tStr02 = tStr02 & " gt_aekcnt = gt_aekcnt + " & gtR.aekCnt & ", "
                    tStr02 = tStr02 & " gt_aekchong = gt_aekchong + " & gtR.aekChong & ", "
                    tStr02 = tStr02 & " gt_aekbon = gt_aekbon + " & gtR.aekBon & ", "
                    tStr02 = tStr02 & " gt_aekchung = gt_aekchung + " & gtR.aekChung & ", "
                    tStr02 = tStr02 & " gt_aekkikum = gt_aekkikum + " & gtR.aekKikum & ", "

                    tStr02 = tStr02 & " gt_jinhaesu = gt_jinhaesu + " & gtR.jinHaesu & ", "
                    tStr02 = tStr02 & " gt_jinchong = gt_jinchong + " & gtR.jinChong & ", "
                    tStr02 = tStr02 & " gt_sang = gt_sang + " & gtR.Sang & ", "
                    tStr02 = tStr02 & " gt_chongkumak = gt_chongkumak + " & gtR.chongKumak & ", "

                    tStr02 = tStr02 & " gt_bchung = gt_bchung + " & gtR.bChung & ", "
                    tStr02 = tStr02 & " gt_bchong = gt_bchong + " & gtR.bChong & ", "
                    tStr02 = tStr02 & " gt_achong = gt_achong + " & gtR.aChong & ", "
                    tStr02 = tStr02 & " gt_jiwon = gt_jiwon + " & gtR.Jiwon & ", "
                    tStr02 = tStr02 & " gt_disjinhaesu = gt_disjinhaesu  + " & gtR.disJinHaesu & ", "
                    tStr02 = tStr02 & " gt_disjinchong = gt_disjinchong + " & gtR.disJinChong & ", "
                    tStr02 = tStr02 & " gt_achongkumak = gt_achongkumak + " & gtR.aChongKumak & ", "

                    tStr02 = tStr02 & " gt_bhbonkumak = gt_bhbonkumak + " & gtR.bhBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchongkumak =gt_pchongkumak+ " & gtR.pChongKumak & ", "
                    tStr02 = tStr02 & " gt_pbonkumak =gt_pbonkumak+ " & gtR.pBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchungkumak =gt_pchungkumak+ " & gtR.pChungKumak & ", "
                    tStr02 = tStr02 & " gt_pbchungkumak =gt_pbchungkumak+ " & gtR.pbChungKumak & " "

                    tStr02 = tStr02 & " WHERE gt_week = '" & giR.Week & "' "
                    tStr02 = tStr02 & " AND gt_saup = '" & giR.Saup & "' "
                    tStr02 = tStr02 & " AND gt_weibgu = '" & giR.Weibgu & "' "
                    tStr02 = tStr02 & " AND gt_sutak = '" & giR.Sutak & "' "
                    tStr02 = tStr02 & " AND gt_saupkiho = '" & gtR.Saupkiho & "' "

                    modCommon.My_EXECUTE(modCommon.myCon, tStr02, gdbName)

                ' ackGubun "4" grows the old group, with the same shared columns and key
                ' conditions as the other branches.
                Case "4"
                    Dim tStr02 As String = " UPDATE gt" & gFile & " SET "
                    tStr02 = tStr02 & " gt_oldtoyak = gt_oldtoyak + " & gtR.oldToyak & ", "
                    tStr02 = tStr02 & " gt_oldilsu = gt_oldilsu + " & gtR.oldIlsu & ", "
                    tStr02 = tStr02 & " gt_oldcnt = gt_oldcnt + " & gtR.oldCnt & ", "
                    tStr02 = tStr02 & " gt_oldchong = gt_oldchong + " & gtR.oldChong & ", "
                    tStr02 = tStr02 & " gt_oldbon = gt_oldbon + " & gtR.oldBon & ", "
                    tStr02 = tStr02 & " gt_oldchung = gt_oldchung + " & gtR.oldChung & ", "
                    tStr02 = tStr02 & " gt_oldkikum = gt_oldkikum + " & gtR.oldKikum & ", "

                    tStr02 = tStr02 & " gt_jinhaesu = gt_jinhaesu + " & gtR.jinHaesu & ", "
                    tStr02 = tStr02 & " gt_jinchong = gt_jinchong + " & gtR.jinChong & ", "
                    tStr02 = tStr02 & " gt_sang = gt_sang + " & gtR.Sang & ", "
                    tStr02 = tStr02 & " gt_chongkumak = gt_chongkumak + " & gtR.chongKumak & ", "

                    tStr02 = tStr02 & " gt_bchung = gt_bchung + " & gtR.bChung & ", "
                    tStr02 = tStr02 & " gt_bchong = gt_bchong + " & gtR.bChong & ", "
                    tStr02 = tStr02 & " gt_achong = gt_achong + " & gtR.aChong & ", "
                    tStr02 = tStr02 & " gt_jiwon = gt_jiwon + " & gtR.Jiwon & ", "
                    tStr02 = tStr02 & " gt_disjinhaesu = gt_disjinhaesu  + " & gtR.disJinHaesu & ", "
                    tStr02 = tStr02 & " gt_disjinchong = gt_disjinchong + " & gtR.disJinChong & ", "
                    tStr02 = tStr02 & " gt_achongkumak = gt_achongkumak + " & gtR.aChongKumak & ", "

                    tStr02 = tStr02 & " gt_bhbonkumak = gt_bhbonkumak + " & gtR.bhBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchongkumak =gt_pchongkumak+ " & gtR.pChongKumak & ", "
                    tStr02 = tStr02 & " gt_pbonkumak =gt_pbonkumak+ " & gtR.pBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchungkumak =gt_pchungkumak+ " & gtR.pChungKumak & ", "
                    tStr02 = tStr02 & " gt_pbchungkumak =gt_pbchungkumak+ " & gtR.pbChungKumak & " "

                    tStr02 = tStr02 & " WHERE gt_week = '" & giR.Week & "' "
                    tStr02 = tStr02 & " AND gt_saup = '" & giR.Saup & "' "
                    tStr02 = tStr02 & " AND gt_weibgu = '" & giR.Weibgu & "' "
                    tStr02 = tStr02 & " AND gt_sutak = '" & giR.Sutak & "' "
                    tStr02 = tStr02 & " AND gt_saupkiho = '" & gtR.Saupkiho & "' "

                    modCommon.My_EXECUTE(modCommon.myCon, tStr02, gdbName)

                ' ackGubun "5" grows the san group, with the same shared columns and key
                ' conditions as the other branches.
                Case "5"
                    Dim tStr02 As String = " UPDATE gt" & gFile & " SET "
                    tStr02 = tStr02 & " gt_santoyak = gt_santoyak + " & gtR.sanToyak & ", "
                    tStr02 = tStr02 & " gt_sanilsu = gt_sanilsu + " & gtR.sanIlsu & ", "
                    tStr02 = tStr02 & " gt_sancnt = gt_sancnt + " & gtR.sanCnt & ", "
                    tStr02 = tStr02 & " gt_sanchong = gt_sanchong + " & gtR.sanChong & ", "
                    tStr02 = tStr02 & " gt_sanbon = gt_sanbon + " & gtR.sanBon & ", "
                    tStr02 = tStr02 & " gt_sanchung = gt_sanchung + " & gtR.sanChung & ", "
                    tStr02 = tStr02 & " gt_sankikum = gt_sankikum + " & gtR.sanKikum & ", "

                    tStr02 = tStr02 & " gt_jinhaesu = gt_jinhaesu + " & gtR.jinHaesu & ", "
                    tStr02 = tStr02 & " gt_jinchong = gt_jinchong + " & gtR.jinChong & ", "
                    tStr02 = tStr02 & " gt_sang = gt_sang + " & gtR.Sang & ", "
                    tStr02 = tStr02 & " gt_chongkumak = gt_chongkumak + " & gtR.chongKumak & ", "

                    tStr02 = tStr02 & " gt_bchung = gt_bchung + " & gtR.bChung & ", "
                    tStr02 = tStr02 & " gt_bchong = gt_bchong + " & gtR.bChong & ", "
                    tStr02 = tStr02 & " gt_achong = gt_achong + " & gtR.aChong & ", "
                    tStr02 = tStr02 & " gt_jiwon = gt_jiwon + " & gtR.Jiwon & ", "
                    tStr02 = tStr02 & " gt_disjinhaesu = gt_disjinhaesu  + " & gtR.disJinHaesu & ", "
                    tStr02 = tStr02 & " gt_disjinchong = gt_disjinchong + " & gtR.disJinChong & ", "
                    tStr02 = tStr02 & " gt_achongkumak = gt_achongkumak + " & gtR.aChongKumak & ", "

                    tStr02 = tStr02 & " gt_bhbonkumak = gt_bhbonkumak + " & gtR.bhBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchongkumak =gt_pchongkumak+ " & gtR.pChongKumak & ", "
                    tStr02 = tStr02 & " gt_pbonkumak =gt_pbonkumak+ " & gtR.pBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchungkumak =gt_pchungkumak+ " & gtR.pChungKumak & ", "
                    tStr02 = tStr02 & " gt_pbchungkumak =gt_pbchungkumak+ " & gtR.pbChungKumak & " "

                    tStr02 = tStr02 & " WHERE gt_week = '" & giR.Week & "' "
                    tStr02 = tStr02 & " AND gt_saup = '" & giR.Saup & "' "
                    tStr02 = tStr02 & " AND gt_weibgu = '" & giR.Weibgu & "' "
                    tStr02 = tStr02 & " AND gt_sutak = '" & giR.Sutak & "' "
                    tStr02 = tStr02 & " AND gt_saupkiho = '" & gtR.Saupkiho & "' "

                    modCommon.My_EXECUTE(modCommon.myCon, tStr02, gdbName)

                ' Any ackGubun value other than "1", "3", "4" or "5", for example "2", lands here
                ' and grows the yul group, so an unlisted code still adds amounts, to the yul
                ' columns, rather than being rejected.
                Case Else
                    Dim tStr02 As String = " UPDATE gt" & gFile & " SET "
                    tStr02 = tStr02 & " gt_yultoyak = gt_yultoyak + " & gtR.yulToyak & ", "
                    tStr02 = tStr02 & " gt_yulilsu = gt_yulilsu + " & gtR.yulIlsu & ", "
                    tStr02 = tStr02 & " gt_yulcnt = gt_yulcnt + " & gtR.yulCnt & ", "
                    tStr02 = tStr02 & " gt_yulchong = gt_yulchong + " & gtR.yulChong & ", "
                    tStr02 = tStr02 & " gt_yulbon = gt_yulbon + " & gtR.yulBon & ", "
                    tStr02 = tStr02 & " gt_yulchung = gt_yulchung + " & gtR.yulChung & ", "
                    tStr02 = tStr02 & " gt_yulkikum = gt_yulkikum + " & gtR.yulKikum & ", "

                    tStr02 = tStr02 & " gt_jinhaesu = gt_jinhaesu + " & gtR.jinHaesu & ", "
                    tStr02 = tStr02 & " gt_jinchong = gt_jinchong + " & gtR.jinChong & ", "
                    tStr02 = tStr02 & " gt_sang = gt_sang + " & gtR.Sang & ", "
                    tStr02 = tStr02 & " gt_chongkumak = gt_chongkumak + " & gtR.chongKumak & ", "

                    tStr02 = tStr02 & " gt_bchung = gt_bchung + " & gtR.bChung & ", "
                    tStr02 = tStr02 & " gt_bchong = gt_bchong + " & gtR.bChong & ", "
                    tStr02 = tStr02 & " gt_achong = gt_achong + " & gtR.aChong & ", "
                    tStr02 = tStr02 & " gt_jiwon = gt_jiwon + " & gtR.Jiwon & ", "
                    tStr02 = tStr02 & " gt_disjinhaesu = gt_disjinhaesu + " & gtR.disJinHaesu & ", "
                    tStr02 = tStr02 & " gt_disjinchong = gt_disjinchong + " & gtR.disJinChong & ", "
                    tStr02 = tStr02 & " gt_achongkumak = gt_achongkumak + " & gtR.aChongKumak & ", "

                    tStr02 = tStr02 & " gt_bhbonkumak = gt_bhbonkumak + " & gtR.bhBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchongkumak = gt_pchongkumak + " & gtR.pChongKumak & ", "
                    tStr02 = tStr02 & " gt_pbonkumak = gt_pbonkumak + " & gtR.pBonKumak & ", "
                    tStr02 = tStr02 & " gt_pchungkumak = gt_pchungkumak + " & gtR.pChungKumak & ", "
                    tStr02 = tStr02 & " gt_pbchungkumak = gt_pbchungkumak + " & gtR.pbChungKumak & " "

                    tStr02 = tStr02 & " WHERE gt_week = '" & giR.Week & "' "
                    tStr02 = tStr02 & " AND gt_saup = '" & giR.Saup & "' "
                    tStr02 = tStr02 & " AND gt_weibgu = '" & giR.Weibgu & "' "
                    tStr02 = tStr02 & " AND gt_sutak = '" & giR.Sutak & "' "
                    tStr02 = tStr02 & " AND gt_saupkiho = '" & gtR.Saupkiho & "' "

                    ' Exactly one UPDATE runs for an existing key, and the Sub ends after it
                    ' without re-reading the row, so the combined totals are visible only by
                    ' querying the table again.
                    modCommon.My_EXECUTE(modCommon.myCon, tStr02, gdbName)
            End Select
        End If
    End Sub

End Module
