' Copies one row of the jy table into a jyRecord, one field at a time, with no branching and no
' return value. Numeric columns go through CDbl or CInt. Most early text columns go through
' GetStr(Trim(value & ""), 0). Most later ones are only trimmed. Jy is passed ByRef, so the
' caller's own variable receives every assignment even if jyRecord is a value type. Option Strict
' Off lets the DataRow's Object values be converted implicitly by Trim and the other conversion
' functions.
Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon
Imports cspModComSpread
Imports cspModels
Imports cspRefInterface
Imports GrapeCity.Win.PluginInputMan
Imports MySql.Data.MySqlClient
Imports Mysqlx.Crud
Imports Mysqlx.XDevAPI.Common
Imports System.Data.SqlClient

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    ''' <param name="dR">DataRow from DB table: jy</param>
    Private Sub ReadFromJy_HAN(ByVal dR As DataRow, ByRef Jy As jyRecord)
        ' CDbl and CInt throw on DBNull, so every numeric column read in this method must hold a
        ' value. CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
        Jy.Auto = CDbl(dR("jy_auto"))
        Jy.Dup = CInt(dR("jy_dup"))
        Jy.mcAuto = CDbl(dR("jy_mcauto"))
        ' Appending "" turns a DBNull into an empty string before trimming, so a null column
        ' yields "" instead of an exception; the result is then passed through GetStr with 0.
        Jy.ysCode = GetStr(Trim(dR("jy_yscode") & ""), 0)
        ' Basis and seCode are trimmed without the empty-string append, so these two columns are
        ' expected to be non-null.
        Jy.Basis = Trim(dR("jy_basis"))
        Jy.seCode = Trim(dR("jy_secode"))
        Jy.Myung = GetStr(Trim(dR("jy_myung") & ""), 0)
        Jy.Gu = GetStr(Trim(dR("jy_gu") & ""), 0)
        Jy.Wecode = GetStr(Trim(dR("jy_wecode") & ""), 0)
        Jy.hCode = GetStr(Trim(dR("jy_hcode") & ""), 0)
        Jy.mCode = GetStr(Trim(dR("jy_mcode") & ""), 0)
        Jy.Danga = CDbl(dR("jy_danga"))
        Jy.Jumsu = CDbl(dR("jy_jumsu"))
        Jy.Ilto = CDbl(dR("jy_ilto"))
        Jy.Haesu = CInt(dR("jy_haesu"))
        Jy.Chongto = CInt(dR("jy_chongto"))
        Jy.Htoyak = CDbl(dR("jy_htoyak"))
        Jy.Yongbup = GetStr(Trim(dR("jy_yongbup") & ""), 0)
        ' The acupuncture-point columns use CStr alone. They keep any surrounding spaces and also
        ' require a non-null value.
        Jy.Chim = CStr(dR("jy_chim"))
        Jy.Hyul1 = CStr(dR("jy_hyul1"))
        Jy.Hyul2 = CStr(dR("jy_hyul2"))
        Jy.Hyul3 = CStr(dR("jy_hyul3"))
        Jy.Simya = GetStr(Trim(dR("jy_simya") & ""), 0)
        Jy.Extendcode = GetStr(Trim(dR("jy_extendcode") & ""), 0)
        Jy.Gyobu = CInt(dR("jy_gyobu"))
        Jy.Kumak = CDbl(dR("jy_kumak"))
        ' The source column jy_gumymd is stored in the Gumsaymd field.
        Jy.Gumsaymd = GetStr(Trim(dR("jy_gumymd") & ""), 0)
        ' RTrim removes only trailing spaces here. Leading spaces in jy_changeymd are kept, unlike
        ' the other trimmed fields.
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
        Jy.rIlto = CDbl(dR("jy_rilto"))
        Jy.mIlto = CDbl(dR("jy_milto"))
        Jy.lIlto = CDbl(dR("jy_lilto"))
        Jy.dIlto = CDbl(dR("jy_dilto"))
        Jy.bIlto = CDbl(dR("jy_bilto"))
        Jy.ybChasu = GetStr(Trim(dR("jy_ybchasu") & ""), 0)
        ' Columns jy_etc1 to jy_etc5 fill Jy1 to Jy5, while jy_etc6 onward fill fields named Etc6
        ' onward.
        Jy.Jy1 = GetStr(Trim(dR("jy_etc1") & ""), 0)
        Jy.Jy2 = GetStr(Trim(dR("jy_etc2") & ""), 0)
        Jy.Jy3 = GetStr(Trim(dR("jy_etc3") & ""), 0)
        Jy.Jy4 = GetStr(Trim(dR("jy_etc4") & ""), 0)
        Jy.Jy5 = GetStr(Trim(dR("jy_etc5") & ""), 0)
        ' From here on, text columns are only trimmed with the empty-string append and skip
        ' GetStr, so null columns still become "".
        Jy.DC = Trim(dR("jy_dc") & "")
        Jy.OrderDay = Trim(dR("jy_orderday") & "")
        ' OrderChongto is the one numeric column in this block. Like the earlier numbers, it must
        ' not be null.
        Jy.OrderChongto = CInt(dR("jy_orderchongto"))
        Jy.TewonYak = Trim(dR("jy_tewonyak") & "")
        Jy.oBasis = Trim(dR("jy_obasis") & "")
        Jy.oSeCode = Trim(dR("jy_osecode") & "")
        Jy.oGu = Trim(dR("jy_ogu") & "")
        Jy.oWecode = Trim(dR("jy_owecode") & "")
        ' The o-prefixed columns mirror many of the earlier fields, such as Ilto, Haesu, Chongto
        ' and Yongbup. Here the text versions are only trimmed and do not pass through GetStr.
        Jy.oIlto = CDbl(dR("jy_oilto"))
        Jy.oHaesu = CInt(dR("jy_ohaesu"))
        Jy.oChongto = CInt(dR("jy_ochongto"))
        Jy.oYongbup = Trim(dR("jy_oyongbup") & "")
        Jy.oChim = Trim(dR("jy_ochim") & "")
        Jy.oHyul1 = Trim(dR("jy_ohyul1") & "")
        Jy.oHyul2 = Trim(dR("jy_ohyul2") & "")
        Jy.oHyul3 = Trim(dR("jy_ohyul3") & "")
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
        ' The date, user and certificate columns are copied as plain trimmed strings without any
        ' date parsing, so their format is whatever the table holds.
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
        Jy.orderNumber = Trim(dR("jy_ordernumber") & "")
        Jy.durNumber = Trim(dR("jy_durnumber") & "")
        Jy.Etc16 = Trim(dR("jy_etc16") & "")
        Jy.Etc17 = Trim(dR("jy_etc17") & "")
        Jy.Etc18 = Trim(dR("jy_etc18") & "")
        Jy.Etc19 = Trim(dR("jy_etc19") & "")
        Jy.Etc20 = Trim(dR("jy_etc20") & "")
        ' dayCnt goes through CInt, so a null or non-numeric jy_daycnt throws before the later
        ' columns are copied.
        Jy.dayCnt = CInt(dR("jy_daycnt"))
        Jy.ChangeOrder = Trim(dR("jy_changeorder") & "")
        Jy.NotPulv = Trim(dR("jy_notpulv") & "")
        Jy.oNotPulv = Trim(dR("jy_onotpulv") & "")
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
        ' Any exception above leaves Jy partly filled: fields assigned before the failing column
        ' keep their new values, and the remaining fields keep whatever they held before.
        Jy.Kind = Trim(dR("jy_kind") & "")
    End Sub
End Class
