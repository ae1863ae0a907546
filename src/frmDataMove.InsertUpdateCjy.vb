Imports cspCalculateStructure
Imports cspCalculate
Imports cspModCommon
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.Utils.Taskbar
Imports DevExpress.Utils.Serializing.Helpers
Imports DevExpress.XtraEditors.Mask.Design
Imports DevExpress.XtraEditors.XtraForm
Imports cspCalculate.clsCalculate
Imports cspModels

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    ' 내용이 많아 class 단위로 File을 분리하며 공통적으로 사용할 변수들은 이곳에서 미리 선언해 준다

#Region "Dp전표 Update"
    ' Dp전표 Update
    Private Sub UpdateCjy(ByVal Jr As cspCalculateStructure.clsCalculateStructure.jrRecord,
                         ByVal Jy As cspCalculateStructure.clsCalculateStructure.jyRecord,
                         ByVal cJyTable As String, ByVal DBName As String)

        ' Builds one UPDATE for a single row of the detail table named by the cJyTable argument,
        ' which hides the form-level cJyTable that ChungguTableCheck sets. Header columns take
        ' their values from Jr and line columns from Jy, so the row keeps its link to the parent
        ' record while its contents are replaced.
        Dim strSql As String

        ' The table name is joined into the text because a placeholder cannot stand for a table.
        ' With the name ChungguTableCheck builds, the statement starts with "UPDATE cjy" followed
        ' by the six-digit year and month.
        strSql = " UPDATE " & cJyTable & " SET "
        ' The first seven columns take the Saup, Weibgu, Chart, Yuhyung, Jinchal, Dd and Ymd
        ' values of Jr, not of Jy. The detail row therefore carries the same header values as its
        ' parent.
        strSql = strSql & vbCrLf & " jy_saup= @Saup, "
        strSql = strSql & vbCrLf & " jy_weibgu = @Weibgu, "
        strSql = strSql & vbCrLf & " jy_chart = @Chart, "
        strSql = strSql & vbCrLf & " jy_yuhyung = @Yuhyung, "
        strSql = strSql & vbCrLf & " jy_jinchal = @Jinchal, "
        strSql = strSql & vbCrLf & " jy_dd = @Dd, "
        strSql = strSql & vbCrLf & " jy_ymd = @Ymd, "

        ' Dup and mcAuto are joined into the text as quoted literals instead of placeholders.
        ' Danga, Jumsu, the Ilto, Haesu and Chongto counts, Gyobu, Kumak and the other quoted
        ' fields below follow the same pattern.
        strSql = strSql & vbCrLf & " jy_dup = '" & Jy.Dup & "', "
        strSql = strSql & vbCrLf & " jy_mcauto = '" & Jy.mcAuto & "', "
        strSql = strSql & vbCrLf & " jy_yscode = @ysCode, "

        strSql = strSql & vbCrLf & " jy_myung = @Myung, "
        strSql = strSql & vbCrLf & " jy_gu = @Gu, "
        strSql = strSql & vbCrLf & " jy_wecode = @Wecode, "
        strSql = strSql & vbCrLf & " jy_hcode = @hCode, "
        strSql = strSql & vbCrLf & " jy_mcode = @mCode, "
        strSql = strSql & vbCrLf & " jy_danga = '" & Jy.Danga & "', "
        strSql = strSql & vbCrLf & " jy_jumsu = '" & Jy.Jumsu & "', "
        strSql = strSql & vbCrLf & " jy_ilto = '" & Jy.Ilto & "', "
        strSql = strSql & vbCrLf & " jy_haesu = '" & Jy.Haesu & "', "
        strSql = strSql & vbCrLf & " jy_chongto = '" & Jy.Chongto & "', "
        strSql = strSql & vbCrLf & " jy_htoyak = '" & Jy.Htoyak & "', "
        strSql = strSql & vbCrLf & " jy_yongbup = @Yongbup, "
        strSql = strSql & vbCrLf & " jy_simya = @Simya, "
        strSql = strSql & vbCrLf & " jy_extendcode = @Extendcode, "

        strSql = strSql & vbCrLf & " jy_gyobu = '" & Jy.Gyobu & "', "
        strSql = strSql & vbCrLf & " jy_kumak = '" & Jy.Kumak & "', "
        ' Column jy_gumymd is filled from @Gumsaymd. Each placeholder is named after the record
        ' field rather than the column, because it has to match a member name of the anonymous
        ' object passed to My_EXECUTE.
        strSql = strSql & vbCrLf & " jy_gumymd = @Gumsaymd, "
        strSql = strSql & vbCrLf & " jy_changeymd = @Changeymd, "
        strSql = strSql & vbCrLf & " jy_gschk = @gsChk, "

        strSql = strSql & vbCrLf & " jy_username = @Username, "
        strSql = strSql & vbCrLf & " jy_giwang = @Giwang, "
        strSql = strSql & vbCrLf & " jy_dpgubun = @dpGubun, "
        strSql = strSql & vbCrLf & " jy_dpcode = @dpCode, "
        strSql = strSql & vbCrLf & " jy_sutakkiho = @SutakKiho, "
        strSql = strSql & vbCrLf & " jy_send = @Send, "

        strSql = strSql & vbCrLf & " jy_bcode = @bCode, "
        strSql = strSql & vbCrLf & " jy_jcode = @jCode, "
        strSql = strSql & vbCrLf & " jy_chamgo = @Chamgo, "
        strSql = strSql & vbCrLf & " jy_bs = @Bs, "
        strSql = strSql & vbCrLf & " jy_rilto = '" & Jy.rIlto & "', "
        strSql = strSql & vbCrLf & " jy_milto = '" & Jy.mIlto & "', "
        strSql = strSql & vbCrLf & " jy_lilto = '" & Jy.lIlto & "', "
        strSql = strSql & vbCrLf & " jy_dilto = '" & Jy.dIlto & "', "
        strSql = strSql & vbCrLf & " jy_bilto = '" & Jy.bIlto & "', "
        strSql = strSql & vbCrLf & " jy_ybchasu = @ybChasu, "
        strSql = strSql & vbCrLf & " jy_etc1 = @Etc1, "
        strSql = strSql & vbCrLf & " jy_etc2 = @Etc2, "
        strSql = strSql & vbCrLf & " jy_etc3 = @Etc3, "
        strSql = strSql & vbCrLf & " jy_etc4 = @Etc4, "
        strSql = strSql & vbCrLf & " jy_etc5 = @Etc5, "
        strSql = strSql & vbCrLf & " jy_dc = @DC, "
        strSql = strSql & vbCrLf & " jy_orderday = @OrderDay, "
        strSql = strSql & vbCrLf & " jy_orderchongto = '" & Jy.OrderChongto & "', "
        strSql = strSql & vbCrLf & " jy_tewonyak = @TewonYak, "
        strSql = strSql & vbCrLf & " jy_ogu = @oGu, "
        strSql = strSql & vbCrLf & " jy_owecode = @oWecode, "
        strSql = strSql & vbCrLf & " jy_oilto = '" & Jy.oIlto & "', "
        strSql = strSql & vbCrLf & " jy_ohaesu = '" & Jy.oHaesu & "', "
        strSql = strSql & vbCrLf & " jy_ochongto = '" & Jy.oChongto & "', "
        strSql = strSql & vbCrLf & " jy_oyongbup = @oYongbup, "
        strSql = strSql & vbCrLf & " jy_osimya = @oSimya, "
        strSql = strSql & vbCrLf & " jy_ogonghyu = @oGonghyu, "
        strSql = strSql & vbCrLf & " jy_ostat = @oStat, "
        strSql = strSql & vbCrLf & " jy_ogschk = @oGsChk, "
        strSql = strSql & vbCrLf & " jy_oextendcode = @oExtendcode, "
        strSql = strSql & vbCrLf & " jy_ochamgo = @oChamgo, "
        strSql = strSql & vbCrLf & " jy_ogiwang = @oGiwang, "
        strSql = strSql & vbCrLf & " jy_odpgubun = @odpGubun, "
        strSql = strSql & vbCrLf & " jy_odpcode = @odpCode, "
        strSql = strSql & vbCrLf & " jy_osend = @oSend, "

        ' The document dates, users, signatures and certificates from here on are all overwritten
        ' from Jy. InsertCjy instead writes NULL into the six sign columns of a new row.
        strSql = strSql & vbCrLf & " jy_docdate = @docDate, "
        strSql = strSql & vbCrLf & " jy_dcdate = @dcDate, "
        strSql = strSql & vbCrLf & " jy_pudate = @puDate, "
        strSql = strSql & vbCrLf & " jy_actdate = @actDate, "
        strSql = strSql & vbCrLf & " jy_docuser = @docUser, "
        strSql = strSql & vbCrLf & " jy_upuser = @upUser, "
        strSql = strSql & vbCrLf & " jy_dcuser = @dcUser, "

        strSql = strSql & vbCrLf & " jy_puuser = @puUser, "
        strSql = strSql & vbCrLf & " jy_actuser = @actUser, "
        strSql = strSql & vbCrLf & " jy_insign = @inSign, "
        strSql = strSql & vbCrLf & " jy_docsign = @docSign, "
        strSql = strSql & vbCrLf & " jy_upsign = @upSign, "
        strSql = strSql & vbCrLf & " jy_dcsign = @dcSign, "
        strSql = strSql & vbCrLf & " jy_pusign = @puSign, "
        strSql = strSql & vbCrLf & " jy_actsign = @actSign, "
        strSql = strSql & vbCrLf & " jy_incert = @inCert, "
        strSql = strSql & vbCrLf & " jy_doccert = @docCert, "
        strSql = strSql & vbCrLf & " jy_upcert = @upCert, "
        strSql = strSql & vbCrLf & " jy_dccert = @dcCert, "
        strSql = strSql & vbCrLf & " jy_pucert = @puCert, "
        strSql = strSql & vbCrLf & " jy_actcert = @actCert, "

        strSql = strSql & vbCrLf & " jy_etc6 = @Etc6, "
        strSql = strSql & vbCrLf & " jy_etc7 = @Etc7, "
        strSql = strSql & vbCrLf & " jy_etc8 = @Etc8, "
        strSql = strSql & vbCrLf & " jy_etc9 = @Etc9, "
        strSql = strSql & vbCrLf & " jy_etc10 = @Etc10, "
        strSql = strSql & vbCrLf & " jy_etc11 = @Etc11, "
        strSql = strSql & vbCrLf & " jy_etc12 = @Etc12, "
        strSql = strSql & vbCrLf & " jy_etc13 = @Etc13, "
        strSql = strSql & vbCrLf & " jy_etc14 = @Etc14, "
        ' The last assignment has no trailing comma so that WHERE can follow it directly. A column
        ' added after it needs a comma placed here.
        strSql = strSql & vbCrLf & " jy_etc15 = @Etc15 "


        ' Both keys must match. With Jy.Auto 15 and Jr.Auto 7 the clause reads "WHERE jy_auto = 15
        ' AND jy_jrauto = 7", so a detail row that belongs to another jr record is left alone.
        ' When no row matches, the UPDATE changes nothing.
        strSql = strSql & vbCrLf & " WHERE jy_auto = " & Jy.Auto & " "
        strSql = strSql & vbCrLf & " AND jy_jrauto = " & Jr.Auto & " "

        ' The anonymous object's members take their names from the fields they read, such as Saup
        ' from Jr.Saup and ysCode from Jy.ysCode. These names are exactly the @ names in the text,
        ' so renaming a placeholder means renaming its member too. Columns this UPDATE does not
        ' list, such as jy_ordernumber, jy_daycnt, jy_jgubun and jy_kind, keep their stored
        ' values.
        Call My_EXECUTE(myCon, strSql, MovR.dbJDbName,
                       New With {Jr.Saup, Jr.Weibgu, Jr.Chart, Jr.Yuhyung, Jr.Jinchal, Jr.Dd, Jr.Ymd, Jy.ysCode, Jy.Myung, Jy.Gu, Jy.Wecode, Jy.hCode, Jy.mCode, Jy.Yongbup,
                           Jy.Simya, Jy.Extendcode, Jy.Gumsaymd, Jy.Changeymd, Jy.gsChk, Jy.Username, Jy.Giwang, Jy.dpGubun, Jy.dpCode, Jy.SutakKiho, Jy.Send,
                           Jy.bCode, Jy.jCode, Jy.Chamgo, Jy.Bs, Jy.ybChasu, Jy.Etc1, Jy.Etc2, Jy.Etc3, Jy.Etc4, Jy.Etc5, Jy.DC, Jy.OrderDay, Jy.TewonYak, Jy.oGu,
                           Jy.oWecode, Jy.oYongbup, Jy.oSimya, Jy.oGonghyu, Jy.oStat, Jy.oGsChk, Jy.oExtendcode, Jy.oChamgo, Jy.oGiwang, Jy.odpGubun, Jy.odpCode,
                           Jy.oSend, Jy.docDate, Jy.dcDate, Jy.puDate, Jy.actDate, Jy.docUser, Jy.upUser, Jy.dcUser, Jy.puUser, Jy.actUser, Jy.inSign, Jy.docSign,
                           Jy.upSign, Jy.dcSign, Jy.puSign, Jy.actSign, Jy.inCert, Jy.docCert, Jy.upCert, Jy.dcCert, Jy.puCert, Jy.actCert, Jy.Etc6, Jy.Etc7, Jy.Etc8,
                           Jy.Etc9, Jy.Etc10, Jy.Etc11, Jy.Etc12, Jy.Etc13, Jy.Etc14, Jy.Etc15})

        ' The text passed here still contains the @ names, so the logged statement shows
        ' placeholders, not the values bound to them.
        ErrLog2(strSql, False)

    End Sub

    ' Dp전표 Insert
    Private Sub InsertCjy(ByVal Jr As cspCalculateStructure.clsCalculateStructure.jrRecord,
                         ByVal Jy As cspCalculateStructure.clsCalculateStructure.jyRecord,
                         ByVal cJyTable As String, ByVal DBName As String)

        ' Writes a complete row into the detail table from Jr and Jy. It covers more columns than
        ' UpdateCjy sets, including the order and DUR numbers, Etc16 to Etc30, the day count,
        ' JGubun and Kind.
        Dim strSql As String

        ' REPLACE INTO removes any existing row with the same primary or unique key before it
        ' inserts. A second call for the same Jy.Auto therefore leaves one row holding the later
        ' values instead of failing on a duplicate.
        strSql = " REPLACE INTO " & cJyTable & " "
        ' The column list and the VALUES list must keep the same order and length. Each values
        ' line below follows this list field for field, so a column added here needs a value at
        ' the matching position.
        strSql = strSql & vbCrLf & " ( jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_mcauto, jy_yscode, jy_myung, jy_gu, jy_wecode, "
        strSql = strSql & vbCrLf & " jy_hcode, jy_mcode, jy_danga, jy_jumsu, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_simya, jy_extendcode, jy_gyobu, jy_kumak, jy_gumymd, "
        strSql = strSql & vbCrLf & " jy_changeymd, jy_gschk, jy_username, jy_giwang, jy_dpgubun, jy_dpcode, jy_sutakkiho, jy_send, jy_bcode, jy_jcode, jy_chamgo, jy_bs, jy_rilto, jy_milto, "
        strSql = strSql & vbCrLf & " jy_lilto, jy_dilto, jy_bilto, jy_ybchasu, jy_etc1, jy_etc2, jy_etc3, jy_etc4, jy_etc5, jy_dc, jy_orderday, jy_orderchongto, jy_tewonyak, jy_ogu, "
        strSql = strSql & vbCrLf & " jy_owecode, jy_oilto, jy_ohaesu, jy_ochongto, jy_oyongbup, jy_osimya, jy_ogonghyu, jy_ostat, jy_ogschk, jy_oextendcode, jy_ochamgo, jy_ogiwang, "
        strSql = strSql & vbCrLf & " jy_odpgubun, jy_odpcode, jy_osend, jy_docdate, jy_dcdate, jy_pudate, jy_actdate, jy_docuser, jy_upuser, jy_dcuser, jy_puuser, jy_actuser, jy_insign, "
        strSql = strSql & vbCrLf & " jy_docsign, jy_upsign, jy_dcsign, jy_pusign, jy_actsign, jy_incert, jy_doccert, jy_upcert, jy_dccert, jy_pucert, jy_actcert, jy_etc6,jy_etc7, jy_etc8, "
        strSql = strSql & vbCrLf & " jy_etc9, jy_etc10, jy_etc11, jy_etc12, jy_etc13, jy_etc14, jy_etc15, jy_ordernumber, jy_durnumber, jy_etc16, jy_etc17, jy_etc18, jy_etc19, jy_etc20, "
        strSql = strSql & vbCrLf & " jy_daycnt, jy_changeorder, jy_notpulv, jy_onotpulv, jy_etc21, jy_etc22, jy_etc23, jy_etc24, jy_etc25, jy_etc26, jy_etc27, jy_etc28, jy_etc29, jy_etc30, jy_jgubun, jy_kind ) "
        strSql = strSql & vbCrLf & " VALUES ( "

        ' The two keys are written as bare numbers, so Jy.Auto 15 and Jr.Auto 7 give "15, 7,"
        ' ahead of @Saup. Dup, mcAuto, Danga, Jumsu and the Ilto counts are also joined in without
        ' quotes here, while UpdateCjy quotes them.
        strSql = strSql & vbCrLf & " " & Jy.Auto & ", " & Jr.Auto & ", @Saup, @Weibgu, @Chart, @Yuhyung, "
        strSql = strSql & vbCrLf & " @Jinchal, @Dd, @Ymd, " & Jy.Dup & ", " & Jy.mcAuto & ", @ysCode, "
        strSql = strSql & vbCrLf & " @Myung, @Gu, @Wecode, @hCode, @mCode, " & Jy.Danga & ", " & Jy.Jumsu & ", "
        strSql = strSql & vbCrLf & " " & Jy.Ilto & ", " & Jy.Haesu & ", " & Jy.Chongto & ", " & Jy.Htoyak & ", @Yongbup, @Simya, @Extendcode, "
        strSql = strSql & vbCrLf & " " & Jy.Gyobu & ", " & Jy.Kumak & ", @Gumsaymd, @Changeymd, @gsChk, @Username, @Giwang, "
        strSql = strSql & vbCrLf & " @dpGubun, @dpCode, @SutakKiho, @Send, @bCode, @jCode, @Chamgo, "
        ' Columns jy_etc1 to jy_etc5 are filled from @Jy1 to @Jy5, which take Jy.Jy1 to Jy.Jy5.
        ' UpdateCjy fills the same columns from Jy.Etc1 to Jy.Etc5.
        strSql = strSql & vbCrLf & " @Bs, " & Jy.rIlto & ", " & Jy.mIlto & ", " & Jy.lIlto & ", " & Jy.dIlto & ", " & Jy.bIlto & ", @ybChasu, @Jy1, "
        strSql = strSql & vbCrLf & " @Jy2, @Jy3, @Jy4, @Jy5, @DC, @OrderDay, " & Jy.OrderChongto & ", "
        strSql = strSql & vbCrLf & " @TewonYak, @oGu, @oWecode, " & Jy.oIlto & ", " & Jy.oHaesu & ", " & Jy.oChongto & ", @oYongbup, "
        strSql = strSql & vbCrLf & " @oSimya, @oGonghyu, @oStat, @oGsChk, @oExtendcode, @oChamgo, "
        strSql = strSql & vbCrLf & " @oGiwang, @odpGubun, @odpCode, @oSend, @docDate, @dcDate, "
        strSql = strSql & vbCrLf & " @puDate, @actDate, @docUser, @upUser, @dcUser, @puUser, @actUser, "
        ' These six NULLs fall on jy_insign through jy_actsign, so an inserted row holds no
        ' signature even when Jy has one. The anonymous object below has no sign members, because
        ' nothing in the text refers to them.
        strSql = strSql & vbCrLf & " NULL, NULL, NULL, NULL, NULL, NULL, @inCert, @docCert, @upCert, @dcCert, @puCert, "

        strSql = strSql & vbCrLf & " @actCert, @Etc6, @Etc7, @Etc8, @Etc9, @Etc10, @Etc11, "
        strSql = strSql & vbCrLf & " @Etc12, @Etc13, @Etc14, @Etc15, @orderNumber, @durNumber, @Etc16, "
        ' jy_daycnt is the only value in these closing lines that is joined in as text. All the
        ' others are placeholders.
        strSql = strSql & vbCrLf & " @Etc17, @Etc18, @Etc19, @Etc20, " & Jy.dayCnt & ", @ChangeOrder, @NotPulv, @oNotPulv, "
        strSql = strSql & vbCrLf & " @Etc21, @Etc22, @Etc23, @Etc24, @Etc25, @Etc26, @Etc27, @Etc28, "
        strSql = strSql & vbCrLf & " @Etc29, @Etc30, @JGubun, @Kind ) "

        ' Every @ name in the VALUES text needs a member of the same name here, including Jy1 to
        ' Jy5 and the o-prefixed fields. A member with no matching placeholder has no column to
        ' fill.
        Call My_EXECUTE(myCon, strSql, MovR.dbJDbName,
                       New With {Jr.Saup, Jr.Weibgu, Jr.Chart, Jr.Yuhyung, Jr.Jinchal, Jr.Dd, Jr.Ymd, Jy.ysCode, Jy.Myung, Jy.Gu, Jy.Wecode, Jy.hCode, Jy.mCode, Jy.Yongbup,
                           Jy.Simya, Jy.Extendcode, Jy.Gumsaymd, Jy.Changeymd, Jy.gsChk, Jy.Username, Jy.Giwang, Jy.dpGubun, Jy.dpCode, Jy.SutakKiho, Jy.Send,
                           Jy.bCode, Jy.jCode, Jy.Chamgo, Jy.Bs, Jy.ybChasu, Jy.Jy1, Jy.Jy2, Jy.Jy3, Jy.Jy4, Jy.Jy5, Jy.DC, Jy.OrderDay, Jy.TewonYak, Jy.oGu,
                           Jy.oWecode, Jy.oYongbup, Jy.oSimya, Jy.oGonghyu, Jy.oStat, Jy.oGsChk, Jy.oExtendcode, Jy.oChamgo, Jy.oGiwang, Jy.odpGubun, Jy.odpCode,
                           Jy.oSend, Jy.docDate, Jy.dcDate, Jy.puDate, Jy.actDate, Jy.docUser, Jy.upUser, Jy.dcUser, Jy.puUser, Jy.actUser, Jy.inCert, Jy.docCert,
                           Jy.upCert, Jy.dcCert, Jy.puCert, Jy.actCert, Jy.Etc6, Jy.Etc7, Jy.Etc8, Jy.Etc9, Jy.Etc10, Jy.Etc11, Jy.Etc12, Jy.Etc13, Jy.Etc14,
                           Jy.Etc15, Jy.orderNumber, Jy.durNumber, Jy.Etc16, Jy.Etc17, Jy.Etc18, Jy.Etc19, Jy.Etc20, Jy.ChangeOrder, Jy.NotPulv, Jy.oNotPulv,
                           Jy.Etc21, Jy.Etc22, Jy.Etc23, Jy.Etc24, Jy.Etc25, Jy.Etc26, Jy.Etc27, Jy.Etc28, Jy.Etc29, Jy.Etc30, Jy.JGubun, Jy.Kind})
    End Sub


    ' Dp전표 Insert
    Private Sub InsertCjy_HAN(ByVal Jr As cspCalculateStructure.clsCalculateStructure.jrRecord,
                         ByVal Jy As cspCalculateStructure.clsCalculateStructure.jyRecord,
                         ByVal cJyTable As String, ByVal DBName As String)

        ' Performs the same REPLACE as InsertCjy but adds the basis, secode, chim and three hyul
        ' columns, each with an o-prefixed counterpart. It only works on tables that actually have
        ' those columns.
        Dim strSql As String

        strSql = " REPLACE INTO " & cJyTable & " "
        strSql = strSql & vbCrLf & " ( jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_mcauto, jy_yscode, jy_basis, jy_secode, jy_myung, "
        strSql = strSql & vbCrLf & "jy_gu, jy_wecode, jy_hcode, jy_mcode, jy_danga, jy_jumsu, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_chim, jy_hyul1, jy_hyul2, jy_hyul3, jy_simya,"
        strSql = strSql & vbCrLf & " jy_extendcode, jy_gyobu, jy_kumak, jy_gumymd, jy_changeymd, jy_gschk, jy_username, jy_giwang, jy_dpgubun, jy_dpcode, jy_sutakkiho, jy_send, jy_bcode, jy_jcode, "
        strSql = strSql & vbCrLf & "jy_chamgo, jy_bs, jy_rilto, jy_milto, jy_lilto, jy_dilto, jy_bilto, jy_ybchasu, jy_etc1, jy_etc2, jy_etc3, jy_etc4, jy_etc5, jy_dc, jy_orderday, jy_orderchongto, jy_tewonyak, jy_obasis, jy_osecode, "
        strSql = strSql & vbCrLf & "jy_ogu, jy_owecode, jy_oilto, jy_ohaesu, jy_ochongto, jy_oyongbup, jy_ochim, jy_ohyul1, jy_ohyul2, jy_ohyul3, jy_osimya, jy_ogonghyu, jy_ostat, jy_ogschk, jy_oextendcode, jy_ochamgo, jy_ogiwang, "
        strSql = strSql & vbCrLf & "jy_odpgubun, jy_odpcode, jy_osend, jy_docdate, jy_dcdate, jy_pudate, jy_actdate, jy_docuser, jy_upuser, jy_dcuser, jy_puuser, jy_actuser, jy_insign, jy_docsign, jy_upsign, jy_dcsign, jy_pusign, "
        strSql = strSql & vbCrLf & "jy_actsign, jy_incert, jy_doccert, jy_upcert, jy_dccert, jy_pucert, jy_actcert, jy_etc6, jy_etc7, jy_etc8, jy_etc9, jy_etc10, jy_etc11, jy_etc12, jy_etc13, jy_etc14, jy_etc15, jy_ordernumber, jy_durnumber, "
        strSql = strSql & vbCrLf & "jy_etc16, jy_etc17, jy_etc18, jy_etc19, jy_etc20, jy_daycnt, jy_changeorder, jy_notpulv, jy_onotpulv, jy_etc21, jy_etc22, jy_etc23, jy_etc24, jy_etc25, jy_etc26, jy_etc27, jy_etc28, jy_etc29, jy_etc30, jy_jgubun, jy_kind ) "
        strSql = strSql & vbCrLf & " VALUES ( "

        strSql = strSql & vbCrLf & " " & Jy.Auto & ", " & Jr.Auto & ", @Saup, @Weibgu, @Chart, @Yuhyung, "
        strSql = strSql & vbCrLf & " @Jinchal, @Dd, @Ymd, " & Jy.Dup & ", " & Jy.mcAuto & ", @ysCode, "
        ' @Basis and @seCode sit between @ysCode and @Myung, the same place jy_basis and jy_secode
        ' take in the column list.
        strSql = strSql & vbCrLf & "  @Basis,  @seCode, @Myung, @Gu, @Wecode, @hCode, @mCode, " & Jy.Danga & ", " & Jy.Jumsu & ", "
        ' @Chim and @Hyul1 to @Hyul3 follow @Yongbup and come before @Simya, matching jy_chim to
        ' jy_hyul3 in the column list.
        strSql = strSql & vbCrLf & " " & Jy.Ilto & ", " & Jy.Haesu & ", " & Jy.Chongto & ", " & Jy.Htoyak & ", @Yongbup, @Chim, @Hyul1, @Hyul2, @Hyul3,  @Simya,"
        strSql = strSql & vbCrLf & "  @Extendcode, " & Jy.Gyobu & ", " & Jy.Kumak & ", @Gumsaymd, @Changeymd, @gsChk, @Username, @Giwang, "
        strSql = strSql & vbCrLf & " @dpGubun, @dpCode, @SutakKiho, @Send, @bCode, @jCode, @Chamgo, "
        strSql = strSql & vbCrLf & " @Bs, " & Jy.rIlto & ", " & Jy.mIlto & ", " & Jy.lIlto & ", " & Jy.dIlto & ", " & Jy.bIlto & ", @ybChasu, @Jy1, "
        strSql = strSql & vbCrLf & " @Jy2, @Jy3, @Jy4, @Jy5, @DC, @OrderDay, " & Jy.OrderChongto & ", "
        ' The o-prefixed group starts with @oBasis and @oSeCode before @oGu. @oChim and the three
        ' @oHyul values then follow @oYongbup on the next line, mirroring the plain columns.
        strSql = strSql & vbCrLf & " @TewonYak, @oBasis, @oSeCode, @oGu, @oWecode, " & Jy.oIlto & ", " & Jy.oHaesu & ", " & Jy.oChongto & ", @oYongbup, "
        strSql = strSql & vbCrLf & "  @oChim,  @oHyul1,  @oHyul2,  @oHyul3,@oSimya, @oGonghyu, @oStat, @oGsChk, @oExtendcode, @oChamgo, "
        strSql = strSql & vbCrLf & " @oGiwang, @odpGubun, @odpCode, @oSend, @docDate, @dcDate, "
        strSql = strSql & vbCrLf & " @puDate, @actDate, @docUser, @upUser, @dcUser, @puUser, @actUser, "
        ' As in InsertCjy, the six sign columns are written as NULL, and the certificate
        ' placeholders start right after them.
        strSql = strSql & vbCrLf & " NULL, NULL, NULL, NULL, NULL, NULL, @inCert, @docCert, @upCert, @dcCert, @puCert, "

        strSql = strSql & vbCrLf & " @actCert, @Etc6, @Etc7, @Etc8, @Etc9, @Etc10, @Etc11, "
        strSql = strSql & vbCrLf & " @Etc12, @Etc13, @Etc14, @Etc15, @orderNumber, @durNumber , @Etc16 , @Etc17, "
        strSql = strSql & vbCrLf & " @Etc18, @Etc19, @Etc20, " & Jy.dayCnt & ", @ChangeOrder, @NotPulv, @oNotPulv, @Etc21, @Etc22, "
        strSql = strSql & vbCrLf & " @Etc23, @Etc24, @Etc25, @Etc26, @Etc27, @Etc28, @Etc29, @Etc30, @JGubun, @Kind ) "

        ' Compared with InsertCjy, this object adds Basis, seCode, Chim, Hyul1 to Hyul3 and their
        ' o-prefixed forms. Each member must still match an @ name in the text exactly.
        Call My_EXECUTE(myCon, strSql, MovR.dbJDbName,
                       New With {Jr.Saup, Jr.Weibgu, Jr.Chart, Jr.Yuhyung, Jr.Jinchal, Jr.Dd, Jr.Ymd, Jy.ysCode, Jy.Basis, Jy.seCode, Jy.Myung, Jy.Gu, Jy.Wecode, Jy.hCode,
                           Jy.mCode, Jy.Yongbup, Jy.Chim, Jy.Hyul1, Jy.Hyul2, Jy.Hyul3, Jy.Simya, Jy.Extendcode, Jy.Gumsaymd, Jy.Changeymd, Jy.gsChk, Jy.Username,
                           Jy.Giwang, Jy.dpGubun, Jy.dpCode, Jy.SutakKiho, Jy.Send, Jy.bCode, Jy.jCode, Jy.Chamgo, Jy.Bs, Jy.ybChasu, Jy.Jy1, Jy.Jy2, Jy.Jy3, Jy.Jy4,
                           Jy.Jy5, Jy.DC, Jy.OrderDay, Jy.TewonYak, Jy.oBasis, Jy.oSeCode, Jy.oGu, Jy.oWecode, Jy.oYongbup, Jy.oChim, Jy.oHyul1, Jy.oHyul2, Jy.oHyul3,
                           Jy.oSimya, Jy.oGonghyu, Jy.oStat, Jy.oGsChk, Jy.oExtendcode, Jy.oChamgo, Jy.oGiwang, Jy.odpGubun, Jy.odpCode, Jy.oSend, Jy.docDate,
                           Jy.dcDate, Jy.puDate, Jy.actDate, Jy.docUser, Jy.upUser, Jy.dcUser, Jy.puUser, Jy.actUser, Jy.inCert, Jy.docCert, Jy.upCert, Jy.dcCert,
                           Jy.puCert, Jy.actCert, Jy.Etc6, Jy.Etc7, Jy.Etc8, Jy.Etc9, Jy.Etc10, Jy.Etc11, Jy.Etc12, Jy.Etc13, Jy.Etc14, Jy.Etc15, Jy.orderNumber,
                           Jy.durNumber, Jy.Etc16, Jy.Etc17, Jy.Etc18, Jy.Etc19, Jy.Etc20, Jy.ChangeOrder, Jy.NotPulv, Jy.oNotPulv, Jy.Etc21, Jy.Etc22, Jy.Etc23,
                           Jy.Etc24, Jy.Etc25, Jy.Etc26, Jy.Etc27, Jy.Etc28, Jy.Etc29, Jy.Etc30, Jy.JGubun, Jy.Kind})
    End Sub

#End Region

End Class
