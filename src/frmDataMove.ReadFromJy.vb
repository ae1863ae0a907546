' Fills a jyRecord from one DataRow by copying its jy_-prefixed columns into the record one field
' at a time. Text columns have "" appended so a database null becomes an empty string, and then
' they are trimmed. The first block also passes each text value through GetStr with 0, while the
' later blocks stop at Trim. Numeric and flag columns are assigned straight from the row and rely
' on Visual Basic's implicit conversion to the field's type. The row must hold every column named
' here, because the DataRow indexer throws for an unknown column name.
Imports braneTec
Imports cspModCommon
Imports cspCalculateStructure.clsCalculateStructure

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Jy is ByRef, so the fields set here land in the caller's variable; no field of Jy is read,
    ''' so its prior contents have no effect on the result.
    ''' </summary>
    Private Sub ReadFromJy(ByVal dR As DataRow, ByRef Jy As jyRecord)
        ' These columns get no & "" step, so their values reach the fields through implicit
        ' conversion only.
        Jy.Auto = dR("jy_auto")
        Jy.Dup = dR("jy_dup")
        Jy.mcAuto = dR("jy_mcauto")
        ' Appending "" turns a DBNull value into "", so Trim always receives a string; for
        ' example, a null jy_yscode reaches GetStr as "".
        Jy.ysCode = GetStr(Trim(dR("jy_yscode") & ""), 0)
        Jy.Myung = GetStr(Trim(dR("jy_myung") & ""), 0)
        Jy.Gu = GetStr(Trim(dR("jy_gu") & ""), 0)
        Jy.Wecode = GetStr(Trim(dR("jy_wecode") & ""), 0)
        Jy.hCode = GetStr(Trim(dR("jy_hcode") & ""), 0)
        Jy.mCode = GetStr(Trim(dR("jy_mcode") & ""), 0)
        Jy.Danga = dR("jy_danga")
        Jy.Jumsu = dR("jy_jumsu")
        Jy.Ilto = dR("jy_ilto")
        Jy.Haesu = dR("jy_haesu")
        Jy.Chongto = dR("jy_chongto")
        Jy.Htoyak = dR("jy_htoyak")
        Jy.Yongbup = GetStr(Trim(dR("jy_yongbup") & ""), 0)
        Jy.Simya = GetStr(Trim(dR("jy_simya") & ""), 0)
        Jy.Extendcode = GetStr(Trim(dR("jy_extendcode") & ""), 0)
        Jy.Gyobu = dR("jy_gyobu")
        Jy.Kumak = dR("jy_kumak")
        ' The field Gumsaymd takes its value from the column jy_gumymd; the two names differ, so a
        ' rename must update both sides on purpose.
        Jy.Gumsaymd = GetStr(Trim(dR("jy_gumymd") & ""), 0)
        ' RTrim is used here instead of Trim, so leading blanks in jy_changeymd are kept and only
        ' trailing ones are removed; for example, "  AB  " becomes "  AB".
        Jy.Changeymd = GetStr(RTrim(dR("jy_changeymd") & ""), 0)
        Jy.gsChk = GetStr(Trim(dR("jy_gschk") & ""), 0)
        Jy.Username = GetStr(Trim(dR("jy_username") & ""), 0)
        Jy.Giwang = GetStr(Trim(dR("jy_giwang") & ""), 0)
        Jy.dpGubun = GetStr(Trim(dR("jy_dpgubun") & ""), 0)
        Jy.dpCode = GetStr(Trim(dR("jy_dpcode") & ""), 0)
        Jy.SutakKiho = GetStr(Trim(dR("jy_sutakkiho") & ""), 0)
        Jy.Send = GetStr(Trim(dR("jy_send") & ""), 0)
        Jy.bCode = GetStr(Trim(dR("jy_bcode") & ""), 0)
        Jy.jCode = GetStr(Trim(dR("jy_jcode") & ""), 0)

        Jy.Chamgo = GetStr(Trim(dR("jy_chamgo") & ""), 0)
        Jy.Bs = GetStr(Trim(dR("jy_bs") & ""), 0)
        Jy.rIlto = dR("jy_rilto")
        Jy.mIlto = dR("jy_milto")
        Jy.lIlto = dR("jy_lilto")
        Jy.dIlto = dR("jy_dilto")
        Jy.bIlto = dR("jy_bilto")
        Jy.ybChasu = GetStr(Trim(dR("jy_ybchasu") & ""), 0)
        ' Columns jy_etc1 to jy_etc5 fill fields Jy1 to Jy5, while from jy_etc6 on the fields are
        ' named Etc6 and up.
        Jy.Jy1 = GetStr(Trim(dR("jy_etc1") & ""), 0)
        Jy.Jy2 = GetStr(Trim(dR("jy_etc2") & ""), 0)
        Jy.Jy3 = GetStr(Trim(dR("jy_etc3") & ""), 0)
        Jy.Jy4 = GetStr(Trim(dR("jy_etc4") & ""), 0)
        Jy.Jy5 = GetStr(Trim(dR("jy_etc5") & ""), 0)

        ' From here on, text columns are only null-guarded and trimmed, without GetStr.
        Jy.DC = Trim(dR("jy_dc") & "")
        Jy.OrderDay = Trim(dR("jy_orderday") & "")
        Jy.OrderChongto = dR("jy_orderchongto")
        Jy.TewonYak = Trim(dR("jy_tewonyak") & "")

        ' The o-prefixed fields read columns with a jy_o prefix, each handled like its plain
        ' counterpart above but without GetStr.
        Jy.oGu = Trim(dR("jy_ogu") & "")
        Jy.oWecode = Trim(dR("jy_owecode") & "")
        Jy.oIlto = dR("jy_oilto")
        Jy.oHaesu = dR("jy_ohaesu")
        Jy.oChongto = dR("jy_ochongto")
        Jy.oYongbup = Trim(dR("jy_oyongbup") & "")
        Jy.oSimya = Trim(dR("jy_osimya") & "")
        Jy.oGonghyu = Trim(dR("jy_ogonghyu") & "")
        Jy.oStat = Trim(dR("jy_ostat") & "")
        Jy.oGsChk = Trim(dR("jy_ogschk") & "")
        Jy.oExtendcode = Trim(dR("jy_oextendcode") & "")
        Jy.oChamgo = Trim(dR("jy_ochamgo") & "")
        Jy.oGiwang = Trim(dR("jy_ogiwang") & "")
        Jy.odpGubun = Trim(dR("jy_odpgubun") & "")
        Jy.odpCode = Trim(dR("jy_odpcode") & "")
        Jy.oSend = Trim(dR("jy_osend") & "")

        Jy.docDate = Trim(dR("jy_docdate") & "")
        Jy.dcDate = Trim(dR("jy_dcdate") & "")
        Jy.puDate = Trim(dR("jy_pudate") & "")
        Jy.actDate = Trim(dR("jy_actdate") & "")
        Jy.docUser = Trim(dR("jy_docuser") & "")
        Jy.upUser = Trim(dR("jy_upuser") & "")
        Jy.dcUser = Trim(dR("jy_dcuser") & "")
        Jy.puUser = Trim(dR("jy_puuser") & "")
        Jy.actUser = Trim(dR("jy_actuser") & "")

        Jy.inCert = Trim(dR("jy_incert") & "")
        Jy.docCert = Trim(dR("jy_doccert") & "")
        Jy.upCert = Trim(dR("jy_upcert") & "")
        Jy.dcCert = Trim(dR("jy_dccert") & "")
        Jy.puCert = Trim(dR("jy_pucert") & "")
        Jy.actCert = Trim(dR("jy_actcert") & "")

        Jy.Etc6 = Trim(dR("jy_etc6") & "")
        Jy.Etc7 = Trim(dR("jy_etc7") & "")
        Jy.Etc8 = Trim(dR("jy_etc8") & "")
        Jy.Etc9 = Trim(dR("jy_etc9") & "")
        Jy.Etc10 = Trim(dR("jy_etc10") & "")
        Jy.Etc11 = Trim(dR("jy_etc11") & "")
        Jy.Etc12 = Trim(dR("jy_etc12") & "")
        Jy.Etc13 = Trim(dR("jy_etc13") & "")
        Jy.Etc14 = Trim(dR("jy_etc14") & "")
        Jy.Etc15 = Trim(dR("jy_etc15") & "")
        ' orderNumber and durNumber sit between Etc15 and Etc16; the order of these lines does not
        ' matter because each one reads its own column.
        Jy.orderNumber = Trim(dR("jy_ordernumber") & "")
        Jy.durNumber = Trim(dR("jy_durnumber") & "")
        Jy.Etc16 = Trim(dR("jy_etc16") & "")
        Jy.Etc17 = Trim(dR("jy_etc17") & "")
        Jy.Etc18 = Trim(dR("jy_etc18") & "")
        Jy.Etc19 = Trim(dR("jy_etc19") & "")
        Jy.Etc20 = Trim(dR("jy_etc20") & "")

        ' dayCnt is a non-text column read like Danga, with no null guard.
        Jy.dayCnt = dR("jy_daycnt")
        Jy.ChangeOrder = Trim(dR("jy_changeorder") & "")
        Jy.NotPulv = Trim(dR("jy_notpulv") & "")       '// 2021-12-02 : 결과값없는 항목에 대한 미실행

        Jy.oNotPulv = Trim(dR("jy_onotpulv") & "")       '// 2021-12-02 : 결과값없는 항목에 대한 미실행

        Jy.Etc21 = Trim(dR("jy_etc21") & "")
        Jy.Etc22 = Trim(dR("jy_etc22") & "")
        Jy.Etc23 = Trim(dR("jy_etc23") & "")
        Jy.Etc24 = Trim(dR("jy_etc24") & "")
        Jy.Etc25 = Trim(dR("jy_etc25") & "")
        Jy.Etc26 = Trim(dR("jy_etc26") & "")
        Jy.Etc27 = Trim(dR("jy_etc27") & "")
        Jy.Etc28 = Trim(dR("jy_etc28") & "")
        Jy.Etc29 = Trim(dR("jy_etc29") & "")
        Jy.Etc30 = Trim(dR("jy_etc30") & "")

        Jy.JGubun = Trim(dR("jy_jgubun") & "")
        Jy.Kind = Trim(dR("jy_kind") & "")

    End Sub

End Class
