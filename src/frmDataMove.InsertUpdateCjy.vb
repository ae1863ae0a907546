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

        Dim strSql As String

        strSql = " UPDATE " & cJyTable & " SET "
        strSql = strSql & vbCrLf & " jy_saup= '" & Jr.Saup & "', "
        strSql = strSql & vbCrLf & " jy_weibgu = '" & Jr.Weibgu & "', "
        strSql = strSql & vbCrLf & " jy_chart = '" & Jr.Chart & "', "
        strSql = strSql & vbCrLf & " jy_yuhyung = '" & Jr.Yuhyung & "', "
        strSql = strSql & vbCrLf & " jy_jinchal = '" & Jr.Jinchal & "', "
        strSql = strSql & vbCrLf & " jy_dd = '" & Jr.Dd & "', "
        strSql = strSql & vbCrLf & " jy_ymd = '" & Jr.Ymd & "', "

        strSql = strSql & vbCrLf & " jy_dup = '" & Jy.Dup & "', "
        strSql = strSql & vbCrLf & " jy_mcauto = '" & Jy.mcAuto & "', "
        strSql = strSql & vbCrLf & " jy_yscode = '" & Jy.ysCode & "', "

        strSql = strSql & vbCrLf & " jy_myung = '" & SqlStr(Jy.Myung, 0) & "', "
        strSql = strSql & vbCrLf & " jy_gu = '" & Jy.Gu & "', "
        strSql = strSql & vbCrLf & " jy_wecode = '" & Jy.Wecode & "', "
        strSql = strSql & vbCrLf & " jy_hcode = '" & Jy.hCode & "', "
        strSql = strSql & vbCrLf & " jy_mcode = '" & Jy.mCode & "', "
        strSql = strSql & vbCrLf & " jy_danga = '" & Jy.Danga & "', "
        strSql = strSql & vbCrLf & " jy_jumsu = '" & Jy.Jumsu & "', "
        strSql = strSql & vbCrLf & " jy_ilto = '" & Jy.Ilto & "', "
        strSql = strSql & vbCrLf & " jy_haesu = '" & Jy.Haesu & "', "
        strSql = strSql & vbCrLf & " jy_chongto = '" & Jy.Chongto & "', "
        strSql = strSql & vbCrLf & " jy_htoyak = '" & Jy.Htoyak & "', "
        strSql = strSql & vbCrLf & " jy_yongbup = '" & SqlStr(Jy.Yongbup, 0) & "', "
        strSql = strSql & vbCrLf & " jy_simya = '" & Jy.Simya & "', "
        strSql = strSql & vbCrLf & " jy_extendcode = '" & SqlStr(Jy.Extendcode, 0) & "', "

        strSql = strSql & vbCrLf & " jy_gyobu = '" & Jy.Gyobu & "', "
        strSql = strSql & vbCrLf & " jy_kumak = '" & Jy.Kumak & "', "
        strSql = strSql & vbCrLf & " jy_gumymd = '" & Jy.Gumsaymd & "', "
        strSql = strSql & vbCrLf & " jy_changeymd = '" & Jy.Changeymd & "', "
        strSql = strSql & vbCrLf & " jy_gschk = '" & Jy.gsChk & "', "

        strSql = strSql & vbCrLf & " jy_username = '" & Jy.Username & "', "
        strSql = strSql & vbCrLf & " jy_giwang = '" & Jy.Giwang & "', "
        strSql = strSql & vbCrLf & " jy_dpgubun = '" & Jy.dpGubun & "', "
        strSql = strSql & vbCrLf & " jy_dpcode = '" & Jy.dpCode & "', "
        strSql = strSql & vbCrLf & " jy_sutakkiho = '" & Jy.SutakKiho & "', "
        strSql = strSql & vbCrLf & " jy_send = '" & Jy.Send & "', "

        strSql = strSql & vbCrLf & " jy_bcode = '" & Jy.bCode & "', "
        strSql = strSql & vbCrLf & " jy_jcode = '" & Jy.jCode & "', "
        strSql = strSql & vbCrLf & " jy_chamgo = '" & SqlStr(Jy.Chamgo, 0) & "', "
        strSql = strSql & vbCrLf & " jy_bs = '" & Jy.Bs & "', "
        strSql = strSql & vbCrLf & " jy_rilto = '" & Jy.rIlto & "', "
        strSql = strSql & vbCrLf & " jy_milto = '" & Jy.mIlto & "', "
        strSql = strSql & vbCrLf & " jy_lilto = '" & Jy.lIlto & "', "
        strSql = strSql & vbCrLf & " jy_dilto = '" & Jy.dIlto & "', "
        strSql = strSql & vbCrLf & " jy_bilto = '" & Jy.bIlto & "', "
        strSql = strSql & vbCrLf & " jy_ybchasu = '" & Jy.ybChasu & "', "
        strSql = strSql & vbCrLf & " jy_etc1 = '" & Jy.Etc1 & "', "
        strSql = strSql & vbCrLf & " jy_etc2 = '" & Jy.Etc2 & "', "
        strSql = strSql & vbCrLf & " jy_etc3 = '" & Jy.Etc3 & "', "
        strSql = strSql & vbCrLf & " jy_etc4 = '" & Jy.Etc4 & "', "
        strSql = strSql & vbCrLf & " jy_etc5 = '" & Jy.Etc5 & "', "
        strSql = strSql & vbCrLf & " jy_dc = '" & Jy.DC & "', "
        strSql = strSql & vbCrLf & " jy_orderday = '" & Jy.OrderDay & "', "
        strSql = strSql & vbCrLf & " jy_orderchongto = '" & Jy.OrderChongto & "', "
        strSql = strSql & vbCrLf & " jy_tewonyak = '" & Jy.TewonYak & "', "
        strSql = strSql & vbCrLf & " jy_ogu = '" & Jy.oGu & "', "
        strSql = strSql & vbCrLf & " jy_owecode = '" & Jy.oWecode & "', "
        strSql = strSql & vbCrLf & " jy_oilto = '" & Jy.oIlto & "', "
        strSql = strSql & vbCrLf & " jy_ohaesu = '" & Jy.oHaesu & "', "
        strSql = strSql & vbCrLf & " jy_ochongto = '" & Jy.oChongto & "', "
        strSql = strSql & vbCrLf & " jy_oyongbup = '" & SqlStr(Jy.oYongbup, 0) & "', "
        strSql = strSql & vbCrLf & " jy_osimya = '" & Jy.oSimya & "', "
        strSql = strSql & vbCrLf & " jy_ogonghyu = '" & Jy.oGonghyu & "', "
        strSql = strSql & vbCrLf & " jy_ostat = '" & Jy.oStat & "', "
        strSql = strSql & vbCrLf & " jy_ogschk = '" & Jy.oGsChk & "', "
        strSql = strSql & vbCrLf & " jy_oextendcode = '" & SqlStr(Jy.oExtendcode, 0) & "', "
        strSql = strSql & vbCrLf & " jy_ochamgo = '" & SqlStr(Jy.oChamgo, 0) & "', "
        strSql = strSql & vbCrLf & " jy_ogiwang = '" & Jy.oGiwang & "', "
        strSql = strSql & vbCrLf & " jy_odpgubun = '" & Jy.odpGubun & "', "
        strSql = strSql & vbCrLf & " jy_odpcode = '" & Jy.odpCode & "', "
        strSql = strSql & vbCrLf & " jy_osend = '" & Jy.oSend & "', "

        strSql = strSql & vbCrLf & " jy_docdate = '" & Jy.docDate & "', "
        strSql = strSql & vbCrLf & " jy_dcdate = '" & Jy.dcDate & "', "
        strSql = strSql & vbCrLf & " jy_pudate = '" & Jy.puDate & "', "
        strSql = strSql & vbCrLf & " jy_actdate = '" & Jy.actDate & "', "
        strSql = strSql & vbCrLf & " jy_docuser = '" & Jy.docUser & "', "
        strSql = strSql & vbCrLf & " jy_upuser = '" & Jy.upUser & "', "
        strSql = strSql & vbCrLf & " jy_dcuser = '" & Jy.dcUser & "', "

        strSql = strSql & vbCrLf & " jy_puuser = '" & Jy.puUser & "', "
        strSql = strSql & vbCrLf & " jy_actuser = '" & Jy.actUser & "', "
        strSql = strSql & vbCrLf & " jy_insign = '" & Jy.inSign & "', "
        strSql = strSql & vbCrLf & " jy_docsign = '" & Jy.docSign & "', "
        strSql = strSql & vbCrLf & " jy_upsign = '" & Jy.upSign & "', "
        strSql = strSql & vbCrLf & " jy_dcsign = '" & Jy.dcSign & "', "
        strSql = strSql & vbCrLf & " jy_pusign = '" & Jy.puSign & "', "
        strSql = strSql & vbCrLf & " jy_actsign = '" & Jy.actSign & "', "
        strSql = strSql & vbCrLf & " jy_incert = '" & Jy.inCert & "', "
        strSql = strSql & vbCrLf & " jy_doccert = '" & Jy.docCert & "', "
        strSql = strSql & vbCrLf & " jy_upcert = '" & Jy.upCert & "', "
        strSql = strSql & vbCrLf & " jy_dccert = '" & Jy.dcCert & "', "
        strSql = strSql & vbCrLf & " jy_pucert = '" & Jy.puCert & "', "
        strSql = strSql & vbCrLf & " jy_actcert = '" & Jy.actCert & "', "

        strSql = strSql & vbCrLf & " jy_etc6 = '" & Jy.Etc6 & "', "
        strSql = strSql & vbCrLf & " jy_etc7 = '" & Jy.Etc7 & "', "
        strSql = strSql & vbCrLf & " jy_etc8 = '" & Jy.Etc8 & "', "
        strSql = strSql & vbCrLf & " jy_etc9 = '" & Jy.Etc9 & "', "
        strSql = strSql & vbCrLf & " jy_etc10 = '" & Jy.Etc10 & "', "
        strSql = strSql & vbCrLf & " jy_etc11 = '" & Jy.Etc11 & "', "
        strSql = strSql & vbCrLf & " jy_etc12 = '" & Jy.Etc12 & "', "
        strSql = strSql & vbCrLf & " jy_etc13 = '" & Jy.Etc13 & "', "
        strSql = strSql & vbCrLf & " jy_etc14 = '" & Jy.Etc14 & "', "
        strSql = strSql & vbCrLf & " jy_etc15 = '" & Jy.Etc15 & "' "


        strSql = strSql & vbCrLf & " WHERE jy_auto = " & Jy.Auto & " "
        strSql = strSql & vbCrLf & " AND jy_jrauto = " & Jr.Auto & " "

        Call My_EXECUTE(myCon, strSql, MovR.dbJDbName)

        ErrLog2(strSql, False)

    End Sub

    ' Dp전표 Insert
    Private Sub InsertCjy(ByVal Jr As cspCalculateStructure.clsCalculateStructure.jrRecord,
                         ByVal Jy As cspCalculateStructure.clsCalculateStructure.jyRecord,
                         ByVal cJyTable As String, ByVal DBName As String)

        Dim strSql As String

        Jy.Myung = SqlStr(Jy.Myung, 0)
        Jy.Yongbup = SqlStr(Jy.Yongbup, 0)
        Jy.Chamgo = SqlStr(Jy.Chamgo, 0)
        Jy.Extendcode = SqlStr(Jy.Extendcode, 0)

        Jy.oYongbup = SqlStr(Jy.oYongbup, 0)
        Jy.oChamgo = SqlStr(Jy.oChamgo, 0)
        Jy.oExtendcode = SqlStr(Jy.oExtendcode, 0)

        strSql = " REPLACE INTO " & cJyTable & " "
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

        strSql = strSql & vbCrLf & " " & Jy.Auto & ", " & Jr.Auto & ", '" & Jr.Saup & "', '" & Jr.Weibgu & "', '" & Jr.Chart & "', '" & Jr.Yuhyung & "', "
        strSql = strSql & vbCrLf & " '" & Jr.Jinchal & "', '" & Jr.Dd & "', '" & Jr.Ymd & "', " & Jy.Dup & ", " & Jy.mcAuto & ", '" & Jy.ysCode & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Myung & "', '" & Jy.Gu & "', '" & Jy.Wecode & "', '" & Jy.hCode & "', '" & Jy.mCode & "', " & Jy.Danga & ", " & Jy.Jumsu & ", "
        strSql = strSql & vbCrLf & " " & Jy.Ilto & ", " & Jy.Haesu & ", " & Jy.Chongto & ", " & Jy.Htoyak & ", '" & Jy.Yongbup & "', '" & Jy.Simya & "', '" & Jy.Extendcode & "', "
        strSql = strSql & vbCrLf & " " & Jy.Gyobu & ", " & Jy.Kumak & ", '" & Jy.Gumsaymd & "', '" & Jy.Changeymd & "', '" & Jy.gsChk & "', '" & Jy.Username & "', '" & Jy.Giwang & "', "
        strSql = strSql & vbCrLf & " '" & Jy.dpGubun & "', '" & Jy.dpCode & "', '" & Jy.SutakKiho & "', '" & Jy.Send & "', '" & Jy.bCode & "', '" & Jy.jCode & "', '" & Jy.Chamgo & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Bs & "', " & Jy.rIlto & ", " & Jy.mIlto & ", " & Jy.lIlto & ", " & Jy.dIlto & ", " & Jy.bIlto & ", '" & Jy.ybChasu & "', '" & Jy.Jy1 & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Jy2 & "', '" & Jy.Jy3 & "', '" & Jy.Jy4 & "', '" & Jy.Jy5 & "', '" & Jy.DC & "', '" & Jy.OrderDay & "', " & Jy.OrderChongto & ", "
        strSql = strSql & vbCrLf & " '" & Jy.TewonYak & "', '" & Jy.oGu & "', '" & Jy.oWecode & "', " & Jy.oIlto & ", " & Jy.oHaesu & ", " & Jy.oChongto & ", '" & Jy.oYongbup & "', "
        strSql = strSql & vbCrLf & " '" & Jy.oSimya & "', '" & Jy.oGonghyu & "', '" & Jy.oStat & "', '" & Jy.oGsChk & "', '" & Jy.oExtendcode & "', '" & Jy.oChamgo & "', "
        strSql = strSql & vbCrLf & " '" & Jy.oGiwang & "', '" & Jy.odpGubun & "', '" & Jy.odpCode & "', '" & Jy.oSend & "', '" & Jy.docDate & "', '" & Jy.dcDate & "', "
        strSql = strSql & vbCrLf & " '" & Jy.puDate & "', '" & Jy.actDate & "', '" & Jy.docUser & "', '" & Jy.upUser & "', '" & Jy.dcUser & "', '" & Jy.puUser & "', '" & Jy.actUser & "', "
        strSql = strSql & vbCrLf & " NULL, NULL, NULL, NULL, NULL, NULL, '" & Jy.inCert & "', '" & Jy.docCert & "', '" & Jy.upCert & "', '" & Jy.dcCert & "', '" & Jy.puCert & "', "

        strSql = strSql & vbCrLf & " '" & Jy.actCert & "', '" & Jy.Etc6 & "', '" & Jy.Etc7 & "', '" & Jy.Etc8 & "', '" & Jy.Etc9 & "', '" & Jy.Etc10 & "', '" & Jy.Etc11 & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Etc12 & "', '" & Jy.Etc13 & "', '" & Jy.Etc14 & "', '" & Jy.Etc15 & "', '" & Jy.orderNumber & "', '" & Jy.durNumber & "', '" & Jy.Etc16 & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Etc17 & "', '" & Jy.Etc18 & "', '" & Jy.Etc19 & "', '" & Jy.Etc20 & "', " & Jy.dayCnt & ", '" & Jy.ChangeOrder & "', '" & Jy.NotPulv & "', '" & Jy.oNotPulv & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Etc21 & "', '" & Jy.Etc22 & "', '" & Jy.Etc23 & "', '" & Jy.Etc24 & "', '" & Jy.Etc25 & "', '" & Jy.Etc26 & "', '" & Jy.Etc27 & "', '" & Jy.Etc28 & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Etc29 & "', '" & Jy.Etc30 & "', '" & Jy.JGubun & "', '" & Jy.Kind & "' ) "

        Call My_EXECUTE(myCon, strSql, MovR.dbJDbName)
    End Sub


    ' Dp전표 Insert
    Private Sub InsertCjy_HAN(ByVal Jr As cspCalculateStructure.clsCalculateStructure.jrRecord,
                         ByVal Jy As cspCalculateStructure.clsCalculateStructure.jyRecord,
                         ByVal cJyTable As String, ByVal DBName As String)

        Dim strSql As String

        Jy.Myung = SqlStr(Jy.Myung, 0)

        Jy.Yongbup = SqlStr(Jy.Yongbup, 0)
        Jy.Chamgo = SqlStr(Jy.Chamgo, 0)
        Jy.Extendcode = SqlStr(Jy.Extendcode, 0)

        Jy.oYongbup = SqlStr(Jy.oYongbup, 0)
        Jy.oChamgo = SqlStr(Jy.oChamgo, 0)
        Jy.oExtendcode = SqlStr(Jy.oExtendcode, 0)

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

        strSql = strSql & vbCrLf & " " & Jy.Auto & ", " & Jr.Auto & ", '" & Jr.Saup & "', '" & Jr.Weibgu & "', '" & Jr.Chart & "', '" & Jr.Yuhyung & "', "
        strSql = strSql & vbCrLf & " '" & Jr.Jinchal & "', '" & Jr.Dd & "', '" & Jr.Ymd & "', " & Jy.Dup & ", " & Jy.mcAuto & ", '" & Jy.ysCode & "', "
        strSql = strSql & vbCrLf & "  '" & Jy.Basis & "',  '" & Jy.seCode & "', '" & Jy.Myung & "', '" & Jy.Gu & "', '" & Jy.Wecode & "', '" & Jy.hCode & "', '" & Jy.mCode & "', " & Jy.Danga & ", " & Jy.Jumsu & ", "
        strSql = strSql & vbCrLf & " " & Jy.Ilto & ", " & Jy.Haesu & ", " & Jy.Chongto & ", " & Jy.Htoyak & ", '" & Jy.Yongbup & "', '" & Jy.Chim & "', '" & Jy.Hyul1 & "', '" & Jy.Hyul2 & "', '" & Jy.Hyul3 & "',  '" & Jy.Simya & "',"
        strSql = strSql & vbCrLf & "  '" & Jy.Extendcode & "', " & Jy.Gyobu & ", " & Jy.Kumak & ", '" & Jy.Gumsaymd & "', '" & Jy.Changeymd & "', '" & Jy.gsChk & "', '" & Jy.Username & "', '" & Jy.Giwang & "', "
        strSql = strSql & vbCrLf & " '" & Jy.dpGubun & "', '" & Jy.dpCode & "', '" & Jy.SutakKiho & "', '" & Jy.Send & "', '" & Jy.bCode & "', '" & Jy.jCode & "', '" & Jy.Chamgo & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Bs & "', " & Jy.rIlto & ", " & Jy.mIlto & ", " & Jy.lIlto & ", " & Jy.dIlto & ", " & Jy.bIlto & ", '" & Jy.ybChasu & "', '" & Jy.Jy1 & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Jy2 & "', '" & Jy.Jy3 & "', '" & Jy.Jy4 & "', '" & Jy.Jy5 & "', '" & Jy.DC & "', '" & Jy.OrderDay & "', " & Jy.OrderChongto & ", "
        strSql = strSql & vbCrLf & " '" & Jy.TewonYak & "', '" & Jy.oBasis & "', '" & Jy.oSeCode & "', '" & Jy.oGu & "', '" & Jy.oWecode & "', " & Jy.oIlto & ", " & Jy.oHaesu & ", " & Jy.oChongto & ", '" & Jy.oYongbup & "', "
        strSql = strSql & vbCrLf & "  '" & Jy.oChim & "',  '" & Jy.oHyul1 & "',  '" & Jy.oHyul2 & "',  '" & Jy.oHyul3 & "','" & Jy.oSimya & "', '" & Jy.oGonghyu & "', '" & Jy.oStat & "', '" & Jy.oGsChk & "', '" & Jy.oExtendcode & "', '" & Jy.oChamgo & "', "
        strSql = strSql & vbCrLf & " '" & Jy.oGiwang & "', '" & Jy.odpGubun & "', '" & Jy.odpCode & "', '" & Jy.oSend & "', '" & Jy.docDate & "', '" & Jy.dcDate & "', "
        strSql = strSql & vbCrLf & " '" & Jy.puDate & "', '" & Jy.actDate & "', '" & Jy.docUser & "', '" & Jy.upUser & "', '" & Jy.dcUser & "', '" & Jy.puUser & "', '" & Jy.actUser & "', "
        strSql = strSql & vbCrLf & " NULL, NULL, NULL, NULL, NULL, NULL, '" & Jy.inCert & "', '" & Jy.docCert & "', '" & Jy.upCert & "', '" & Jy.dcCert & "', '" & Jy.puCert & "', "

        strSql = strSql & vbCrLf & " '" & Jy.actCert & "', '" & Jy.Etc6 & "', '" & Jy.Etc7 & "', '" & Jy.Etc8 & "', '" & Jy.Etc9 & "', '" & Jy.Etc10 & "', '" & Jy.Etc11 & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Etc12 & "', '" & Jy.Etc13 & "', '" & Jy.Etc14 & "', '" & Jy.Etc15 & "', '" & Jy.orderNumber & "', '" & Jy.durNumber & "' , '" & Jy.Etc16 & "' , '" & Jy.Etc17 & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Etc18 & "', '" & Jy.Etc19 & "', '" & Jy.Etc20 & "', " & Jy.dayCnt & ", '" & Jy.ChangeOrder & "', '" & Jy.NotPulv & "', '" & Jy.oNotPulv & "', '" & Jy.Etc21 & "', '" & Jy.Etc22 & "', "
        strSql = strSql & vbCrLf & " '" & Jy.Etc23 & "', '" & Jy.Etc24 & "', '" & Jy.Etc25 & "', '" & Jy.Etc26 & "', '" & Jy.Etc27 & "', '" & Jy.Etc28 & "', '" & Jy.Etc29 & "', '" & Jy.Etc30 & "', '" & Jy.JGubun & "', '" & Jy.Kind & "' ) "

        Call My_EXECUTE(myCon, strSql, MovR.dbJDbName)
    End Sub

#End Region

End Class
