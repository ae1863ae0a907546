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
        Dim inSql As String
        '----------------------------------
        '  진료내역 파일 UPDATE
        inSql = " REPLACE INTO " & cJrTbl & " "
        inSql = inSql & vbCrLf & " ( jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_yewe, jr_time, jr_jy, jr_gongje, jr_gongsang, jr_toyak, jr_chong, jr_bon, jr_chung, "
        inSql = inSql & vbCrLf & " jr_bigupyeo, jr_gyobu, jr_chongto, jr_gigan, jr_chktime, jr_username, jr_suname, jr_jumin, jr_sex, jr_age, jr_saupkiho, jr_jungno, jr_piboname, jr_jongbl, jr_kwamok, jr_sisulkiho, "
        inSql = inSql & vbCrLf & " jr_sjhuhyu, jr_sjgubun, jr_stat, jr_simsa, jr_gongdong, jr_caltext, jr_etc1, jr_etc2, jr_etc3, jr_etc4, jr_etc5, jr_dc, jr_vcode, jr_np, jr_disnumber, jr_techongto, jr_indate, "
        inSql = inSql & vbCrLf & " jr_docdate, jr_update, jr_dcdate, jr_docuser, jr_upuser, jr_dcuser, jr_insign, jr_docsign, jr_upsign, jr_dcsign, jr_incert, jr_doccert, jr_upcert, jr_dccert, jr_etc6, jr_etc7, "
        inSql = inSql & vbCrLf & " jr_etc8, jr_etc9, jr_etc10, jr_etc11, jr_etc12, jr_etc13, jr_etc14, jr_etc15, jr_enctype, jr_etc16, jr_etc17, jr_etc18, jr_etc19, jr_etc20, jr_birthday, jr_skcode, jr_skkwamok, "
        inSql = inSql & vbCrLf & " jr_bohungubun, jr_pulv, jr_etc21, jr_etc22, jr_etc23, jr_etc24, jr_etc25, jr_herbs, jr_rein, jr_etc26, jr_etc27, jr_etc28, jr_etc29, jr_etc30 ) "
        inSql = inSql & vbCrLf & " VALUES ( "
        '------------------------------------------------------------  auto~gongdong
        inSql = inSql & vbCrLf & " " & CStr(jr.Auto) & ", '" & jr.Saup & "', '" & jr.Weibgu & "', '" & jr.Chart & "', '" & jr.Yuhyung & "', '" & jr.Jinchal & "', '" & jr.Dd & "', '" & jr.Ymd & "', '" & jr.Chojae & "' , '" & jr.Yewe & "', "
        '------------------------------------------------------------  
        inSql = inSql & vbCrLf & " '" & jr.Time & "', '" & jr.Jy & "', '" & jr.Gongje & "', '" & jr.Gongsang & "', " & CStr(jr.Toyak) & ", " & CStr(jr.Chong) & ", " & CStr(jr.Bon) & ", " & CStr(jr.Chung) & ", " & CStr(jr.Bigub) & ", " & CStr(jr.Gyobu) & ", "
        inSql = inSql & vbCrLf & " " & CStr(jr.Chongto) & ", " & CStr(jr.Gigan) & ", '" & jr.ChkTime & "', '" & jr.Username & "', '" & jr.Suname & "', " & Encryptsql(jr.Jumin) & ", '" & jr.Sex & "', " & CStr(jr.Age) & ", '" & jr.SaupKiho & "', "
        inSql = inSql & vbCrLf & " '" & jr.Jungno & "', '" & jr.Piboname & "', '" & jr.Jongbl & "', '" & jr.Kwamok & "', '" & jr.SisulKiho & "', '" & jr.sjHuhyu & "', '" & jr.sjGubun & "', '" & jr.Stat & "', '" & jr.Simsa & "', "
        inSql = inSql & vbCrLf & " '" & jr.Gongdong & "', '" & jr.Caltext & "', '" & jr.Jr1 & "', '" & jr.Jr2 & "', '" & jr.Jr3 & "', '" & jr.Jr4 & "', '" & jr.Jr5 & "', '" & jr.DC & "', '" & jr.Vcode & "', '" & jr.Np & "', "
        inSql = inSql & vbCrLf & " '" & jr.disNumber & "', " & CStr(jr.teChongto) & ", '" & jr.inDate & "', '" & jr.docDate & "', '" & jr.upDate & "', '" & jr.dcDate & "', '" & jr.docUser & "', '" & jr.upUser & "', '" & jr.dcUser & "',"
        inSql = inSql & vbCrLf & " NULL, NULL, NULL, NULL, '" & jr.inCert & "', '" & jr.docCert & "', '" & jr.upCert & "', '" & jr.dcCert & "', '" & jr.Etc6 & "', '" & jr.Etc7 & "', '" & jr.Etc8 & "', '" & jr.Etc9 & "', "
        inSql = inSql & vbCrLf & " '" & jr.Etc10 & "', '" & jr.Etc11 & "', '" & jr.Etc12 & "', '" & jr.Etc13 & "', '" & jr.Etc14 & "', '" & jr.Etc15 & "', '" & WSREC.Setup237 & "', '" & jr.Etc16 & "', '" & jr.Etc17 & "', "
        inSql = inSql & vbCrLf & " '" & jr.Etc18 & "', '" & jr.Etc19 & "', '" & jr.Etc20 & "', '" & jr.birthDay & "', '" & jr.skCode & "', '" & jr.skKwamok & "', '" & jr.bohunGubun & "', '" & jr.Pulv & "', "
        inSql = inSql & vbCrLf & " '" & jr.Etc21 & "', '" & jr.Etc22 & "', '" & jr.Etc23 & "', '" & jr.Etc24 & "', '" & jr.Etc25 & "', '" & jr.herbs & "', '" & jr.ReIn & "', '" & jr.Etc26 & "', '" & jr.Etc27 & "', '" & jr.Etc28 & "', '" & jr.Etc29 & "', '" & jr.Etc30 & "' ) "

        Call My_EXECUTE(myCon, inSql, DBname)

    End Sub
    '---------------------------------------------
    '  확인
    Private Sub UpdateCjr(Jr As jrRecord, cJrTbl As String, DBname As String)
        Dim inSql As String

        '----------------------------------
        '  진료내역 파일 UPDATE
        inSql = " REPLACE INTO " & cJrTbl & " "
        inSql = inSql & vbCrLf & " ( jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_yewe, jr_time, jr_jy, jr_gongje, jr_gongsang, jr_toyak, jr_chong, jr_bon, jr_chung, "
        inSql = inSql & vbCrLf & " jr_bigupyeo, jr_gyobu, jr_chongto, jr_gigan, jr_chktime, jr_username, jr_suname, jr_jumin, jr_sex, jr_age, jr_saupkiho, jr_jungno, jr_piboname, jr_jongbl, jr_kwamok, jr_sisulkiho, "
        inSql = inSql & vbCrLf & " jr_sjhuhyu, jr_sjgubun, jr_stat, jr_simsa, jr_gongdong, jr_caltext, jr_etc1, jr_etc2, jr_etc3, jr_etc4, jr_etc5, jr_dc, jr_vcode, jr_np, jr_disnumber, jr_techongto, jr_indate, "
        inSql = inSql & vbCrLf & " jr_docdate, jr_update, jr_dcdate, jr_docuser, jr_upuser, jr_dcuser, jr_insign, jr_docsign, jr_upsign, jr_dcsign, jr_incert, jr_doccert, jr_upcert, jr_dccert, jr_etc6, jr_etc7, "
        inSql = inSql & vbCrLf & " jr_etc8, jr_etc9, jr_etc10, jr_etc11, jr_etc12, jr_etc13, jr_etc14, jr_etc15, jr_enctype, jr_etc16, jr_etc17, jr_etc18, jr_etc19, jr_etc20, jr_birthday, jr_skcode, jr_skkwamok, "
        inSql = inSql & vbCrLf & " jr_bohungubun, jr_pulv, jr_etc21, jr_etc22, jr_etc23, jr_etc24, jr_etc25, jr_herbs, jr_etc26, jr_etc27, jr_etc28, jr_etc29, jr_etc30  ) "
        inSql = inSql & vbCrLf & " VALUES ( "
        '------------------------------------------------------------  auto~gongdong
        inSql = inSql & vbCrLf & " " & CStr(Jr.Auto) & ", '" & Jr.Saup & "', '" & Jr.Weibgu & "', '" & Jr.Chart & "', '" & Jr.Yuhyung & "', '" & Jr.Jinchal & "', '" & Jr.Dd & "', '" & Jr.Ymd & "', '" & Jr.Chojae & "' , '" & Jr.Yewe & "', "
        '------------------------------------------------------------  
        inSql = inSql & vbCrLf & " '" & Jr.Time & "', '" & Jr.Jy & "', '" & Jr.Gongje & "', '" & Jr.Gongsang & "', " & CStr(Jr.Toyak) & ", " & CStr(Jr.Chong) & ", " & CStr(Jr.Bon) & ", " & CStr(Jr.Chung) & ", " & CStr(Jr.Bigub) & ", " & CStr(Jr.Gyobu) & ", "
        inSql = inSql & vbCrLf & " " & CStr(Jr.Chongto) & ", " & CStr(Jr.Gigan) & ", '" & Jr.ChkTime & "', '" & Jr.Username & "', '" & Jr.Suname & "', " & Encryptsql(Jr.Jumin) & ", '" & Jr.Sex & "', " & CStr(Jr.Age) & ", '" & Jr.SaupKiho & "', "
        inSql = inSql & vbCrLf & " '" & Jr.Jungno & "', '" & Jr.Piboname & "', '" & Jr.Jongbl & "', '" & Jr.Kwamok & "', '" & Jr.SisulKiho & "', '" & Jr.sjHuhyu & "', '" & Jr.sjGubun & "', '" & Jr.Stat & "', '" & Jr.Simsa & "', "
        inSql = inSql & vbCrLf & " '" & Jr.Gongdong & "', '" & Jr.Caltext & "', '" & Jr.Jr1 & "', '" & Jr.Jr2 & "', '" & Jr.Jr3 & "', '" & Jr.Jr4 & "', '" & Jr.Jr5 & "', '" & Jr.DC & "', '" & Jr.Vcode & "', '" & Jr.Np & "', "
        inSql = inSql & vbCrLf & " '" & Jr.disNumber & "', " & CStr(Jr.teChongto) & ", '" & Jr.inDate & "', '" & Jr.docDate & "', '" & Jr.upDate & "', '" & Jr.dcDate & "', '" & Jr.docUser & "', '" & Jr.upUser & "', '" & Jr.dcUser & "',"
        inSql = inSql & vbCrLf & " NULL, NULL, NULL, NULL, '" & Jr.inCert & "', '" & Jr.docCert & "', '" & Jr.upCert & "', '" & Jr.dcCert & "', '" & Jr.Etc6 & "', '" & Jr.Etc7 & "', '" & Jr.Etc8 & "', '" & Jr.Etc9 & "', "
        inSql = inSql & vbCrLf & " '" & Jr.Etc10 & "', '" & Jr.Etc11 & "', '" & Jr.Etc12 & "', '" & Jr.Etc13 & "', '" & Jr.Etc14 & "', '" & Jr.Etc15 & "', '" & WSREC.Setup237 & "', '" & Jr.Etc16 & "', '" & Jr.Etc17 & "', "
        inSql = inSql & vbCrLf & " '" & Jr.Etc18 & "', '" & Jr.Etc19 & "', '" & Jr.Etc20 & "', '" & Jr.birthDay & "', '" & Jr.skCode & "', '" & Jr.skKwamok & "', '" & Jr.bohunGubun & "' , '" & Jr.Pulv & "', "
        inSql = inSql & vbCrLf & " '" & Jr.Etc21 & "', '" & Jr.Etc22 & "', '" & Jr.Etc23 & "', '" & Jr.Etc24 & "', '" & Jr.Etc25 & "', '" & Jr.herbs & "', '" & Jr.Etc26 & "', '" & Jr.Etc27 & "', '" & Jr.Etc28 & "', '" & Jr.Etc29 & "', '" & Jr.Etc30 & "' ) "

        Call My_EXECUTE(myCon, inSql, DBname)

    End Sub
    '---------------------------------------------
    '  확인
    Private Sub DataDelete(Weibgu As String, Chart As String, Yuhyung As String, SDd As String, LDd As String,
                           cJrTable As String, cJcTable As String, cjsTable As String, cJyTable As String, cKbTable As String, cJnTable As String, DBName As String)
        '-------------------------------------------------
        Dim myTbl As DataTable
        Dim RecJr As DataRow
        Dim delSql As String

        If Trim(Weibgu) = "1" Then
            delSql = " DELETE FROM " & cJrTable & " "
            delSql = delSql & vbCrLf & " WHERE jr_saup = '" & MovR.Saup & "'"
            delSql = delSql & vbCrLf & " AND jr_weibgu = '" & Weibgu & "'"
            delSql = delSql & vbCrLf & " AND jr_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & " AND jr_yuhyung = '" & Yuhyung & "' "
            delSql = delSql & vbCrLf & " AND jr_dd >= '" & SDd & "' "
            delSql = delSql & vbCrLf & " AND jr_dd <= '" & LDd & "' "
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
            delSql = delSql & vbCrLf & " AND jy_dc <> '1' "
            Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

            delSql = " DELETE FROM " & cKbTable & " "
            delSql = delSql & vbCrLf & " WHERE kb_saup = '" & MovR.Saup & "'"
            delSql = delSql & vbCrLf & " AND kb_weibgu = '" & Weibgu & "'"
            delSql = delSql & vbCrLf & " AND kb_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & " AND kb_yuhyung = '" & Yuhyung & "' "
            delSql = delSql & vbCrLf & " AND kb_dd >= '" & SDd & "' "
            delSql = delSql & vbCrLf & " AND kb_dd <= '" & LDd & "' "
            Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

            delSql = " DELETE FROM " & cJnTable & " "
            delSql = delSql & vbCrLf & " WHERE jn_saup = '" & MovR.Saup & "'"
            delSql = delSql & vbCrLf & " AND jn_weibgu = '" & Weibgu & "'"
            delSql = delSql & vbCrLf & " AND jn_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & " AND jn_yuhyung = '" & Yuhyung & "' "
            Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

        Else
            delSql = " SELECT * FROM " & cJrTable & " "
            delSql = delSql & vbCrLf & "  WHERE jr_saup = '" & MovR.Saup & "' "
            delSql = delSql & vbCrLf & "  AND jr_weibgu = '" & Weibgu & "' "
            delSql = delSql & vbCrLf & "  AND jr_chart = '" & Chart & "' "
            delSql = delSql & vbCrLf & "  AND jr_yuhyung = '" & Yuhyung & "' "
            delSql = delSql & vbCrLf & "  AND jr_dd >= '" & SDd & "' "
            delSql = delSql & vbCrLf & "  AND jr_dd <= '" & LDd & "' "
            If MovR.MoveNot = True Then
                delSql = delSql & vbCrLf & "  AND jr_simsa <> '1'"
            End If
            delSql = delSql & vbCrLf & " AND jr_dc <> '1' "
            delSql = delSql & vbCrLf & "  ORDER BY jr_chart ASC, jr_yuhyung ASC, jr_dd ASC "
            myTbl = My_SELECT(myCon, delSql, MovR.dbJDbName)
            If myTbl.Rows.Count = 0 Then
                myTbl = Nothing : Exit Sub
            End If

            For Each RecJr In myTbl.Rows
                System.Windows.Forms.Application.DoEvents()

                delSql = " DELETE FROM " & cJrTable & " "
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

                delSql = " DELETE FROM " & cJnTable & " "
                delSql = delSql & vbCrLf & " WHERE jn_saup = '" & Trim(RecJr("jr_saup") & "") & "'"
                delSql = delSql & vbCrLf & " AND jn_weibgu = '" & Trim(RecJr("jr_weibgu") & "") & "'"
                delSql = delSql & vbCrLf & " AND jn_chart = '" & Trim(RecJr("jr_chart") & "") & "' "
                delSql = delSql & vbCrLf & " AND jn_yuhyung = '" & Trim(RecJr("jr_yuhyung") & "") & "' "
                delSql = delSql & vbCrLf & " AND jn_jinchal = '" & Trim(RecJr("jr_jinchal") & "") & "' "
                Call My_EXECUTE(myCon, delSql, MovR.dbJDbName)

                '-------------------------------------------------

            Next
            myTbl = Nothing
        End If
    End Sub
End Class
