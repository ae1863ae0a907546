Imports cspModCommon
Imports cspModCommon.modCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses one continuation record, reading its fixed-width fields by the layout of its format
    ''' version. For layout 060 and the default layout it also fills the claim header in f0201. It
    ''' then writes one row into f0202 and deletes rows for the same claim whose JinYuhyung is
    ''' blank. If no version is found for the record, it returns without writing anything and raises
    ''' no error.
    ''' </summary>
    Private Sub F0202Save(ByVal LineRec As String)'계속레코드 저장함수
        ' Every field, amounts included, is held as a String because it is cut out of the record
        ' as text and stays text until it is joined into the SQL. Most of these "" initialisers
        ' are replaced before use, either by the resets after the version check or by the chosen
        ' branch.
        Dim ChaSu As String = "", JupNum As String = "", McNum As String = "", ChiLyun As String = "", CNum As String = ""
        ' DamDangJo is not in the reset list after the version check, so this "" initialiser is
        ' the value that 061 and 062 records store, because neither branch assigns it.
        Dim MilYun As String = "", GiGan As String = "", BoJongGuBun As String = "", DamDangTim As String = "", DamDangJo As String = ""
        Dim DamDangName As String = "", Tel As String = "", SuName As String = "", SaupKiHo As String = "", BonHwanKumak As String = ""
        Dim BonAddKumak As String = "", JinYuhyung As String = "", JungNo As String = "", ChoJin As String = "", JaeJin As String = ""
        Dim CChongKumak As String = "", CBonInkumak As String = "", CSangKumak As String = "", CCtKumak As String = "", CChungKumak As String = ""
        Dim Jo1Kumak As String = "", Jo2Kumak As String = "", Gubun As String = "", SChongKumak As String = "", SBonInKumak As String = ""
        Dim SSangKumak As String = "", SBokumak As String = "", SSutakKumak As String = "", SSimsakumak As String = "", ChoJinHaeSu As String = ""
        Dim JaeJinhaesu As String = "", ChoGasanHaesu As String = "", JaeGasanhaesu As String = "", NaeWonIlsu As String = "", ToYaKilsu As String = ""
        Dim CheRhaeSu As String = "", GaesiIl As String = "", SpecialKiho As String = "", JusKCode As String = "", Bigo As String = ""
        ' Sql holds up to three statements in turn: the f0201 header update (060 and default
        ' branches only), the REPLACE into f0202 and the closing DELETE. Each statement starts
        ' with a plain assignment, so no text from the one before carries over.
        Dim MrikumaK As String = "", Sql As String = "", VerNo As String = ""
        ' dt is filled only by the header lookup for versions "061" and above. No other path reads
        ' it.
        Dim dt As DataTable
        Dim SqlF0201 As String = ""
        ' The amounts declared from here on exist only in some layouts. They get "0" in the resets
        ' below, so a layout that lacks them stores 0.
        Dim CChong As String = "", CAChong As String = "", CBChong As String = "", CBChung As String = "", SChong As String = ""
        Dim SBChung As String = "", SsBChung As String = "", Gongsang As String = "", CJiwon As String = "", SJiwon As String = ""
        Dim CJangKumak As String = "", SJangKumak As String = "", CDrugMargin As String = "", CSChong As String = "", SDrugMargin As String = ""
        Dim SsChong As String = "", CJaeryokuMak As String = "", SJaeryokuMak As String = "", CAChongKumak As String = "", SAChongKumak As String = ""
        Dim BhBonMinus As String = "", BhBonAdd As String = "", CBhBonKumak As String = "", SBhBonKumak As String = "", pBonMinus As String = ""
        Dim pBonAdd As String = "", CpChongkumak As String = "", CpBonkumak As String = "", CpChungkumak As String = "", CpbChungkumak As String = ""
        Dim SpChongkumak As String = "", SpBonkumak As String = "", SpChungkumak As String = "", SpbChungkumak As String = "", SBonMinus As String = ""
        Dim SBonAdd As String = ""

        ' ChaSu (positions 1 to 8) and JupNum (9 to 15) sit at the same place in every layout.
        ' That is why they can be read before the version, and so the layout, is known.
        ChaSu = Trim(HLeft(LineRec, 8, False))
        ' JupNum is read here only to feed the version lookup. Every branch reads it again from
        ' the same positions 9 to 15, so its value does not change.
        JupNum = Trim(HMid(LineRec, 9, 7, False))
        ' The version is looked up from ChaSu and JupNum, not read from the line. The same line
        ' bytes can therefore be parsed differently depending on what that lookup returns.
        VerNo = F020VersionCheck(ChaSu, JupNum)

        ' VB's Trim returns "" for Nothing, so a lookup that returns Nothing also takes this exit.
        ' No header update, REPLACE or DELETE runs for such a record.
        If Trim(VerNo) = "" Then Exit Sub

        ' These are the values for fields the chosen layout does not carry, and they are what gets
        ' stored for those fields. Amounts start at "0" because they are later written unquoted.
        ' Header-only text starts empty. Gongsang starts as "0" but is stored as quoted text, so
        ' layouts before 066, which have no Gongsang field, store the text "0".
        GiGan = "" : BoJongGuBun = "" : DamDangTim = "" : DamDangName = "" : Tel = ""
        ' CSangKumak and SSangKumak are never read by the default layout, and MrikumaK is read
        ' only by 061 to 063. In every other case these three keep the "0" set here and are stored
        ' as 0.
        CSangKumak = CStr(0) : SSangKumak = CStr(0) : MrikumaK = CStr(0) : CChong = CStr(0) : CAChong = CStr(0)
        CBChong = CStr(0) : CBChung = CStr(0) : SChong = CStr(0) : SBChung = CStr(0) : SsBChung = CStr(0)
        ' Gongsang is not in the numeric check further down because it is written quoted. Whatever
        ' a 066-or-later record has at its one position is stored as read, and a space becomes ""
        ' after Trim.
        Gongsang = "0" : CJiwon = CStr(0) : SJiwon = CStr(0) : CJangKumak = CStr(0) : SJangKumak = CStr(0)
        CDrugMargin = CStr(0) : CSChong = CStr(0) : SDrugMargin = CStr(0) : SsChong = CStr(0) : CJaeryokuMak = CStr(0)
        SJaeryokuMak = CStr(0) : CAChongKumak = CStr(0) : SAChongKumak = CStr(0) : BhBonMinus = CStr(0) : BhBonAdd = CStr(0)
        CBhBonKumak = CStr(0) : SBhBonKumak = CStr(0) : pBonMinus = CStr(0) : pBonAdd = CStr(0) : CpChongkumak = CStr(0)
        ' The Cp and Sp amounts are read only by 087 and 088. SBonMinus and SBonAdd, set on the
        ' next line, are read only by 088.
        CpBonkumak = CStr(0) : CpChungkumak = CStr(0) : CpbChungkumak = CStr(0) : SpChongkumak = CStr(0) : SpBonkumak = CStr(0)
        SpChungkumak = CStr(0) : SpbChungkumak = CStr(0) : SBonMinus = CStr(0) : SBonAdd = CStr(0)

        ' Versions are compared as text, not numbers, so the ordering below matches numeric order
        ' only for three-character, zero-padded codes such as "061" or "088". Cases are tried from
        ' top to bottom and the first match wins.
        Select Case Trim(VerNo)

            ' Every version from 088 upward, including later ones, is parsed with this layout.
            ' Compared with 087, it adds SBonMinus at 100 and SBonAdd at 140. Each insert pushes
            ' later fields back 10 positions, so from JinYuhyung on everything sits 20 later:
            ' JinYuhyung moves from 130 in 087 to 150 here. Bigo starts at 651 and is 1750 wide,
            ' so a full record ends at position 2400 (651 + 1750 - 1).
            Case Is >= "088" 'F0202
                ' Each field starts where the one before it ends: start plus width gives the next
                ' start. For example, JupNum at 9 with width 7 gives McNum at 16, and width 5 then
                ' gives ChiLyun at 21. Changing any width means shifting every later start in this
                ' branch by the same amount.
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                ' McNum at 16 and ChiLyun at 21 are the same in every layout. From 061 on, CNum
                ' (24), MilYun (34) and SuName (39) also keep these positions. SaupKiHo always
                ' starts at 59 in those layouts but is 11 wide only from 065 on.
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                ' In 088 the three reductions BhBonMinus, pBonMinus and SBonMinus follow
                ' BonHwanKumak at 80, 90 and 100. BonAddKumak comes at 110, followed by BhBonAdd,
                ' pBonAdd and SBonAdd at 120, 130 and 140.
                BhBonMinus = Trim(HMid(LineRec, 80, 10, False))
                pBonMinus = Trim(HMid(LineRec, 90, 10, False))
                SBonMinus = Trim(HMid(LineRec, 100, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 110, 10, False))
                BhBonAdd = Trim(HMid(LineRec, 120, 10, False))
                pBonAdd = Trim(HMid(LineRec, 130, 10, False))
                SBonAdd = Trim(HMid(LineRec, 140, 10, False))
                ' JinYuhyung is the field the closing DELETE tests. If these two positions are
                ' blank, the row written below is removed again.
                JinYuhyung = Trim(HMid(LineRec, 150, 2, False))
                Gongsang = Trim(HMid(LineRec, 152, 1, False))
                JungNo = Trim(HMid(LineRec, 153, 20, False))
                ChoJin = Trim(HMid(LineRec, 173, 10, False))
                JaeJin = Trim(HMid(LineRec, 183, 10, False))
                CChongKumak = Trim(HMid(LineRec, 193, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 203, 10, False))
                CCtKumak = Trim(HMid(LineRec, 213, 10, False))
                ' No positions are set aside for MrikumaK in this layout: CCtKumak covers 213 to
                ' 222, and CJaeryokuMak begins at 223.
                MrikumaK = CStr(0)
                CJaeryokuMak = Trim(HMid(LineRec, 223, 10, False))
                CJangKumak = Trim(HMid(LineRec, 233, 10, False))
                CChungKumak = Trim(HMid(LineRec, 243, 10, False))
                CJiwon = Trim(HMid(LineRec, 253, 10, False))
                CSangKumak = Trim(HMid(LineRec, 263, 10, False))
                CChong = Trim(HMid(LineRec, 273, 10, False))
                CAChong = Trim(HMid(LineRec, 283, 10, False))
                CBChong = Trim(HMid(LineRec, 293, 10, False))
                CBChung = Trim(HMid(LineRec, 303, 10, False))
                CDrugMargin = Trim(HMid(LineRec, 313, 10, False))
                CSChong = Trim(HMid(LineRec, 323, 10, False))
                CAChongKumak = Trim(HMid(LineRec, 333, 10, False))
                CBhBonKumak = Trim(HMid(LineRec, 343, 10, False))
                CpChongkumak = Trim(HMid(LineRec, 353, 10, False))
                CpBonkumak = Trim(HMid(LineRec, 363, 10, False))
                CpChungkumak = Trim(HMid(LineRec, 373, 10, False))
                CpbChungkumak = Trim(HMid(LineRec, 383, 10, False))
                ' Gubun is one character wide and separates the two amount groups. The first group
                ' ends with CpbChungkumak at 383 to 392, and SChongKumak opens the second group at
                ' 394.
                Gubun = Trim(HMid(LineRec, 393, 1, False))
                SChongKumak = Trim(HMid(LineRec, 394, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 404, 10, False))
                SBokumak = Trim(HMid(LineRec, 414, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 424, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 434, 10, False))
                SJaeryokuMak = Trim(HMid(LineRec, 444, 10, False))
                SJangKumak = Trim(HMid(LineRec, 454, 10, False))
                ' From 061 on, Jo1Kumak and Jo2Kumak sit after Gubun in the second amount group.
                ' In 060 and the default layout they come before Gubun instead.
                Jo1Kumak = Trim(HMid(LineRec, 464, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 474, 10, False))
                SJiwon = Trim(HMid(LineRec, 484, 10, False))
                SSangKumak = Trim(HMid(LineRec, 494, 10, False))
                SChong = Trim(HMid(LineRec, 504, 10, False))
                SBChung = Trim(HMid(LineRec, 514, 10, False))
                SsBChung = Trim(HMid(LineRec, 524, 10, False))
                SDrugMargin = Trim(HMid(LineRec, 534, 10, False))
                SsChong = Trim(HMid(LineRec, 544, 10, False))
                SAChongKumak = Trim(HMid(LineRec, 554, 10, False))
                SBhBonKumak = Trim(HMid(LineRec, 564, 10, False))
                SpChongkumak = Trim(HMid(LineRec, 574, 10, False))
                SpBonkumak = Trim(HMid(LineRec, 584, 10, False))
                SpChungkumak = Trim(HMid(LineRec, 594, 10, False))
                SpbChungkumak = Trim(HMid(LineRec, 604, 10, False))
                ' The four counts are 2 wide and the three after them are 3 wide. Starting from
                ' 614 the next fields therefore begin at 616, 618, 620, 622, 625 and 628, and
                ' GaesiIl starts at 631.
                ChoJinHaeSu = Trim(HMid(LineRec, 614, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 616, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 618, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 620, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 622, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 625, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 628, 3, False))
                GaesiIl = Trim(HMid(LineRec, 631, 8, False))
                ' DamDangJo is 2 wide here. It is stored as read, because the header read-back
                ' after the Select does not replace it.
                DamDangJo = Trim(HMid(LineRec, 639, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 641, 4, False))
                JusKCode = Trim(HMid(LineRec, 645, 6, False))
                Bigo = Trim(HMid(LineRec, 651, 1750, False))

            ' Compared with 085, this layout adds pBonMinus at 90 and pBonAdd at 120, which pushes
            ' JinYuhyung from 110 to 130. It also adds four Cp amounts after CBhBonKumak, so Gubun
            ' moves from 313 to 373 (20 + 40 later). Four Sp amounts follow SBhBonKumak, so
            ' ChoJinHaeSu moves from 494 to 594 (60 + 40 later).
            Case Is = "087"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                BhBonMinus = Trim(HMid(LineRec, 80, 10, False))
                pBonMinus = Trim(HMid(LineRec, 90, 10, False))
                ' BonAddKumak sits at 100 in 087, where 088 has SBonMinus. The same line parsed
                ' with the other of these two layouts would read every field from 100 on 10 or 20
                ' positions off.
                BonAddKumak = Trim(HMid(LineRec, 100, 10, False))
                BhBonAdd = Trim(HMid(LineRec, 110, 10, False))
                pBonAdd = Trim(HMid(LineRec, 120, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 130, 2, False))
                Gongsang = Trim(HMid(LineRec, 132, 1, False))
                JungNo = Trim(HMid(LineRec, 133, 20, False))
                ChoJin = Trim(HMid(LineRec, 153, 10, False))
                JaeJin = Trim(HMid(LineRec, 163, 10, False))
                CChongKumak = Trim(HMid(LineRec, 173, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 183, 10, False))
                CCtKumak = Trim(HMid(LineRec, 193, 10, False))
                ' As in 088, CCtKumak (193 to 202) runs straight into CJaeryokuMak at 203, so the
                ' record has no MrikumaK field.
                MrikumaK = CStr(0)
                CJaeryokuMak = Trim(HMid(LineRec, 203, 10, False))
                CJangKumak = Trim(HMid(LineRec, 213, 10, False))
                CChungKumak = Trim(HMid(LineRec, 223, 10, False))
                CJiwon = Trim(HMid(LineRec, 233, 10, False))
                CSangKumak = Trim(HMid(LineRec, 243, 10, False))
                CChong = Trim(HMid(LineRec, 253, 10, False))
                CAChong = Trim(HMid(LineRec, 263, 10, False))
                CBChong = Trim(HMid(LineRec, 273, 10, False))
                CBChung = Trim(HMid(LineRec, 283, 10, False))
                CDrugMargin = Trim(HMid(LineRec, 293, 10, False))
                CSChong = Trim(HMid(LineRec, 303, 10, False))
                CAChongKumak = Trim(HMid(LineRec, 313, 10, False))
                CBhBonKumak = Trim(HMid(LineRec, 323, 10, False))
                ' The four Cp amounts fill 333 to 372, between CBhBonKumak and Gubun at 373.
                CpChongkumak = Trim(HMid(LineRec, 333, 10, False))
                CpBonkumak = Trim(HMid(LineRec, 343, 10, False))
                CpChungkumak = Trim(HMid(LineRec, 353, 10, False))
                CpbChungkumak = Trim(HMid(LineRec, 363, 10, False))
                Gubun = Trim(HMid(LineRec, 373, 1, False))
                SChongKumak = Trim(HMid(LineRec, 374, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 384, 10, False))
                SBokumak = Trim(HMid(LineRec, 394, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 404, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 414, 10, False))
                SJaeryokuMak = Trim(HMid(LineRec, 424, 10, False))
                SJangKumak = Trim(HMid(LineRec, 434, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 444, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 454, 10, False))
                SJiwon = Trim(HMid(LineRec, 464, 10, False))
                SSangKumak = Trim(HMid(LineRec, 474, 10, False))
                SChong = Trim(HMid(LineRec, 484, 10, False))
                SBChung = Trim(HMid(LineRec, 494, 10, False))
                SsBChung = Trim(HMid(LineRec, 504, 10, False))
                SDrugMargin = Trim(HMid(LineRec, 514, 10, False))
                SsChong = Trim(HMid(LineRec, 524, 10, False))
                SAChongKumak = Trim(HMid(LineRec, 534, 10, False))
                SBhBonKumak = Trim(HMid(LineRec, 544, 10, False))
                ' The four Sp amounts fill 554 to 593 after SBhBonKumak, and ChoJinHaeSu follows
                ' at 594.
                SpChongkumak = Trim(HMid(LineRec, 554, 10, False))
                SpBonkumak = Trim(HMid(LineRec, 564, 10, False))
                SpChungkumak = Trim(HMid(LineRec, 574, 10, False))
                SpbChungkumak = Trim(HMid(LineRec, 584, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 594, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 596, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 598, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 600, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 602, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 605, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 608, 3, False))
                GaesiIl = Trim(HMid(LineRec, 611, 8, False))
                DamDangJo = Trim(HMid(LineRec, 619, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 621, 4, False))
                JusKCode = Trim(HMid(LineRec, 625, 6, False))
                ' Bigo starting at 631 and 1750 wide makes a full 087 record 2380 positions long,
                ' 20 shorter than an 088 record.
                Bigo = Trim(HMid(LineRec, 631, 1750, False))

            ' Compared with 083, this layout adds BhBonMinus at 80 and BhBonAdd at 100, so
            ' JinYuhyung moves from 90 to 110. CBhBonKumak follows CAChongKumak, so Gubun goes
            ' from 283 to 313. SBhBonKumak follows SAChongKumak, so ChoJinHaeSu goes from 454 to
            ' 494.
            Case Is = "085"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                ' BhBonMinus at 80 pushes BonAddKumak to 90, and BhBonAdd then takes 100.
                BhBonMinus = Trim(HMid(LineRec, 80, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 90, 10, False))
                BhBonAdd = Trim(HMid(LineRec, 100, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 110, 2, False))
                Gongsang = Trim(HMid(LineRec, 112, 1, False))
                JungNo = Trim(HMid(LineRec, 113, 20, False))
                ChoJin = Trim(HMid(LineRec, 133, 10, False))
                JaeJin = Trim(HMid(LineRec, 143, 10, False))
                CChongKumak = Trim(HMid(LineRec, 153, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 163, 10, False))
                CCtKumak = Trim(HMid(LineRec, 173, 10, False))
                MrikumaK = CStr(0)
                CJaeryokuMak = Trim(HMid(LineRec, 183, 10, False))
                CJangKumak = Trim(HMid(LineRec, 193, 10, False))
                CChungKumak = Trim(HMid(LineRec, 203, 10, False))
                CJiwon = Trim(HMid(LineRec, 213, 10, False))
                CSangKumak = Trim(HMid(LineRec, 223, 10, False))
                CChong = Trim(HMid(LineRec, 233, 10, False))
                CAChong = Trim(HMid(LineRec, 243, 10, False))
                CBChong = Trim(HMid(LineRec, 253, 10, False))
                CBChung = Trim(HMid(LineRec, 263, 10, False))
                CDrugMargin = Trim(HMid(LineRec, 273, 10, False))
                CSChong = Trim(HMid(LineRec, 283, 10, False))
                CAChongKumak = Trim(HMid(LineRec, 293, 10, False))
                ' CBhBonKumak fills 303 to 312, between CAChongKumak and Gubun.
                CBhBonKumak = Trim(HMid(LineRec, 303, 10, False))
                Gubun = Trim(HMid(LineRec, 313, 1, False))
                SChongKumak = Trim(HMid(LineRec, 314, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 324, 10, False))
                SBokumak = Trim(HMid(LineRec, 334, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 344, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 354, 10, False))
                SJaeryokuMak = Trim(HMid(LineRec, 364, 10, False))
                SJangKumak = Trim(HMid(LineRec, 374, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 384, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 394, 10, False))
                SJiwon = Trim(HMid(LineRec, 404, 10, False))
                SSangKumak = Trim(HMid(LineRec, 414, 10, False))
                SChong = Trim(HMid(LineRec, 424, 10, False))
                SBChung = Trim(HMid(LineRec, 434, 10, False))
                SsBChung = Trim(HMid(LineRec, 444, 10, False))
                SDrugMargin = Trim(HMid(LineRec, 454, 10, False))
                SsChong = Trim(HMid(LineRec, 464, 10, False))
                SAChongKumak = Trim(HMid(LineRec, 474, 10, False))
                ' SBhBonKumak fills 484 to 493, right after SAChongKumak and before the counts at
                ' 494.
                SBhBonKumak = Trim(HMid(LineRec, 484, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 494, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 496, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 498, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 500, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 502, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 505, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 508, 3, False))
                GaesiIl = Trim(HMid(LineRec, 511, 8, False))
                DamDangJo = Trim(HMid(LineRec, 519, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 521, 4, False))
                JusKCode = Trim(HMid(LineRec, 525, 6, False))
                ' Bigo starts at 531, so a full 085 record is 2280 positions long.
                Bigo = Trim(HMid(LineRec, 531, 1750, False))

            ' Compared with 082, this layout adds CAChongKumak at 273 and SAChongKumak at 444.
            ' Gubun moves from 273 to 283, and ChoJinHaeSu from 434 to 454. Bigo starts at 491, so
            ' a full record ends at 2240.
            Case Is = "083"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                ' From 065 through 083, BonAddKumak follows BonHwanKumak directly at 80, with no
                ' reduction amount between them.
                BonAddKumak = Trim(HMid(LineRec, 80, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 90, 2, False))
                Gongsang = Trim(HMid(LineRec, 92, 1, False))
                JungNo = Trim(HMid(LineRec, 93, 20, False))
                ChoJin = Trim(HMid(LineRec, 113, 10, False))
                JaeJin = Trim(HMid(LineRec, 123, 10, False))
                CChongKumak = Trim(HMid(LineRec, 133, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 143, 10, False))
                CCtKumak = Trim(HMid(LineRec, 153, 10, False))
                MrikumaK = CStr(0)
                CJaeryokuMak = Trim(HMid(LineRec, 163, 10, False))
                CJangKumak = Trim(HMid(LineRec, 173, 10, False))
                CChungKumak = Trim(HMid(LineRec, 183, 10, False))
                CJiwon = Trim(HMid(LineRec, 193, 10, False))
                CSangKumak = Trim(HMid(LineRec, 203, 10, False))
                CChong = Trim(HMid(LineRec, 213, 10, False))
                CAChong = Trim(HMid(LineRec, 223, 10, False))
                CBChong = Trim(HMid(LineRec, 233, 10, False))
                CBChung = Trim(HMid(LineRec, 243, 10, False))
                CDrugMargin = Trim(HMid(LineRec, 253, 10, False))
                CSChong = Trim(HMid(LineRec, 263, 10, False))
                ' CAChongKumak fills 273 to 282, after CSChong and before Gubun.
                CAChongKumak = Trim(HMid(LineRec, 273, 10, False))
                Gubun = Trim(HMid(LineRec, 283, 1, False))
                SChongKumak = Trim(HMid(LineRec, 284, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 294, 10, False))
                SBokumak = Trim(HMid(LineRec, 304, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 314, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 324, 10, False))
                SJaeryokuMak = Trim(HMid(LineRec, 334, 10, False))
                SJangKumak = Trim(HMid(LineRec, 344, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 354, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 364, 10, False))
                SJiwon = Trim(HMid(LineRec, 374, 10, False))
                SSangKumak = Trim(HMid(LineRec, 384, 10, False))
                SChong = Trim(HMid(LineRec, 394, 10, False))
                SBChung = Trim(HMid(LineRec, 404, 10, False))
                SsBChung = Trim(HMid(LineRec, 414, 10, False))
                SDrugMargin = Trim(HMid(LineRec, 424, 10, False))
                SsChong = Trim(HMid(LineRec, 434, 10, False))
                ' SAChongKumak fills 444 to 453, after SsChong and before the counts.
                SAChongKumak = Trim(HMid(LineRec, 444, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 454, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 456, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 458, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 460, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 462, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 465, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 468, 3, False))
                GaesiIl = Trim(HMid(LineRec, 471, 8, False))
                DamDangJo = Trim(HMid(LineRec, 479, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 481, 4, False))
                JusKCode = Trim(HMid(LineRec, 485, 6, False))
                Bigo = Trim(HMid(LineRec, 491, 1750, False))

            ' Compared with 081, this layout adds CJaeryokuMak at 163, which pushes CJangKumak
            ' from 163 to 173. It also adds SJaeryokuMak at 324, so ChoJinHaeSu lands at 434
            ' instead of 414.
            Case Is = "082"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 80, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 90, 2, False))
                Gongsang = Trim(HMid(LineRec, 92, 1, False))
                JungNo = Trim(HMid(LineRec, 93, 20, False))
                ChoJin = Trim(HMid(LineRec, 113, 10, False))
                JaeJin = Trim(HMid(LineRec, 123, 10, False))
                CChongKumak = Trim(HMid(LineRec, 133, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 143, 10, False))
                CCtKumak = Trim(HMid(LineRec, 153, 10, False))
                MrikumaK = CStr(0)
                ' CJaeryokuMak fills 163 to 172, between CCtKumak (153 to 162) and CJangKumak.
                CJaeryokuMak = Trim(HMid(LineRec, 163, 10, False))
                CJangKumak = Trim(HMid(LineRec, 173, 10, False))
                CChungKumak = Trim(HMid(LineRec, 183, 10, False))
                CJiwon = Trim(HMid(LineRec, 193, 10, False))
                CSangKumak = Trim(HMid(LineRec, 203, 10, False))
                CChong = Trim(HMid(LineRec, 213, 10, False))
                CAChong = Trim(HMid(LineRec, 223, 10, False))
                CBChong = Trim(HMid(LineRec, 233, 10, False))
                CBChung = Trim(HMid(LineRec, 243, 10, False))
                CDrugMargin = Trim(HMid(LineRec, 253, 10, False))
                CSChong = Trim(HMid(LineRec, 263, 10, False))
                Gubun = Trim(HMid(LineRec, 273, 1, False))
                SChongKumak = Trim(HMid(LineRec, 274, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 284, 10, False))
                SBokumak = Trim(HMid(LineRec, 294, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 304, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 314, 10, False))
                ' SJaeryokuMak at 324 sits between SSimsakumak and SJangKumak, the same relative
                ' place CJaeryokuMak has in the first group.
                SJaeryokuMak = Trim(HMid(LineRec, 324, 10, False))
                SJangKumak = Trim(HMid(LineRec, 334, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 344, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 354, 10, False))
                SJiwon = Trim(HMid(LineRec, 364, 10, False))
                SSangKumak = Trim(HMid(LineRec, 374, 10, False))
                SChong = Trim(HMid(LineRec, 384, 10, False))
                SBChung = Trim(HMid(LineRec, 394, 10, False))
                SsBChung = Trim(HMid(LineRec, 404, 10, False))
                SDrugMargin = Trim(HMid(LineRec, 414, 10, False))
                SsChong = Trim(HMid(LineRec, 424, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 434, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 436, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 438, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 440, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 442, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 445, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 448, 3, False))
                GaesiIl = Trim(HMid(LineRec, 451, 8, False))
                DamDangJo = Trim(HMid(LineRec, 459, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 461, 4, False))
                JusKCode = Trim(HMid(LineRec, 465, 6, False))
                ' Bigo starts at 471, so a full 082 record is 2220 positions long.
                Bigo = Trim(HMid(LineRec, 471, 1750, False))

            ' This matches 080 field for field except at the end. Here JusKCode is 6 wide at 445,
            ' so Bigo starts at 451 instead of 450.
            Case Is = "081"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 80, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 90, 2, False))
                Gongsang = Trim(HMid(LineRec, 92, 1, False))
                JungNo = Trim(HMid(LineRec, 93, 20, False))
                ChoJin = Trim(HMid(LineRec, 113, 10, False))
                JaeJin = Trim(HMid(LineRec, 123, 10, False))
                CChongKumak = Trim(HMid(LineRec, 133, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 143, 10, False))
                CCtKumak = Trim(HMid(LineRec, 153, 10, False))
                MrikumaK = CStr(0)
                ' From 069 through 081, the amount right after CCtKumak is CJangKumak at 163. In
                ' 066 to 068 that slot holds CChungKumak.
                CJangKumak = Trim(HMid(LineRec, 163, 10, False))
                CChungKumak = Trim(HMid(LineRec, 173, 10, False))
                CJiwon = Trim(HMid(LineRec, 183, 10, False))
                CSangKumak = Trim(HMid(LineRec, 193, 10, False))
                CChong = Trim(HMid(LineRec, 203, 10, False))
                CAChong = Trim(HMid(LineRec, 213, 10, False))
                CBChong = Trim(HMid(LineRec, 223, 10, False))
                CBChung = Trim(HMid(LineRec, 233, 10, False))
                CDrugMargin = Trim(HMid(LineRec, 243, 10, False))
                CSChong = Trim(HMid(LineRec, 253, 10, False))
                Gubun = Trim(HMid(LineRec, 263, 1, False))
                SChongKumak = Trim(HMid(LineRec, 264, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 274, 10, False))
                SBokumak = Trim(HMid(LineRec, 284, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 294, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 304, 10, False))
                SJangKumak = Trim(HMid(LineRec, 314, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 324, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 334, 10, False))
                SJiwon = Trim(HMid(LineRec, 344, 10, False))
                SSangKumak = Trim(HMid(LineRec, 354, 10, False))
                SChong = Trim(HMid(LineRec, 364, 10, False))
                SBChung = Trim(HMid(LineRec, 374, 10, False))
                SsBChung = Trim(HMid(LineRec, 384, 10, False))
                SDrugMargin = Trim(HMid(LineRec, 394, 10, False))
                SsChong = Trim(HMid(LineRec, 404, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 414, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 416, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 418, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 420, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 422, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 425, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 428, 3, False))
                GaesiIl = Trim(HMid(LineRec, 431, 8, False))
                DamDangJo = Trim(HMid(LineRec, 439, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 441, 4, False))
                JusKCode = Trim(HMid(LineRec, 445, 6, False))
                ' Bigo starts at 451, so a full 081 record is 2200 positions long.
                Bigo = Trim(HMid(LineRec, 451, 1750, False))

            ' Compared with 069, this layout adds CDrugMargin and CSChong after CBChung, which
            ' moves Gubun from 243 to 263. It adds SDrugMargin and SsChong after SsBChung, which
            ' moves ChoJinHaeSu from 374 to 414.
            Case Is = "080"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 80, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 90, 2, False))
                Gongsang = Trim(HMid(LineRec, 92, 1, False))
                JungNo = Trim(HMid(LineRec, 93, 20, False))
                ChoJin = Trim(HMid(LineRec, 113, 10, False))
                JaeJin = Trim(HMid(LineRec, 123, 10, False))
                CChongKumak = Trim(HMid(LineRec, 133, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 143, 10, False))
                CCtKumak = Trim(HMid(LineRec, 153, 10, False))
                MrikumaK = CStr(0)
                CJangKumak = Trim(HMid(LineRec, 163, 10, False))
                CChungKumak = Trim(HMid(LineRec, 173, 10, False))
                CJiwon = Trim(HMid(LineRec, 183, 10, False))
                CSangKumak = Trim(HMid(LineRec, 193, 10, False))
                CChong = Trim(HMid(LineRec, 203, 10, False))
                CAChong = Trim(HMid(LineRec, 213, 10, False))
                CBChong = Trim(HMid(LineRec, 223, 10, False))
                CBChung = Trim(HMid(LineRec, 233, 10, False))
                ' CDrugMargin and CSChong occupy 243 and 253, right after CBChung.
                CDrugMargin = Trim(HMid(LineRec, 243, 10, False))
                CSChong = Trim(HMid(LineRec, 253, 10, False))
                Gubun = Trim(HMid(LineRec, 263, 1, False))
                SChongKumak = Trim(HMid(LineRec, 264, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 274, 10, False))
                SBokumak = Trim(HMid(LineRec, 284, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 294, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 304, 10, False))
                SJangKumak = Trim(HMid(LineRec, 314, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 324, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 334, 10, False))
                SJiwon = Trim(HMid(LineRec, 344, 10, False))
                SSangKumak = Trim(HMid(LineRec, 354, 10, False))
                SChong = Trim(HMid(LineRec, 364, 10, False))
                SBChung = Trim(HMid(LineRec, 374, 10, False))
                SsBChung = Trim(HMid(LineRec, 384, 10, False))
                ' SDrugMargin and SsChong occupy 394 and 404, right after SsBChung.
                SDrugMargin = Trim(HMid(LineRec, 394, 10, False))
                SsChong = Trim(HMid(LineRec, 404, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 414, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 416, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 418, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 420, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 422, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 425, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 428, 3, False))
                GaesiIl = Trim(HMid(LineRec, 431, 8, False))
                DamDangJo = Trim(HMid(LineRec, 439, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 441, 4, False))
                ' JusKCode is 5 wide in this layout and in every earlier one. From 081 on it is 6
                ' wide.
                JusKCode = Trim(HMid(LineRec, 445, 5, False))
                ' Bigo starts at 450, so a full 080 record is 2199 positions long, one shorter
                ' than 081 because of the narrower JusKCode.
                Bigo = Trim(HMid(LineRec, 450, 1750, False))

            ' Compared with 066 to 068, this layout adds CJangKumak at 163, which moves
            ' CChungKumak from 163 to 173. It also adds SJangKumak after SSimsakumak, which moves
            ' Jo1Kumak from 284 to 304.
            Case Is = "069"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 80, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 90, 2, False))
                Gongsang = Trim(HMid(LineRec, 92, 1, False))
                JungNo = Trim(HMid(LineRec, 93, 20, False))
                ChoJin = Trim(HMid(LineRec, 113, 10, False))
                JaeJin = Trim(HMid(LineRec, 123, 10, False))
                CChongKumak = Trim(HMid(LineRec, 133, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 143, 10, False))
                CCtKumak = Trim(HMid(LineRec, 153, 10, False))
                MrikumaK = CStr(0)
                ' CJangKumak fills 163 to 172, directly after CCtKumak.
                CJangKumak = Trim(HMid(LineRec, 163, 10, False))
                CChungKumak = Trim(HMid(LineRec, 173, 10, False))
                CJiwon = Trim(HMid(LineRec, 183, 10, False))
                CSangKumak = Trim(HMid(LineRec, 193, 10, False))
                CChong = Trim(HMid(LineRec, 203, 10, False))
                CAChong = Trim(HMid(LineRec, 213, 10, False))
                CBChong = Trim(HMid(LineRec, 223, 10, False))
                CBChung = Trim(HMid(LineRec, 233, 10, False))
                Gubun = Trim(HMid(LineRec, 243, 1, False))
                SChongKumak = Trim(HMid(LineRec, 244, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 254, 10, False))
                SBokumak = Trim(HMid(LineRec, 264, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 274, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 284, 10, False))
                ' SJangKumak at 294 sits between SSimsakumak and Jo1Kumak.
                SJangKumak = Trim(HMid(LineRec, 294, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 304, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 314, 10, False))
                SJiwon = Trim(HMid(LineRec, 324, 10, False))
                SSangKumak = Trim(HMid(LineRec, 334, 10, False))
                SChong = Trim(HMid(LineRec, 344, 10, False))
                SBChung = Trim(HMid(LineRec, 354, 10, False))
                SsBChung = Trim(HMid(LineRec, 364, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 374, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 376, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 378, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 380, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 382, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 385, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 388, 3, False))
                GaesiIl = Trim(HMid(LineRec, 391, 8, False))
                DamDangJo = Trim(HMid(LineRec, 399, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 401, 4, False))
                JusKCode = Trim(HMid(LineRec, 405, 5, False))
                ' Bigo starts at 410, so a full 069 record is 2159 positions long.
                Bigo = Trim(HMid(LineRec, 410, 1750, False))

            ' Versions 066, 067 and 068 share one layout. Compared with 065, it adds the one-wide
            ' Gongsang at 92, so JungNo starts at 93 instead of 92. It also adds CJiwon at 173 and
            ' SJiwon at 304, so Gubun moves from 222 to 233.
            Case Is = "066", "067", "068"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 80, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 90, 2, False))
                ' Gongsang first appears in this layout, one character at 92, directly after the
                ' two-wide JinYuhyung at 90.
                Gongsang = Trim(HMid(LineRec, 92, 1, False))
                JungNo = Trim(HMid(LineRec, 93, 20, False))
                ChoJin = Trim(HMid(LineRec, 113, 10, False))
                JaeJin = Trim(HMid(LineRec, 123, 10, False))
                CChongKumak = Trim(HMid(LineRec, 133, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 143, 10, False))
                CCtKumak = Trim(HMid(LineRec, 153, 10, False))
                MrikumaK = CStr(0)
                CChungKumak = Trim(HMid(LineRec, 163, 10, False))
                ' CJiwon fills 173 to 182, between CChungKumak and CSangKumak.
                CJiwon = Trim(HMid(LineRec, 173, 10, False))
                CSangKumak = Trim(HMid(LineRec, 183, 10, False))
                CChong = Trim(HMid(LineRec, 193, 10, False))
                CAChong = Trim(HMid(LineRec, 203, 10, False))
                CBChong = Trim(HMid(LineRec, 213, 10, False))
                CBChung = Trim(HMid(LineRec, 223, 10, False))
                Gubun = Trim(HMid(LineRec, 233, 1, False))
                SChongKumak = Trim(HMid(LineRec, 234, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 244, 10, False))
                SBokumak = Trim(HMid(LineRec, 254, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 264, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 274, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 284, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 294, 10, False))
                ' SJiwon fills 304 to 313, between Jo2Kumak and SSangKumak.
                SJiwon = Trim(HMid(LineRec, 304, 10, False))
                SSangKumak = Trim(HMid(LineRec, 314, 10, False))
                SChong = Trim(HMid(LineRec, 324, 10, False))
                SBChung = Trim(HMid(LineRec, 334, 10, False))
                SsBChung = Trim(HMid(LineRec, 344, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 354, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 356, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 358, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 360, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 362, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 365, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 368, 3, False))
                GaesiIl = Trim(HMid(LineRec, 371, 8, False))
                DamDangJo = Trim(HMid(LineRec, 379, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 381, 4, False))
                JusKCode = Trim(HMid(LineRec, 385, 5, False))
                ' Bigo starts at 390, so a full 066 to 068 record is 2139 positions long.
                Bigo = Trim(HMid(LineRec, 390, 1750, False))

            ' Compared with 064, SaupKiHo is 11 wide instead of 8, so every later field sits 3
            ' positions later. For example, BonHwanKumak moves from 67 to 70. There is no Gongsang
            ' field, so it stays "0".
            Case Is = "065"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                ' SaupKiHo covers 59 to 69 here. The extra 3 positions are why BonHwanKumak starts
                ' at 70.
                SaupKiHo = Trim(HMid(LineRec, 59, 11, False))
                BonHwanKumak = Trim(HMid(LineRec, 70, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 80, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 90, 2, False))
                ' With no Gongsang field, JungNo follows the two-wide JinYuhyung directly at 92.
                JungNo = Trim(HMid(LineRec, 92, 20, False))
                ChoJin = Trim(HMid(LineRec, 112, 10, False))
                JaeJin = Trim(HMid(LineRec, 122, 10, False))
                CChongKumak = Trim(HMid(LineRec, 132, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 142, 10, False))
                CCtKumak = Trim(HMid(LineRec, 152, 10, False))
                MrikumaK = CStr(0)
                CChungKumak = Trim(HMid(LineRec, 162, 10, False))
                CSangKumak = Trim(HMid(LineRec, 172, 10, False))
                CChong = Trim(HMid(LineRec, 182, 10, False))
                CAChong = Trim(HMid(LineRec, 192, 10, False))
                CBChong = Trim(HMid(LineRec, 202, 10, False))
                CBChung = Trim(HMid(LineRec, 212, 10, False))
                Gubun = Trim(HMid(LineRec, 222, 1, False))
                SChongKumak = Trim(HMid(LineRec, 223, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 233, 10, False))
                SBokumak = Trim(HMid(LineRec, 243, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 253, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 263, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 273, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 283, 10, False))
                SSangKumak = Trim(HMid(LineRec, 293, 10, False))
                SChong = Trim(HMid(LineRec, 303, 10, False))
                SBChung = Trim(HMid(LineRec, 313, 10, False))
                SsBChung = Trim(HMid(LineRec, 323, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 333, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 335, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 337, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 339, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 341, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 344, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 347, 3, False))
                GaesiIl = Trim(HMid(LineRec, 350, 8, False))
                DamDangJo = Trim(HMid(LineRec, 358, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 360, 4, False))
                JusKCode = Trim(HMid(LineRec, 364, 5, False))
                ' Bigo starts at 369, so a full 065 record is 2118 positions long.
                Bigo = Trim(HMid(LineRec, 369, 1750, False))

            ' Compared with 063, there is no MrikumaK field. CChungKumak takes its old start at
            ' 159, and everything after it moves 10 earlier, so Gubun is at 219 instead of 229.
            Case Is = "064"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                ' SaupKiHo is 8 wide (59 to 66) in 060 to 064 and the default layout, which puts
                ' BonHwanKumak at 67 here.
                SaupKiHo = Trim(HMid(LineRec, 59, 8, False))
                BonHwanKumak = Trim(HMid(LineRec, 67, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 77, 10, False))
                ' JinYuhyung sits at 87 in every layout from 061 to 064.
                JinYuhyung = Trim(HMid(LineRec, 87, 2, False))
                JungNo = Trim(HMid(LineRec, 89, 20, False))
                ChoJin = Trim(HMid(LineRec, 109, 10, False))
                JaeJin = Trim(HMid(LineRec, 119, 10, False))
                CChongKumak = Trim(HMid(LineRec, 129, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 139, 10, False))
                CCtKumak = Trim(HMid(LineRec, 149, 10, False))
                ' From this layout on, MrikumaK is not in the record and is always stored as 0.
                ' Only 061 to 063 read it, from position 159.
                MrikumaK = CStr(0)
                CChungKumak = Trim(HMid(LineRec, 159, 10, False))
                CSangKumak = Trim(HMid(LineRec, 169, 10, False))
                CChong = Trim(HMid(LineRec, 179, 10, False))
                CAChong = Trim(HMid(LineRec, 189, 10, False))
                CBChong = Trim(HMid(LineRec, 199, 10, False))
                CBChung = Trim(HMid(LineRec, 209, 10, False))
                Gubun = Trim(HMid(LineRec, 219, 1, False))
                SChongKumak = Trim(HMid(LineRec, 220, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 230, 10, False))
                SBokumak = Trim(HMid(LineRec, 240, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 250, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 260, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 270, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 280, 10, False))
                SSangKumak = Trim(HMid(LineRec, 290, 10, False))
                SChong = Trim(HMid(LineRec, 300, 10, False))
                SBChung = Trim(HMid(LineRec, 310, 10, False))
                SsBChung = Trim(HMid(LineRec, 320, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 330, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 332, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 334, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 336, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 338, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 341, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 344, 3, False))
                GaesiIl = Trim(HMid(LineRec, 347, 8, False))
                ' DamDangJo fills 355 to 356, directly after GaesiIl (347 to 354).
                DamDangJo = Trim(HMid(LineRec, 355, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 357, 4, False))
                JusKCode = Trim(HMid(LineRec, 361, 5, False))
                ' Bigo starts at 366, so a full 064 record is 2115 positions long.
                Bigo = Trim(HMid(LineRec, 366, 1750, False))

            ' Compared with 062, this layout adds the two-wide DamDangJo at 365, right after
            ' GaesiIl. SpecialKiho therefore moves from 365 to 367, and Bigo from 374 to 376.
            Case Is = "063"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 8, False))
                BonHwanKumak = Trim(HMid(LineRec, 67, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 77, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 87, 2, False))
                JungNo = Trim(HMid(LineRec, 89, 20, False))
                ChoJin = Trim(HMid(LineRec, 109, 10, False))
                JaeJin = Trim(HMid(LineRec, 119, 10, False))
                CChongKumak = Trim(HMid(LineRec, 129, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 139, 10, False))
                CCtKumak = Trim(HMid(LineRec, 149, 10, False))
                ' MrikumaK fills 159 to 168, between CCtKumak and CChungKumak. Like the other
                ' amounts, it becomes "0" later if it is not numeric.
                MrikumaK = Trim(HMid(LineRec, 159, 10, False))
                CChungKumak = Trim(HMid(LineRec, 169, 10, False))
                CSangKumak = Trim(HMid(LineRec, 179, 10, False))
                CChong = Trim(HMid(LineRec, 189, 10, False))
                CAChong = Trim(HMid(LineRec, 199, 10, False))
                CBChong = Trim(HMid(LineRec, 209, 10, False))
                CBChung = Trim(HMid(LineRec, 219, 10, False))
                Gubun = Trim(HMid(LineRec, 229, 1, False))
                SChongKumak = Trim(HMid(LineRec, 230, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 240, 10, False))
                SBokumak = Trim(HMid(LineRec, 250, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 260, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 270, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 280, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 290, 10, False))
                SSangKumak = Trim(HMid(LineRec, 300, 10, False))
                SChong = Trim(HMid(LineRec, 310, 10, False))
                SBChung = Trim(HMid(LineRec, 320, 10, False))
                SsBChung = Trim(HMid(LineRec, 330, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 340, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 342, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 344, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 346, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 348, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 351, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 354, 3, False))
                GaesiIl = Trim(HMid(LineRec, 357, 8, False))
                DamDangJo = Trim(HMid(LineRec, 365, 2, False))
                SpecialKiho = Trim(HMid(LineRec, 367, 4, False))
                JusKCode = Trim(HMid(LineRec, 371, 5, False))
                ' Bigo starts at 376, so a full 063 record is 2125 positions long.
                Bigo = Trim(HMid(LineRec, 376, 1750, False))

            ' There is no DamDangJo field in this layout, so it is stored as "". It is not taken
            ' from the header either.
            Case Is = "062"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 8, False))
                BonHwanKumak = Trim(HMid(LineRec, 67, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 77, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 87, 2, False))
                JungNo = Trim(HMid(LineRec, 89, 20, False))
                ChoJin = Trim(HMid(LineRec, 109, 10, False))
                JaeJin = Trim(HMid(LineRec, 119, 10, False))
                CChongKumak = Trim(HMid(LineRec, 129, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 139, 10, False))
                CCtKumak = Trim(HMid(LineRec, 149, 10, False))
                MrikumaK = Trim(HMid(LineRec, 159, 10, False))
                CChungKumak = Trim(HMid(LineRec, 169, 10, False))
                CSangKumak = Trim(HMid(LineRec, 179, 10, False))
                ' CChong, CAChong, CBChong and CBChung follow CSangKumak at 189, 199, 209 and 219,
                ' and Gubun comes after them at 229.
                CChong = Trim(HMid(LineRec, 189, 10, False))
                CAChong = Trim(HMid(LineRec, 199, 10, False))
                CBChong = Trim(HMid(LineRec, 209, 10, False))
                CBChung = Trim(HMid(LineRec, 219, 10, False))
                Gubun = Trim(HMid(LineRec, 229, 1, False))
                SChongKumak = Trim(HMid(LineRec, 230, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 240, 10, False))
                SBokumak = Trim(HMid(LineRec, 250, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 260, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 270, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 280, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 290, 10, False))
                SSangKumak = Trim(HMid(LineRec, 300, 10, False))
                ' SChong, SBChung and SsBChung occupy 310, 320 and 330, after SSangKumak.
                SChong = Trim(HMid(LineRec, 310, 10, False))
                SBChung = Trim(HMid(LineRec, 320, 10, False))
                SsBChung = Trim(HMid(LineRec, 330, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 340, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 342, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 344, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 346, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 348, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 351, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 354, 3, False))
                GaesiIl = Trim(HMid(LineRec, 357, 8, False))
                ' SpecialKiho starts at 365, directly after GaesiIl (357 to 364), because this
                ' layout has no DamDangJo between them.
                SpecialKiho = Trim(HMid(LineRec, 365, 4, False))
                JusKCode = Trim(HMid(LineRec, 369, 5, False))
                ' Bigo starts at 374, so a full 062 record is 2123 positions long.
                Bigo = Trim(HMid(LineRec, 374, 1750, False))

            ' Compared with 062, this layout lacks CChong, CAChong, CBChong and CBChung, so Gubun
            ' sits at 189 instead of 229. It also lacks SChong, SBChung and SsBChung, so
            ' ChoJinHaeSu sits at 270 instead of 340. All seven are stored as 0.
            Case Is = "061"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                MilYun = Trim(HMid(LineRec, 34, 5, False))
                SuName = Trim(HMid(LineRec, 39, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 59, 8, False))
                BonHwanKumak = Trim(HMid(LineRec, 67, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 77, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 87, 2, False))
                JungNo = Trim(HMid(LineRec, 89, 20, False))
                ChoJin = Trim(HMid(LineRec, 109, 10, False))
                JaeJin = Trim(HMid(LineRec, 119, 10, False))
                CChongKumak = Trim(HMid(LineRec, 129, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 139, 10, False))
                CCtKumak = Trim(HMid(LineRec, 149, 10, False))
                ' MrikumaK is read from 159, the same place as in 062 and 063.
                MrikumaK = Trim(HMid(LineRec, 159, 10, False))
                CChungKumak = Trim(HMid(LineRec, 169, 10, False))
                CSangKumak = Trim(HMid(LineRec, 179, 10, False))
                ' Gubun follows CSangKumak (179 to 188) directly at 189.
                Gubun = Trim(HMid(LineRec, 189, 1, False))
                SChongKumak = Trim(HMid(LineRec, 190, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 200, 10, False))
                SBokumak = Trim(HMid(LineRec, 210, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 220, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 230, 10, False))
                Jo1Kumak = Trim(HMid(LineRec, 240, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 250, 10, False))
                SSangKumak = Trim(HMid(LineRec, 260, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 270, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 272, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 274, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 276, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 278, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 281, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 284, 3, False))
                GaesiIl = Trim(HMid(LineRec, 287, 8, False))
                SpecialKiho = Trim(HMid(LineRec, 295, 4, False))
                JusKCode = Trim(HMid(LineRec, 299, 5, False))
                ' Bigo starts at 304, so a full 061 record is 2053 positions long, the shortest of
                ' all the layouts.
                Bigo = Trim(HMid(LineRec, 304, 1750, False))

            ' Here the record carries the header fields itself: GiGan (16), BoJongGuBun (1),
            ' DamDangTim, DamDangJo and DamDangName (35 each) and Tel (20), at positions 34 to
            ' 175, with MilYun at 176. DamDangJo is 35 wide here against 2 in 063 and later.
            ' CSangKumak comes before CCtKumak, and SSangKumak before SBokumak, which is the
            ' reverse of the later layouts.
            Case Is = "060"
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                CNum = Trim(HMid(LineRec, 24, 10, False))
                ' GiGan starts at 34, the position MilYun takes from 061 on. That is why MilYun is
                ' pushed out to 176 here.
                GiGan = Trim(HMid(LineRec, 34, 16, False))
                BoJongGuBun = Trim(HMid(LineRec, 50, 1, False))
                DamDangTim = Trim(HMid(LineRec, 51, 35, False))
                DamDangJo = Trim(HMid(LineRec, 86, 35, False))
                DamDangName = Trim(HMid(LineRec, 121, 35, False))
                Tel = Trim(HMid(LineRec, 156, 20, False))
                ' MilYun follows Tel (156 to 175) at 176.
                MilYun = Trim(HMid(LineRec, 176, 5, False))
                SuName = Trim(HMid(LineRec, 181, 20, False))
                ' SaupKiHo is 8 wide here (201 to 208), so BonHwanKumak starts at 209.
                SaupKiHo = Trim(HMid(LineRec, 201, 8, False))
                BonHwanKumak = Trim(HMid(LineRec, 209, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 219, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 229, 2, False))
                JungNo = Trim(HMid(LineRec, 231, 20, False))
                ChoJin = Trim(HMid(LineRec, 251, 10, False))
                JaeJin = Trim(HMid(LineRec, 261, 10, False))
                CChongKumak = Trim(HMid(LineRec, 271, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 281, 10, False))
                CSangKumak = Trim(HMid(LineRec, 291, 10, False))
                CCtKumak = Trim(HMid(LineRec, 301, 10, False))
                CChungKumak = Trim(HMid(LineRec, 311, 10, False))
                ' Jo1Kumak and Jo2Kumak sit at 321 and 331, before Gubun at 341, inside the first
                ' amount group.
                Jo1Kumak = Trim(HMid(LineRec, 321, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 331, 10, False))
                Gubun = Trim(HMid(LineRec, 341, 1, False))
                SChongKumak = Trim(HMid(LineRec, 342, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 352, 10, False))
                SSangKumak = Trim(HMid(LineRec, 362, 10, False))
                SBokumak = Trim(HMid(LineRec, 372, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 382, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 392, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 402, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 404, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 406, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 408, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 410, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 413, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 416, 3, False))
                GaesiIl = Trim(HMid(LineRec, 419, 8, False))
                SpecialKiho = Trim(HMid(LineRec, 427, 4, False))
                JusKCode = Trim(HMid(LineRec, 431, 5, False))
                ' Bigo starts at 436, so a full 060 record is 2185 positions long.
                Bigo = Trim(HMid(LineRec, 436, 1750, False))

                ' The header values parsed from this record are pushed into f0201. This is the
                ' opposite direction from 061 and later, where they are read back out of f0201.
                Sql = " UPDATE f0201 SET "
                ' If this record's JupNum is blank, the update writes '' into f0201_jupnum. The
                ' header then still matches the WHERE below, and the next record for the ChaSu can
                ' fill it again.
                Sql += " f0201_jupnum = '" & SqlStr(JupNum) & "', "
                Sql += " f0201_mcnum = '" & SqlStr(McNum) & "', "
                Sql += " f0201_chilyun = '" & SqlStr(ChiLyun) & "', "
                Sql += " f0201_cnum = '" & SqlStr(CNum) & "', "
                ' For 060 these same parsed values also go into the f0202 row. 060 sorts below
                ' "061", so it skips the header read-back after the Select.
                Sql += " f0201_gigan = '" & SqlStr(GiGan) & "', "
                Sql += " f0201_bojonggubun = '" & SqlStr(BoJongGuBun) & "', "
                Sql += " f0201_damdangtim = '" & SqlStr(DamDangTim) & "', "
                Sql += " f0201_damdangjo = '" & SqlStr(DamDangJo) & "', "
                Sql += " f0201_damdangname = '" & SqlStr(DamDangName) & "', "
                Sql += " f0201_tel = '" & SqlStr(Tel) & "' "
                Sql += " WHERE f0201_schasu = '" & SqlStr(ChaSu) & "' "
                ' Only a header row whose f0201_jupnum is still empty is updated. The first
                ' continuation record for a ChaSu fills the header, and that same update sets
                ' jupnum. Later records for that ChaSu then match no row, so they leave the header
                ' unchanged. If there is no header row for the ChaSu, nothing is updated and no
                ' row is created.
                Sql += " AND f0201_jupnum = '' "
                ' The update's result is not checked. A ChaSu with no matching header row still
                ' goes on to the REPLACE into f0202.
                My_EXECUTE(myCon, Sql, WSREC.DBDir)

            ' Any version that matches no case above lands here. That includes codes below 060 and
            ' also codes that fall between the listed ones, such as 070 to 079, 084 and 086. All
            ' of them are parsed with this layout.
            Case Else
                ' This layout has no CNum field, so GiGan starts at 24, where CNum sits in 060. It
                ' also has no CSangKumak or SSangKumak, so both are stored as 0.
                JupNum = Trim(HMid(LineRec, 9, 7, False))
                McNum = Trim(HMid(LineRec, 16, 5, False))
                ChiLyun = Trim(HMid(LineRec, 21, 3, False))
                ' GiGan covers 24 to 39, the start CNum holds in 060. From here on every field
                ' sits 10 positions earlier than in 060.
                GiGan = Trim(HMid(LineRec, 24, 16, False))
                BoJongGuBun = Trim(HMid(LineRec, 40, 1, False))
                DamDangTim = Trim(HMid(LineRec, 41, 35, False))
                DamDangJo = Trim(HMid(LineRec, 76, 35, False))
                DamDangName = Trim(HMid(LineRec, 111, 35, False))
                Tel = Trim(HMid(LineRec, 146, 20, False))
                ' MilYun starts at 166, after Tel (146 to 165).
                MilYun = Trim(HMid(LineRec, 166, 5, False))
                SuName = Trim(HMid(LineRec, 171, 20, False))
                SaupKiHo = Trim(HMid(LineRec, 191, 8, False))
                BonHwanKumak = Trim(HMid(LineRec, 199, 10, False))
                BonAddKumak = Trim(HMid(LineRec, 209, 10, False))
                JinYuhyung = Trim(HMid(LineRec, 219, 2, False))
                JungNo = Trim(HMid(LineRec, 221, 20, False))
                ChoJin = Trim(HMid(LineRec, 241, 10, False))
                JaeJin = Trim(HMid(LineRec, 251, 10, False))
                CChongKumak = Trim(HMid(LineRec, 261, 10, False))
                CBonInkumak = Trim(HMid(LineRec, 271, 10, False))
                CCtKumak = Trim(HMid(LineRec, 281, 10, False))
                CChungKumak = Trim(HMid(LineRec, 291, 10, False))
                ' As in 060, Jo1Kumak and Jo2Kumak come before Gubun, here at 301 and 311, with
                ' Gubun at 321.
                Jo1Kumak = Trim(HMid(LineRec, 301, 10, False))
                Jo2Kumak = Trim(HMid(LineRec, 311, 10, False))
                Gubun = Trim(HMid(LineRec, 321, 1, False))
                ' The second amount group runs from SChongKumak at 322 to SSimsakumak ending at
                ' 371, and it has no SSangKumak slot.
                SChongKumak = Trim(HMid(LineRec, 322, 10, False))
                SBonInKumak = Trim(HMid(LineRec, 332, 10, False))
                SBokumak = Trim(HMid(LineRec, 342, 10, False))
                SSutakKumak = Trim(HMid(LineRec, 352, 10, False))
                SSimsakumak = Trim(HMid(LineRec, 362, 10, False))
                ChoJinHaeSu = Trim(HMid(LineRec, 372, 2, False))
                ChoGasanHaesu = Trim(HMid(LineRec, 374, 2, False))
                JaeJinhaesu = Trim(HMid(LineRec, 376, 2, False))
                JaeGasanhaesu = Trim(HMid(LineRec, 378, 2, False))
                NaeWonIlsu = Trim(HMid(LineRec, 380, 3, False))
                ToYaKilsu = Trim(HMid(LineRec, 383, 3, False))
                CheRhaeSu = Trim(HMid(LineRec, 386, 3, False))
                GaesiIl = Trim(HMid(LineRec, 389, 8, False))
                SpecialKiho = Trim(HMid(LineRec, 397, 4, False))
                JusKCode = Trim(HMid(LineRec, 401, 5, False))
                ' Bigo starts at 406, so a full default-layout record is 2155 positions long.
                Bigo = Trim(HMid(LineRec, 406, 1750, False))

                ' CNum is not in this layout. It is looked up from JupNum instead, and the result
                ' is what goes into both the header update and the f0202 row.
                CNum = ChungguNORead(JupNum)

                ' This update uses the same statement as the 060 branch, with the same rule that
                ' only a header whose jupnum is still empty is filled.
                Sql = " UPDATE f0201 SET "
                Sql += " f0201_jupnum = '" & SqlStr(JupNum) & "', "
                Sql += " f0201_mcnum = '" & SqlStr(McNum) & "', "
                Sql += " f0201_chilyun = '" & SqlStr(ChiLyun) & "', "
                ' CNum here is the value returned by ChungguNORead. The same value is written into
                ' the f0202 row and used by the closing DELETE.
                Sql += " f0201_cnum = '" & SqlStr(CNum) & "', "
                Sql += " f0201_gigan = '" & SqlStr(GiGan) & "', "
                Sql += " f0201_bojonggubun = '" & SqlStr(BoJongGuBun) & "', "
                Sql += " f0201_damdangtim = '" & SqlStr(DamDangTim) & "', "
                Sql += " f0201_damdangjo = '" & SqlStr(DamDangJo) & "', "
                Sql += " f0201_damdangname = '" & SqlStr(DamDangName) & "', "
                Sql += " f0201_tel = '" & SqlStr(Tel) & "' "
                Sql += " WHERE f0201_schasu = '" & SqlStr(ChaSu) & "' "
                Sql += " AND f0201_jupnum = '' "
                ' This update runs before the header read-back below. For a default-layout version
                ' at or above "061", such as "070", the read-back sees the values this update just
                ' wrote whenever it filled the header.
                My_EXECUTE(myCon, Sql, WSREC.DBDir)

        End Select

        ' Layouts from 061 on carry no GiGan, BoJongGuBun, DamDangTim, DamDangName or Tel, so
        ' these five are copied from the claim header. The copy applies to every version at or
        ' above "061" as text, whichever branch parsed it, and it replaces any value that branch
        ' read. Versions 060 and below keep the values read from the record itself. DamDangJo is
        ' not taken from the header; it keeps what the record supplied, or "" when the layout has
        ' no such field.
        If Trim(VerNo) >= "061" Then
            ' The query has no ORDER BY, so when several header rows share the ChaSu, nothing
            ' fixes which one comes first.
            SqlF0201 = " SELECT * FROM f0201 "
            SqlF0201 += vbCrLf & " WHERE f0201_schasu = '" & SqlStr(ChaSu) & "' "
            dt = My_SELECT(myCon, SqlF0201, "")

            ' With no header row for this ChaSu, the five fields keep the empty values set before
            ' the Select, and those empty values are stored.
            If dt.Rows.Count > 0 Then
                ' Only the first returned row is used, even if the header table holds more than
                ' one row for the ChaSu.
                Dim resultF201() As DataRow = dt.Select()
                ' Concatenating with "" turns a DBNull column into "" before Trim, so a null
                ' header field is stored as an empty string.
                GiGan = Trim(resultF201(0)("f0201_gigan") & "")
                BoJongGuBun = Trim(resultF201(0)("f0201_bojonggubun") & "")
                DamDangTim = Trim(resultF201(0)("f0201_damdangtim") & "")
                DamDangName = Trim(resultF201(0)("f0201_damdangname") & "")
                Tel = Trim(resultF201(0)("f0201_tel") & "")
            End If
        End If

        ' A numeric MilYun is stored zero-padded to five digits. For example, "42" becomes "00042"
        ' and "123" becomes "00123". A non-numeric MilYun is stored as read.
        If IsNumeric(MilYun) Then
            ' Longer values are not cut, so "123456" stays "123456". A negative value keeps its
            ' sign in front of the padding, so "-42" becomes "-00042".
            MilYun = Format(Val(MilYun), "00000")
        End If

        ' Every amount and count is written into the statement without quotes, so each must be
        ' numeric text. A field that is blank after Trim, or that does not parse as a number,
        ' becomes "0". A field the chosen layout does not carry is also "0", so for example a 060
        ' record stores 0 in every Cp and Sp amount.
        If IsNumeric(BonHwanKumak) = False Then BonHwanKumak = CStr(0)
        If IsNumeric(BonAddKumak) = False Then BonAddKumak = CStr(0)
        If IsNumeric(ChoJin) = False Then ChoJin = CStr(0)
        If IsNumeric(JaeJin) = False Then JaeJin = CStr(0)
        If IsNumeric(CChongKumak) = False Then CChongKumak = CStr(0)
        If IsNumeric(CBonInkumak) = False Then CBonInkumak = CStr(0)
        If IsNumeric(CSangKumak) = False Then CSangKumak = CStr(0)
        If IsNumeric(CCtKumak) = False Then CCtKumak = CStr(0)
        If IsNumeric(CChungKumak) = False Then CChungKumak = CStr(0)
        If IsNumeric(Jo1Kumak) = False Then Jo1Kumak = CStr(0)
        If IsNumeric(Jo2Kumak) = False Then Jo2Kumak = CStr(0)
        If IsNumeric(SChongKumak) = False Then SChongKumak = CStr(0)
        If IsNumeric(SBonInKumak) = False Then SBonInKumak = CStr(0)
        If IsNumeric(SSangKumak) = False Then SSangKumak = CStr(0)
        If IsNumeric(SBokumak) = False Then SBokumak = CStr(0)
        If IsNumeric(SSutakKumak) = False Then SSutakKumak = CStr(0)
        If IsNumeric(SSimsakumak) = False Then SSimsakumak = CStr(0)
        If IsNumeric(ChoJinHaeSu) = False Then ChoJinHaeSu = CStr(0)
        If IsNumeric(ChoGasanHaesu) = False Then ChoGasanHaesu = CStr(0)
        If IsNumeric(JaeJinhaesu) = False Then JaeJinhaesu = CStr(0)
        If IsNumeric(JaeGasanhaesu) = False Then JaeGasanhaesu = CStr(0)
        If IsNumeric(NaeWonIlsu) = False Then NaeWonIlsu = CStr(0)
        If IsNumeric(ToYaKilsu) = False Then ToYaKilsu = CStr(0)
        If IsNumeric(CheRhaeSu) = False Then CheRhaeSu = CStr(0)
        If IsNumeric(MrikumaK) = False Then MrikumaK = CStr(0)
        If IsNumeric(CJaeryokuMak) = False Then CJaeryokuMak = CStr(0)
        If IsNumeric(CAChongKumak) = False Then CAChongKumak = CStr(0)
        If IsNumeric(CChong) = False Then CChong = CStr(0)
        If IsNumeric(CAChong) = False Then CAChong = CStr(0)
        If IsNumeric(CBChong) = False Then CBChong = CStr(0)
        If IsNumeric(CBChung) = False Then CBChung = CStr(0)
        If IsNumeric(SChong) = False Then SChong = CStr(0)
        If IsNumeric(SBChung) = False Then SBChung = CStr(0)
        If IsNumeric(SsBChung) = False Then SsBChung = CStr(0)
        If IsNumeric(CJiwon) = False Then CJiwon = CStr(0)
        If IsNumeric(SJiwon) = False Then SJiwon = CStr(0)
        If IsNumeric(CJangKumak) = False Then CJangKumak = CStr(0)
        If IsNumeric(SJangKumak) = False Then SJangKumak = CStr(0)
        If IsNumeric(CDrugMargin) = False Then CDrugMargin = CStr(0)
        If IsNumeric(CSChong) = False Then CSChong = CStr(0)
        If IsNumeric(SDrugMargin) = False Then SDrugMargin = CStr(0)
        If IsNumeric(SsChong) = False Then SsChong = CStr(0)
        If IsNumeric(SJaeryokuMak) = False Then SJaeryokuMak = CStr(0)
        If IsNumeric(SAChongKumak) = False Then SAChongKumak = CStr(0)
        ' BhBonMinus and the fields after it come only from 085 or later layouts, so for older
        ' versions they reach this point as the reset "0".
        If IsNumeric(BhBonMinus) = False Then BhBonMinus = CStr(0)
        If IsNumeric(BhBonAdd) = False Then BhBonAdd = CStr(0)
        If IsNumeric(CBhBonKumak) = False Then CBhBonKumak = CStr(0)
        If IsNumeric(SBhBonKumak) = False Then SBhBonKumak = CStr(0)
        If IsNumeric(pBonMinus) = False Then pBonMinus = CStr(0)
        If IsNumeric(pBonAdd) = False Then pBonAdd = CStr(0)
        If IsNumeric(CpChongkumak) = False Then CpChongkumak = CStr(0)
        If IsNumeric(CpBonkumak) = False Then CpBonkumak = CStr(0)
        If IsNumeric(CpChungkumak) = False Then CpChungkumak = CStr(0)
        If IsNumeric(CpbChungkumak) = False Then CpbChungkumak = CStr(0)
        If IsNumeric(SpChongkumak) = False Then SpChongkumak = CStr(0)
        If IsNumeric(SpBonkumak) = False Then SpBonkumak = CStr(0)
        If IsNumeric(SpChungkumak) = False Then SpChungkumak = CStr(0)
        If IsNumeric(SpbChungkumak) = False Then SpbChungkumak = CStr(0)
        If IsNumeric(SBonMinus) = False Then SBonMinus = CStr(0)
        If IsNumeric(SBonAdd) = False Then SBonAdd = CStr(0)

        ' Bigo is the only field passed through modCommon.GetStr, and this happens before SqlStr
        ' escapes it for the statement.
        Bigo = modCommon.GetStr(Bigo, 0)

        ' REPLACE is MySQL's delete-then-insert on a duplicate primary or unique key. If f0202 has
        ' such a key, loading the same record again replaces the earlier row instead of adding
        ' another. Without such a key, every call adds a new row.
        Sql = " REPLACE INTO f0202 "
        ' The column list names 82 columns, and the VALUES part supplies 82 values. The two are
        ' broken across lines at different points, so compare them by position count, not line by
        ' line. A column added in one must be added at the same position in the other.
        Sql += " ( f0202_schasu, f0202_jupnum, f0202_mcnum, f0202_chilyun, f0202_cnum, f0202_milyun, f0202_gigan, f0202_bojonggubun, f0202_damdangtim, f0202_damdangjo, f0202_damdangname, "
        Sql += " f0202_tel, f0202_suname , f0202_saupkiho, f0202_bonhwankumak, f0202_bonaddkumak, f0202_jinyuhyung, f0202_jungno, f0202_chojin, f0202_jaejin, f0202_cchongkumak, "
        Sql += " f0202_cboninkumak, f0202_csangkumak, f0202_cctkumak, f0202_cchungkumak, f0202_jo1kumak, f0202_jo2kumak, f0202_gubun, f0202_schongkumak, f0202_sboninkumak, f0202_ssangkumak, "
        Sql += " f0202_sbokumak, f0202_ssutakkumak, f0202_ssimsakumak, f0202_chojinhaesu, f0202_jaejinhaesu, f0202_chogasanhaesu, f0202_jaegasanhaesu, f0202_naewonilsu, f0202_toyakilsu, "
        Sql += " f0202_cherhaesu, f0202_gaesiil, f0202_specialkiho, f0202_juskcode, f0202_bigo, f0202_mrikumak, f0202_cchong, f0202_cachong, f0202_cbchong, f0202_cbchung, f0202_schong, "
        Sql += " f0202_sbchung, f0202_ssbchung, f0202_gongsang, f0202_cjiwon, f0202_sjiwon, f0202_cjangkumak, f0202_sjangkumak, f0202_cdrugmargin, f0202_cschong, f0202_sdrugmargin, "
        Sql += " f0202_sschong, f0202_cjaeryokumak, f0202_sjaeryokumak, f0202_cachongkumak, f0202_sachongkumak, f0202_bhbonminus, f0202_bhbonadd, f0202_cbhbonkumak, f0202_sbhbonkumak, "
        Sql += " f0202_pbonminus, f0202_pbonadd, f0202_cpchongkumak, f0202_cpbonkumak, f0202_cpchungkumak, f0202_cpbchungkumak, f0202_spchongkumak, f0202_spbonkumak, f0202_spchungkumak, "
        Sql += " f0202_spbchungkumak, f0202_sbonminus, f0202_sbonadd )"
        Sql += " VALUES ( "
        ' Values must stay in exactly the same order as the column list above, because they are
        ' matched by position. Text fields go through SqlStr and are wrapped in single quotes.
        ' Amounts and counts are concatenated bare, which is why each of them was forced to a
        ' numeric string first.
        Sql += " '" & SqlStr(ChaSu) & "', '" & SqlStr(JupNum) & "', '" & SqlStr(McNum) & "', '" & SqlStr(ChiLyun) & "', '" & SqlStr(CNum) & "', '" & SqlStr(MilYun) & "', '" & SqlStr(GiGan) & "', '" & SqlStr(BoJongGuBun) & "', "
        Sql += " '" & SqlStr(DamDangTim) & "', '" & SqlStr(DamDangJo) & "', '" & SqlStr(DamDangName) & "', '" & SqlStr(Tel) & "', '" & SqlStr(SuName) & "', '" & SqlStr(SaupKiHo) & "', " & BonHwanKumak & ", "
        Sql += " " & BonAddKumak & ", '" & SqlStr(JinYuhyung) & "', '" & SqlStr(JungNo) & "', " & ChoJin & ", " & JaeJin & ", " & CChongKumak & ", " & CBonInkumak & ", "
        Sql += " " & CSangKumak & ", " & CCtKumak & ", " & CChungKumak & ", " & Jo1Kumak & ", " & Jo2Kumak & ", '" & SqlStr(Gubun) & "', " & SChongKumak & ", " & SBonInKumak & ", "
        ' The column list orders the counts as chojinhaesu, jaejinhaesu, chogasanhaesu,
        ' jaegasanhaesu. The record reads them as ChoJinHaeSu, ChoGasanHaesu, JaeJinhaesu,
        ' JaeGasanhaesu. The values here follow the column list, not the record order.
        Sql += " " & SSangKumak & ", " & SBokumak & ", " & SSutakKumak & ", " & SSimsakumak & ", " & ChoJinHaeSu & ", " & JaeJinhaesu & ", " & ChoGasanHaesu & ", "
        Sql += " " & JaeGasanhaesu & ", " & NaeWonIlsu & ", " & ToYaKilsu & ", " & CheRhaeSu & ", '" & SqlStr(GaesiIl) & "', '" & SqlStr(SpecialKiho) & "', '" & SqlStr(JusKCode) & "', "
        ' Bigo is the 45th value and matches f0202_bigo, the 45th column (the fifth name on its
        ' line of the column list).
        Sql += " '" & SqlStr(Bigo) & "', " & MrikumaK & ", " & CChong & ", " & CAChong & ", " & CBChong & ", " & CBChung & ", " & SChong & ", " & SBChung & ", " & SsBChung & ", "
        ' Gongsang is quoted here, unlike the amounts around it, which is why it was left out of
        ' the numeric check.
        Sql += " '" & SqlStr(Gongsang) & "', " & CJiwon & ", " & SJiwon & ", " & CJangKumak & ", " & SJangKumak & ", " & CDrugMargin & ", " & CSChong & ", " & SDrugMargin & ", "
        Sql += " " & SsChong & ", " & CJaeryokuMak & ", " & SJaeryokuMak & ", " & CAChongKumak & ", " & SAChongKumak & ", " & BhBonMinus & ", " & BhBonAdd & ", " & CBhBonKumak & ", "
        Sql += " " & SBhBonKumak & ", " & pBonMinus & ", " & pBonAdd & ", " & CpChongkumak & ", " & CpBonkumak & ", " & CpChungkumak & ", " & CpbChungkumak & ", " & SpChongkumak & ", "
        Sql += " " & SpBonkumak & ", " & SpChungkumak & ", " & SpbChungkumak & ", " & SBonMinus & ", " & SBonAdd & " ) "

        My_EXECUTE(myCon, Sql, WSREC.DBDir)

        ' This runs after the insert on purpose. A record whose JinYuhyung came out blank is
        ' stored above and then removed here, together with any other blank-JinYuhyung row for the
        ' same ChaSu, JupNum and CNum. The net effect is that a row with an empty JinYuhyung is
        ' never left in f0202 after this method returns.
        Sql = " DELETE FROM f0202 "
        ' The delete matches on ChaSu, JupNum and CNum as they were just stored, including a CNum
        ' from ChungguNORead in the default layout. It therefore targets rows of this same claim
        ' only.
        Sql += " WHERE f0202_schasu = '" & SqlStr(ChaSu) & "' "
        Sql += " AND f0202_jupnum = '" & SqlStr(JupNum) & "' "
        Sql += " AND f0202_cnum = '" & SqlStr(CNum) & "' "
        Sql += " AND f0202_jinyuhyung = '' "
        My_EXECUTE(myCon, Sql, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' This escapes a text value so that quotes or backslashes inside it stay within the
    ''' single-quoted literal it is placed in. A Nothing value becomes an empty string before
    ''' escaping, so the caller always gets a string. Amounts and counts do not go through here;
    ''' they are written bare.
    ''' </summary>
    Private Shared Function SqlStr(ByVal value As String) As String
        ' The function is Shared and reads no form state, so every branch and statement in this
        ' class can use it the same way.
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function
End Class
