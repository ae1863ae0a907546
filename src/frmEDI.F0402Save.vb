Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports cspControls
Imports cspCalculate.CallEF
Imports cspModels.Models
Imports cspModels.Models.CspPubContext
Imports cspCalculateStructure.CalculateStructure
Imports cspModCommon
Imports Newtonsoft.Json
Imports FarPoint.Win.Spread
Imports DevExpress.XtraEditors
Imports cspModCommon.modCommon
Imports cspModComSpread.ComSpread


Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses one fixed-width F0402 record and writes it to table f0402 as a single REPLACE
    ''' statement. The field layout is chosen by the version F040VersionCheck returns for the
    ''' record's key fields. A record with no version is skipped. Every field is held as a String,
    ''' including the amounts and counts.
    ''' </summary>
    Private Sub F0402Save(ByVal LineRec As String)

        ' jchasu is the only field taken with HLeft instead of HMid, as the first 8 characters of
        ' the record. It is one of the four values handed to F040VersionCheck. No case assigns it
        ' again, so the trimmed value from before the version check is the one stored in
        ' f0402_jchasu.
        Dim FF0402_jchasu As String = ""
        ' tymd spans positions 9 to 16. Each case rereads it from the same start and width, so the
        ' value passed to F040VersionCheck is also the value written, whatever layout is chosen.
        Dim FF0402_tymd As String = ""
        ' jupsuno, positions 17 to 23, is used twice. It is a key for F040VersionCheck and, when
        ' the claim number is still blank, the argument to ChungguNORead near the end of the
        ' method.
        Dim FF0402_jupsuno As String = ""
        ' chilyun, positions 24 to 26, closes the key area. The next field, yeonno, starts at 27
        ' in every layout.
        Dim FF0402_chilyun As String = ""
        ' Every case reads yeonno at 27 for 10 characters, 063 included, because the layouts only
        ' begin to differ at 145. When no case matches the version it stays "" and is stored as an
        ' empty quoted string.
        Dim FF0402_yeonno As String = ""
        ' simsagubun is the single character at 37. After trimming it is either that one character
        ' or, when the position holds a space, "".
        Dim FF0402_simsagubun As String = ""
        ' damdangbuseo, damdangjo and damdangja are three 35-character text fields laid end to
        ' end: 38 + 35 = 73 and 73 + 35 = 108, so the third ends at 142. All three are escaped and
        ' quoted in the SQL and are never checked for numbers.
        Dim FF0402_damdangbuseo As String = ""
        Dim FF0402_damdangjo As String = ""
        Dim FF0402_damdangja As String = ""
        ' damdangnumber is the 2 characters at 143 and 144. The field after it is where the
        ' layouts split: workcode in 064 and later, worknameD in 063.
        Dim FF0402_damdangnumber As String = ""
        ' worknameD is 50 characters long, at 147 to 196 from 064 on and at 145 to 194 in 063. It
        ' is text and is escaped and quoted.
        Dim FF0402_worknameD As String = ""
        ' damdangtel is 20 characters and the last header field: 197 + 20 − 1 = 216. The s block
        ' therefore starts at 217, or at 215 in 063, where everything is 2 earlier.
        Dim FF0402_damdangtel As String = ""
        ' The s-prefixed amounts are each 12 wide. Each goes into the SQL unquoted, so each is
        ' replaced by 0 whenever IsNumeric rejects it, before the statement is built.
        Dim FF0402_swhankumak As String = ""
        Dim FF0402_saddkumak As String = ""
        Dim FF0402_schongkumak As String = ""
        Dim FF0402_sbonkumak As String = ""
        Dim FF0402_ssangkumak As String = ""
        Dim FF0402_ssangchakumak As String = ""
        Dim FF0402_schungkumak As String = ""
        Dim FF0402_sbchung As String = ""
        Dim FF0402_ssimsakumak As String = ""
        Dim FF0402_ssutakkumak As String = ""
        ' sgunsu is a 10-wide count and, in every layout, the last field of the s block. The j
        ' block's first field, jwhankumak, always starts 10 characters after sgunsu does.
        Dim FF0402_sgunsu As String = ""
        ' In each layout, jwhankumak minus swhankumak gives the s block length. For example, 539 −
        ' 217 = 322 under 088, and 347 − 217 = 130 under 064 and 065.
        Dim FF0402_jwhankumak As String = ""
        Dim FF0402_jaddkumak As String = ""
        Dim FF0402_jchongkumak As String = ""
        Dim FF0402_jbonkumak As String = ""
        Dim FF0402_jsangkumak As String = ""
        Dim FF0402_jsangchakumak As String = ""
        Dim FF0402_jchungkumak As String = ""
        Dim FF0402_jbchung As String = ""
        Dim FF0402_jsimsakumak As String = ""
        Dim FF0402_jsutakkumak As String = ""
        ' jungsanchaek has no s counterpart. In every layout it directly follows jsutakkumak, for
        ' example at 743 + 12 = 755 under 088, or at 465 under 063.
        Dim FF0402_jungsanchaek As String = ""
        Dim FF0402_jgunsu As String = ""
        ' jungsankumak and jungsangunsu follow jgunsu. From 080 on, idrugmargin sits between them,
        ' so jungsangunsu starts 24 after jungsankumak (873 and 897 under 088). Before 080 it
        ' starts 12 after (537 and 549 under 069).
        Dim FF0402_jungsankumak As String = ""
        Dim FF0402_jungsangunsu As String = ""
        ' schajisu through schachung form the s visit block, and jchajisu through jchachung the j
        ' visit block. In every layout the j visit block starts 49 after the s one, for example at
        ' 859 and 908 under 087.
        Dim FF0402_schajisu As String = ""
        Dim FF0402_sjinhaesu As String = ""
        Dim FF0402_sjinilsu As String = ""
        Dim FF0402_sdoccnt As String = ""
        Dim FF0402_sjinkumak As String = ""
        Dim FF0402_schachung As String = ""
        Dim FF0402_jchajisu As String = ""
        Dim FF0402_jjinhaesu As String = ""
        Dim FF0402_jjinilsu As String = ""
        Dim FF0402_jdoccnt As String = ""
        Dim FF0402_jjinkumak As String = ""
        Dim FF0402_jchachung As String = ""
        ' chachaek is 12 characters between the j visit block and chamgo, so in each case chamgo
        ' starts at chachaek + 12. Under 087 that is 957 + 12 = 969; under 063 it is 607 + 12 =
        ' 619.
        Dim FF0402_chachaek As String = ""
        ' chamgo is the widest field at 1750 characters and the last one read. It is the only
        ' field passed through GetStr before being escaped and quoted.
        Dim FF0402_chamgo As String = ""
        ' VerNo decides whether the record is written at all and which case parses it. It is
        ' trimmed both for the blank test and for Select Case, and it is not itself written to
        ' f0402.
        Dim VerNo As String = ""
        ' Insert_Query is built by appending one piece after another. Nothing goes to the database
        ' until the single My_EXECUTE call at the end.
        Dim Insert_Query As String = ""
        ' No case reads chungguno from LineRec. It is passed to F040VersionCheck while still "".
        ' If it is blank after that, ChungguNORead supplies it from jupsuno. In both paths it is
        ' stored quoted.
        Dim FF0402_chungguno As String = ""
        ' Every case from 064 on reads workcode as the 2 characters at 145. The 063 case assigns
        ' "" explicitly, and a version with no case keeps the initial "".
        Dim FF0402_workcode As String = ""
        ' The declarations from sjiwon to jsbonadd hold the fields that only later layouts carry.
        ' They all receive "0" right after the version check, so a record in an older layout still
        ' supplies a number for each of their columns.
        Dim FF0402_sjiwon As String = ""
        Dim FF0402_jjiwon As String = ""
        Dim FF0402_sjangkumak As String = ""
        Dim FF0402_jjangkumak As String = ""
        Dim FF0402_sdrugmargin As String = ""
        Dim FF0402_sschong As String = ""
        Dim FF0402_jdrugmargin As String = ""
        Dim FF0402_jschong As String = ""
        Dim FF0402_idrugmargin As String = ""
        Dim FF0402_sachongkumak As String = ""
        Dim FF0402_jachongkumak As String = ""
        Dim FF0402_sbhbonminus As String = ""
        Dim FF0402_sbhbonadd As String = ""
        Dim FF0402_sbhbonkumak As String = ""
        Dim FF0402_jbhbonminus As String = ""
        Dim FF0402_jbhbonadd As String = ""
        Dim FF0402_jbhbonkumak As String = ""
        Dim FF0402_spbonminus As String = ""
        Dim FF0402_spbonadd As String = ""
        Dim FF0402_spchongkumak As String = ""
        Dim FF0402_spbonkumak As String = ""
        Dim FF0402_spchungkumak As String = ""
        Dim FF0402_spbchungkumak As String = ""
        Dim FF0402_jpbonminus As String = ""
        Dim FF0402_jpbonadd As String = ""
        Dim FF0402_jpchongkumak As String = ""
        Dim FF0402_jpbonkumak As String = ""
        Dim FF0402_jpchungkumak As String = ""
        Dim FF0402_jpbchungkumak As String = ""
        Dim FF0402_ssbonminus As String = ""
        Dim FF0402_ssbonadd As String = ""
        Dim FF0402_jsbonminus As String = ""
        Dim FF0402_jsbonadd As String = ""

        ' These four fields sit at the same positions in every layout: jchasu 1–8, tymd 9–16,
        ' jupsuno 17–23 and chilyun 24–26. That lets them be read before the version is known and
        ' passed in to find it. jchasu is not read again below.
        FF0402_jchasu = Trim(modCommon.HLeft(LineRec, 8, False))
        ' Every key field is trimmed, so spaces padding a fixed-width slot reach neither
        ' F040VersionCheck nor the table. For example, a 7-wide jupsuno slot holding "12345"
        ' followed by two spaces gives "12345".
        FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
        FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
        FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))

        ' FF0402_chungguno is passed here while still empty. If it is still blank after this call,
        ' it is looked up by receipt number further down.
        VerNo = F040VersionCheck(FF0402_jchasu, FF0402_tymd, FF0402_jupsuno, FF0402_chilyun, FF0402_chungguno)
        ' A blank version skips the whole record; nothing is parsed further and nothing is
        ' written.
        If Trim(VerNo) = "" Then Exit Sub

        ' Fields that only later layouts carry start at 0, so a record in an older layout stores 0
        ' for them. With Option Strict Off, the Integer 0 is held as the string "0" in these
        ' String variables.
        FF0402_sjiwon = 0 : FF0402_jjiwon = 0 : FF0402_sjangkumak = 0 : FF0402_jjangkumak = 0
        ' sdrugmargin, sschong, jdrugmargin and jschong are read only from 080 on. A 069 record,
        ' for example, reads sjangkumak at 277 but never sdrugmargin, which therefore keeps "0"
        ' and is stored as 0.
        FF0402_sdrugmargin = 0 : FF0402_sschong = 0 : FF0402_jdrugmargin = 0 : FF0402_jschong = 0
        ' idrugmargin is read from 080 on, but sachongkumak and jachongkumak only from 083 on, so
        ' records of 080 to 082 store 0 for the latter two.
        FF0402_idrugmargin = 0 : FF0402_sachongkumak = 0 : FF0402_jachongkumak = 0
        ' The three sbh and three jbh fields are read from 085 on. Records of 083 and earlier
        ' leave all six at "0".
        FF0402_sbhbonminus = 0 : FF0402_sbhbonadd = 0 : FF0402_sbhbonkumak = 0
        FF0402_jbhbonminus = 0 : FF0402_jbhbonadd = 0 : FF0402_jbhbonkumak = 0
        ' spbonminus, spbonadd and the sp and jp totals are read from 087 on. An 085 record keeps
        ' every one of them at "0".
        FF0402_spbonminus = 0 : FF0402_spbonadd = 0
        FF0402_spchongkumak = 0 : FF0402_spbonkumak = 0 : FF0402_spchungkumak = 0
        FF0402_spbchungkumak = 0 : FF0402_jpbonminus = 0 : FF0402_jpbonadd = 0
        FF0402_jpchongkumak = 0 : FF0402_jpbonkumak = 0 : FF0402_jpchungkumak = 0
        FF0402_jpbchungkumak = 0
        ' ssbonminus, ssbonadd, jsbonminus and jsbonadd are read only by the ">= 088" case, so
        ' every other layout stores 0 for them.
        FF0402_ssbonminus = 0 : FF0402_ssbonadd = 0 : FF0402_jsbonminus = 0 : FF0402_jsbonadd = 0

        ' Only the listed versions have a layout. A version that matches no case falls through
        ' with every layout field still blank, or still holding the zero defaults set above.
        ' Examples are "084", "086", "070" to "079", or anything below "063". The record is still
        ' written, with only the four key fields and the claim number filled.
        Select Case Trim(VerNo)

            ' Versions are compared as strings, not numbers. This holds up only because version
            ' codes are three zero-padded digits: "090" or "100" lands here because it sorts above
            ' "088". So does an unpadded "87" or "9", because its first character is greater than
            ' '0'. Select Case takes the first match, so a case for any newer layout has to go
            ' above this one.
            Case Is >= "088"
                ' In every case these three are reread at the same positions as before the version
                ' check, so their values do not change.
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                ' Every layout has the same shape. It starts with a header ending at 216 (214 in
                ' 063) and an s-prefixed block ending with the 10-character sgunsu. A j-prefixed
                ' block follows that mirrors the s block, with jungsanchaek added after
                ' jsutakkumak, and ends with jgunsu. Next come jungsankumak, idrugmargin (from 080
                ' on) and jungsangunsu, then two 49-character visit blocks, chachaek, and the
                ' 1750-character chamgo. Here the s block spans 217 to 538 (322 characters) and
                ' the j block 539 to 872 (334 = 322 + 12).
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                ' workcode at 145, 2 wide, pushes worknameD to 147 and damdangtel to 197. The 063
                ' case has no such read, which is why its later positions are 2 lower.
                FF0402_workcode = Trim(modCommon.HMid(LineRec, 145, 2, False))
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 147, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 197, 20, False))
                ' Positions are 1-based, and each field starts where the previous one ends (217 +
                ' 12 = 229). A wrong width on one line therefore shifts every field after it in
                ' that case.
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 217, 12, False))
                ' sbhbonminus at 229 directly follows swhankumak (217 + 12) in 085, 087 and here.
                ' In 083 and earlier, saddkumak takes position 229 instead.
                FF0402_sbhbonminus = Trim(modCommon.HMid(LineRec, 229, 12, False))
                ' spbonminus at 241 is read from 087 on. It precedes the new ssbonminus, so the ss
                ' field lands at 253.
                FF0402_spbonminus = Trim(modCommon.HMid(LineRec, 241, 12, False))
                ' New in 088 are ssbonminus here, ssbonadd at 301, and jsbonminus and jsbonadd in
                ' the j block. These are four more 12-character fields than in 087. Everything
                ' after the first of them moves 12 or more characters later, for a total shift of
                ' 4 × 12 = 48. For example, chamgo moves from 969 to 1017.
                FF0402_ssbonminus = Trim(modCommon.HMid(LineRec, 253, 12, False))
                ' saddkumak lands at 265 here, 253 under 087, 241 under 085 and 229 under 083 and
                ' earlier. Each of those layouts inserts one more deduction field ahead of it.
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 265, 12, False))
                FF0402_sbhbonadd = Trim(modCommon.HMid(LineRec, 277, 12, False))
                FF0402_spbonadd = Trim(modCommon.HMid(LineRec, 289, 12, False))
                FF0402_ssbonadd = Trim(modCommon.HMid(LineRec, 301, 12, False))
                ' schongkumak at 313 is the first s field after all the deduction and addition
                ' fields. It sits 24 later than under 087 (289), because both ssbonminus and
                ' ssbonadd precede it.
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 313, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 325, 12, False))
                ' sjiwon at 337 and sjangkumak at 349 follow sbonkumak in the same order as under
                ' 066 and 069, only shifted later.
                FF0402_sjiwon = Trim(modCommon.HMid(LineRec, 337, 12, False))
                FF0402_sjangkumak = Trim(modCommon.HMid(LineRec, 349, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 361, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 373, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 385, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 397, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 409, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 421, 12, False))
                ' After ssutakkumak come sdrugmargin, sschong and sachongkumak, then sbhbonkumak
                ' and the four sp totals. That order runs from 433 to 528 with no gaps.
                FF0402_sdrugmargin = Trim(modCommon.HMid(LineRec, 433, 12, False))
                FF0402_sschong = Trim(modCommon.HMid(LineRec, 445, 12, False))
                FF0402_sachongkumak = Trim(modCommon.HMid(LineRec, 457, 12, False))
                FF0402_sbhbonkumak = Trim(modCommon.HMid(LineRec, 469, 12, False))
                FF0402_spchongkumak = Trim(modCommon.HMid(LineRec, 481, 12, False))
                FF0402_spbonkumak = Trim(modCommon.HMid(LineRec, 493, 12, False))
                FF0402_spchungkumak = Trim(modCommon.HMid(LineRec, 505, 12, False))
                ' spbchungkumak at 517 ends at 528, so sgunsu starts at 529.
                FF0402_spbchungkumak = Trim(modCommon.HMid(LineRec, 517, 12, False))
                ' The counts sgunsu, jgunsu and jungsangunsu are 10 wide, not 12, so the next
                ' field starts 10 later (529 + 10 = 539).
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 529, 10, False))
                ' jwhankumak at 539 opens the j block. Up to jsutakkumak, each j field lies
                ' exactly 322 after its s counterpart; for example, ssbonminus is at 253 and
                ' jsbonminus at 575.
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 539, 12, False))
                FF0402_jbhbonminus = Trim(modCommon.HMid(LineRec, 551, 12, False))
                FF0402_jpbonminus = Trim(modCommon.HMid(LineRec, 563, 12, False))
                FF0402_jsbonminus = Trim(modCommon.HMid(LineRec, 575, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 587, 12, False))
                FF0402_jbhbonadd = Trim(modCommon.HMid(LineRec, 599, 12, False))
                FF0402_jpbonadd = Trim(modCommon.HMid(LineRec, 611, 12, False))
                FF0402_jsbonadd = Trim(modCommon.HMid(LineRec, 623, 12, False))
                ' jchongkumak at 635 = schongkumak 313 + 322, the same offset as every earlier j
                ' field in this layout.
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 635, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 647, 12, False))
                FF0402_jjiwon = Trim(modCommon.HMid(LineRec, 659, 12, False))
                FF0402_jjangkumak = Trim(modCommon.HMid(LineRec, 671, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 683, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 695, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 707, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 719, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 731, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 743, 12, False))
                ' jungsanchaek exists only in the j block; the s block has no counterpart. This is
                ' why the j block is 12 characters longer than the s block in every layout.
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 755, 12, False))
                ' After jungsanchaek the offset grows to 334: jdrugmargin 767 = sdrugmargin 433 +
                ' 334, and jgunsu 863 = sgunsu 529 + 334.
                FF0402_jdrugmargin = Trim(modCommon.HMid(LineRec, 767, 12, False))
                FF0402_jschong = Trim(modCommon.HMid(LineRec, 779, 12, False))
                FF0402_jachongkumak = Trim(modCommon.HMid(LineRec, 791, 12, False))
                FF0402_jbhbonkumak = Trim(modCommon.HMid(LineRec, 803, 12, False))
                FF0402_jpchongkumak = Trim(modCommon.HMid(LineRec, 815, 12, False))
                FF0402_jpbonkumak = Trim(modCommon.HMid(LineRec, 827, 12, False))
                FF0402_jpchungkumak = Trim(modCommon.HMid(LineRec, 839, 12, False))
                FF0402_jpbchungkumak = Trim(modCommon.HMid(LineRec, 851, 12, False))
                ' jgunsu runs from 863 to 872, so jungsankumak begins at 873.
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 863, 10, False))
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 873, 12, False))
                ' idrugmargin, from 885 to 896, is a single field with neither an s nor a j
                ' prefix. Every layout from 080 on reads it at this point in the sequence.
                FF0402_idrugmargin = Trim(modCommon.HMid(LineRec, 885, 12, False))
                ' jungsangunsu runs 897 + 10 = 907, which is where the s visit block starts.
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 897, 10, False))
                ' Each visit block is schajisu 8, sjinhaesu 7, sjinilsu 6 and sdoccnt 4, followed
                ' by two 12-character amounts. That gives 8 + 7 + 6 + 4 + 12 + 12 = 49, so the j
                ' visit block starts 49 later, at 956.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 907, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 915, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 922, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 928, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 932, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 944, 12, False))
                ' jchajisu at 956 = 907 + 49 starts the j visit block.
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 956, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 964, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 971, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 977, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 981, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 993, 12, False))
                ' chachaek at 1005 follows jchachung (993 + 12) and equals 956 + 49.
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 1005, 12, False))
                ' chamgo is the last field, 1750 characters long. Under 088 it ends at position
                ' 1017 + 1750 − 1 = 2766.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 1017, 1750, False))

            ' Select Case tries cases from the top, so "087" is compared only after ">= 088" has
            ' failed, and it must match the trimmed version exactly. This layout lacks ssbonminus,
            ' ssbonadd, jsbonminus and jsbonadd, which keep "0".
            Case "087"
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                ' The header from yeonno to damdangtel is read at the same positions as under 088,
                ' ending at 216.
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                FF0402_workcode = Trim(modCommon.HMid(LineRec, 145, 2, False))
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 147, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 197, 20, False))
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 217, 12, False))
                FF0402_sbhbonminus = Trim(modCommon.HMid(LineRec, 229, 12, False))
                ' 087 adds spbonminus, spbonadd and the four sp totals on each side compared with
                ' 085. That is 6 × 12 × 2 = 144 extra characters, so chamgo moves from 825 to 969.
                FF0402_spbonminus = Trim(modCommon.HMid(LineRec, 241, 12, False))
                ' With no ssbonminus, saddkumak sits at 253 here, 12 earlier than under 088.
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 253, 12, False))
                FF0402_sbhbonadd = Trim(modCommon.HMid(LineRec, 265, 12, False))
                FF0402_spbonadd = Trim(modCommon.HMid(LineRec, 277, 12, False))
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 289, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 301, 12, False))
                FF0402_sjiwon = Trim(modCommon.HMid(LineRec, 313, 12, False))
                FF0402_sjangkumak = Trim(modCommon.HMid(LineRec, 325, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 337, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 349, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 361, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 373, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 385, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 397, 12, False))
                FF0402_sdrugmargin = Trim(modCommon.HMid(LineRec, 409, 12, False))
                FF0402_sschong = Trim(modCommon.HMid(LineRec, 421, 12, False))
                FF0402_sachongkumak = Trim(modCommon.HMid(LineRec, 433, 12, False))
                FF0402_sbhbonkumak = Trim(modCommon.HMid(LineRec, 445, 12, False))
                FF0402_spchongkumak = Trim(modCommon.HMid(LineRec, 457, 12, False))
                FF0402_spbonkumak = Trim(modCommon.HMid(LineRec, 469, 12, False))
                FF0402_spchungkumak = Trim(modCommon.HMid(LineRec, 481, 12, False))
                FF0402_spbchungkumak = Trim(modCommon.HMid(LineRec, 493, 12, False))
                ' sgunsu, from 505 to 514, ends the s block, which is 514 − 217 + 1 = 298
                ' characters, 24 fewer than under 088.
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 505, 10, False))
                ' jwhankumak at 515 = 217 + 298. The j block runs to 824, which is 310 characters,
                ' or 298 + 12 for jungsanchaek.
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 515, 12, False))
                FF0402_jbhbonminus = Trim(modCommon.HMid(LineRec, 527, 12, False))
                FF0402_jpbonminus = Trim(modCommon.HMid(LineRec, 539, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 551, 12, False))
                FF0402_jbhbonadd = Trim(modCommon.HMid(LineRec, 563, 12, False))
                FF0402_jpbonadd = Trim(modCommon.HMid(LineRec, 575, 12, False))
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 587, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 599, 12, False))
                FF0402_jjiwon = Trim(modCommon.HMid(LineRec, 611, 12, False))
                FF0402_jjangkumak = Trim(modCommon.HMid(LineRec, 623, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 635, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 647, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 659, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 671, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 683, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 695, 12, False))
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 707, 12, False))
                FF0402_jdrugmargin = Trim(modCommon.HMid(LineRec, 719, 12, False))
                FF0402_jschong = Trim(modCommon.HMid(LineRec, 731, 12, False))
                FF0402_jachongkumak = Trim(modCommon.HMid(LineRec, 743, 12, False))
                FF0402_jbhbonkumak = Trim(modCommon.HMid(LineRec, 755, 12, False))
                FF0402_jpchongkumak = Trim(modCommon.HMid(LineRec, 767, 12, False))
                FF0402_jpbonkumak = Trim(modCommon.HMid(LineRec, 779, 12, False))
                FF0402_jpchungkumak = Trim(modCommon.HMid(LineRec, 791, 12, False))
                FF0402_jpbchungkumak = Trim(modCommon.HMid(LineRec, 803, 12, False))
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 815, 10, False))
                ' jungsankumak at 825, idrugmargin at 837 and jungsangunsu at 849 keep the same
                ' 12-and-12 spacing as under 088, 48 characters earlier.
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 825, 12, False))
                FF0402_idrugmargin = Trim(modCommon.HMid(LineRec, 837, 12, False))
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 849, 10, False))
                ' The s visit block runs from 859 to 907 and the j visit block from 908 to 956.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 859, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 867, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 874, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 880, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 884, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 896, 12, False))
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 908, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 916, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 923, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 929, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 933, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 945, 12, False))
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 957, 12, False))
                ' 969 + 1750 − 1 = 2718 is the last position this layout reads.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 969, 1750, False))

            ' Compared with 087, this layout lacks spbonminus, spbonadd, the sp and jp totals and
            ' the ss and js fields. All of those stay "0".
            Case "085"
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                FF0402_workcode = Trim(modCommon.HMid(LineRec, 145, 2, False))
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 147, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 197, 20, False))
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 217, 12, False))
                ' 085 adds sbhbonminus, sbhbonadd and sbhbonkumak on each side compared with 083.
                ' That is 3 × 12 × 2 = 72 extra characters, so chamgo moves from 753 to 825.
                FF0402_sbhbonminus = Trim(modCommon.HMid(LineRec, 229, 12, False))
                ' saddkumak follows sbhbonminus at 241, 12 earlier than under 087.
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 241, 12, False))
                FF0402_sbhbonadd = Trim(modCommon.HMid(LineRec, 253, 12, False))
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 265, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 277, 12, False))
                FF0402_sjiwon = Trim(modCommon.HMid(LineRec, 289, 12, False))
                FF0402_sjangkumak = Trim(modCommon.HMid(LineRec, 301, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 313, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 325, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 337, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 349, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 361, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 373, 12, False))
                FF0402_sdrugmargin = Trim(modCommon.HMid(LineRec, 385, 12, False))
                FF0402_sschong = Trim(modCommon.HMid(LineRec, 397, 12, False))
                FF0402_sachongkumak = Trim(modCommon.HMid(LineRec, 409, 12, False))
                ' sbhbonkumak at 421 is the last s amount. No sp totals stand between it and
                ' sgunsu in this layout.
                FF0402_sbhbonkumak = Trim(modCommon.HMid(LineRec, 421, 12, False))
                ' sgunsu runs from 433 to 442, so the s block is 226 characters.
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 433, 10, False))
                ' jwhankumak at 443 = 217 + 226.
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 443, 12, False))
                FF0402_jbhbonminus = Trim(modCommon.HMid(LineRec, 455, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 467, 12, False))
                FF0402_jbhbonadd = Trim(modCommon.HMid(LineRec, 479, 12, False))
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 491, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 503, 12, False))
                FF0402_jjiwon = Trim(modCommon.HMid(LineRec, 515, 12, False))
                FF0402_jjangkumak = Trim(modCommon.HMid(LineRec, 527, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 539, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 551, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 563, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 575, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 587, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 599, 12, False))
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 611, 12, False))
                FF0402_jdrugmargin = Trim(modCommon.HMid(LineRec, 623, 12, False))
                FF0402_jschong = Trim(modCommon.HMid(LineRec, 635, 12, False))
                FF0402_jachongkumak = Trim(modCommon.HMid(LineRec, 647, 12, False))
                FF0402_jbhbonkumak = Trim(modCommon.HMid(LineRec, 659, 12, False))
                ' jgunsu at 671 follows jbhbonkumak at 659. The j block runs from 443 to 680, 238
                ' characters.
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 671, 10, False))
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 681, 12, False))
                ' idrugmargin at 693 sits between jungsankumak at 681 and jungsangunsu at 705.
                FF0402_idrugmargin = Trim(modCommon.HMid(LineRec, 693, 12, False))
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 705, 10, False))
                ' The s visit block starts at 715 and the j visit block at 764.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 715, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 723, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 730, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 736, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 740, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 752, 12, False))
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 764, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 772, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 779, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 785, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 789, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 801, 12, False))
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 813, 12, False))
                ' chamgo starts at 825 and ends at 2574.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 825, 1750, False))

            ' No sbh, jbh, sp, jp, ss or js field is read here, so all stay "0". With no deduction
            ' fields, saddkumak directly follows swhankumak.
            Case "083"
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                FF0402_workcode = Trim(modCommon.HMid(LineRec, 145, 2, False))
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 147, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 197, 20, False))
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 217, 12, False))
                ' saddkumak at 217 + 12 = 229 takes the position that 085 and later give to
                ' sbhbonminus.
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 229, 12, False))
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 241, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 253, 12, False))
                FF0402_sjiwon = Trim(modCommon.HMid(LineRec, 265, 12, False))
                FF0402_sjangkumak = Trim(modCommon.HMid(LineRec, 277, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 289, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 301, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 313, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 325, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 337, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 349, 12, False))
                FF0402_sdrugmargin = Trim(modCommon.HMid(LineRec, 361, 12, False))
                FF0402_sschong = Trim(modCommon.HMid(LineRec, 373, 12, False))
                ' 083 adds sachongkumak, and jachongkumak in the j block, compared with 080 to
                ' 082. That is 2 × 12 = 24 extra characters, so chamgo moves from 729 to 753.
                FF0402_sachongkumak = Trim(modCommon.HMid(LineRec, 385, 12, False))
                ' sgunsu at 397 ends the s block, which runs from 217 to 406, 190 characters.
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 397, 10, False))
                ' jwhankumak at 407 = 217 + 190.
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 407, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 419, 12, False))
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 431, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 443, 12, False))
                FF0402_jjiwon = Trim(modCommon.HMid(LineRec, 455, 12, False))
                FF0402_jjangkumak = Trim(modCommon.HMid(LineRec, 467, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 479, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 491, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 503, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 515, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 527, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 539, 12, False))
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 551, 12, False))
                FF0402_jdrugmargin = Trim(modCommon.HMid(LineRec, 563, 12, False))
                FF0402_jschong = Trim(modCommon.HMid(LineRec, 575, 12, False))
                ' jachongkumak at 587 is the last j amount before jgunsu at 599. The j block runs
                ' to 608, 202 characters.
                FF0402_jachongkumak = Trim(modCommon.HMid(LineRec, 587, 12, False))
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 599, 10, False))
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 609, 12, False))
                ' idrugmargin at 621 sits between jungsankumak at 609 and jungsangunsu at 633.
                FF0402_idrugmargin = Trim(modCommon.HMid(LineRec, 621, 12, False))
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 633, 10, False))
                ' The s visit block starts at 643 and the j visit block at 692.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 643, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 651, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 658, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 664, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 668, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 680, 12, False))
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 692, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 700, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 707, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 713, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 717, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 729, 12, False))
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 741, 12, False))
                ' chamgo starts at 753 and ends at 2502.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 753, 1750, False))

            ' Three version codes share one layout, and a comma list in Case matches any one of
            ' them. Nothing here reads sachongkumak, jachongkumak or any later field, so they stay
            ' "0".
            Case "080", "081", "082"
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                FF0402_workcode = Trim(modCommon.HMid(LineRec, 145, 2, False))
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 147, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 197, 20, False))
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 217, 12, False))
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 229, 12, False))
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 241, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 253, 12, False))
                FF0402_sjiwon = Trim(modCommon.HMid(LineRec, 265, 12, False))
                FF0402_sjangkumak = Trim(modCommon.HMid(LineRec, 277, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 289, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 301, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 313, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 325, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 337, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 349, 12, False))
                ' 080 to 082 add sdrugmargin, sschong, jdrugmargin, jschong and idrugmargin
                ' compared with 069. That is 5 × 12 = 60 extra characters, so chamgo moves from
                ' 669 to 729.
                FF0402_sdrugmargin = Trim(modCommon.HMid(LineRec, 361, 12, False))
                ' sschong at 373 is the last s amount, and sgunsu follows at 385.
                FF0402_sschong = Trim(modCommon.HMid(LineRec, 373, 12, False))
                ' The s block runs from 217 to 394, 178 characters, so jwhankumak begins at 395.
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 385, 10, False))
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 395, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 407, 12, False))
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 419, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 431, 12, False))
                FF0402_jjiwon = Trim(modCommon.HMid(LineRec, 443, 12, False))
                FF0402_jjangkumak = Trim(modCommon.HMid(LineRec, 455, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 467, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 479, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 491, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 503, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 515, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 527, 12, False))
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 539, 12, False))
                FF0402_jdrugmargin = Trim(modCommon.HMid(LineRec, 551, 12, False))
                FF0402_jschong = Trim(modCommon.HMid(LineRec, 563, 12, False))
                ' jgunsu at 575 follows jschong at 563. The j block runs from 395 to 584, 190
                ' characters.
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 575, 10, False))
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 585, 12, False))
                ' This is the earliest layout that reads idrugmargin, at 597. That moves
                ' jungsangunsu to 609, 24 after jungsankumak.
                FF0402_idrugmargin = Trim(modCommon.HMid(LineRec, 597, 12, False))
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 609, 10, False))
                ' The s visit block starts at 619 and the j visit block at 668.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 619, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 627, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 634, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 640, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 644, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 656, 12, False))
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 668, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 676, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 683, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 689, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 693, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 705, 12, False))
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 717, 12, False))
                ' chamgo starts at 729 and ends at 2478.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 729, 1750, False))

            ' 069 reads sjangkumak and jjangkumak but none of the 080 fields. sdrugmargin,
            ' sschong, jdrugmargin, jschong and idrugmargin therefore stay "0", as do all later
            ' fields.
            Case "069"
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                FF0402_workcode = Trim(modCommon.HMid(LineRec, 145, 2, False))
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 147, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 197, 20, False))
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 217, 12, False))
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 229, 12, False))
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 241, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 253, 12, False))
                FF0402_sjiwon = Trim(modCommon.HMid(LineRec, 265, 12, False))
                ' 069 adds sjangkumak, and jjangkumak in the j block, compared with 066 to 068.
                ' That is 24 extra characters, so chamgo moves from 645 to 669.
                FF0402_sjangkumak = Trim(modCommon.HMid(LineRec, 277, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 289, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 301, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 313, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 325, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 337, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 349, 12, False))
                ' sgunsu at 361 ends the s block at 370, 154 characters.
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 361, 10, False))
                ' jwhankumak at 371 = 217 + 154.
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 371, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 383, 12, False))
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 395, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 407, 12, False))
                FF0402_jjiwon = Trim(modCommon.HMid(LineRec, 419, 12, False))
                FF0402_jjangkumak = Trim(modCommon.HMid(LineRec, 431, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 443, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 455, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 467, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 479, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 491, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 503, 12, False))
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 515, 12, False))
                ' jgunsu at 527 ends the j block at 536, 166 characters.
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 527, 10, False))
                ' jungsankumak at 537 is followed directly by jungsangunsu at 549, with no
                ' idrugmargin slot between them.
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 537, 12, False))
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 549, 10, False))
                ' The s visit block starts at 559 and the j visit block at 608.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 559, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 567, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 574, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 580, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 584, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 596, 12, False))
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 608, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 616, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 623, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 629, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 633, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 645, 12, False))
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 657, 12, False))
                ' chamgo starts at 669 and ends at 2418.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 669, 1750, False))

            ' 066, 067 and 068 share a layout with sjiwon and jjiwon but without sjangkumak or
            ' jjangkumak. Those two stay "0", like every later field.
            Case "066", "067", "068"
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                FF0402_workcode = Trim(modCommon.HMid(LineRec, 145, 2, False))
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 147, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 197, 20, False))
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 217, 12, False))
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 229, 12, False))
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 241, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 253, 12, False))
                ' 066 to 068 add sjiwon and jjiwon compared with 064 and 065. That is 24 extra
                ' characters, so chamgo moves from 621 to 645.
                FF0402_sjiwon = Trim(modCommon.HMid(LineRec, 265, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 277, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 289, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 301, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 313, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 325, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 337, 12, False))
                ' sgunsu at 349 ends the s block at 358, 142 characters.
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 349, 10, False))
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 359, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 371, 12, False))
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 383, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 395, 12, False))
                ' jjiwon at 407 = sjiwon 265 + 142, the s block length of this layout.
                FF0402_jjiwon = Trim(modCommon.HMid(LineRec, 407, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 419, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 431, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 443, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 455, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 467, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 479, 12, False))
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 491, 12, False))
                ' jgunsu at 503 ends the j block at 512, 154 characters.
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 503, 10, False))
                ' jungsankumak is at 513 and jungsangunsu at 525.
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 513, 12, False))
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 525, 10, False))
                ' The s visit block starts at 535 and the j visit block at 584.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 535, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 543, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 550, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 556, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 560, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 572, 12, False))
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 584, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 592, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 599, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 605, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 609, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 621, 12, False))
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 633, 12, False))
                ' chamgo starts at 645 and ends at 2394.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 645, 1750, False))

            ' 064 and 065 share the oldest layout that carries workcode. sbonkumak at 253 is
            ' followed directly by ssangkumak at 265. sjiwon and every later field are absent and
            ' stay "0".
            Case "064", "065"
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                FF0402_workcode = Trim(modCommon.HMid(LineRec, 145, 2, False))
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 147, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 197, 20, False))
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 217, 12, False))
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 229, 12, False))
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 241, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 253, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 265, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 277, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 289, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 301, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 313, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 325, 12, False))
                ' sgunsu at 337 ends the s block at 346, 130 characters.
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 337, 10, False))
                ' jwhankumak at 347 = 217 + 130.
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 347, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 359, 12, False))
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 371, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 383, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 395, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 407, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 419, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 431, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 443, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 455, 12, False))
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 467, 12, False))
                ' jgunsu at 479 ends the j block at 488, 142 characters.
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 479, 10, False))
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 489, 12, False))
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 501, 10, False))
                ' The s visit block starts at 511 and the j visit block at 560.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 511, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 519, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 526, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 532, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 536, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 548, 12, False))
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 560, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 568, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 575, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 581, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 585, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 597, 12, False))
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 609, 12, False))
                ' chamgo starts at 621 and ends at 2370.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 621, 1750, False))

            ' 063 reads the same fields as 064 and 065 except workcode. Its s and j blocks have
            ' the same lengths, 130 and 142, but every field from worknameD on starts 2 earlier.
            Case "063"
                FF0402_tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                FF0402_jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                FF0402_chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                FF0402_yeonno = Trim(modCommon.HMid(LineRec, 27, 10, False))
                FF0402_simsagubun = Trim(modCommon.HMid(LineRec, 37, 1, False))
                FF0402_damdangbuseo = Trim(modCommon.HMid(LineRec, 38, 35, False))
                FF0402_damdangjo = Trim(modCommon.HMid(LineRec, 73, 35, False))
                FF0402_damdangja = Trim(modCommon.HMid(LineRec, 108, 35, False))
                FF0402_damdangnumber = Trim(modCommon.HMid(LineRec, 143, 2, False))
                ' 063 has no 2-character workcode. worknameD starts at 145 instead of 147, and
                ' every field after it sits 2 earlier than in 064. For example, chamgo starts at
                ' 619 instead of 621.
                FF0402_worknameD = Trim(modCommon.HMid(LineRec, 145, 50, False))
                FF0402_damdangtel = Trim(modCommon.HMid(LineRec, 195, 20, False))
                ' swhankumak at 215 = damdangtel 195 + 20.
                FF0402_swhankumak = Trim(modCommon.HMid(LineRec, 215, 12, False))
                FF0402_saddkumak = Trim(modCommon.HMid(LineRec, 227, 12, False))
                FF0402_schongkumak = Trim(modCommon.HMid(LineRec, 239, 12, False))
                FF0402_sbonkumak = Trim(modCommon.HMid(LineRec, 251, 12, False))
                FF0402_ssangkumak = Trim(modCommon.HMid(LineRec, 263, 12, False))
                FF0402_ssangchakumak = Trim(modCommon.HMid(LineRec, 275, 12, False))
                FF0402_schungkumak = Trim(modCommon.HMid(LineRec, 287, 12, False))
                FF0402_sbchung = Trim(modCommon.HMid(LineRec, 299, 12, False))
                FF0402_ssimsakumak = Trim(modCommon.HMid(LineRec, 311, 12, False))
                FF0402_ssutakkumak = Trim(modCommon.HMid(LineRec, 323, 12, False))
                ' sgunsu at 335 ends the s block at 344.
                FF0402_sgunsu = Trim(modCommon.HMid(LineRec, 335, 10, False))
                ' jwhankumak at 345 = 215 + 130.
                FF0402_jwhankumak = Trim(modCommon.HMid(LineRec, 345, 12, False))
                FF0402_jaddkumak = Trim(modCommon.HMid(LineRec, 357, 12, False))
                FF0402_jchongkumak = Trim(modCommon.HMid(LineRec, 369, 12, False))
                FF0402_jbonkumak = Trim(modCommon.HMid(LineRec, 381, 12, False))
                FF0402_jsangkumak = Trim(modCommon.HMid(LineRec, 393, 12, False))
                FF0402_jsangchakumak = Trim(modCommon.HMid(LineRec, 405, 12, False))
                FF0402_jchungkumak = Trim(modCommon.HMid(LineRec, 417, 12, False))
                FF0402_jbchung = Trim(modCommon.HMid(LineRec, 429, 12, False))
                FF0402_jsimsakumak = Trim(modCommon.HMid(LineRec, 441, 12, False))
                FF0402_jsutakkumak = Trim(modCommon.HMid(LineRec, 453, 12, False))
                FF0402_jungsanchaek = Trim(modCommon.HMid(LineRec, 465, 12, False))
                ' jgunsu at 477 ends the j block at 486.
                FF0402_jgunsu = Trim(modCommon.HMid(LineRec, 477, 10, False))
                ' jungsankumak is at 487 and jungsangunsu at 499, with no idrugmargin between
                ' them.
                FF0402_jungsankumak = Trim(modCommon.HMid(LineRec, 487, 12, False))
                FF0402_jungsangunsu = Trim(modCommon.HMid(LineRec, 499, 10, False))
                ' The s visit block starts at 509 and the j visit block at 558.
                FF0402_schajisu = Trim(modCommon.HMid(LineRec, 509, 8, False))
                FF0402_sjinhaesu = Trim(modCommon.HMid(LineRec, 517, 7, False))
                FF0402_sjinilsu = Trim(modCommon.HMid(LineRec, 524, 6, False))
                FF0402_sdoccnt = Trim(modCommon.HMid(LineRec, 530, 4, False))
                FF0402_sjinkumak = Trim(modCommon.HMid(LineRec, 534, 12, False))
                FF0402_schachung = Trim(modCommon.HMid(LineRec, 546, 12, False))
                FF0402_jchajisu = Trim(modCommon.HMid(LineRec, 558, 8, False))
                FF0402_jjinhaesu = Trim(modCommon.HMid(LineRec, 566, 7, False))
                FF0402_jjinilsu = Trim(modCommon.HMid(LineRec, 573, 6, False))
                FF0402_jdoccnt = Trim(modCommon.HMid(LineRec, 579, 4, False))
                FF0402_jjinkumak = Trim(modCommon.HMid(LineRec, 583, 12, False))
                FF0402_jchachung = Trim(modCommon.HMid(LineRec, 595, 12, False))
                FF0402_chachaek = Trim(modCommon.HMid(LineRec, 607, 12, False))
                ' chamgo starts at 619 and ends at 2368, the last position this layout reads.
                FF0402_chamgo = Trim(modCommon.HMid(LineRec, 619, 1750, False))

                ' The 063 layout has no workcode field, so an empty string is stored in
                ' f0402_workcode.
                FF0402_workcode = ""

        End Select

        ' Every amount and count is put into the SQL unquoted, so any field that is not numeric
        ' becomes 0. This includes a blank one, because an all-space field trims to "". Without
        ' this, a blank amount would leave an empty slot such as ", ," in VALUES. IsNumeric only
        ' filters and does not reformat, so a numeric field goes in exactly as read. For example,
        ' "000000012345" is inserted as 000000012345, which MySQL reads as 12345.
        If Not IsNumeric(FF0402_swhankumak) Then FF0402_swhankumak = 0
        If Not IsNumeric(FF0402_saddkumak) Then FF0402_saddkumak = 0
        If Not IsNumeric(FF0402_schongkumak) Then FF0402_schongkumak = 0
        If Not IsNumeric(FF0402_sbonkumak) Then FF0402_sbonkumak = 0
        If Not IsNumeric(FF0402_ssangkumak) Then FF0402_ssangkumak = 0
        If Not IsNumeric(FF0402_ssangchakumak) Then FF0402_ssangchakumak = 0
        If Not IsNumeric(FF0402_schungkumak) Then FF0402_schungkumak = 0
        If Not IsNumeric(FF0402_sbchung) Then FF0402_sbchung = 0
        If Not IsNumeric(FF0402_ssimsakumak) Then FF0402_ssimsakumak = 0
        If Not IsNumeric(FF0402_ssutakkumak) Then FF0402_ssutakkumak = 0
        ' sgunsu is 10 wide rather than 12 but is treated the same way. A blank or non-numeric
        ' count becomes 0, and a numeric one goes in as read.
        If Not IsNumeric(FF0402_sgunsu) Then FF0402_sgunsu = 0
        ' The j-block checks follow the s-block checks field for field, in the same order as the s
        ' list above.
        If Not IsNumeric(FF0402_jwhankumak) Then FF0402_jwhankumak = 0
        If Not IsNumeric(FF0402_jaddkumak) Then FF0402_jaddkumak = 0
        If Not IsNumeric(FF0402_jchongkumak) Then FF0402_jchongkumak = 0
        If Not IsNumeric(FF0402_jbonkumak) Then FF0402_jbonkumak = 0
        If Not IsNumeric(FF0402_jsangkumak) Then FF0402_jsangkumak = 0
        If Not IsNumeric(FF0402_jsangchakumak) Then FF0402_jsangchakumak = 0
        If Not IsNumeric(FF0402_jchungkumak) Then FF0402_jchungkumak = 0
        If Not IsNumeric(FF0402_jbchung) Then FF0402_jbchung = 0
        If Not IsNumeric(FF0402_jsimsakumak) Then FF0402_jsimsakumak = 0
        If Not IsNumeric(FF0402_jsutakkumak) Then FF0402_jsutakkumak = 0
        ' jungsanchaek has no s counterpart, so it is the one check in this run without a mirror
        ' among the s checks.
        If Not IsNumeric(FF0402_jungsanchaek) Then FF0402_jungsanchaek = 0
        If Not IsNumeric(FF0402_jgunsu) Then FF0402_jgunsu = 0
        ' jungsankumak and jungsangunsu sit outside both blocks but are unquoted numeric values
        ' like the rest, so they get the same 0 replacement.
        If Not IsNumeric(FF0402_jungsankumak) Then FF0402_jungsankumak = 0
        If Not IsNumeric(FF0402_jungsangunsu) Then FF0402_jungsangunsu = 0
        ' The two numbers passed to SosuGaesan add up to each field's width: 1 + 7 = 8 for
        ' chajisu, 4 + 2 = 6 for jinilsu, and 2 + 2 = 4 for doccnt. Text that is not numeric never
        ' reaches SosuGaesan; it becomes 0 instead. jinhaesu, 7 wide, is only checked for numeric
        ' and is not passed through SosuGaesan.
        If IsNumeric(FF0402_schajisu) Then
            ' The value SosuGaesan returns replaces schajisu. It is concatenated unquoted into
            ' VALUES between jungsangunsu and sjinhaesu, with no further check.
            FF0402_schajisu = SosuGaesan(FF0402_schajisu, 1, 7)
        Else
            FF0402_schajisu = 0
        End If
        If Not IsNumeric(FF0402_sjinhaesu) Then FF0402_sjinhaesu = 0
        If IsNumeric(FF0402_sjinilsu) Then
            ' sjinilsu comes from a 6-wide slot and is split 4 and 2. The result is stored back
            ' into the same String variable and used as it stands in the SQL.
            FF0402_sjinilsu = SosuGaesan(FF0402_sjinilsu, 4, 2)
        Else
            FF0402_sjinilsu = 0
        End If
        If IsNumeric(FF0402_sdoccnt) Then
            ' sdoccnt comes from a 4-wide slot, split 2 and 2. Like the two visit fields before
            ' it, it reaches VALUES unquoted.
            FF0402_sdoccnt = SosuGaesan(FF0402_sdoccnt, 2, 2)
        Else
            FF0402_sdoccnt = 0
        End If
        ' sjinkumak and schachung are the two 12-wide amounts of the s visit block. Like the block
        ' amounts, they are only filtered and go in as read.
        If Not IsNumeric(FF0402_sjinkumak) Then FF0402_sjinkumak = 0
        If Not IsNumeric(FF0402_schachung) Then FF0402_schachung = 0
        ' The j visit fields use the same width splits as the s fields above.
        If IsNumeric(FF0402_jchajisu) Then
            ' jchajisu goes through SosuGaesan with 1 and 7, exactly as schajisu does, and lands
            ' between jungsangunsu's s and j neighbours in VALUES after sjinkumak and schachung.
            FF0402_jchajisu = SosuGaesan(FF0402_jchajisu, 1, 7)
        Else
            FF0402_jchajisu = 0
        End If
        If Not IsNumeric(FF0402_jjinhaesu) Then FF0402_jjinhaesu = 0
        If IsNumeric(FF0402_jjinilsu) Then
            FF0402_jjinilsu = SosuGaesan(FF0402_jjinilsu, 4, 2)
        Else
            FF0402_jjinilsu = 0
        End If
        If IsNumeric(FF0402_jdoccnt) Then
            FF0402_jdoccnt = SosuGaesan(FF0402_jdoccnt, 2, 2)
        Else
            FF0402_jdoccnt = 0
        End If
        If Not IsNumeric(FF0402_jjinkumak) Then FF0402_jjinkumak = 0
        If Not IsNumeric(FF0402_jchachung) Then FF0402_jchachung = 0
        ' chachaek is the last field that every listed layout reads. This check ends the run of
        ' fields that depend only on the record, not on its version.
        If Not IsNumeric(FF0402_chachaek) Then FF0402_chachaek = 0
        ' These fields already hold "0" when the layout lacks them. The checks matter for layouts
        ' that do carry them but send a blank or non-numeric value.
        If Not IsNumeric(FF0402_sjiwon) Then FF0402_sjiwon = 0
        If Not IsNumeric(FF0402_jjiwon) Then FF0402_jjiwon = 0
        If Not IsNumeric(FF0402_sjangkumak) Then FF0402_sjangkumak = 0
        If Not IsNumeric(FF0402_jjangkumak) Then FF0402_jjangkumak = 0
        ' For a record of 080 or later, a blank drug-margin slot stores 0 here, the same value
        ' that a 069 record, which has no such slot, keeps from the defaults.
        If Not IsNumeric(FF0402_sdrugmargin) Then FF0402_sdrugmargin = 0
        If Not IsNumeric(FF0402_sschong) Then FF0402_sschong = 0
        If Not IsNumeric(FF0402_jdrugmargin) Then FF0402_jdrugmargin = 0
        If Not IsNumeric(FF0402_jschong) Then FF0402_jschong = 0
        ' idrugmargin has neither an s nor a j twin, so it is checked alone.
        If Not IsNumeric(FF0402_idrugmargin) Then FF0402_idrugmargin = 0
        If Not IsNumeric(FF0402_sachongkumak) Then FF0402_sachongkumak = 0
        If Not IsNumeric(FF0402_jachongkumak) Then FF0402_jachongkumak = 0
        ' The bh fields exist in 085 and later. For older layouts these checks see "0", which
        ' IsNumeric accepts, so nothing changes.
        If Not IsNumeric(FF0402_sbhbonminus) Then FF0402_sbhbonminus = 0
        If Not IsNumeric(FF0402_sbhbonadd) Then FF0402_sbhbonadd = 0
        If Not IsNumeric(FF0402_sbhbonkumak) Then FF0402_sbhbonkumak = 0
        If Not IsNumeric(FF0402_jbhbonminus) Then FF0402_jbhbonminus = 0
        If Not IsNumeric(FF0402_jbhbonadd) Then FF0402_jbhbonadd = 0
        If Not IsNumeric(FF0402_jbhbonkumak) Then FF0402_jbhbonkumak = 0
        ' The sp and jp fields exist from 087 on. An 087 or 088 record with a blank slot gets 0
        ' here.
        If Not IsNumeric(FF0402_spbonminus) Then FF0402_spbonminus = 0
        If Not IsNumeric(FF0402_spbonadd) Then FF0402_spbonadd = 0
        If Not IsNumeric(FF0402_spchongkumak) Then FF0402_spchongkumak = 0
        If Not IsNumeric(FF0402_spbonkumak) Then FF0402_spbonkumak = 0
        If Not IsNumeric(FF0402_spchungkumak) Then FF0402_spchungkumak = 0
        If Not IsNumeric(FF0402_spbchungkumak) Then FF0402_spbchungkumak = 0
        If Not IsNumeric(FF0402_jpbonminus) Then FF0402_jpbonminus = 0
        If Not IsNumeric(FF0402_jpbonadd) Then FF0402_jpbonadd = 0
        If Not IsNumeric(FF0402_jpchongkumak) Then FF0402_jpchongkumak = 0
        If Not IsNumeric(FF0402_jpbonkumak) Then FF0402_jpbonkumak = 0
        If Not IsNumeric(FF0402_jpchungkumak) Then FF0402_jpchungkumak = 0
        If Not IsNumeric(FF0402_jpbchungkumak) Then FF0402_jpbchungkumak = 0
        ' The ss and js fields come only from the ">= 088" case. For every other version these
        ' four checks see the default "0".
        If Not IsNumeric(FF0402_ssbonminus) Then FF0402_ssbonminus = 0
        If Not IsNumeric(FF0402_ssbonadd) Then FF0402_ssbonadd = 0
        If Not IsNumeric(FF0402_jsbonminus) Then FF0402_jsbonminus = 0
        If Not IsNumeric(FF0402_jsbonadd) Then FF0402_jsbonadd = 0

        ' GetStr replaces chamgo after all numeric checks and before the claim number lookup. The
        ' result is what is escaped and quoted as the 51st value.
        FF0402_chamgo = GetStr(FF0402_chamgo, 0)

        ' Filled from the receipt number only when the version check has left the claim number
        ' blank.
        If Trim(FF0402_chungguno) = "" Then
            ' ChungguNORead receives jupsuno as trimmed at 17 to 23. Every case rereads it at the
            ' same place, so it equals the value given to F040VersionCheck.
            FF0402_chungguno = ChungguNORead(FF0402_jupsuno)
        End If

        ' REPLACE first deletes any existing row that collides with this one on a primary or
        ' unique key of f0402, then inserts the new row. Loading the same record again therefore
        ' leaves one row holding the latest values. Columns not in the list take their defaults in
        ' the new row; they do not keep the old row's values.
        Insert_Query = " REPLACE INTO f0402 "
        ' The column list and VALUES must stay in the same order; there are 86 of each. Fifteen
        ' are text and go in quoted through MySqlHelper.EscapeString. The rest are unquoted
        ' numbers. The column f0402_workname receives FF0402_worknameD.
        Insert_Query += " ( f0402_jchasu, f0402_tymd, f0402_jupsuno, f0402_chilyun, f0402_yeonno, f0402_simsagubun, f0402_damdangbuseo, f0402_damdangjo, f0402_damdangja, f0402_damdangnumber, "
        ' f0402_workname is the eleventh column and pairs with worknameD, the eleventh value.
        ' f0402_damdangtel follows as the twelfth, closing the run of twelve text columns.
        Insert_Query += " f0402_workname, f0402_damdangtel , f0402_swhankumak, f0402_saddkumak, f0402_schongkumak, f0402_sbonkumak, f0402_ssangkumak, f0402_ssangchakumak, f0402_schungkumak, "
        ' The column order here does not follow the order of fields in the record. For example,
        ' 088 reads sbhbonminus right after swhankumak, yet its column comes much later. Only the
        ' position within the two lists links a value to a column.
        Insert_Query += " f0402_sbchung, f0402_ssimsakumak, f0402_ssutakkumak, f0402_sgunsu, f0402_jwhankumak, f0402_jaddkumak, f0402_jchongkumak, f0402_jbonkumak, f0402_jsangkumak, f0402_jsangchakumak, "
        Insert_Query += " f0402_jchungkumak, f0402_jbchung, f0402_jsimsakumak, f0402_jsutakkumak, f0402_jungsanchaek, f0402_jgunsu, f0402_jungsankumak, f0402_jungsangunsu, f0402_schajisu, f0402_sjinhaesu, "
        Insert_Query += " f0402_sjinilsu, f0402_sdoccnt, f0402_sjinkumak, f0402_schachung, f0402_jchajisu, f0402_jjinhaesu, f0402_jjinilsu, f0402_jdoccnt, f0402_jjinkumak, f0402_jchachung, f0402_chachaek, "
        ' f0402_chamgo, f0402_chungguno and f0402_workcode are the 51st to 53rd columns, three
        ' text columns between the numeric f0402_chachaek and f0402_sjiwon. Their values are
        ' quoted at the same spot on the VALUES side.
        Insert_Query += " f0402_chamgo, f0402_chungguno, f0402_workcode, f0402_sjiwon, f0402_jjiwon, f0402_sjangkumak, f0402_jjangkumak, f0402_sdrugmargin, f0402_sschong, f0402_jdrugmargin, f0402_jschong, "
        Insert_Query += " f0402_idrugmargin, f0402_sachongkumak, f0402_jachongkumak, f0402_sbhbonminus, f0402_sbhbonadd, f0402_sbhbonkumak, f0402_jbhbonminus, f0402_jbhbonadd, f0402_jbhbonkumak, "
        Insert_Query += " f0402_spbonminus, f0402_spbonadd, f0402_spchongkumak, f0402_spbonkumak, f0402_spchungkumak, f0402_spbchungkumak, f0402_jpbonminus, f0402_jpbonadd, f0402_jpchongkumak, "
        ' f0402_jsbonadd is the 86th and last column and must stay matched by FF0402_jsbonadd as
        ' the last value before the closing parenthesis.
        Insert_Query += " f0402_jpbonkumak, f0402_jpchungkumak, f0402_jpbchungkumak, f0402_ssbonminus, f0402_ssbonadd, f0402_jsbonminus, f0402_jsbonadd ) "
        ' Everything after this point must produce exactly one value per column above, separated
        ' by commas, in the same order.
        Insert_Query += " VALUES ( "
        ' The four key fields go in as first read, whatever layout matched.
        Insert_Query += " '" & MySqlHelper.EscapeString(FF0402_jchasu) & "', '" & MySqlHelper.EscapeString(FF0402_tymd) & "', '" & MySqlHelper.EscapeString(FF0402_jupsuno) & "', '" & MySqlHelper.EscapeString(FF0402_chilyun) & "', '" & MySqlHelper.EscapeString(FF0402_yeonno) & "', '" & MySqlHelper.EscapeString(FF0402_simsagubun) & "', '" & MySqlHelper.EscapeString(FF0402_damdangbuseo) & "', '" & MySqlHelper.EscapeString(FF0402_damdangjo) & "', "
        ' From swhankumak on, values are unquoted numbers. They depend on the zero replacement
        ' above never leaving one blank.
        Insert_Query += " '" & MySqlHelper.EscapeString(FF0402_damdangja) & "', '" & MySqlHelper.EscapeString(FF0402_damdangnumber) & "', '" & MySqlHelper.EscapeString(FF0402_worknameD) & "', '" & MySqlHelper.EscapeString(FF0402_damdangtel) & "', " & FF0402_swhankumak & ", " & FF0402_saddkumak & ", " & FF0402_schongkumak & ", "
        ' sbonkumak to sgunsu continue the s values in column order. Each has already passed the
        ' IsNumeric replacement, so none of them is empty.
        Insert_Query += " " & FF0402_sbonkumak & ", " & FF0402_ssangkumak & ", " & FF0402_ssangchakumak & ", " & FF0402_schungkumak & ", " & FF0402_sbchung & ", " & FF0402_ssimsakumak & ", " & FF0402_ssutakkumak & ", " & FF0402_sgunsu & ", "
        Insert_Query += " " & FF0402_jwhankumak & ", " & FF0402_jaddkumak & ", " & FF0402_jchongkumak & ", " & FF0402_jbonkumak & ", " & FF0402_jsangkumak & ", " & FF0402_jsangchakumak & ", " & FF0402_jchungkumak & ", " & FF0402_jbchung & ", "
        ' The values from schajisu on include the three SosuGaesan results. Their order matches
        ' the columns f0402_schajisu, f0402_sjinhaesu and so on in the fourth column line.
        Insert_Query += " " & FF0402_jsimsakumak & ", " & FF0402_jsutakkumak & ", " & FF0402_jungsanchaek & ", " & FF0402_jgunsu & ", " & FF0402_jungsankumak & ", " & FF0402_jungsangunsu & ", " & FF0402_schajisu & ", " & FF0402_sjinhaesu & ", "
        Insert_Query += " " & FF0402_sjinilsu & ", " & FF0402_sdoccnt & ", " & FF0402_sjinkumak & ", " & FF0402_schachung & ", " & FF0402_jchajisu & ", " & FF0402_jjinhaesu & ", " & FF0402_jjinilsu & ", " & FF0402_jdoccnt & ", " & FF0402_jjinkumak & ", "
        ' After chachaek the numeric run is interrupted by three escaped, quoted values (chamgo,
        ' chungguno and workcode) before it resumes with sjiwon.
        Insert_Query += " " & FF0402_jchachung & ", " & FF0402_chachaek & ", '" & MySqlHelper.EscapeString(FF0402_chamgo) & "', '" & MySqlHelper.EscapeString(FF0402_chungguno) & "', '" & MySqlHelper.EscapeString(FF0402_workcode) & "', " & FF0402_sjiwon & ", " & FF0402_jjiwon & ", " & FF0402_sjangkumak & ", " & FF0402_jjangkumak & ", "
        Insert_Query += " " & FF0402_sdrugmargin & ", " & FF0402_sschong & ", " & FF0402_jdrugmargin & ", " & FF0402_jschong & ", " & FF0402_idrugmargin & ", " & FF0402_sachongkumak & ", " & FF0402_jachongkumak & ", "
        Insert_Query += " " & FF0402_sbhbonminus & ", " & FF0402_sbhbonadd & ", " & FF0402_sbhbonkumak & ", " & FF0402_jbhbonminus & ", " & FF0402_jbhbonadd & ", " & FF0402_jbhbonkumak & ", " & FF0402_spbonminus & ", " & FF0402_spbonadd & ", "
        Insert_Query += " " & FF0402_spchongkumak & ", " & FF0402_spbonkumak & ", " & FF0402_spchungkumak & ", " & FF0402_spbchungkumak & ", " & FF0402_jpbonminus & ", " & FF0402_jpbonadd & ", " & FF0402_jpchongkumak & ", " & FF0402_jpbonkumak & ", "
        ' jsbonadd closes VALUES. Its column and value were the last to be added to both lists.
        Insert_Query += " " & FF0402_jpchungkumak & ", " & FF0402_jpbchungkumak & ", " & FF0402_ssbonminus & ", " & FF0402_ssbonadd & ", " & FF0402_jsbonminus & ", " & FF0402_jsbonadd & " ) "

        ' The finished statement, with myCon and WSREC.DBDir, is handed to My_EXECUTE, and the
        ' method ends. This method has no Try or On Error of its own, so whatever My_EXECUTE does
        ' with a failed statement decides what the caller sees.
        My_EXECUTE(myCon, Insert_Query, WSREC.DBDir)

    End Sub

End Class
