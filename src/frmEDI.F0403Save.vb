Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Net.Sockets
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspModComRecord.modComRecord
Imports cspVarSetup.varSetup
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient


Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses one fixed-width line of an F0403 result record and stores it as one row of f0403. The
    ''' version returned for the record picks the start positions and widths used below. Fields
    ''' follow one another with no gaps: each start equals the previous start plus its width. For
    ''' example, SUNAME at 48 is 20 wide, so PIBONAME starts at 68.
    ''' </summary>
    Private Sub F0403Save(ByVal LineRec As String)
        ' Amounts and counts are also held as strings, so the text cut from the record can be
        ' concatenated into the statement as it is.
        Dim F0403_JCHASU As String = ""
        ' TYMD, JUPSUNO and CHILYUN are both inputs to F040VersionCheck and stored columns. When
        ' the version matches no Case, these three and JCHASU are the only values taken from the
        ' line, because every other field is read only inside a branch of the Select Case.
        Dim F0403_TYMD As String = ""
        Dim F0403_JUPSUNO As String = ""
        Dim F0403_CHILYUN As String = ""
        ' YEONNO, JILYUN and MILYUN start at 27, 37 and 43 in every layout the Select Case
        ' handles. They are written as quoted text, so any leading zeros in them are stored
        ' exactly as read.
        Dim F0403_YEONNO As String = ""
        Dim F0403_JILYUN As String = ""
        Dim F0403_MILYUN As String = ""
        ' SUNAME sits at 48 and is 20 wide in every layout. The field after it differs: PIBONAME
        ' at 68 from "064" on, and SAUPKIHO at 68 in "063".
        Dim F0403_SUNAME As String = ""
        Dim F0403_SAUPKIHO As String = ""
        Dim F0403_HYUNGTAE As String = ""
        Dim F0403_GUBUN As String = ""
        ' JUNGNO is 20 wide, JY one character and GAESIIL 8, all stored as quoted text. Their
        ' start moves only with the width of SAUPKIHO and whether PIBONAME is present: JUNGNO is
        ' at 102 from "065" on, at 99 in "064" and at 79 in "063".
        Dim F0403_JUNGNO As String = ""
        Dim F0403_JY As String = ""
        Dim F0403_GAESIIL As String = ""
        Dim F0403_SSPECAILCODE As String = ""
        Dim F0403_SKCODE As String = ""
        ' JOKUMAK1 and JOKUMAK2 sit between SKCODE and the first S amount and have no J
        ' counterpart. Every matched layout reads them, so they belong with the fields the first
        ' group of numeric checks covers.
        Dim F0403_JOKUMAK1 As String = ""
        Dim F0403_JOKUMAK2 As String = ""
        Dim F0403_SWHANKUMAK As String = ""
        Dim F0403_SADDKUMAK As String = ""
        Dim F0403_SCHOJIN As String = ""
        Dim F0403_SJAEJIN As String = ""
        Dim F0403_SCHONGKUMAK As String = ""
        Dim F0403_SBONKUMAK As String = ""
        Dim F0403_SSANGKUMAK As String = ""
        Dim F0403_SSANGCHAKUMAK As String = ""
        Dim F0403_SCHUNGKUMAK As String = ""
        Dim F0403_SCHONG As String = ""
        Dim F0403_SBCHUNG As String = ""
        Dim F0403_SSIMSAKUMAK As String = ""
        Dim F0403_SSUTAKKUMAK As String = ""
        ' SCHOHAESU through SCHERHAESU are the seven 3-wide counts that close the S block, and
        ' JCHOHAESU through JCHERHAESU close the J block the same way, 7 × 3 = 21 positions each.
        Dim F0403_SCHOHAESU As String = ""
        Dim F0403_SSIMCHOHAESU As String = ""
        Dim F0403_SJAEHAESU As String = ""
        Dim F0403_SSIMJAEHAESU As String = ""
        Dim F0403_SILSU As String = ""
        Dim F0403_SKIGAN As String = ""
        Dim F0403_SCHERHAESU As String = ""
        Dim F0403_JSPECAILCODE As String = ""
        Dim F0403_JWHANKUMAK As String = ""
        Dim F0403_JADDKUMAK As String = ""
        Dim F0403_JCHOJIN As String = ""
        Dim F0403_JJAEJIN As String = ""
        Dim F0403_JCHONGKUMAK As String = ""
        Dim F0403_JBONKUMAK As String = ""
        Dim F0403_JSANGKUMAK As String = ""
        Dim F0403_JSANGCHAKUMAK As String = ""
        Dim F0403_JCHUNGKUMAK As String = ""
        Dim F0403_JCHONG As String = ""
        Dim F0403_JBCHUNG As String = ""
        ' JUNGSANKUMAK and JUNGSANCHAEK exist only in the J block. Where the S block has SBCHUNG,
        ' SSIMSAKUMAK and SSUTAKKUMAK, the J block has JBCHUNG, JUNGSANKUMAK, JSUTAKKUMAK and
        ' JUNGSANCHAEK, which is one 10-wide field more.
        Dim F0403_JUNGSANKUMAK As String = ""
        Dim F0403_JSUTAKKUMAK As String = ""
        Dim F0403_JUNGSANCHAEK As String = ""
        Dim F0403_JCHOHAESU As String = ""
        Dim F0403_JSIMCHOHAESU As String = ""
        Dim F0403_JJAEHAESU As String = ""
        Dim F0403_JSIMJAEHAESU As String = ""
        Dim F0403_JILSU As String = ""
        Dim F0403_JKIGAN As String = ""
        Dim F0403_JCHERHAESU As String = ""
        ' BIGO is the last field of every layout and the only one 1750 wide, so its start gives
        ' the length of everything before it: 891, 851, 731, 671, 651, 631, 630, 590, 570, 550,
        ' 485 and 453, going from "088" down to "063".
        Dim F0403_BIGO As String = ""
        ' PIBONAME is read from "064" on. In "063" it is set to an empty string at the end of that
        ' branch.
        Dim F0403_PIBONAME As String = ""
        ' The two DRG codes are 6 wide and read from "064" on. SDRGCODE comes right after
        ' SSPECAILCODE and JDRGCODE right after JSPECAILCODE.
        Dim F0403_SDRGCODE As String = ""
        Dim F0403_JDRGCODE As String = ""
        ' SGONGSANG and JGONGSANG are 1-wide codes read from "065" on. SCTKUMAK, SACHONG, SBCHONG
        ' and their J counterparts are also read only from "065" on, and older layouts leave them
        ' at their defaults.
        Dim F0403_SGONGSANG As String = ""
        Dim F0403_SCTKUMAK As String = ""
        Dim F0403_SACHONG As String = ""
        Dim F0403_SBCHONG As String = ""
        Dim F0403_JGONGSANG As String = ""
        Dim F0403_JCTKUMAK As String = ""
        Dim F0403_JACHONG As String = ""
        Dim F0403_JBCHONG As String = ""
        ' SJIWON and JJIWON are read from "066" on. Each comes right after the BONKUMAK amount of
        ' its block: in "066" to "068", SJIWON is at 257, just after SBONKUMAK at 247.
        Dim F0403_SJIWON As String = ""
        Dim F0403_JJIWON As String = ""
        ' SJANGKUMAK and JJANGKUMAK are read from "069" on, each right after the JIWON amount of
        ' its block. In "069", SJANGKUMAK is at 267, after SJIWON at 257.
        Dim F0403_SJANGKUMAK As String = ""
        Dim F0403_JJANGKUMAK As String = ""
        ' SDRUGMARGIN, SSCHONG and their J counterparts are read from "080" on. They follow
        ' SSUTAKKUMAK at the end of the S amounts: in "080", SSUTAKKUMAK is at 337, SDRUGMARGIN at
        ' 347 and SSCHONG at 357.
        Dim F0403_SDRUGMARGIN As String = ""
        Dim F0403_SSCHONG As String = ""
        Dim F0403_JDRUGMARGIN As String = ""
        Dim F0403_JSCHONG As String = ""
        ' SJAERYOKUMAK and JJAERYOKUMAK are read from "082" on. SJAERYOKUMAK sits between SCTKUMAK
        ' and SACHONG, at 228 in "082", which pushes SACHONG from 228 in "081" to 238.
        Dim F0403_SJAERYOKUMAK As String = ""
        Dim F0403_JJAERYOKUMAK As String = ""
        ' SACHONGKUMAK and JACHONGKUMAK are read from "083" on. Each follows its block's SCHONG
        ' amount: in "083", SSCHONG is at 368 and SACHONGKUMAK at 378.
        Dim F0403_SACHONGKUMAK As String = ""
        Dim F0403_JACHONGKUMAK As String = ""
        ' The three BHBON amounts per block are read from "085" on. SBHBONMINUS follows
        ' SWHANKUMAK, SBHBONADD follows SADDKUMAK and SBHBONKUMAK follows SACHONGKUMAK, at 178,
        ' 198 and 408 in "085".
        Dim F0403_SBHBONMINUS As String = ""
        Dim F0403_SBHBONADD As String = ""
        Dim F0403_SBHBONKUMAK As String = ""
        Dim F0403_JBHBONMINUS As String = ""
        Dim F0403_JBHBONADD As String = ""
        Dim F0403_JBHBONKUMAK As String = ""
        ' The six SP and six JP amounts are read from "087" on. In "087", SPBONMINUS and SPBONADD
        ' follow their BH counterparts at 188 and 218, and the other four SP amounts follow
        ' SBHBONKUMAK at 438, 448, 458 and 468.
        Dim F0403_SPBONMINUS As String = ""
        Dim F0403_SPBONADD As String = ""
        Dim F0403_SPCHONGKUMAK As String = ""
        Dim F0403_SPBONKUMAK As String = ""
        Dim F0403_SPCHUNGKUMAK As String = ""
        Dim F0403_SPBCHUNGKUMAK As String = ""
        Dim F0403_JPBONMINUS As String = ""
        Dim F0403_JPBONADD As String = ""
        Dim F0403_JPCHONGKUMAK As String = ""
        Dim F0403_JPBONKUMAK As String = ""
        Dim F0403_JPCHUNGKUMAK As String = ""
        Dim F0403_JPBCHUNGKUMAK As String = ""

        ' These four fields exist only in layouts "088" and later.
        Dim F0403_SSBONMINUS As String = ""
        Dim F0403_SSBONADD As String = ""
        ' JSBONMINUS and JSBONADD sit after JPBONMINUS and JPBONADD, at 560 and 600 in "088". This
        ' mirrors SSBONMINUS at 198 and SSBONADD at 238 in the S block.
        Dim F0403_JSBONMINUS As String = ""
        Dim F0403_JSBONADD As String = ""


        ' VersionYymm is compared as text in the Select Case below.
        Dim strSql As String = ""
        ' VersionYymm is trimmed both in the empty check and in the Select Case, so spaces around
        ' the returned value change neither whether the record is kept nor which layout reads it.
        Dim VersionYymm As String = ""

        ' These four leading fields sit at the same positions in every layout. They are read
        ' before the version is known so that F040VersionCheck can choose the layout from them.
        ' JCHASU is read only here; the branches below never read it again.
        F0403_JCHASU = Trim(HLeft(LineRec, 8, False))
        ' TYMD starts at 9, right after the 8 characters of JCHASU.
        F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
        ' JUPSUNO starts at 17, which is 9 + 8.
        F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
        ' CHILYUN starts at 24 = 17 + 7 and is 3 wide, so YEONNO begins at 27 in every layout.
        F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
        ' The fifth argument is passed as an empty string. The value that comes back decides both
        ' whether the record is stored and which Case reads the rest of the line.
        VersionYymm = F040VersionCheck(F0403_JCHASU, F0403_TYMD, F0403_JUPSUNO, F0403_CHILYUN, "")
        ' When no version comes back, the record is dropped and nothing is written for it.
        If Trim(VersionYymm) = "" Then Exit Sub
        ' Fields that older layouts don't carry keep these defaults. Assigning 0 to a String
        ' stores the text "0", which is what reaches the unquoted numeric columns. The two
        ' GONGSANG codes go into quoted text columns, so they default to an empty string instead.
        F0403_SGONGSANG = ""
        ' Only fields that some matched layout never reads get a default here. Fields that every
        ' layout reads start as "" and rely on the numeric checks after the Select Case. For
        ' example, "064" never reads SCTKUMAK, so "0" reaches f0403_sctkumak for such a record.
        F0403_SCTKUMAK = 0
        F0403_SACHONG = 0
        F0403_SBCHONG = 0
        F0403_JGONGSANG = ""
        F0403_JCTKUMAK = 0
        F0403_JACHONG = 0
        F0403_JBCHONG = 0
        ' SJIWON and JJIWON keep "0" for "063", "064" and "065", the layouts that don't read them.
        F0403_SJIWON = 0
        F0403_JJIWON = 0
        ' The JANGKUMAK pair keeps "0" for every layout from "063" to "068".
        F0403_SJANGKUMAK = 0
        F0403_JJANGKUMAK = 0
        ' The DRUGMARGIN and SCHONG amounts keep "0" for "069" and every older layout.
        F0403_SDRUGMARGIN = 0
        F0403_SSCHONG = 0
        F0403_JDRUGMARGIN = 0
        F0403_JSCHONG = 0
        ' The JAERYOKUMAK pair keeps "0" for "081" and every older layout.
        F0403_SJAERYOKUMAK = 0
        F0403_JJAERYOKUMAK = 0
        F0403_SACHONGKUMAK = 0
        F0403_JACHONGKUMAK = 0
        ' The six BHBON amounts keep "0" for "083" and every older layout.
        F0403_SBHBONMINUS = 0
        F0403_SBHBONADD = 0
        F0403_SBHBONKUMAK = 0
        F0403_JBHBONMINUS = 0
        F0403_JBHBONADD = 0
        F0403_JBHBONKUMAK = 0
        ' The twelve SP and JP amounts keep "0" for "085" and every older layout.
        F0403_SPBONMINUS = 0
        F0403_SPBONADD = 0
        F0403_SPCHONGKUMAK = 0
        F0403_SPBONKUMAK = 0
        F0403_SPCHUNGKUMAK = 0
        F0403_SPBCHUNGKUMAK = 0
        F0403_JPBONMINUS = 0
        F0403_JPBONADD = 0
        F0403_JPCHONGKUMAK = 0
        F0403_JPBONKUMAK = 0
        F0403_JPCHUNGKUMAK = 0
        F0403_JPBCHUNGKUMAK = 0
        ' Only the branch for "088" and later overwrites these four.
        F0403_SSBONMINUS = 0
        F0403_SSBONADD = 0
        F0403_JSBONMINUS = 0
        F0403_JSBONADD = 0

        ' The version is compared as text, not as a number. A value that matches none of the Cases
        ' below (for example "070" or "084", or anything below "063") skips every branch. The row
        ' is still written, holding only the four leading fields, empty codes and zero amounts.
        Select Case Trim(VersionYymm)

            ' Select Case takes the first Case that matches, and any string at or above "088"
            ' stops here. A layout for a later version therefore has to be placed above this Case,
            ' or it will never be reached. The string comparison agrees with numeric order only
            ' while versions are three digits with leading zeros: "100" >= "088" holds, but so
            ' does "9".
            Case Is >= "088"

                ' TYMD, JUPSUNO and CHILYUN are read again at the same positions as above, so
                ' their values don't change.
                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                ' JILYUN at 37 = 27 + 10 after YEONNO, MILYUN at 43 = 37 + 6, and SUNAME at 48 =
                ' 43 + 5.
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                ' SAUPKIHO starts at 88 = 68 + 20 after PIBONAME and is 11 wide in this layout, so
                ' HYUNGTAE is at 99.
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                ' From "065" through "088", every field up to SGONGSANG at 141 sits at the same
                ' position. The layouts first part ways at the width of SKCODE.
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                ' The S-prefixed block runs from here to SCHERHAESU, and the J-prefixed block from
                ' JSPECAILCODE to JCHERHAESU. Both blocks hold the same kinds of fields in the
                ' same order, so a field inserted into one is usually inserted into the other at
                ' the matching place.
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 6, False))
                ' JOKUMAK1 is at 148 = 142 + 6, following the 6-wide SKCODE.
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 148, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 158, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 168, 10, False))
                ' SBHBONMINUS takes position 178, which holds SADDKUMAK in "083" and older
                ' layouts. From here the amounts run in steps of 10.
                F0403_SBHBONMINUS = Trim(HMid(LineRec, 178, 10, False))
                F0403_SPBONMINUS = Trim(HMid(LineRec, 188, 10, False))
                ' SSBONMINUS is new in this layout. From here on the S block sits 10 positions
                ' later than in "087", and after SSBONADD it sits 20 positions later: SCHOJIN
                ' moves from 228 to 248.
                F0403_SSBONMINUS = Trim(HMid(LineRec, 198, 10, False))
                F0403_SADDKUMAK = Trim(HMid(LineRec, 208, 10, False))
                F0403_SBHBONADD = Trim(HMid(LineRec, 218, 10, False))
                F0403_SPBONADD = Trim(HMid(LineRec, 228, 10, False))
                F0403_SSBONADD = Trim(HMid(LineRec, 238, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 248, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 258, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 268, 10, False))
                ' SCTKUMAK at 278 follows SCHONGKUMAK at 268, and SJAERYOKUMAK, SACHONG and
                ' SBCHONG follow at 288, 298 and 308.
                F0403_SCTKUMAK = Trim(HMid(LineRec, 278, 10, False))
                F0403_SJAERYOKUMAK = Trim(HMid(LineRec, 288, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 298, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 308, 10, False))
                ' SBONKUMAK is at 318, and SJIWON at 328 and SJANGKUMAK at 338 sit ahead of
                ' SSANGKUMAK at 348.
                F0403_SBONKUMAK = Trim(HMid(LineRec, 318, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 328, 10, False))
                F0403_SJANGKUMAK = Trim(HMid(LineRec, 338, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 348, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 358, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 368, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 378, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 388, 10, False))
                ' SSIMSAKUMAK at 398 exists only in the S block. In the J block, JUNGSANKUMAK
                ' stands in the matching place between JBCHUNG and JSUTAKKUMAK.
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 398, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 408, 10, False))
                ' SDRUGMARGIN, SSCHONG, SACHONGKUMAK and SBHBONKUMAK follow SSUTAKKUMAK at 418,
                ' 428, 438 and 448.
                F0403_SDRUGMARGIN = Trim(HMid(LineRec, 418, 10, False))
                F0403_SSCHONG = Trim(HMid(LineRec, 428, 10, False))
                F0403_SACHONGKUMAK = Trim(HMid(LineRec, 438, 10, False))
                F0403_SBHBONKUMAK = Trim(HMid(LineRec, 448, 10, False))
                ' The four SP totals run from 458 to 488. The last one ends at 497, so the counts
                ' begin at 498.
                F0403_SPCHONGKUMAK = Trim(HMid(LineRec, 458, 10, False))
                F0403_SPBONKUMAK = Trim(HMid(LineRec, 468, 10, False))
                F0403_SPCHUNGKUMAK = Trim(HMid(LineRec, 478, 10, False))
                F0403_SPBCHUNGKUMAK = Trim(HMid(LineRec, 488, 10, False))
                ' The counts are 3 wide, while the amounts before them are 10 wide.
                F0403_SCHOHAESU = Trim(HMid(LineRec, 498, 3, False))
                ' The seven counts start at 498, 501, 504, 507, 510, 513 and 516, and the last
                ' ends at 518.
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 501, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 504, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 507, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 510, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 513, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 516, 3, False))
                ' JSPECAILCODE at 519 = 516 + 3 opens the J block. The S block spans 131 to 518
                ' (388 positions) and the J block 519 to 890 (372). J lacks SKCODE (6) and the two
                ' JOKUMAK amounts (20) but adds JUNGSANCHAEK (10): 388 − 26 + 10 = 372.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 519, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 523, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 529, 1, False))
                ' JWHANKUMAK at 530 follows JGONGSANG directly, because the J block carries no
                ' SKCODE and no JOKUMAK fields.
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 530, 10, False))
                F0403_JBHBONMINUS = Trim(HMid(LineRec, 540, 10, False))
                F0403_JPBONMINUS = Trim(HMid(LineRec, 550, 10, False))
                ' JSBONMINUS and JSBONADD push the rest of the J block 40 positions past "087":
                ' JCHOJIN moves from 570 to 610.
                F0403_JSBONMINUS = Trim(HMid(LineRec, 560, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 570, 10, False))
                F0403_JBHBONADD = Trim(HMid(LineRec, 580, 10, False))
                F0403_JPBONADD = Trim(HMid(LineRec, 590, 10, False))
                F0403_JSBONADD = Trim(HMid(LineRec, 600, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 610, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 620, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 630, 10, False))
                ' JCTKUMAK at 640 is followed by JJAERYOKUMAK at 650, JACHONG at 660 and JBCHONG
                ' at 670, the same order as in the S block.
                F0403_JCTKUMAK = Trim(HMid(LineRec, 640, 10, False))
                F0403_JJAERYOKUMAK = Trim(HMid(LineRec, 650, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 660, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 670, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 680, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 690, 10, False))
                F0403_JJANGKUMAK = Trim(HMid(LineRec, 700, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 710, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 720, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 730, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 740, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 750, 10, False))
                ' JUNGSANKUMAK at 760 and JUNGSANCHAEK at 780 surround JSUTAKKUMAK at 770. These
                ' three take the places that SSIMSAKUMAK and SSUTAKKUMAK hold in the S block.
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 760, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 770, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 780, 10, False))
                F0403_JDRUGMARGIN = Trim(HMid(LineRec, 790, 10, False))
                F0403_JSCHONG = Trim(HMid(LineRec, 800, 10, False))
                F0403_JACHONGKUMAK = Trim(HMid(LineRec, 810, 10, False))
                F0403_JBHBONKUMAK = Trim(HMid(LineRec, 820, 10, False))
                F0403_JPCHONGKUMAK = Trim(HMid(LineRec, 830, 10, False))
                F0403_JPBONKUMAK = Trim(HMid(LineRec, 840, 10, False))
                F0403_JPCHUNGKUMAK = Trim(HMid(LineRec, 850, 10, False))
                F0403_JPBCHUNGKUMAK = Trim(HMid(LineRec, 860, 10, False))
                ' JCHOHAESU is at 870 = 860 + 10, after JPBCHUNGKUMAK.
                F0403_JCHOHAESU = Trim(HMid(LineRec, 870, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 873, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 876, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 879, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 882, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 885, 3, False))
                ' JCHERHAESU at 888 is the last count of the record.
                F0403_JCHERHAESU = Trim(HMid(LineRec, 888, 3, False))
                ' The remarks take the tail of the record, 1750 wide from 891, so a full record of
                ' this layout ends at position 2640. The 891 comes from 888 plus the 3-wide
                ' JCHERHAESU.
                F0403_BIGO = Trim(HMid(LineRec, 891, 1750, False))

            ' Same as "088" without SSBONMINUS, SSBONADD, JSBONMINUS and JSBONADD, so those four
            ' keep their zero defaults. BIGO starts 40 earlier, at 851.
            Case "087"

                ' This branch reads every field that "088" reads except SSBONMINUS, SSBONADD,
                ' JSBONMINUS and JSBONADD. Positions 9 to 197 match "088" exactly.
                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 6, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 148, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 158, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 168, 10, False))
                F0403_SBHBONMINUS = Trim(HMid(LineRec, 178, 10, False))
                F0403_SPBONMINUS = Trim(HMid(LineRec, 188, 10, False))
                ' SADDKUMAK at 198 takes the place that SSBONMINUS has in "088". Every field from
                ' here on sits 10 positions earlier, and from SCHOJIN on 20 earlier.
                F0403_SADDKUMAK = Trim(HMid(LineRec, 198, 10, False))
                F0403_SBHBONADD = Trim(HMid(LineRec, 208, 10, False))
                F0403_SPBONADD = Trim(HMid(LineRec, 218, 10, False))
                ' SCHOJIN is at 228 = 218 + 10, after SPBONADD.
                F0403_SCHOJIN = Trim(HMid(LineRec, 228, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 238, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 248, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 258, 10, False))
                F0403_SJAERYOKUMAK = Trim(HMid(LineRec, 268, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 278, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 288, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 298, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 308, 10, False))
                F0403_SJANGKUMAK = Trim(HMid(LineRec, 318, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 328, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 338, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 348, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 358, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 368, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 378, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 388, 10, False))
                F0403_SDRUGMARGIN = Trim(HMid(LineRec, 398, 10, False))
                F0403_SSCHONG = Trim(HMid(LineRec, 408, 10, False))
                F0403_SACHONGKUMAK = Trim(HMid(LineRec, 418, 10, False))
                F0403_SBHBONKUMAK = Trim(HMid(LineRec, 428, 10, False))
                F0403_SPCHONGKUMAK = Trim(HMid(LineRec, 438, 10, False))
                F0403_SPBONKUMAK = Trim(HMid(LineRec, 448, 10, False))
                F0403_SPCHUNGKUMAK = Trim(HMid(LineRec, 458, 10, False))
                F0403_SPBCHUNGKUMAK = Trim(HMid(LineRec, 468, 10, False))
                ' SCHOHAESU is at 478, which is 498 − 20.
                F0403_SCHOHAESU = Trim(HMid(LineRec, 478, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 481, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 484, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 487, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 490, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 493, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 496, 3, False))
                ' JSPECAILCODE is at 499 = 496 + 3, 20 positions before its place in "088".
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 499, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 503, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 509, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 510, 10, False))
                F0403_JBHBONMINUS = Trim(HMid(LineRec, 520, 10, False))
                F0403_JPBONMINUS = Trim(HMid(LineRec, 530, 10, False))
                ' JADDKUMAK at 540 follows JPBONMINUS at 530 with no JSBONMINUS between them.
                F0403_JADDKUMAK = Trim(HMid(LineRec, 540, 10, False))
                F0403_JBHBONADD = Trim(HMid(LineRec, 550, 10, False))
                F0403_JPBONADD = Trim(HMid(LineRec, 560, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 570, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 580, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 590, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 600, 10, False))
                F0403_JJAERYOKUMAK = Trim(HMid(LineRec, 610, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 620, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 630, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 640, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 650, 10, False))
                F0403_JJANGKUMAK = Trim(HMid(LineRec, 660, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 670, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 680, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 690, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 700, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 710, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 720, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 730, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 740, 10, False))
                F0403_JDRUGMARGIN = Trim(HMid(LineRec, 750, 10, False))
                F0403_JSCHONG = Trim(HMid(LineRec, 760, 10, False))
                F0403_JACHONGKUMAK = Trim(HMid(LineRec, 770, 10, False))
                F0403_JBHBONKUMAK = Trim(HMid(LineRec, 780, 10, False))
                F0403_JPCHONGKUMAK = Trim(HMid(LineRec, 790, 10, False))
                F0403_JPBONKUMAK = Trim(HMid(LineRec, 800, 10, False))
                F0403_JPCHUNGKUMAK = Trim(HMid(LineRec, 810, 10, False))
                F0403_JPBCHUNGKUMAK = Trim(HMid(LineRec, 820, 10, False))
                ' JCHOHAESU is at 830, 40 positions earlier than 870 in "088".
                F0403_JCHOHAESU = Trim(HMid(LineRec, 830, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 833, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 836, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 839, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 842, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 845, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 848, 3, False))
                ' BIGO is at 851 = 848 + 3, after JCHERHAESU.
                F0403_BIGO = Trim(HMid(LineRec, 851, 1750, False))

            ' Compared with "087", this layout lacks the six SP fields and the six JP fields as
            ' well. That is twelve 10-wide fields, so BIGO starts 120 earlier, at 731 instead of
            ' 851.
            Case "085"

                ' This branch reads positions 9 to 187 exactly as "087" does, up to and including
                ' SBHBONMINUS at 178.
                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 6, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 148, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 158, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 168, 10, False))
                F0403_SBHBONMINUS = Trim(HMid(LineRec, 178, 10, False))
                ' SADDKUMAK at 188 follows SBHBONMINUS directly, because this layout carries no
                ' SPBONMINUS.
                F0403_SADDKUMAK = Trim(HMid(LineRec, 188, 10, False))
                F0403_SBHBONADD = Trim(HMid(LineRec, 198, 10, False))
                ' SCHOJIN is at 208 = 198 + 10, after SBHBONADD, which is 20 earlier than in
                ' "087".
                F0403_SCHOJIN = Trim(HMid(LineRec, 208, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 218, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 228, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 238, 10, False))
                F0403_SJAERYOKUMAK = Trim(HMid(LineRec, 248, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 258, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 268, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 278, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 288, 10, False))
                F0403_SJANGKUMAK = Trim(HMid(LineRec, 298, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 308, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 318, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 328, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 338, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 348, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 358, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 368, 10, False))
                F0403_SDRUGMARGIN = Trim(HMid(LineRec, 378, 10, False))
                F0403_SSCHONG = Trim(HMid(LineRec, 388, 10, False))
                F0403_SACHONGKUMAK = Trim(HMid(LineRec, 398, 10, False))
                ' SBHBONKUMAK at 408 ends the S amounts here, and the counts start at 418.
                F0403_SBHBONKUMAK = Trim(HMid(LineRec, 408, 10, False))
                F0403_SCHOHAESU = Trim(HMid(LineRec, 418, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 421, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 424, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 427, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 430, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 433, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 436, 3, False))
                ' JSPECAILCODE is at 439 = 436 + 3.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 439, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 443, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 449, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 450, 10, False))
                F0403_JBHBONMINUS = Trim(HMid(LineRec, 460, 10, False))
                ' JADDKUMAK at 470 follows JBHBONMINUS at 460.
                F0403_JADDKUMAK = Trim(HMid(LineRec, 470, 10, False))
                F0403_JBHBONADD = Trim(HMid(LineRec, 480, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 490, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 500, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 510, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 520, 10, False))
                F0403_JJAERYOKUMAK = Trim(HMid(LineRec, 530, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 540, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 550, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 560, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 570, 10, False))
                F0403_JJANGKUMAK = Trim(HMid(LineRec, 580, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 590, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 600, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 610, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 620, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 630, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 640, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 650, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 660, 10, False))
                F0403_JDRUGMARGIN = Trim(HMid(LineRec, 670, 10, False))
                F0403_JSCHONG = Trim(HMid(LineRec, 680, 10, False))
                F0403_JACHONGKUMAK = Trim(HMid(LineRec, 690, 10, False))
                ' JBHBONKUMAK at 700 ends the J amounts, and the counts start at 710.
                F0403_JBHBONKUMAK = Trim(HMid(LineRec, 700, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 710, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 713, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 716, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 719, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 722, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 725, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 728, 3, False))
                ' BIGO is at 731 = 728 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 731, 1750, False))

            ' Compared with "085", this layout lacks SBHBONMINUS, SBHBONADD and SBHBONKUMAK and
            ' their J counterparts. That is six 10-wide fields, so BIGO starts 60 earlier, at 671.
            Case "083"

                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 6, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 148, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 158, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 168, 10, False))
                ' SADDKUMAK at 178 follows SWHANKUMAK directly. From here the S amounts sit 10
                ' earlier than in "085", and from SCHOJIN at 188 on, 20 earlier.
                F0403_SADDKUMAK = Trim(HMid(LineRec, 178, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 188, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 198, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 208, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 218, 10, False))
                F0403_SJAERYOKUMAK = Trim(HMid(LineRec, 228, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 238, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 248, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 258, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 268, 10, False))
                F0403_SJANGKUMAK = Trim(HMid(LineRec, 278, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 288, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 298, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 308, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 318, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 328, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 338, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 348, 10, False))
                F0403_SDRUGMARGIN = Trim(HMid(LineRec, 358, 10, False))
                F0403_SSCHONG = Trim(HMid(LineRec, 368, 10, False))
                ' SACHONGKUMAK at 378 is the last S amount, and the counts start at 388.
                F0403_SACHONGKUMAK = Trim(HMid(LineRec, 378, 10, False))
                F0403_SCHOHAESU = Trim(HMid(LineRec, 388, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 391, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 394, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 397, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 400, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 403, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 406, 3, False))
                ' JSPECAILCODE is at 409 = 406 + 3, which is 30 before its place in "085" because
                ' of the three missing BH amounts in the S block.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 409, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 413, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 419, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 420, 10, False))
                ' JADDKUMAK at 430 follows JWHANKUMAK at 420.
                F0403_JADDKUMAK = Trim(HMid(LineRec, 430, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 440, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 450, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 460, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 470, 10, False))
                F0403_JJAERYOKUMAK = Trim(HMid(LineRec, 480, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 490, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 500, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 510, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 520, 10, False))
                F0403_JJANGKUMAK = Trim(HMid(LineRec, 530, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 540, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 550, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 560, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 570, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 580, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 590, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 600, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 610, 10, False))
                F0403_JDRUGMARGIN = Trim(HMid(LineRec, 620, 10, False))
                F0403_JSCHONG = Trim(HMid(LineRec, 630, 10, False))
                ' JACHONGKUMAK at 640 ends the J amounts, and the counts start at 650.
                F0403_JACHONGKUMAK = Trim(HMid(LineRec, 640, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 650, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 653, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 656, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 659, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 662, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 665, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 668, 3, False))
                ' BIGO is at 671 = 668 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 671, 1750, False))

            ' Compared with "083", this layout lacks SACHONGKUMAK and JACHONGKUMAK, so BIGO starts
            ' 20 earlier, at 651.
            Case "082"

                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 6, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 148, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 158, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 168, 10, False))
                F0403_SADDKUMAK = Trim(HMid(LineRec, 178, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 188, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 198, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 208, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 218, 10, False))
                ' SJAERYOKUMAK at 228 sits between SCTKUMAK at 218 and SACHONG at 238. This is the
                ' field "081" lacks.
                F0403_SJAERYOKUMAK = Trim(HMid(LineRec, 228, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 238, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 248, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 258, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 268, 10, False))
                F0403_SJANGKUMAK = Trim(HMid(LineRec, 278, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 288, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 298, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 308, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 318, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 328, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 338, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 348, 10, False))
                F0403_SDRUGMARGIN = Trim(HMid(LineRec, 358, 10, False))
                ' SSCHONG at 368 ends the S amounts here. The counts start at 378, 10 earlier than
                ' in "083".
                F0403_SSCHONG = Trim(HMid(LineRec, 368, 10, False))
                F0403_SCHOHAESU = Trim(HMid(LineRec, 378, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 381, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 384, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 387, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 390, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 393, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 396, 3, False))
                ' JSPECAILCODE is at 399 = 396 + 3.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 399, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 403, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 409, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 410, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 420, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 430, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 440, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 450, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 460, 10, False))
                ' JJAERYOKUMAK at 470 sits between JCTKUMAK at 460 and JACHONG at 480.
                F0403_JJAERYOKUMAK = Trim(HMid(LineRec, 470, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 480, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 490, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 500, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 510, 10, False))
                F0403_JJANGKUMAK = Trim(HMid(LineRec, 520, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 530, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 540, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 550, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 560, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 570, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 580, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 590, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 600, 10, False))
                F0403_JDRUGMARGIN = Trim(HMid(LineRec, 610, 10, False))
                F0403_JSCHONG = Trim(HMid(LineRec, 620, 10, False))
                ' JCHOHAESU is at 630 = 620 + 10, after JSCHONG.
                F0403_JCHOHAESU = Trim(HMid(LineRec, 630, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 633, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 636, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 639, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 642, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 645, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 648, 3, False))
                ' BIGO is at 651 = 648 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 651, 1750, False))

            ' Compared with "082", this layout lacks SJAERYOKUMAK and JJAERYOKUMAK, so BIGO starts
            ' 20 earlier, at 631.
            Case "081"

                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 6, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 148, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 158, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 168, 10, False))
                F0403_SADDKUMAK = Trim(HMid(LineRec, 178, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 188, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 198, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 208, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 218, 10, False))
                ' SACHONG at 228 comes directly after SCTKUMAK at 218, because this layout has no
                ' SJAERYOKUMAK.
                F0403_SACHONG = Trim(HMid(LineRec, 228, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 238, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 248, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 258, 10, False))
                F0403_SJANGKUMAK = Trim(HMid(LineRec, 268, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 278, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 288, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 298, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 308, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 318, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 328, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 338, 10, False))
                F0403_SDRUGMARGIN = Trim(HMid(LineRec, 348, 10, False))
                F0403_SSCHONG = Trim(HMid(LineRec, 358, 10, False))
                ' The counts start at 368 = 358 + 10, after SSCHONG.
                F0403_SCHOHAESU = Trim(HMid(LineRec, 368, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 371, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 374, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 377, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 380, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 383, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 386, 3, False))
                ' JSPECAILCODE is at 389 = 386 + 3.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 389, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 393, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 399, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 400, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 410, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 420, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 430, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 440, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 450, 10, False))
                ' JACHONG at 460 comes directly after JCTKUMAK at 450.
                F0403_JACHONG = Trim(HMid(LineRec, 460, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 470, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 480, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 490, 10, False))
                F0403_JJANGKUMAK = Trim(HMid(LineRec, 500, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 510, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 520, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 530, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 540, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 550, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 560, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 570, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 580, 10, False))
                F0403_JDRUGMARGIN = Trim(HMid(LineRec, 590, 10, False))
                F0403_JSCHONG = Trim(HMid(LineRec, 600, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 610, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 613, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 616, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 619, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 622, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 625, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 628, 3, False))
                ' BIGO is at 631 = 628 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 631, 1750, False))

            ' Same fields as "081", but SKCODE is one position narrower. Every field after it
            ' starts one position earlier: JOKUMAK1 is at 147 instead of 148, and BIGO at 630
            ' instead of 631.
            Case "080"

                ' Up to SGONGSANG at 141, this branch reads the same positions as "081".
                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                ' SKCODE is 5 wide in "080" and older layouts, and 6 wide from "081".
                F0403_SKCODE = Trim(HMid(LineRec, 142, 5, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 147, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 157, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 167, 10, False))
                ' SADDKUMAK is at 177 = 167 + 10. The S amounts keep the order of "081", each one
                ' position earlier.
                F0403_SADDKUMAK = Trim(HMid(LineRec, 177, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 187, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 197, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 207, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 217, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 227, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 237, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 247, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 257, 10, False))
                F0403_SJANGKUMAK = Trim(HMid(LineRec, 267, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 277, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 287, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 297, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 307, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 317, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 327, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 337, 10, False))
                F0403_SDRUGMARGIN = Trim(HMid(LineRec, 347, 10, False))
                F0403_SSCHONG = Trim(HMid(LineRec, 357, 10, False))
                F0403_SCHOHAESU = Trim(HMid(LineRec, 367, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 370, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 373, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 376, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 379, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 382, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 385, 3, False))
                ' JSPECAILCODE is at 388. The one-position shift from SKCODE carries through the
                ' whole J block, for example JCHOJIN at 419 instead of 420.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 388, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 392, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 398, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 399, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 409, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 419, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 429, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 439, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 449, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 459, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 469, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 479, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 489, 10, False))
                F0403_JJANGKUMAK = Trim(HMid(LineRec, 499, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 509, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 519, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 529, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 539, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 549, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 559, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 569, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 579, 10, False))
                F0403_JDRUGMARGIN = Trim(HMid(LineRec, 589, 10, False))
                F0403_JSCHONG = Trim(HMid(LineRec, 599, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 609, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 612, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 615, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 618, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 621, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 624, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 627, 3, False))
                ' BIGO is at 630 = 627 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 630, 1750, False))

            ' Compared with "080", this layout lacks SDRUGMARGIN, SSCHONG, JDRUGMARGIN and
            ' JSCHONG. That is four 10-wide fields, so BIGO starts 40 earlier, at 590.
            Case "069"

                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 5, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 147, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 157, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 167, 10, False))
                F0403_SADDKUMAK = Trim(HMid(LineRec, 177, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 187, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 197, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 207, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 217, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 227, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 237, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 247, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 257, 10, False))
                F0403_SJANGKUMAK = Trim(HMid(LineRec, 267, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 277, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 287, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 297, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 307, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 317, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 327, 10, False))
                ' SSUTAKKUMAK at 337 is the last S amount here. The counts start at 347, 20
                ' earlier than in "080".
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 337, 10, False))
                F0403_SCHOHAESU = Trim(HMid(LineRec, 347, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 350, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 353, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 356, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 359, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 362, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 365, 3, False))
                ' JSPECAILCODE is at 368 = 365 + 3.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 368, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 372, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 378, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 379, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 389, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 399, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 409, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 419, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 429, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 439, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 449, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 459, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 469, 10, False))
                F0403_JJANGKUMAK = Trim(HMid(LineRec, 479, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 489, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 499, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 509, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 519, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 529, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 539, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 549, 10, False))
                ' JUNGSANCHAEK at 559 is the last J amount, and the counts start at 569.
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 559, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 569, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 572, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 575, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 578, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 581, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 584, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 587, 3, False))
                ' BIGO is at 590 = 587 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 590, 1750, False))

            ' Three versions share one layout. Compared with "069", it lacks SJANGKUMAK and
            ' JJANGKUMAK, so BIGO starts 20 earlier, at 570.
            Case "066", "067", "068"

                ' This Case lists three values, and any of them selects this one branch, so "066",
                ' "067" and "068" are parsed identically.
                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 5, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 147, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 157, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 167, 10, False))
                F0403_SADDKUMAK = Trim(HMid(LineRec, 177, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 187, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 197, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 207, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 217, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 227, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 237, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 247, 10, False))
                F0403_SJIWON = Trim(HMid(LineRec, 257, 10, False))
                ' SSANGKUMAK at 267 follows SJIWON at 257 directly, with no SJANGKUMAK between
                ' them.
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 267, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 277, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 287, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 297, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 307, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 317, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 327, 10, False))
                F0403_SCHOHAESU = Trim(HMid(LineRec, 337, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 340, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 343, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 346, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 349, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 352, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 355, 3, False))
                ' JSPECAILCODE is at 358 = 355 + 3.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 358, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 362, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 368, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 369, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 379, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 389, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 399, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 409, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 419, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 429, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 439, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 449, 10, False))
                F0403_JJIWON = Trim(HMid(LineRec, 459, 10, False))
                ' JSANGKUMAK at 469 follows JJIWON at 459.
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 469, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 479, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 489, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 499, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 509, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 519, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 529, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 539, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 549, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 552, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 555, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 558, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 561, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 564, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 567, 3, False))
                ' BIGO is at 570 = 567 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 570, 1750, False))

            ' Compared with "066" to "068", this layout lacks SJIWON and JJIWON, so BIGO starts 20
            ' earlier, at 550.
            Case "065"

                ' Positions 9 to 146 match the "066" to "068" layout, including the 5-wide SKCODE
                ' at 142.
                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 11, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 99, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 101, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 102, 20, False))
                F0403_JY = Trim(HMid(LineRec, 122, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 123, 8, False))
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 131, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 135, 6, False))
                F0403_SGONGSANG = Trim(HMid(LineRec, 141, 1, False))
                F0403_SKCODE = Trim(HMid(LineRec, 142, 5, False))
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 147, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 157, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 167, 10, False))
                F0403_SADDKUMAK = Trim(HMid(LineRec, 177, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 187, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 197, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 207, 10, False))
                F0403_SCTKUMAK = Trim(HMid(LineRec, 217, 10, False))
                F0403_SACHONG = Trim(HMid(LineRec, 227, 10, False))
                F0403_SBCHONG = Trim(HMid(LineRec, 237, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 247, 10, False))
                ' SSANGKUMAK at 257 follows SBONKUMAK at 247, with no SJIWON.
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 257, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 267, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 277, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 287, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 297, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 307, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 317, 10, False))
                F0403_SCHOHAESU = Trim(HMid(LineRec, 327, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 330, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 333, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 336, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 339, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 342, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 345, 3, False))
                ' JSPECAILCODE is at 348 = 345 + 3.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 348, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 352, 6, False))
                F0403_JGONGSANG = Trim(HMid(LineRec, 358, 1, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 359, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 369, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 379, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 389, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 399, 10, False))
                F0403_JCTKUMAK = Trim(HMid(LineRec, 409, 10, False))
                F0403_JACHONG = Trim(HMid(LineRec, 419, 10, False))
                F0403_JBCHONG = Trim(HMid(LineRec, 429, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 439, 10, False))
                ' JSANGKUMAK at 449 follows JBONKUMAK at 439.
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 449, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 459, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 469, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 479, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 489, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 499, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 509, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 519, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 529, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 532, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 535, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 538, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 541, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 544, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 547, 3, False))
                ' BIGO is at 550 = 547 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 550, 1750, False))

            ' Compared with "065", two things change. SAUPKIHO is 8 wide instead of 11, so
            ' everything after it starts 3 positions earlier. Each block also lacks its GONGSANG
            ' code and its CTKUMAK, ACHONG and BCHONG amounts, 31 positions per block. Total: 485
            ' + 3 + 31 + 31 = 550, where "065" starts BIGO.
            Case "064"

                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                F0403_PIBONAME = Trim(HMid(LineRec, 68, 20, False))
                ' SAUPKIHO is 8 wide in "064" and "063", and 11 wide from "065".
                F0403_SAUPKIHO = Trim(HMid(LineRec, 88, 8, False))
                ' HYUNGTAE is at 96 = 88 + 8. The 3 positions that SAUPKIHO loses move every later
                ' field.
                F0403_HYUNGTAE = Trim(HMid(LineRec, 96, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 98, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 99, 20, False))
                F0403_JY = Trim(HMid(LineRec, 119, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 120, 8, False))
                ' SSPECAILCODE is at 128 and SDRGCODE at 132. With no SGONGSANG in this layout,
                ' SKCODE follows at 138 = 132 + 6.
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 128, 4, False))
                F0403_SDRGCODE = Trim(HMid(LineRec, 132, 6, False))
                F0403_SKCODE = Trim(HMid(LineRec, 138, 5, False))
                ' JOKUMAK1 is at 143 = 138 + 5.
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 143, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 153, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 163, 10, False))
                F0403_SADDKUMAK = Trim(HMid(LineRec, 173, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 183, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 193, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 203, 10, False))
                ' SBONKUMAK at 213 follows SCHONGKUMAK at 203 directly, because this layout has no
                ' SCTKUMAK, SACHONG or SBCHONG.
                F0403_SBONKUMAK = Trim(HMid(LineRec, 213, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 223, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 233, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 243, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 253, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 263, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 273, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 283, 10, False))
                ' The counts start at 293 = 283 + 10, after SSUTAKKUMAK.
                F0403_SCHOHAESU = Trim(HMid(LineRec, 293, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 296, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 299, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 302, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 305, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 308, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 311, 3, False))
                ' JSPECAILCODE is at 314 = 311 + 3.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 314, 4, False))
                F0403_JDRGCODE = Trim(HMid(LineRec, 318, 6, False))
                ' JWHANKUMAK at 324 = 318 + 6 comes directly after JDRGCODE, with no JGONGSANG.
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 324, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 334, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 344, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 354, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 364, 10, False))
                ' JBONKUMAK at 374 follows JCHONGKUMAK at 364.
                F0403_JBONKUMAK = Trim(HMid(LineRec, 374, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 384, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 394, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 404, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 414, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 424, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 434, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 444, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 454, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 464, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 467, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 470, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 473, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 476, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 479, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 482, 3, False))
                ' BIGO is at 485 = 482 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 485, 1750, False))

            ' Compared with "064", this layout lacks PIBONAME (20 wide) and both DRG codes (6 wide
            ' each). SAUPKIHO follows SUNAME directly at 68, and BIGO starts 32 earlier, at 453.
            Case "063"

                F0403_TYMD = Trim(HMid(LineRec, 9, 8, False))
                F0403_JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
                F0403_CHILYUN = Trim(HMid(LineRec, 24, 3, False))
                F0403_YEONNO = Trim(HMid(LineRec, 27, 10, False))
                F0403_JILYUN = Trim(HMid(LineRec, 37, 6, False))
                F0403_MILYUN = Trim(HMid(LineRec, 43, 5, False))
                F0403_SUNAME = Trim(HMid(LineRec, 48, 20, False))
                ' SAUPKIHO is at 68, directly after SUNAME (48 + 20). It is 8 wide, so HYUNGTAE is
                ' at 76.
                F0403_SAUPKIHO = Trim(HMid(LineRec, 68, 8, False))
                F0403_HYUNGTAE = Trim(HMid(LineRec, 76, 2, False))
                F0403_GUBUN = Trim(HMid(LineRec, 78, 1, False))
                F0403_JUNGNO = Trim(HMid(LineRec, 79, 20, False))
                F0403_JY = Trim(HMid(LineRec, 99, 1, False))
                F0403_GAESIIL = Trim(HMid(LineRec, 100, 8, False))
                ' SSPECAILCODE is at 108, and SKCODE follows at 112 = 108 + 4 because this layout
                ' has no SDRGCODE.
                F0403_SSPECAILCODE = Trim(HMid(LineRec, 108, 4, False))
                F0403_SKCODE = Trim(HMid(LineRec, 112, 5, False))
                ' JOKUMAK1 is at 117 = 112 + 5.
                F0403_JOKUMAK1 = Trim(HMid(LineRec, 117, 10, False))
                F0403_JOKUMAK2 = Trim(HMid(LineRec, 127, 10, False))
                F0403_SWHANKUMAK = Trim(HMid(LineRec, 137, 10, False))
                F0403_SADDKUMAK = Trim(HMid(LineRec, 147, 10, False))
                F0403_SCHOJIN = Trim(HMid(LineRec, 157, 10, False))
                F0403_SJAEJIN = Trim(HMid(LineRec, 167, 10, False))
                F0403_SCHONGKUMAK = Trim(HMid(LineRec, 177, 10, False))
                F0403_SBONKUMAK = Trim(HMid(LineRec, 187, 10, False))
                F0403_SSANGKUMAK = Trim(HMid(LineRec, 197, 10, False))
                F0403_SSANGCHAKUMAK = Trim(HMid(LineRec, 207, 10, False))
                F0403_SCHUNGKUMAK = Trim(HMid(LineRec, 217, 10, False))
                F0403_SCHONG = Trim(HMid(LineRec, 227, 10, False))
                F0403_SBCHUNG = Trim(HMid(LineRec, 237, 10, False))
                F0403_SSIMSAKUMAK = Trim(HMid(LineRec, 247, 10, False))
                F0403_SSUTAKKUMAK = Trim(HMid(LineRec, 257, 10, False))
                ' The counts start at 267 = 257 + 10, after SSUTAKKUMAK.
                F0403_SCHOHAESU = Trim(HMid(LineRec, 267, 3, False))
                F0403_SSIMCHOHAESU = Trim(HMid(LineRec, 270, 3, False))
                F0403_SJAEHAESU = Trim(HMid(LineRec, 273, 3, False))
                F0403_SSIMJAEHAESU = Trim(HMid(LineRec, 276, 3, False))
                F0403_SILSU = Trim(HMid(LineRec, 279, 3, False))
                F0403_SKIGAN = Trim(HMid(LineRec, 282, 3, False))
                F0403_SCHERHAESU = Trim(HMid(LineRec, 285, 3, False))
                ' JSPECAILCODE is at 288, and JWHANKUMAK follows at 292 = 288 + 4 because this
                ' layout has no JDRGCODE.
                F0403_JSPECAILCODE = Trim(HMid(LineRec, 288, 4, False))
                F0403_JWHANKUMAK = Trim(HMid(LineRec, 292, 10, False))
                F0403_JADDKUMAK = Trim(HMid(LineRec, 302, 10, False))
                F0403_JCHOJIN = Trim(HMid(LineRec, 312, 10, False))
                F0403_JJAEJIN = Trim(HMid(LineRec, 322, 10, False))
                F0403_JCHONGKUMAK = Trim(HMid(LineRec, 332, 10, False))
                F0403_JBONKUMAK = Trim(HMid(LineRec, 342, 10, False))
                F0403_JSANGKUMAK = Trim(HMid(LineRec, 352, 10, False))
                F0403_JSANGCHAKUMAK = Trim(HMid(LineRec, 362, 10, False))
                F0403_JCHUNGKUMAK = Trim(HMid(LineRec, 372, 10, False))
                F0403_JCHONG = Trim(HMid(LineRec, 382, 10, False))
                F0403_JBCHUNG = Trim(HMid(LineRec, 392, 10, False))
                F0403_JUNGSANKUMAK = Trim(HMid(LineRec, 402, 10, False))
                F0403_JSUTAKKUMAK = Trim(HMid(LineRec, 412, 10, False))
                F0403_JUNGSANCHAEK = Trim(HMid(LineRec, 422, 10, False))
                F0403_JCHOHAESU = Trim(HMid(LineRec, 432, 3, False))
                F0403_JSIMCHOHAESU = Trim(HMid(LineRec, 435, 3, False))
                F0403_JJAEHAESU = Trim(HMid(LineRec, 438, 3, False))
                F0403_JSIMJAEHAESU = Trim(HMid(LineRec, 441, 3, False))
                F0403_JILSU = Trim(HMid(LineRec, 444, 3, False))
                F0403_JKIGAN = Trim(HMid(LineRec, 447, 3, False))
                F0403_JCHERHAESU = Trim(HMid(LineRec, 450, 3, False))
                ' BIGO is at 453 = 450 + 3.
                F0403_BIGO = Trim(HMid(LineRec, 453, 1750, False))
                ' This layout carries no insured name and no DRG codes, so these three columns are
                ' stored as empty quoted strings.
                F0403_PIBONAME = ""
                F0403_SDRGCODE = ""
                F0403_JDRGCODE = ""

        End Select

        ' Every amount and count goes into the statement unquoted. A blank or non-numeric field is
        ' replaced by 0 here, because an empty value would leave ", ," in the VALUES list and the
        ' statement would fail. A value that IsNumeric accepts is written as its trimmed text,
        ' unchanged.
        If Not IsNumeric(F0403_JOKUMAK1) Then F0403_JOKUMAK1 = 0
        ' These checks run after the Select Case, whichever branch ran. This first group covers
        ' the 43 numeric fields that every layout from "063" to "088" reads. In a record whose
        ' version matched no Case, these fields are still "" and each becomes "0". Unlike
        ' F0206Save and F0207Save, nothing here inserts a decimal point.
        If Not IsNumeric(F0403_JOKUMAK2) Then F0403_JOKUMAK2 = 0
        If Not IsNumeric(F0403_SWHANKUMAK) Then F0403_SWHANKUMAK = 0
        If Not IsNumeric(F0403_SADDKUMAK) Then F0403_SADDKUMAK = 0
        If Not IsNumeric(F0403_SCHOJIN) Then F0403_SCHOJIN = 0
        If Not IsNumeric(F0403_SJAEJIN) Then F0403_SJAEJIN = 0
        If Not IsNumeric(F0403_SCHONGKUMAK) Then F0403_SCHONGKUMAK = 0
        If Not IsNumeric(F0403_SBONKUMAK) Then F0403_SBONKUMAK = 0
        If Not IsNumeric(F0403_SSANGKUMAK) Then F0403_SSANGKUMAK = 0
        If Not IsNumeric(F0403_SSANGCHAKUMAK) Then F0403_SSANGCHAKUMAK = 0
        If Not IsNumeric(F0403_SCHUNGKUMAK) Then F0403_SCHUNGKUMAK = 0
        If Not IsNumeric(F0403_SCHONG) Then F0403_SCHONG = 0
        If Not IsNumeric(F0403_SBCHUNG) Then F0403_SBCHUNG = 0
        If Not IsNumeric(F0403_SSIMSAKUMAK) Then F0403_SSIMSAKUMAK = 0
        If Not IsNumeric(F0403_SSUTAKKUMAK) Then F0403_SSUTAKKUMAK = 0
        ' The 3-wide counts go through the same check. A count such as "007" passes IsNumeric and
        ' is written unquoted as it stands.
        If Not IsNumeric(F0403_SCHOHAESU) Then F0403_SCHOHAESU = 0
        If Not IsNumeric(F0403_SSIMCHOHAESU) Then F0403_SSIMCHOHAESU = 0
        If Not IsNumeric(F0403_SJAEHAESU) Then F0403_SJAEHAESU = 0
        If Not IsNumeric(F0403_SSIMJAEHAESU) Then F0403_SSIMJAEHAESU = 0
        If Not IsNumeric(F0403_SILSU) Then F0403_SILSU = 0
        If Not IsNumeric(F0403_SKIGAN) Then F0403_SKIGAN = 0
        If Not IsNumeric(F0403_SCHERHAESU) Then F0403_SCHERHAESU = 0
        ' The J amounts are checked in the same order as the S amounts above, starting with
        ' JWHANKUMAK.
        If Not IsNumeric(F0403_JWHANKUMAK) Then F0403_JWHANKUMAK = 0
        If Not IsNumeric(F0403_JADDKUMAK) Then F0403_JADDKUMAK = 0
        If Not IsNumeric(F0403_JCHOJIN) Then F0403_JCHOJIN = 0
        If Not IsNumeric(F0403_JJAEJIN) Then F0403_JJAEJIN = 0
        If Not IsNumeric(F0403_JCHONGKUMAK) Then F0403_JCHONGKUMAK = 0
        If Not IsNumeric(F0403_JBONKUMAK) Then F0403_JBONKUMAK = 0
        If Not IsNumeric(F0403_JSANGKUMAK) Then F0403_JSANGKUMAK = 0
        If Not IsNumeric(F0403_JSANGCHAKUMAK) Then F0403_JSANGCHAKUMAK = 0
        If Not IsNumeric(F0403_JCHUNGKUMAK) Then F0403_JCHUNGKUMAK = 0
        If Not IsNumeric(F0403_JCHONG) Then F0403_JCHONG = 0
        If Not IsNumeric(F0403_JBCHUNG) Then F0403_JBCHUNG = 0
        If Not IsNumeric(F0403_JUNGSANKUMAK) Then F0403_JUNGSANKUMAK = 0
        If Not IsNumeric(F0403_JSUTAKKUMAK) Then F0403_JSUTAKKUMAK = 0
        If Not IsNumeric(F0403_JUNGSANCHAEK) Then F0403_JUNGSANCHAEK = 0
        If Not IsNumeric(F0403_JCHOHAESU) Then F0403_JCHOHAESU = 0
        If Not IsNumeric(F0403_JSIMCHOHAESU) Then F0403_JSIMCHOHAESU = 0
        If Not IsNumeric(F0403_JJAEHAESU) Then F0403_JJAEHAESU = 0
        If Not IsNumeric(F0403_JSIMJAEHAESU) Then F0403_JSIMJAEHAESU = 0
        If Not IsNumeric(F0403_JILSU) Then F0403_JILSU = 0
        If Not IsNumeric(F0403_JKIGAN) Then F0403_JKIGAN = 0
        If Not IsNumeric(F0403_JCHERHAESU) Then F0403_JCHERHAESU = 0
        ' This check also covers the fields that only newer layouts carry. A numeric column added
        ' to the statement needs its own line here, or a record with that field blank breaks the
        ' insert.
        If Not IsNumeric(F0403_SCTKUMAK) Then F0403_SCTKUMAK = 0
        ' Together with the 43 checks of the first group, this group of 40 covers all 83 values
        ' written without quotes: 43 + 40 = 83 of the 106 columns.
        If Not IsNumeric(F0403_SACHONG) Then F0403_SACHONG = 0
        If Not IsNumeric(F0403_SBCHONG) Then F0403_SBCHONG = 0
        If Not IsNumeric(F0403_JCTKUMAK) Then F0403_JCTKUMAK = 0
        If Not IsNumeric(F0403_JACHONG) Then F0403_JACHONG = 0
        If Not IsNumeric(F0403_JBCHONG) Then F0403_JBCHONG = 0
        ' For a layout that doesn't read these fields, they still hold their "0" default and pass
        ' unchanged. Only a value cut from the record can be replaced here.
        If Not IsNumeric(F0403_SJIWON) Then F0403_SJIWON = 0
        If Not IsNumeric(F0403_JJIWON) Then F0403_JJIWON = 0
        If Not IsNumeric(F0403_SJANGKUMAK) Then F0403_SJANGKUMAK = 0
        If Not IsNumeric(F0403_JJANGKUMAK) Then F0403_JJANGKUMAK = 0
        If Not IsNumeric(F0403_SDRUGMARGIN) Then F0403_SDRUGMARGIN = 0
        If Not IsNumeric(F0403_SSCHONG) Then F0403_SSCHONG = 0
        If Not IsNumeric(F0403_JDRUGMARGIN) Then F0403_JDRUGMARGIN = 0
        If Not IsNumeric(F0403_JSCHONG) Then F0403_JSCHONG = 0
        If Not IsNumeric(F0403_SJAERYOKUMAK) Then F0403_SJAERYOKUMAK = 0
        If Not IsNumeric(F0403_JJAERYOKUMAK) Then F0403_JJAERYOKUMAK = 0
        If Not IsNumeric(F0403_SACHONGKUMAK) Then F0403_SACHONGKUMAK = 0
        If Not IsNumeric(F0403_JACHONGKUMAK) Then F0403_JACHONGKUMAK = 0
        ' The six BHBON amounts are read from "085" on. For older layouts they arrive here as the
        ' default "0".
        If Not IsNumeric(F0403_SBHBONMINUS) Then F0403_SBHBONMINUS = 0
        If Not IsNumeric(F0403_SBHBONADD) Then F0403_SBHBONADD = 0
        If Not IsNumeric(F0403_SBHBONKUMAK) Then F0403_SBHBONKUMAK = 0
        If Not IsNumeric(F0403_JBHBONMINUS) Then F0403_JBHBONMINUS = 0
        If Not IsNumeric(F0403_JBHBONADD) Then F0403_JBHBONADD = 0
        If Not IsNumeric(F0403_JBHBONKUMAK) Then F0403_JBHBONKUMAK = 0
        If Not IsNumeric(F0403_SPBONMINUS) Then F0403_SPBONMINUS = 0
        If Not IsNumeric(F0403_SPBONADD) Then F0403_SPBONADD = 0
        If Not IsNumeric(F0403_SPCHONGKUMAK) Then F0403_SPCHONGKUMAK = 0
        If Not IsNumeric(F0403_SPBONKUMAK) Then F0403_SPBONKUMAK = 0
        If Not IsNumeric(F0403_SPCHUNGKUMAK) Then F0403_SPCHUNGKUMAK = 0
        If Not IsNumeric(F0403_SPBCHUNGKUMAK) Then F0403_SPBCHUNGKUMAK = 0
        If Not IsNumeric(F0403_JPBONMINUS) Then F0403_JPBONMINUS = 0
        If Not IsNumeric(F0403_JPBONADD) Then F0403_JPBONADD = 0
        If Not IsNumeric(F0403_JPCHONGKUMAK) Then F0403_JPCHONGKUMAK = 0
        If Not IsNumeric(F0403_JPBONKUMAK) Then F0403_JPBONKUMAK = 0
        If Not IsNumeric(F0403_JPCHUNGKUMAK) Then F0403_JPCHUNGKUMAK = 0
        If Not IsNumeric(F0403_JPBCHUNGKUMAK) Then F0403_JPBCHUNGKUMAK = 0
        ' The last four are the fields read only by "088" and later. For every other layout they
        ' hold "0" and pass unchanged.
        If Not IsNumeric(F0403_SSBONMINUS) Then F0403_SSBONMINUS = 0
        If Not IsNumeric(F0403_SSBONADD) Then F0403_SSBONADD = 0
        If Not IsNumeric(F0403_JSBONMINUS) Then F0403_JSBONMINUS = 0
        If Not IsNumeric(F0403_JSBONADD) Then F0403_JSBONADD = 0


        ' BIGO is passed through GetStr before it is escaped and quoted.
        F0403_BIGO = GetStr(F0403_BIGO, 0)

        ' Text values are escaped before they are placed inside single quotes. MySQL treats a
        ' backslash in a quoted literal as an escape by default, so it is doubled, and a quote is
        ' doubled to stay literal. For example, a\b'c becomes a\\b''c. Only the quoted columns
        ' pass through this, not the amounts.
        Dim SqlText As Func(Of String, String) = Function(v As String) Replace(Replace(v, "\", "\\"), "'", "''")

        ' REPLACE INTO deletes any row in f0403 with the same primary or unique key and then
        ' inserts this one. Importing the same record again overwrites the row instead of adding a
        ' duplicate. Columns left out of the list get their defaults. If the table has no such
        ' key, every call adds a row.
        strSql = " REPLACE INTO f0403 "
        ' Columns and values are matched only by position, and the column order is not the record
        ' order: fields added by newer layouts are appended at the end. Add or move a column and
        ' its value at the same place in both lists.
        strSql += " ( f0403_jchasu, f0403_tymd, f0403_jupsuno, f0403_chilyun, f0403_yeonno, f0403_jilyun, f0403_milyun, f0403_suname, f0403_saupkiho, f0403_hyungtae, f0403_gubun, f0403_jungno, "
        ' This line continues the list at column 13 with f0403_jy and ends at column 23 with
        ' f0403_schongkumak.
        strSql += " f0403_jy, f0403_gaesiil, f0403_sspecailcode, f0403_skcode, f0403_jokumak1, f0403_jokumak2, f0403_swhankumak, f0403_saddkumak, f0403_schojin, f0403_sjaejin, f0403_schongkumak, "
        strSql += " f0403_sbonkumak, f0403_ssangkumak, f0403_ssangchakumak, f0403_schungkumak, f0403_schong, f0403_sbchung, f0403_ssimsakumak, f0403_ssutakkumak, f0403_schohaesu, f0403_ssimchohaesu, "
        strSql += " f0403_sjaehaesu, f0403_ssimjaehaesu, f0403_silsu, f0403_skigan, f0403_scherhaesu, f0403_jspecailcode, f0403_jwhankumak, f0403_jaddkumak, f0403_jchojin, f0403_jjaejin, "
        strSql += " f0403_jchongkumak, f0403_jbonkumak, f0403_jsangkumak, f0403_jsangchakumak, f0403_jchungkumak, f0403_jchong, f0403_jbchung, f0403_jungsankumak, f0403_jsutakkumak, "
        ' f0403_bigo and f0403_piboname are columns 61 and 62. From piboname on, the columns are
        ' not in record order.
        strSql += " f0403_jungsanchaek, f0403_jchohaesu, f0403_jsimchohaesu, f0403_jjaehaesu, f0403_jsimjaehaesu, f0403_jilsu, f0403_jkigan, f0403_jcherhaesu, f0403_bigo, f0403_piboname,"
        ' From f0403_sdrgcode to the end, the columns follow the order of the layouts that first
        ' carry them: DRG codes ("064"), GONGSANG and the CT, ACHONG and BCHONG amounts ("065"),
        ' JIWON ("066"), JANGKUMAK ("069"), DRUGMARGIN and SCHONG ("080"), JAERYOKUMAK ("082"),
        ' ACHONGKUMAK ("083"), BHBON ("085"), PBON ("087") and SBON ("088").
        strSql += " f0403_sdrgcode, f0403_jdrgcode, f0403_sgongsang, f0403_sctkumak, f0403_sachong, f0403_sbchong, f0403_jgongsang, f0403_jctkumak, f0403_jachong, f0403_jbchong, f0403_sjiwon, "
        strSql += " f0403_jjiwon, f0403_sjangkumak, f0403_jjangkumak, f0403_sdrugmargin, f0403_sschong, f0403_jdrugmargin, f0403_jschong, f0403_sjaeryokumak, f0403_jjaeryokumak, f0403_sachongkumak, "
        strSql += " f0403_jachongkumak, f0403_sbhbonminus, f0403_sbhbonadd, f0403_sbhbonkumak, f0403_jbhbonminus, f0403_jbhbonadd, f0403_jbhbonkumak, f0403_spbonminus, f0403_spbonadd, "
        strSql += " f0403_spchongkumak, f0403_spbonkumak, f0403_spchungkumak, f0403_spbchungkumak, f0403_jpbonminus, f0403_jpbonadd, f0403_jpchongkumak, f0403_jpbonkumak, f0403_jpchungkumak, "
        ' The column list ends here with f0403_jsbonadd as column 106.
        strSql += " f0403_jpbchungkumak, f0403_ssbonminus, f0403_ssbonadd, f0403_jsbonminus, f0403_jsbonadd ) "
        ' 106 values follow, 23 quoted and 83 bare, and the n-th value fills the n-th column of
        ' the list above.
        strSql += " VALUES ( "
        ' Text fields are quoted: the header fields, names, codes, remarks and the two GONGSANG
        ' codes. Every other value is a number written without quotes.
        strSql += " '" & SqlText(F0403_JCHASU) & "', '" & SqlText(F0403_TYMD) & "', '" & SqlText(F0403_JUPSUNO) & "', '" & SqlText(F0403_CHILYUN) & "', '" & SqlText(F0403_YEONNO) & "', '" & SqlText(F0403_JILYUN) & "', '" & SqlText(F0403_MILYUN) & "', '" & SqlText(F0403_SUNAME) & "', '" & SqlText(F0403_SAUPKIHO) & "', "
        ' This line supplies values 10 to 18: HYUNGTAE through SKCODE quoted, then JOKUMAK1 and
        ' JOKUMAK2 bare as values 17 and 18.
        strSql += " '" & SqlText(F0403_HYUNGTAE) & "', '" & SqlText(F0403_GUBUN) & "', '" & SqlText(F0403_JUNGNO) & "', '" & SqlText(F0403_JY) & "', '" & SqlText(F0403_GAESIIL) & "', '" & SqlText(F0403_SSPECAILCODE) & "', '" & SqlText(F0403_SKCODE) & "', " & F0403_JOKUMAK1 & ", " & F0403_JOKUMAK2 & ", "
        ' Values 19 to 26 are S amounts from SWHANKUMAK to SSANGCHAKUMAK, all bare.
        strSql += " " & F0403_SWHANKUMAK & ", " & F0403_SADDKUMAK & ", " & F0403_SCHOJIN & ", " & F0403_SJAEJIN & ", " & F0403_SCHONGKUMAK & ", " & F0403_SBONKUMAK & ", " & F0403_SSANGKUMAK & ", " & F0403_SSANGCHAKUMAK & ", "
        strSql += " " & F0403_SCHUNGKUMAK & ", " & F0403_SCHONG & ", " & F0403_SBCHUNG & ", " & F0403_SSIMSAKUMAK & ", " & F0403_SSUTAKKUMAK & ", " & F0403_SCHOHAESU & ", " & F0403_SSIMCHOHAESU & ", " & F0403_SJAEHAESU & ", "
        ' JSPECAILCODE, value 39, is the only quoted value between the S counts and BIGO.
        strSql += " " & F0403_SSIMJAEHAESU & ", " & F0403_SILSU & ", " & F0403_SKIGAN & ", " & F0403_SCHERHAESU & ", '" & SqlText(F0403_JSPECAILCODE) & "', " & F0403_JWHANKUMAK & ", " & F0403_JADDKUMAK & ", " & F0403_JCHOJIN & ", "
        ' Values 43 to 50, JJAEJIN to JBCHUNG, match columns f0403_jjaejin to f0403_jbchung.
        strSql += " " & F0403_JJAEJIN & ", " & F0403_JCHONGKUMAK & ", " & F0403_JBONKUMAK & ", " & F0403_JSANGKUMAK & ", " & F0403_JSANGCHAKUMAK & ", " & F0403_JCHUNGKUMAK & ", " & F0403_JCHONG & ", " & F0403_JBCHUNG & ", "
        strSql += " " & F0403_JUNGSANKUMAK & ", " & F0403_JSUTAKKUMAK & ", " & F0403_JUNGSANCHAEK & ", " & F0403_JCHOHAESU & ", " & F0403_JSIMCHOHAESU & ", " & F0403_JJAEHAESU & ", " & F0403_JSIMJAEHAESU & ", " & F0403_JILSU & ", "
        ' BIGO, PIBONAME, SDRGCODE, JDRGCODE and SGONGSANG are values 61 to 65 and are quoted.
        ' SCTKUMAK, value 66, is bare.
        strSql += " " & F0403_JKIGAN & ", " & F0403_JCHERHAESU & ", '" & SqlText(F0403_BIGO) & "', '" & SqlText(F0403_PIBONAME) & "', '" & SqlText(F0403_SDRGCODE) & "', '" & SqlText(F0403_JDRGCODE) & "', '" & SqlText(F0403_SGONGSANG) & "', " & F0403_SCTKUMAK & ", "
        ' JGONGSANG, value 69, is the last quoted value. Everything after it is a bare number.
        strSql += " " & F0403_SACHONG & ", " & F0403_SBCHONG & ", '" & SqlText(F0403_JGONGSANG) & "', " & F0403_JCTKUMAK & ", " & F0403_JACHONG & ", " & F0403_JBCHONG & ", " & F0403_SJIWON & ", " & F0403_JJIWON & ", " & F0403_SJANGKUMAK & ", "
        ' Values 76 to 83 cover the JJANGKUMAK, DRUGMARGIN, SCHONG, JAERYOKUMAK and SACHONGKUMAK
        ' columns.
        strSql += " " & F0403_JJANGKUMAK & ", " & F0403_SDRUGMARGIN & ", " & F0403_SSCHONG & ", " & F0403_JDRUGMARGIN & ", " & F0403_JSCHONG & ", " & F0403_SJAERYOKUMAK & ", " & F0403_JJAERYOKUMAK & ", " & F0403_SACHONGKUMAK & ", "
        strSql += " " & F0403_JACHONGKUMAK & ", " & F0403_SBHBONMINUS & ", " & F0403_SBHBONADD & ", " & F0403_SBHBONKUMAK & ", " & F0403_JBHBONMINUS & ", " & F0403_JBHBONADD & ", " & F0403_JBHBONKUMAK & ", " & F0403_SPBONMINUS & ", "
        ' Values 92 to 99 run from SPBONADD to JPCHONGKUMAK, in the same order as the column list.
        strSql += " " & F0403_SPBONADD & ", " & F0403_SPCHONGKUMAK & ", " & F0403_SPBONKUMAK & ", " & F0403_SPCHUNGKUMAK & ", " & F0403_SPBCHUNGKUMAK & ", " & F0403_JPBONMINUS & ", " & F0403_JPBONADD & ", " & F0403_JPCHONGKUMAK & ", "
        ' The list closes with JSBONADD as value 106, which matches f0403_jsbonadd, the last
        ' column.
        strSql += " " & F0403_JPBONKUMAK & ", " & F0403_JPCHUNGKUMAK & ", " & F0403_JPBCHUNGKUMAK & ", " & F0403_SSBONMINUS & ", " & F0403_SSBONADD & ", " & F0403_JSBONMINUS & ", " & F0403_JSBONADD & " ) "
        ' The statement for this record is sent only after every column and value has been
        ' appended.
        My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub
End Class
