Imports FarPoint.Excel
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Imports cspCalculateStructure.clsCalculateStructure

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    '---------------------------------------------
    '  확인
    Private Sub InsertCjr(jr As jrRecord, cJrTbl As String, DBname As String)
        ' Writes one jr record into the table named by cJrTbl. REPLACE INTO makes MySQL first
        ' remove any existing row with the same primary or unique key value and then insert this
        ' one. Calling it twice for the same key therefore overwrites the row instead of adding a
        ' second one.
        Dim inSql As String
        '----------------------------------
        '  진료내역 파일 UPDATE
        inSql = " REPLACE INTO " & cJrTbl & " "
        ' The column list here and the VALUES list below pair up by position only. Adding,
        ' removing or moving a column means making the same change to the value at the same place,
        ' or values land in the wrong columns.
        inSql = inSql & vbCrLf & " ( jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_yewe, jr_time, jr_jy, jr_gongje, jr_gongsang, jr_toyak, jr_chong, jr_bon, jr_chung, "
        inSql = inSql & vbCrLf & " jr_bigupyeo, jr_gyobu, jr_chongto, jr_gigan, jr_chktime, jr_username, jr_suname, jr_jumin, jr_sex, jr_age, jr_saupkiho, jr_jungno, jr_piboname, jr_jongbl, jr_kwamok, jr_sisulkiho, "
        inSql = inSql & vbCrLf & " jr_sjhuhyu, jr_sjgubun, jr_stat, jr_simsa, jr_gongdong, jr_caltext, jr_etc1, jr_etc2, jr_etc3, jr_etc4, jr_etc5, jr_dc, jr_vcode, jr_np, jr_disnumber, jr_techongto, jr_indate, "
        inSql = inSql & vbCrLf & " jr_docdate, jr_update, jr_dcdate, jr_docuser, jr_upuser, jr_dcuser, jr_insign, jr_docsign, jr_upsign, jr_dcsign, jr_incert, jr_doccert, jr_upcert, jr_dccert, jr_etc6, jr_etc7, "
        inSql = inSql & vbCrLf & " jr_etc8, jr_etc9, jr_etc10, jr_etc11, jr_etc12, jr_etc13, jr_etc14, jr_etc15, jr_enctype, jr_etc16, jr_etc17, jr_etc18, jr_etc19, jr_etc20, jr_birthday, jr_skcode, jr_skkwamok, "
        inSql = inSql & vbCrLf & " jr_bohungubun, jr_pulv, jr_etc21, jr_etc22, jr_etc23, jr_etc24, jr_etc25, jr_herbs, jr_rein, jr_etc26, jr_etc27, jr_etc28, jr_etc29, jr_etc30 ) "
        ' Text fields go through SqlText and are wrapped in single quotes. Numeric fields such as
        ' Auto, Toyak, Chong, Bon and Chung are written bare through CStr.
        inSql = inSql & vbCrLf & " VALUES ( "
        '------------------------------------------------------------  auto~gongdong
        inSql = inSql & vbCrLf & " " & CStr(jr.Auto) & ", '" & SqlText(jr.Saup) & "', '" & SqlText(jr.Weibgu) & "', '" & SqlText(jr.Chart) & "', '" & SqlText(jr.Yuhyung) & "', '" & SqlText(jr.Jinchal) & "', '" & SqlText(jr.Dd) & "', '" & SqlText(jr.Ymd) & "', '" & SqlText(jr.Chojae) & "' , '" & SqlText(jr.Yewe) & "', "
        '------------------------------------------------------------  
        inSql = inSql & vbCrLf & " '" & SqlText(jr.Time) & "', '" & SqlText(jr.Jy) & "', '" & SqlText(jr.Gongje) & "', '" & SqlText(jr.Gongsang) & "', " & CStr(jr.Toyak) & ", " & CStr(jr.Chong) & ", " & CStr(jr.Bon) & ", " & CStr(jr.Chung) & ", " & CStr(jr.Bigub) & ", " & CStr(jr.Gyobu) & ", "
        ' Encryptsql's result is placed without surrounding quotes, so it enters the statement as
        ' a complete SQL expression for jr_jumin, not as a quoted literal.
        inSql = inSql & vbCrLf & " " & CStr(jr.Chongto) & ", " & CStr(jr.Gigan) & ", '" & SqlText(jr.ChkTime) & "', '" & SqlText(jr.Username) & "', '" & SqlText(jr.Suname) & "', " & Encryptsql(jr.Jumin) & ", '" & SqlText(jr.Sex) & "', " & CStr(jr.Age) & ", '" & SqlText(jr.SaupKiho) & "', "
        inSql = inSql & vbCrLf & " '" & SqlText(jr.Jungno) & "', '" & SqlText(jr.Piboname) & "', '" & SqlText(jr.Jongbl) & "', '" & SqlText(jr.Kwamok) & "', '" & SqlText(jr.SisulKiho) & "', '" & SqlText(jr.sjHuhyu) & "', '" & SqlText(jr.sjGubun) & "', '" & SqlText(jr.Stat) & "', '" & SqlText(jr.Simsa) & "', "
        inSql = inSql & vbCrLf & " '" & SqlText(jr.Gongdong) & "', '" & SqlText(jr.Caltext) & "', '" & SqlText(jr.Jr1) & "', '" & SqlText(jr.Jr2) & "', '" & SqlText(jr.Jr3) & "', '" & SqlText(jr.Jr4) & "', '" & SqlText(jr.Jr5) & "', '" & SqlText(jr.DC) & "', '" & SqlText(jr.Vcode) & "', '" & SqlText(jr.Np) & "', "
        inSql = inSql & vbCrLf & " '" & SqlText(jr.disNumber) & "', " & CStr(jr.teChongto) & ", '" & SqlText(jr.inDate) & "', '" & SqlText(jr.docDate) & "', '" & SqlText(jr.upDate) & "', '" & SqlText(jr.dcDate) & "', '" & SqlText(jr.docUser) & "', '" & SqlText(jr.upUser) & "', '" & SqlText(jr.dcUser) & "',"
        ' The four NULLs fill jr_insign, jr_docsign, jr_upsign and jr_dcsign. Those columns are
        ' stored empty whatever the record holds.
        inSql = inSql & vbCrLf & " NULL, NULL, NULL, NULL, '" & SqlText(jr.inCert) & "', '" & SqlText(jr.docCert) & "', '" & SqlText(jr.upCert) & "', '" & SqlText(jr.dcCert) & "', '" & SqlText(jr.Etc6) & "', '" & SqlText(jr.Etc7) & "', '" & SqlText(jr.Etc8) & "', '" & SqlText(jr.Etc9) & "', "
        ' jr_enctype takes WSREC.Setup237 from the settings rather than a field of jr. Every row
        ' written here gets the current setting, whatever value the source row had.
        inSql = inSql & vbCrLf & " '" & SqlText(jr.Etc10) & "', '" & SqlText(jr.Etc11) & "', '" & SqlText(jr.Etc12) & "', '" & SqlText(jr.Etc13) & "', '" & SqlText(jr.Etc14) & "', '" & SqlText(jr.Etc15) & "', '" & WSREC.Setup237 & "', '" & SqlText(jr.Etc16) & "', '" & SqlText(jr.Etc17) & "', "
        inSql = inSql & vbCrLf & " '" & SqlText(jr.Etc18) & "', '" & SqlText(jr.Etc19) & "', '" & SqlText(jr.Etc20) & "', '" & SqlText(jr.birthDay) & "', '" & SqlText(jr.skCode) & "', '" & SqlText(jr.skKwamok) & "', '" & SqlText(jr.bohunGubun) & "', '" & SqlText(jr.Pulv) & "', "
        ' jr.ReIn fills jr_rein, which sits between jr_herbs and jr_etc26 in the column list. This
        ' is the only column that differs from UpdateCjr.
        inSql = inSql & vbCrLf & " '" & SqlText(jr.Etc21) & "', '" & SqlText(jr.Etc22) & "', '" & SqlText(jr.Etc23) & "', '" & SqlText(jr.Etc24) & "', '" & SqlText(jr.Etc25) & "', '" & SqlText(jr.herbs) & "', '" & SqlText(jr.ReIn) & "', '" & SqlText(jr.Etc26) & "', '" & SqlText(jr.Etc27) & "', '" & SqlText(jr.Etc28) & "', '" & SqlText(jr.Etc29) & "', '" & SqlText(jr.Etc30) & "' ) "

        ' Runs the finished statement on the shared myCon against DBname. This method returns
        ' nothing of its own to the caller.
        Call My_EXECUTE(myCon, inSql, DBname)

    End Sub
    '---------------------------------------------
    '  확인
    Private Sub UpdateCjr(Jr As jrRecord, cJrTbl As String, DBname As String)
        ' Builds the same REPLACE INTO as InsertCjr except that jr_rein is not listed. REPLACE
        ' deletes the old row and inserts a new one, so jr_rein on the written row takes the
        ' column default rather than keeping its earlier value.
        Dim inSql As String

        '----------------------------------
        '  진료내역 파일 UPDATE
        inSql = " REPLACE INTO " & cJrTbl & " "
        inSql = inSql & vbCrLf & " ( jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_yewe, jr_time, jr_jy, jr_gongje, jr_gongsang, jr_toyak, jr_chong, jr_bon, jr_chung, "
        inSql = inSql & vbCrLf & " jr_bigupyeo, jr_gyobu, jr_chongto, jr_gigan, jr_chktime, jr_username, jr_suname, jr_jumin, jr_sex, jr_age, jr_saupkiho, jr_jungno, jr_piboname, jr_jongbl, jr_kwamok, jr_sisulkiho, "
        inSql = inSql & vbCrLf & " jr_sjhuhyu, jr_sjgubun, jr_stat, jr_simsa, jr_gongdong, jr_caltext, jr_etc1, jr_etc2, jr_etc3, jr_etc4, jr_etc5, jr_dc, jr_vcode, jr_np, jr_disnumber, jr_techongto, jr_indate, "
        inSql = inSql & vbCrLf & " jr_docdate, jr_update, jr_dcdate, jr_docuser, jr_upuser, jr_dcuser, jr_insign, jr_docsign, jr_upsign, jr_dcsign, jr_incert, jr_doccert, jr_upcert, jr_dccert, jr_etc6, jr_etc7, "
        inSql = inSql & vbCrLf & " jr_etc8, jr_etc9, jr_etc10, jr_etc11, jr_etc12, jr_etc13, jr_etc14, jr_etc15, jr_enctype, jr_etc16, jr_etc17, jr_etc18, jr_etc19, jr_etc20, jr_birthday, jr_skcode, jr_skkwamok, "
        ' This list goes from jr_herbs straight to jr_etc26 with no jr_rein. The values below must
        ' follow the same shortened order.
        inSql = inSql & vbCrLf & " jr_bohungubun, jr_pulv, jr_etc21, jr_etc22, jr_etc23, jr_etc24, jr_etc25, jr_herbs, jr_etc26, jr_etc27, jr_etc28, jr_etc29, jr_etc30  ) "
        inSql = inSql & vbCrLf & " VALUES ( "
        '------------------------------------------------------------  auto~gongdong
        inSql = inSql & vbCrLf & " " & CStr(Jr.Auto) & ", '" & SqlText(Jr.Saup) & "', '" & SqlText(Jr.Weibgu) & "', '" & SqlText(Jr.Chart) & "', '" & SqlText(Jr.Yuhyung) & "', '" & SqlText(Jr.Jinchal) & "', '" & SqlText(Jr.Dd) & "', '" & SqlText(Jr.Ymd) & "', '" & SqlText(Jr.Chojae) & "' , '" & SqlText(Jr.Yewe) & "', "
        '------------------------------------------------------------  
        inSql = inSql & vbCrLf & " '" & SqlText(Jr.Time) & "', '" & SqlText(Jr.Jy) & "', '" & SqlText(Jr.Gongje) & "', '" & SqlText(Jr.Gongsang) & "', " & CStr(Jr.Toyak) & ", " & CStr(Jr.Chong) & ", " & CStr(Jr.Bon) & ", " & CStr(Jr.Chung) & ", " & CStr(Jr.Bigub) & ", " & CStr(Jr.Gyobu) & ", "
        ' As in InsertCjr, Encryptsql's output goes in unquoted and the numeric fields go in
        ' through CStr.
        inSql = inSql & vbCrLf & " " & CStr(Jr.Chongto) & ", " & CStr(Jr.Gigan) & ", '" & SqlText(Jr.ChkTime) & "', '" & SqlText(Jr.Username) & "', '" & SqlText(Jr.Suname) & "', " & Encryptsql(Jr.Jumin) & ", '" & SqlText(Jr.Sex) & "', " & CStr(Jr.Age) & ", '" & SqlText(Jr.SaupKiho) & "', "
        inSql = inSql & vbCrLf & " '" & SqlText(Jr.Jungno) & "', '" & SqlText(Jr.Piboname) & "', '" & SqlText(Jr.Jongbl) & "', '" & SqlText(Jr.Kwamok) & "', '" & SqlText(Jr.SisulKiho) & "', '" & SqlText(Jr.sjHuhyu) & "', '" & SqlText(Jr.sjGubun) & "', '" & SqlText(Jr.Stat) & "', '" & SqlText(Jr.Simsa) & "', "
        inSql = inSql & vbCrLf & " '" & SqlText(Jr.Gongdong) & "', '" & SqlText(Jr.Caltext) & "', '" & SqlText(Jr.Jr1) & "', '" & SqlText(Jr.Jr2) & "', '" & SqlText(Jr.Jr3) & "', '" & SqlText(Jr.Jr4) & "', '" & SqlText(Jr.Jr5) & "', '" & SqlText(Jr.DC) & "', '" & SqlText(Jr.Vcode) & "', '" & SqlText(Jr.Np) & "', "
        inSql = inSql & vbCrLf & " '" & SqlText(Jr.disNumber) & "', " & CStr(Jr.teChongto) & ", '" & SqlText(Jr.inDate) & "', '" & SqlText(Jr.docDate) & "', '" & SqlText(Jr.upDate) & "', '" & SqlText(Jr.dcDate) & "', '" & SqlText(Jr.docUser) & "', '" & SqlText(Jr.upUser) & "', '" & SqlText(Jr.dcUser) & "',"
        ' The sign columns are written as NULL here too, so a replaced row loses any sign values
        ' it had.
        inSql = inSql & vbCrLf & " NULL, NULL, NULL, NULL, '" & SqlText(Jr.inCert) & "', '" & SqlText(Jr.docCert) & "', '" & SqlText(Jr.upCert) & "', '" & SqlText(Jr.dcCert) & "', '" & SqlText(Jr.Etc6) & "', '" & SqlText(Jr.Etc7) & "', '" & SqlText(Jr.Etc8) & "', '" & SqlText(Jr.Etc9) & "', "
        ' jr_enctype again comes from WSREC.Setup237, not from Jr.
        inSql = inSql & vbCrLf & " '" & SqlText(Jr.Etc10) & "', '" & SqlText(Jr.Etc11) & "', '" & SqlText(Jr.Etc12) & "', '" & SqlText(Jr.Etc13) & "', '" & SqlText(Jr.Etc14) & "', '" & SqlText(Jr.Etc15) & "', '" & WSREC.Setup237 & "', '" & SqlText(Jr.Etc16) & "', '" & SqlText(Jr.Etc17) & "', "
        inSql = inSql & vbCrLf & " '" & SqlText(Jr.Etc18) & "', '" & SqlText(Jr.Etc19) & "', '" & SqlText(Jr.Etc20) & "', '" & SqlText(Jr.birthDay) & "', '" & SqlText(Jr.skCode) & "', '" & SqlText(Jr.skKwamok) & "', '" & SqlText(Jr.bohunGubun) & "' , '" & SqlText(Jr.Pulv) & "', "
        ' No ReIn value sits between herbs and Etc26, which keeps the value count equal to the
        ' shortened column list above.
        inSql = inSql & vbCrLf & " '" & SqlText(Jr.Etc21) & "', '" & SqlText(Jr.Etc22) & "', '" & SqlText(Jr.Etc23) & "', '" & SqlText(Jr.Etc24) & "', '" & SqlText(Jr.Etc25) & "', '" & SqlText(Jr.herbs) & "', '" & SqlText(Jr.Etc26) & "', '" & SqlText(Jr.Etc27) & "', '" & SqlText(Jr.Etc28) & "', '" & SqlText(Jr.Etc29) & "', '" & SqlText(Jr.Etc30) & "' ) "

        Call My_EXECUTE(myCon, inSql, DBname)

    End Sub
    '---------------------------------------------
    '  확인
    Private Sub DataDelete(Weibgu As String, Chart As String, Yuhyung As String, SDd As String, LDd As String,
                           cJrTable As String, cJcTable As String, cjsTable As String, cJyTable As String, cKbTable As String, cJnTable As String, DBName As String)
        '-------------------------------------------------
        Dim myTbl As DataTable
        ' RecJr walks the jr rows read in the non-"1" branch. Each one supplies the exact key for
        ' that row's deletes in every table.
        Dim RecJr As DataRow
        Dim delSql As String

        ' Deletes one chart's records for one yuhyung over the inclusive day range SDd to LDd,
        ' from the jr, jc, js, jy, kb and jn tables. Weibgu "1" deletes each table by range in a
        ' single statement. Any other value first reads the jr rows and then deletes row by row,
        ' keyed on each row's jinchal and dd. All statements use MovR.Saup and run against
        ' MovR.dbJDbName.
        If Trim(Weibgu) = "1" Then
            delSql = " DELETE FROM " & cJrTable & " "
            delSql = delSql & vbCrLf & " WHERE jr_saup = '" & MovR.Saup & "'"
            delSql = delSql & vbCrLf & " AND jr_weibgu = '" & Weibgu & "'"
            delSql = delSql & vbCrLf & " AND jr_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & " AND jr_yuhyung = '" & Yuhyung & "' "
            delSql = delSql & vbCrLf & " AND jr_dd >= '" & SDd & "' "
            delSql = delSql & vbCrLf & " AND jr_dd <= '" & LDd & "' "
            ' jr rows with jr_dc '1' are kept. The jc delete below has no such test, so jc rows in
            ' the range are removed even on days whose jr row stays.
            delSql = delSql & vbCrLf & " AND jr_dc <> '1' "
            Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

            delSql = " DELETE FROM " & cJcTable & " "
            delSql = delSql & vbCrLf & " WHERE jc_saup = '" & MovR.Saup & "'"
            delSql = delSql & vbCrLf & " AND jc_weibgu = '" & Weibgu & "'"
            delSql = delSql & vbCrLf & " AND jc_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & " AND jc_yuhyung = '" & Yuhyung & "' "
            delSql = delSql & vbCrLf & " AND jc_dd >= '" & SDd & "' "
            delSql = delSql & vbCrLf & " AND jc_dd <= '" & LDd & "' "
            Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

            '-------------------------------------------------
            '  정신과병원
            If UCase(WSREC.JungmyungPrt) = "Y" Then
                ' js is touched only when WSREC.JungmyungPrt is "Y" in any letter case, since it
                ' goes through UCase. Otherwise its rows are left as they are.
                delSql = " DELETE FROM " & cjsTable & " "
                delSql = delSql & vbCrLf & " WHERE js_saup = '" & MovR.Saup & "'"
                delSql = delSql & vbCrLf & " AND js_weibgu = '" & Weibgu & "'"
                delSql = delSql & vbCrLf & " AND js_chart = '" & Chart & "' "
                delSql = delSql & vbCrLf & " AND js_yuhyung = '" & Yuhyung & "' "
                delSql = delSql & vbCrLf & " AND js_dd >= '" & SDd & "' "
                delSql = delSql & vbCrLf & " AND js_dd <= '" & LDd & "' "
                Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)
            End If
            '-------------------------------------------------
            '  치아
            delSql = " DELETE FROM " & cJyTable & " "
            delSql = delSql & vbCrLf & " WHERE jy_saup = '" & MovR.Saup & "'"
            delSql = delSql & vbCrLf & " AND jy_weibgu = '" & Weibgu & "'"
            delSql = delSql & vbCrLf & " AND jy_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & " AND jy_yuhyung = '" & Yuhyung & "' "
            delSql = delSql & vbCrLf & " AND jy_dd >= '" & SDd & "' "
            delSql = delSql & vbCrLf & " AND jy_dd <= '" & LDd & "' "
            ' As with jr, jy rows with jy_dc '1' survive this delete.
            delSql = delSql & vbCrLf & " AND jy_dc <> '1' "
            Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

            ' kb has no dc test, so every kb row in the day range for this chart and yuhyung goes.
            delSql = " DELETE FROM " & cKbTable & " "
            delSql = delSql & vbCrLf & " WHERE kb_saup = '" & MovR.Saup & "'"
            delSql = delSql & vbCrLf & " AND kb_weibgu = '" & Weibgu & "'"
            delSql = delSql & vbCrLf & " AND kb_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & " AND kb_yuhyung = '" & Yuhyung & "' "
            delSql = delSql & vbCrLf & " AND kb_dd >= '" & SDd & "' "
            delSql = delSql & vbCrLf & " AND kb_dd <= '" & LDd & "' "
            Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

            ' jn has no day condition, so every jn row for this saup, weibgu, chart and yuhyung is
            ' removed, including rows dated outside SDd to LDd.
            delSql = " DELETE FROM " & cJnTable & " "
            delSql = delSql & vbCrLf & " WHERE jn_saup = '" & MovR.Saup & "'"
            delSql = delSql & vbCrLf & " AND jn_weibgu = '" & Weibgu & "'"
            delSql = delSql & vbCrLf & " AND jn_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & " AND jn_yuhyung = '" & Yuhyung & "' "
            Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

        Else
            ' Here delSql holds a SELECT. The same variable is reused for each DELETE in the loop
            ' below.
            delSql = " SELECT * FROM " & cJrTable & " "
            delSql = delSql & vbCrLf & "  WHERE jr_saup = '" & MovR.Saup & "' "
            delSql = delSql & vbCrLf & "  AND jr_weibgu = '" & Weibgu & "' "
            delSql = delSql & vbCrLf & "  AND jr_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & "  AND jr_yuhyung = '" & Yuhyung & "' "
            delSql = delSql & vbCrLf & "  AND jr_dd >= '" & SDd & "' "
            delSql = delSql & vbCrLf & "  AND jr_dd <= '" & LDd & "' "
            ' With MovR.MoveNot set, rows with jr_simsa '1' are left out of the read, so they
            ' drive no delete in any table. This filter exists only in this branch; Weibgu "1" has
            ' no simsa test.
            If MovR.MoveNot = True Then
                delSql = delSql & vbCrLf & "  AND jr_simsa <> '1'"
            End If
            delSql = delSql & vbCrLf & " AND jr_dc <> '1' "
            ' Each delete in the loop stands on its own key. This order only sets the sequence in
            ' which the rows are processed.
            delSql = delSql & vbCrLf & "  ORDER BY jr_chart ASC, jr_yuhyung ASC, jr_dd ASC "
            myTbl = My_SELECT(myCon, delSql, MovR.dbJDbName)
            ' An empty read means nothing is deleted in any table for this call.
            If myTbl.Rows.Count = 0 Then
                myTbl = Nothing : Exit Sub
            End If

            For Each RecJr In myTbl.Rows
                ' DoEvents keeps the window responsive over long runs. It also lets other pending
                ' events run between two deletes.
                System.Windows.Forms.Application.DoEvents()

                delSql = " DELETE FROM " & cJrTable & " "
                ' Key values come from the row read, and & "" turns a DBNull into an empty string
                ' before Trim. Every jr row matching this six-field key is deleted by this
                ' statement.
                delSql = delSql & vbCrLf & " WHERE jr_saup = '" & Trim(RecJr("jr_saup") & "") & "'"
                delSql = delSql & vbCrLf & " AND jr_weibgu = '" & Trim(RecJr("jr_weibgu") & "") & "'"
                delSql = delSql & vbCrLf & " AND jr_chart = '" & Trim(RecJr("jr_chart") & "") & "' "
                delSql = delSql & vbCrLf & " AND jr_yuhyung = '" & Trim(RecJr("jr_yuhyung") & "") & "' "
                delSql = delSql & vbCrLf & " AND jr_jinchal = '" & Trim(RecJr("jr_jinchal") & "") & "' "
                delSql = delSql & vbCrLf & " AND jr_dd = '" & Trim(RecJr("jr_dd") & "") & "' "
                Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

                '-------------------------------------------------
                '  수진자 진찰내역 삭제
                delSql = " DELETE FROM " & cJcTable & " "
                ' jc rows are removed only for days that had a jr row in the read. jc rows on days
                ' whose jr rows were all held back by jr_dc or jr_simsa therefore stay, unlike the
                ' Weibgu "1" branch.
                delSql = delSql & vbCrLf & " WHERE jc_saup = '" & Trim(RecJr("jr_saup") & "") & "'"
                delSql = delSql & vbCrLf & " AND jc_weibgu = '" & Trim(RecJr("jr_weibgu") & "") & "'"
                delSql = delSql & vbCrLf & " AND jc_chart = '" & Trim(RecJr("jr_chart") & "") & "' "
                delSql = delSql & vbCrLf & " AND jc_yuhyung = '" & Trim(RecJr("jr_yuhyung") & "") & "' "
                delSql = delSql & vbCrLf & " AND jc_jinchal = '" & Trim(RecJr("jr_jinchal") & "") & "' "
                delSql = delSql & vbCrLf & " AND jc_dd = '" & Trim(RecJr("jr_dd") & "") & "' "
                Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

                '-------------------------------------------------
                '  정신과병원
                If UCase(WSREC.JungmyungPrt) = "Y" Then
                    ' The same JungmyungPrt check applies per row, so js keeps its rows when the
                    ' setting is not "Y".
                    delSql = " DELETE FROM " & cjsTable & " "
                    delSql = delSql & vbCrLf & " WHERE js_saup = '" & Trim(RecJr("jr_saup") & "") & "'"
                    delSql = delSql & vbCrLf & " AND js_weibgu = '" & Trim(RecJr("jr_weibgu") & "") & "'"
                    delSql = delSql & vbCrLf & " AND js_chart = '" & Trim(RecJr("jr_chart") & "") & "' "
                    delSql = delSql & vbCrLf & " AND js_yuhyung = '" & Trim(RecJr("jr_yuhyung") & "") & "' "
                    delSql = delSql & vbCrLf & " AND js_jinchal = '" & Trim(RecJr("jr_jinchal") & "") & "' "
                    delSql = delSql & vbCrLf & " AND js_dd = '" & Trim(RecJr("jr_dd") & "") & "' "
                    Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)
                End If
                '-------------------------------------------------
                '  치아
                delSql = " DELETE FROM " & cJyTable & " "
                delSql = delSql & vbCrLf & " WHERE jy_saup = '" & Trim(RecJr("jr_saup") & "") & "'"
                delSql = delSql & vbCrLf & " AND jy_weibgu = '" & Trim(RecJr("jr_weibgu") & "") & "'"
                delSql = delSql & vbCrLf & " AND jy_chart = '" & Trim(RecJr("jr_chart") & "") & "' "
                delSql = delSql & vbCrLf & " AND jy_yuhyung = '" & Trim(RecJr("jr_yuhyung") & "") & "' "
                delSql = delSql & vbCrLf & " AND jy_jinchal = '" & Trim(RecJr("jr_jinchal") & "") & "' "
                delSql = delSql & vbCrLf & " AND jy_dd = '" & Trim(RecJr("jr_dd") & "") & "' "
                ' jy rows with jy_dc '1' are kept here too, even when their key matches.
                delSql = delSql & vbCrLf & " AND jy_dc <> '1' "
                Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

                delSql = " DELETE FROM " & cKbTable & " "
                delSql = delSql & vbCrLf & " WHERE kb_saup = '" & Trim(RecJr("jr_saup") & "") & "'"
                delSql = delSql & vbCrLf & " AND kb_weibgu = '" & Trim(RecJr("jr_weibgu") & "") & "'"
                delSql = delSql & vbCrLf & " AND kb_chart = '" & Trim(RecJr("jr_chart") & "") & "' "
                delSql = delSql & vbCrLf & " AND kb_yuhyung = '" & Trim(RecJr("jr_yuhyung") & "") & "' "
                delSql = delSql & vbCrLf & " AND kb_jinchal = '" & Trim(RecJr("jr_jinchal") & "") & "' "
                delSql = delSql & vbCrLf & " AND kb_dd = '" & Trim(RecJr("jr_dd") & "") & "' "
                Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

                ' jn is keyed by jinchal without dd, so all jn rows for that jinchal go at once. A
                ' later jr row with the same jinchal repeats this delete and finds nothing left.
                delSql = " DELETE FROM " & cJnTable & " "
                delSql = delSql & vbCrLf & " WHERE jn_saup = '" & Trim(RecJr("jr_saup") & "") & "'"
                delSql = delSql & vbCrLf & " AND jn_weibgu = '" & Trim(RecJr("jr_weibgu") & "") & "'"
                delSql = delSql & vbCrLf & " AND jn_chart = '" & Trim(RecJr("jr_chart") & "") & "' "
                delSql = delSql & vbCrLf & " AND jn_yuhyung = '" & Trim(RecJr("jr_yuhyung") & "") & "' "
                delSql = delSql & vbCrLf & " AND jn_jinchal = '" & Trim(RecJr("jr_jinchal") & "") & "' "
                Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

                '-------------------------------------------------

            Next
            ' Drops the reference to the read table once every row has been handled.
            myTbl = Nothing
        End If
    End Sub
End Class
