Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon

Partial Public Class frmEDI
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the value ready to sit between single quotes in the SQL built below. Nothing becomes
    ''' an empty string, so a field that was never assigned still yields ''. Numeric fields do not
    ''' pass through here; they are spliced unquoted.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal Value As String) As String
        ' The Nothing check covers values such as WSREC.Setup237 that are not set from a slice.
        ' The locals of F0602Save all start as "".
        If Value Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(Value)
    End Function

    ''' <summary>
    ''' Parses one claim-summary line and stores it. The first 8 characters (sChasu) and the 7 starting
    ''' at position 9 (JupNum) select the layout version through F060VersionCheck. Every other field
    ''' is cut at fixed positions that depend on that version. For "060" and for unlisted versions
    ''' the f0601 header row for sChasu is updated first. Then one f0602 row is written with REPLACE,
    ''' and rows with an empty JinyuHyung for the same key are deleted.
    ''' </summary>
    Private Sub F0602Save(ByVal LineRec As String)
        Dim sChasu As String = ""
        Dim JupNum As String = ""
        Dim MCNum As String = ""
        Dim ChilYun As String = ""
        Dim CNum As String = ""
        Dim MilYun As String = ""
        Dim GiGan As String = ""
        Dim DamdangTim As String = ""
        Dim DamdangJo As String = ""
        Dim DamdangName As String = ""
        Dim TelNo As String = ""
        Dim SuName As String = ""
        Dim SaupKiho As String = ""
        Dim SEName As String = ""
        Dim JuminNo As String = ""
        Dim JinyuHyung As String = ""
        Dim BojonggubunCode As String = ""
        Dim YuHyung As String = ""
        Dim NEYuk As String = ""
        Dim CChongKumak As String = ""
        Dim CBonKumak As String = ""
        Dim CTKumak As String = ""
        Dim CSangKumak As String = ""
        Dim CJangKumak As String = ""
        Dim CBohoKumak As String = ""
        Dim SGubun As String = ""
        Dim SChongKumak As String = ""
        Dim SBonKumak As String = ""
        Dim SSangKumak As String = ""
        Dim SBohoKumak As String = ""
        Dim SDaebulKumak As String = ""
        Dim SJangKumak As String = ""
        Dim SHBKumak As String = ""
        Dim SAddKumak As String = ""
        Dim SUTAKKumak As String = ""
        Dim SSIMSAKumak As String = ""
        Dim JO1Kumak As String = ""
        Dim JO2Kumak As String = ""
        Dim NaewonIlsu As String = ""
        Dim ToyakIlsu As String = ""
        Dim ChreHaesu As String = ""
        Dim GaesiIl As String = ""
        Dim SpecialKiho As String = ""
        Dim JuskCode As String = ""
        Dim Bigo As String = ""
        Dim MRIKumak As String = ""
        Dim SQL As String = ""
        Dim sVersion As String = ""
        ' RsTemp and tSQL serve only the f0601 read-back, which runs for versions that compare >=
        ' "061".
        Dim RsTemp As DataTable
        Dim tSQL As String = ""
        Dim CChong As String = ""
        Dim CACHong As String = ""
        Dim CBChong As String = ""
        Dim CBChung As String = ""
        Dim SChong As String = ""
        Dim SBChung As String = ""
        Dim SSBChung As String = ""
        Dim Bongubun As String = ""
        Dim Gongsang As String = ""
        Dim Johaesu As String = ""
        Dim CDrugMargin As String = ""
        Dim CSChong As String = ""
        Dim SDrugMargin As String = ""
        Dim SSChong As String = ""
        Dim CACHongKumak As String = ""
        Dim SACHongKumak As String = ""
        Dim BHBonMinus As String = ""
        Dim BHBonAdd As String = ""
        Dim CBHBonKumak As String = ""
        Dim SBHBonKumak As String = ""
        Dim PBonMinus As String = ""
        Dim PBonAdd As String = ""
        Dim CPChongKumak As String = ""
        Dim CPBonKumak As String = ""
        Dim CPChungKumak As String = ""
        Dim CPBChungKumak As String = ""
        Dim SPChongKumak As String = ""
        Dim SPBonKumak As String = ""
        Dim SPChungKumak As String = ""
        Dim SPBChungKumak As String = ""
        Dim SBonMinus As String = ""
        Dim SBonAdd As String = ""

        ' Field offsets are consecutive, each field starting at the previous start plus its width.
        ' For example JupNum 9 + 7 gives MCNum at 16, and MCNum 16 + 5 gives ChilYun at 21.
        sChasu = Trim(HLeft(LineRec, 8, False))
        JupNum = Trim(HMid(LineRec, 9, 7, False))

        ' The version lookup uses the same sChasu and JupNum slices that are stored later. Every Case
        ' re-cuts JupNum from positions 9 to 15, so the stored JupNum always equals the one used
        ' for the lookup.
        sVersion = F060VersionCheck(sChasu, JupNum)

        ' A blank version skips the record entirely: f0601 is not updated and no f0602 row is
        ' written or deleted.
        If Trim(sVersion) <> "" Then
            ' Only "060" and Case Else cut GiGan, DamdangTim, DamdangName and TelNo. Resetting
            ' them here keeps every other layout from storing anything but the f0601 read-back or
            ' an empty string.
            GiGan = ""
            DamdangTim = ""
            DamdangName = ""
            TelNo = ""

            ' Fields that a layout does not cut keep the values preset here. With Option Strict
            ' Off the integer 0 is stored in these String variables as "0". Numeric fields that
            ' stay unset would still end up as 0 through the IsNumeric guards further down.
            CSangKumak = 0
            SSangKumak = 0
            CTKumak = 0
            MRIKumak = 0

            ' These seven are cut by "062" and every later listed layout. "061", "060" and Case
            ' Else store them as 0.
            CChong = 0
            CACHong = 0
            CBChong = 0
            CBChung = 0
            SChong = 0
            SBChung = 0
            SSBChung = 0

            ' Only "065" and later listed layouts cut Bongubun. "064" and below, "060" and Case
            ' Else store it as ''.
            Bongubun = ""
            ' Gongsang is a quoted column and is not covered by the IsNumeric guards. Layouts
            ' "065" and lower, "060" and Case Else never cut it, so this preset is the only thing
            ' that makes them store '0' instead of ''.
            Gongsang = "0"
            ' Johaesu is cut by "068" and later listed layouts and stays 0 for all others.
            Johaesu = 0

            ' CDrugMargin, CSChong, SDrugMargin and SSChong are cut only by "080" and later listed
            ' layouts. "069" and below store 0.
            CDrugMargin = 0
            CSChong = 0
            SDrugMargin = 0
            SSChong = 0

            ' CACHongKumak and SACHongKumak are cut only by "083", "085" and "089" upward.
            CACHongKumak = 0
            SACHongKumak = 0

            ' The BHBon group is cut only by "085" and "089" upward.
            BHBonMinus = 0
            BHBonAdd = 0
            CBHBonKumak = 0
            SBHBonKumak = 0

            PBonMinus = 0
            PBonAdd = 0
            CPChongKumak = 0
            CPBonKumak = 0
            CPChungKumak = 0
            CPBChungKumak = 0
            SPChongKumak = 0
            SPBonKumak = 0
            SPChungKumak = 0
            SPBChungKumak = 0

            SBonMinus = 0
            SBonAdd = 0

            ' The version is compared as text, not as a number. Three-digit codes zero-padded on
            ' the left, such as "062" or "089", sort the same as their numbers, and the Is >=
            ' "089" test and the >= "061" test further down rely on that padding. Codes not listed
            ' below, for example "070" to "079", "084" and "086" to "088", fall to Case Else. They
            ' are cut with that layout and also update f0601.
            Select Case Trim(sVersion)
                ' Every version from "089" upward shares this layout, the widest one. The C
                ' amounts are 18 fields of 10 characters from 145 to 324, SGubun sits at 325, and
                ' 29 S amounts follow from 326 to 615. The day counts and codes come next, with
                ' Bigo from 648.
                Case Is >= "089"
                    ' From "066" upward, every listed layout cuts positions 9 to 144 identically,
                    ' from JupNum through Bongubun. The layouts differ only from the C amounts on.
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    ' MCNum, ChilYun and CNum reach f0601 only in the "060" and Case Else
                    ' branches. Here they are written to f0602 alone.
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    ' CNum, at 24 to 33 here, is part of the f0602 row and of the DELETE key. Case
                    ' Else has no such slice and fills it from ChungguNORead.
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    ' JuminNo, at 90 to 102, reaches f0602_jumin only as the argument of
                    ' Encryptsql.
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    ' Gongsang is stored quoted and is not covered by the numeric guards. When a
                    ' layout that cuts it finds a blank slice, the row gets '' rather than the
                    ' preset '0'.
                    Gongsang = Trim(HMid(LineRec, 103, 1, False))
                    YuHyung = Trim(HMid(LineRec, 104, 2, False))
                    NEYuk = Trim(HMid(LineRec, 106, 35, False))
                    ' Bongubun is 4 characters, at 141 to 144 here and 140 to 143 in "065". It is
                    ' the last header field before the C amounts.
                    Bongubun = Trim(HMid(LineRec, 141, 4, False))
                    ' The C amounts are 10 wide and back to back, so each start is the previous
                    ' start plus 10: 145, 155, 165, then 175 for CJangKumak, because no MRI slice
                    ' sits in between.
                    CChongKumak = Trim(HMid(LineRec, 145, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 155, 10, False))
                    CTKumak = Trim(HMid(LineRec, 165, 10, False))
                    ' No layout from "064" up carries an MRI amount, so it is stored as 0. Only
                    ' "061" to "063" read it, at position 170.
                    MRIKumak = 0
                    CJangKumak = Trim(HMid(LineRec, 175, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 185, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 195, 10, False))
                    ' CChong to CBChung fill 205 to 244. In "068"/"069" SGubun follows them at
                    ' 245, but here the drug-margin and later C fields come first.
                    CChong = Trim(HMid(LineRec, 205, 10, False))
                    CACHong = Trim(HMid(LineRec, 215, 10, False))
                    CBChong = Trim(HMid(LineRec, 225, 10, False))
                    CBChung = Trim(HMid(LineRec, 235, 10, False))

                    ' CDrugMargin and CSChong, at 245 to 264, end the C block of "080" to "082".
                    ' "083" adds CACHongKumak at 265 and "085" adds CBHBonKumak at 275. Each
                    ' addition pushes SGubun 10 positions right: 265, 275, 285, then 325 here
                    ' after the four CP amounts.
                    CDrugMargin = Trim(HMid(LineRec, 245, 10, False))
                    CSChong = Trim(HMid(LineRec, 255, 10, False))
                    CACHongKumak = Trim(HMid(LineRec, 265, 10, False))
                    CBHBonKumak = Trim(HMid(LineRec, 275, 10, False))
                    ' The four CP amounts exist only in this layout. They are why SGubun moves
                    ' from 285 in "085" to 325 here.
                    CPChongKumak = Trim(HMid(LineRec, 285, 10, False))
                    CPBonKumak = Trim(HMid(LineRec, 295, 10, False))
                    CPChungKumak = Trim(HMid(LineRec, 305, 10, False))
                    CPBChungKumak = Trim(HMid(LineRec, 315, 10, False))

                    ' SGubun is the single-character field between the two amount blocks. In this
                    ' layout every C amount therefore starts at a position ending in 5 and every S
                    ' amount at one ending in 6, from 326 to 606.
                    SGubun = Trim(HMid(LineRec, 325, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 326, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 336, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 346, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 356, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 366, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 376, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 386, 10, False))
                    SHBKumak = Trim(HMid(LineRec, 396, 10, False))
                    ' This layout has three Minus fields, BHBon, PBon and SBon at 406, 416 and
                    ' 426. Then come SAddKumak at 436 and three Add fields at 446, 456 and 466.
                    BHBonMinus = Trim(HMid(LineRec, 406, 10, False))
                    ' PBonMinus, SBonMinus, PBonAdd, SBonAdd and the four SP amounts are also read
                    ' only in this layout. In every other version they keep their preset 0.
                    PBonMinus = Trim(HMid(LineRec, 416, 10, False))

                    SBonMinus = Trim(HMid(LineRec, 426, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 436, 10, False))
                    BHBonAdd = Trim(HMid(LineRec, 446, 10, False))
                    PBonAdd = Trim(HMid(LineRec, 456, 10, False))

                    SBonAdd = Trim(HMid(LineRec, 466, 10, False))
                    JO1Kumak = Trim(HMid(LineRec, 476, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 486, 10, False))

                    SSangKumak = Trim(HMid(LineRec, 496, 10, False))
                    SChong = Trim(HMid(LineRec, 506, 10, False))
                    SBChung = Trim(HMid(LineRec, 516, 10, False))
                    SSBChung = Trim(HMid(LineRec, 526, 10, False))

                    ' SDrugMargin, SSChong, SACHongKumak and SBHBonKumak follow the order of
                    ' CDrugMargin, CSChong, CACHongKumak and CBHBonKumak. The four SP amounts
                    ' follow the CP order in the same way.
                    SDrugMargin = Trim(HMid(LineRec, 536, 10, False))
                    SSChong = Trim(HMid(LineRec, 546, 10, False))
                    SACHongKumak = Trim(HMid(LineRec, 556, 10, False))
                    SBHBonKumak = Trim(HMid(LineRec, 566, 10, False))

                    SPChongKumak = Trim(HMid(LineRec, 576, 10, False))
                    SPBonKumak = Trim(HMid(LineRec, 586, 10, False))

                    SPChungKumak = Trim(HMid(LineRec, 596, 10, False))
                    SPBChungKumak = Trim(HMid(LineRec, 606, 10, False))

                    ' The day counts are 3 wide and GaesiIl is 8 wide in every layout. Only their
                    ' start positions change between versions.
                    NaewonIlsu = Trim(HMid(LineRec, 616, 3, False))
                    ' The day counts start 120 positions later than in "085", at 616 against 496.
                    ' The four CP amounts account for 40, and eight more S fields account for 80:
                    ' the PBon and SBon adjustments and the four SP amounts.
                    ToyakIlsu = Trim(HMid(LineRec, 619, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 622, 3, False))
                    Johaesu = Trim(HMid(LineRec, 625, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 628, 8, False))

                    DamdangJo = Trim(HMid(LineRec, 636, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 638, 4, False))
                    ' JuskCode is 6 wide from "081" up and 5 wide in "080" and earlier, which
                    ' decides where Bigo starts. Here 642 + 6 = 648.
                    JuskCode = Trim(HMid(LineRec, 642, 6, False))
                    ' Bigo is the last field of every layout and is always read with width 1750.
                    Bigo = Trim(HMid(LineRec, 648, 1750, False))

                ' "085" is the "089" layout without the CP and SP blocks and without the P and
                ' SBon adjustments. It keeps CBHBonKumak at 275 and the BHBon pair, so SGubun sits
                ' at 285 and the day counts at 496.
                Case "085"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    Gongsang = Trim(HMid(LineRec, 103, 1, False))
                    YuHyung = Trim(HMid(LineRec, 104, 2, False))
                    NEYuk = Trim(HMid(LineRec, 106, 35, False))
                    Bongubun = Trim(HMid(LineRec, 141, 4, False))
                    CChongKumak = Trim(HMid(LineRec, 145, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 155, 10, False))
                    CTKumak = Trim(HMid(LineRec, 165, 10, False))
                    MRIKumak = 0

                    CJangKumak = Trim(HMid(LineRec, 175, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 185, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 195, 10, False))
                    CChong = Trim(HMid(LineRec, 205, 10, False))
                    CACHong = Trim(HMid(LineRec, 215, 10, False))
                    CBChong = Trim(HMid(LineRec, 225, 10, False))
                    CBChung = Trim(HMid(LineRec, 235, 10, False))

                    CDrugMargin = Trim(HMid(LineRec, 245, 10, False))
                    CSChong = Trim(HMid(LineRec, 255, 10, False))
                    CACHongKumak = Trim(HMid(LineRec, 265, 10, False))
                    CBHBonKumak = Trim(HMid(LineRec, 275, 10, False))

                    SGubun = Trim(HMid(LineRec, 285, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 286, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 296, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 306, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 316, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 326, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 336, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 346, 10, False))
                    SHBKumak = Trim(HMid(LineRec, 356, 10, False))

                    ' This layout has only the BHBon pair of adjustments, with BHBonMinus at 366
                    ' before SAddKumak and BHBonAdd after it at 386.
                    BHBonMinus = Trim(HMid(LineRec, 366, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 376, 10, False))
                    BHBonAdd = Trim(HMid(LineRec, 386, 10, False))
                    JO1Kumak = Trim(HMid(LineRec, 396, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 406, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 416, 10, False))

                    SChong = Trim(HMid(LineRec, 426, 10, False))
                    SBChung = Trim(HMid(LineRec, 436, 10, False))
                    SSBChung = Trim(HMid(LineRec, 446, 10, False))
                    SDrugMargin = Trim(HMid(LineRec, 456, 10, False))

                    SSChong = Trim(HMid(LineRec, 466, 10, False))
                    SACHongKumak = Trim(HMid(LineRec, 476, 10, False))
                    SBHBonKumak = Trim(HMid(LineRec, 486, 10, False))

                    ' The day counts start at 496, because SGubun at 285 is followed by 21 S
                    ' amounts: 286 + 21 × 10 = 496. That is 40 later than in "083": CBHBonKumak,
                    ' BHBonMinus, BHBonAdd and SBHBonKumak.
                    NaewonIlsu = Trim(HMid(LineRec, 496, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 499, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 502, 3, False))
                    Johaesu = Trim(HMid(LineRec, 505, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 508, 8, False))

                    DamdangJo = Trim(HMid(LineRec, 516, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 518, 4, False))
                    JuskCode = Trim(HMid(LineRec, 522, 6, False))
                    ' Bigo at 528 equals 522 + 6, after the 6-wide JuskCode.
                    Bigo = Trim(HMid(LineRec, 528, 1750, False))

                ' "083" drops the BHBon fields as well. SGubun moves to 275 and the day counts to
                ' 456, and CACHongKumak and SACHongKumak are its newest fields.
                Case "083"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    Gongsang = Trim(HMid(LineRec, 103, 1, False))
                    YuHyung = Trim(HMid(LineRec, 104, 2, False))
                    NEYuk = Trim(HMid(LineRec, 106, 35, False))
                    Bongubun = Trim(HMid(LineRec, 141, 4, False))
                    CChongKumak = Trim(HMid(LineRec, 145, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 155, 10, False))
                    CTKumak = Trim(HMid(LineRec, 165, 10, False))
                    MRIKumak = 0

                    CJangKumak = Trim(HMid(LineRec, 175, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 185, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 195, 10, False))
                    CChong = Trim(HMid(LineRec, 205, 10, False))
                    CACHong = Trim(HMid(LineRec, 215, 10, False))
                    CBChong = Trim(HMid(LineRec, 225, 10, False))
                    CBChung = Trim(HMid(LineRec, 235, 10, False))

                    CDrugMargin = Trim(HMid(LineRec, 245, 10, False))
                    CSChong = Trim(HMid(LineRec, 255, 10, False))
                    CACHongKumak = Trim(HMid(LineRec, 265, 10, False))

                    ' After SGubun at 275 come 18 S amounts from 276 to 455, so NaewonIlsu lands
                    ' at 456.
                    SGubun = Trim(HMid(LineRec, 275, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 276, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 286, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 296, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 306, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 316, 10, False))

                    SDaebulKumak = Trim(HMid(LineRec, 326, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 336, 10, False))
                    SHBKumak = Trim(HMid(LineRec, 346, 10, False))
                    ' SAddKumak directly follows SHBKumak here because this layout has no BHBon
                    ' adjustments.
                    SAddKumak = Trim(HMid(LineRec, 356, 10, False))

                    JO1Kumak = Trim(HMid(LineRec, 366, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 376, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 386, 10, False))

                    SChong = Trim(HMid(LineRec, 396, 10, False))
                    SBChung = Trim(HMid(LineRec, 406, 10, False))
                    SSBChung = Trim(HMid(LineRec, 416, 10, False))

                    SDrugMargin = Trim(HMid(LineRec, 426, 10, False))
                    SSChong = Trim(HMid(LineRec, 436, 10, False))
                    ' SACHongKumak, at 446 to 455, is the last S amount here. This layout has no
                    ' SBHBonKumak.
                    SACHongKumak = Trim(HMid(LineRec, 446, 10, False))

                    ' The day counts are 20 positions later than in "081"/"082", at 456 against
                    ' 436, because of CACHongKumak and SACHongKumak.
                    NaewonIlsu = Trim(HMid(LineRec, 456, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 459, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 462, 3, False))
                    Johaesu = Trim(HMid(LineRec, 465, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 468, 8, False))

                    DamdangJo = Trim(HMid(LineRec, 476, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 478, 4, False))
                    JuskCode = Trim(HMid(LineRec, 482, 6, False))
                    Bigo = Trim(HMid(LineRec, 488, 1750, False))

                ' "081" and "082" share a layout whose C block ends with CDrugMargin and CSChong
                ' at 245 to 264. SGubun is at 265 and the day counts at 436. JuskCode is 6 wide at
                ' 462, so Bigo starts at 468.
                Case "081", "082"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    Gongsang = Trim(HMid(LineRec, 103, 1, False))
                    YuHyung = Trim(HMid(LineRec, 104, 2, False))
                    NEYuk = Trim(HMid(LineRec, 106, 35, False))
                    Bongubun = Trim(HMid(LineRec, 141, 4, False))
                    CChongKumak = Trim(HMid(LineRec, 145, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 155, 10, False))
                    CTKumak = Trim(HMid(LineRec, 165, 10, False))
                    MRIKumak = 0

                    CJangKumak = Trim(HMid(LineRec, 175, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 185, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 195, 10, False))

                    CChong = Trim(HMid(LineRec, 205, 10, False))
                    CACHong = Trim(HMid(LineRec, 215, 10, False))
                    CBChong = Trim(HMid(LineRec, 225, 10, False))
                    CBChung = Trim(HMid(LineRec, 235, 10, False))

                    CDrugMargin = Trim(HMid(LineRec, 245, 10, False))
                    CSChong = Trim(HMid(LineRec, 255, 10, False))

                    ' After SGubun at 265 come 17 S amounts, 266 to 435, ending with SSChong.
                    ' SACHongKumak is not in this layout and stays 0.
                    SGubun = Trim(HMid(LineRec, 265, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 266, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 276, 10, False))

                    SBohoKumak = Trim(HMid(LineRec, 286, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 296, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 306, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 316, 10, False))

                    SJangKumak = Trim(HMid(LineRec, 326, 10, False))
                    SHBKumak = Trim(HMid(LineRec, 336, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 346, 10, False))
                    JO1Kumak = Trim(HMid(LineRec, 356, 10, False))

                    JO2Kumak = Trim(HMid(LineRec, 366, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 376, 10, False))
                    SChong = Trim(HMid(LineRec, 386, 10, False))

                    SBChung = Trim(HMid(LineRec, 396, 10, False))
                    SSBChung = Trim(HMid(LineRec, 406, 10, False))
                    SDrugMargin = Trim(HMid(LineRec, 416, 10, False))
                    SSChong = Trim(HMid(LineRec, 426, 10, False))

                    ' The day counts are 40 positions later than in "068"/"069", at 436 against
                    ' 396. The four drug-margin fields CDrugMargin, CSChong, SDrugMargin and
                    ' SSChong account for the difference.
                    NaewonIlsu = Trim(HMid(LineRec, 436, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 439, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 442, 3, False))
                    Johaesu = Trim(HMid(LineRec, 445, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 448, 8, False))

                    DamdangJo = Trim(HMid(LineRec, 456, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 458, 4, False))
                    JuskCode = Trim(HMid(LineRec, 462, 6, False))
                    Bigo = Trim(HMid(LineRec, 468, 1750, False))

                ' "080" matches "081"/"082" field for field except JuskCode, which is 5 wide. Bigo
                ' therefore starts one position earlier, at 467.
                Case "080"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    Gongsang = Trim(HMid(LineRec, 103, 1, False))
                    YuHyung = Trim(HMid(LineRec, 104, 2, False))
                    NEYuk = Trim(HMid(LineRec, 106, 35, False))
                    Bongubun = Trim(HMid(LineRec, 141, 4, False))
                    CChongKumak = Trim(HMid(LineRec, 145, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 155, 10, False))
                    CTKumak = Trim(HMid(LineRec, 165, 10, False))
                    MRIKumak = 0

                    CJangKumak = Trim(HMid(LineRec, 175, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 185, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 195, 10, False))

                    CChong = Trim(HMid(LineRec, 205, 10, False))
                    CACHong = Trim(HMid(LineRec, 215, 10, False))
                    CBChong = Trim(HMid(LineRec, 225, 10, False))
                    CBChung = Trim(HMid(LineRec, 235, 10, False))

                    CDrugMargin = Trim(HMid(LineRec, 245, 10, False))
                    CSChong = Trim(HMid(LineRec, 255, 10, False))

                    SGubun = Trim(HMid(LineRec, 265, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 266, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 276, 10, False))

                    SBohoKumak = Trim(HMid(LineRec, 286, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 296, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 306, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 316, 10, False))

                    SJangKumak = Trim(HMid(LineRec, 326, 10, False))
                    SHBKumak = Trim(HMid(LineRec, 336, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 346, 10, False))
                    JO1Kumak = Trim(HMid(LineRec, 356, 10, False))

                    JO2Kumak = Trim(HMid(LineRec, 366, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 376, 10, False))
                    SChong = Trim(HMid(LineRec, 386, 10, False))

                    SBChung = Trim(HMid(LineRec, 396, 10, False))
                    SSBChung = Trim(HMid(LineRec, 406, 10, False))
                    SDrugMargin = Trim(HMid(LineRec, 416, 10, False))
                    SSChong = Trim(HMid(LineRec, 426, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 436, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 439, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 442, 3, False))
                    Johaesu = Trim(HMid(LineRec, 445, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 448, 8, False))

                    DamdangJo = Trim(HMid(LineRec, 456, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 458, 4, False))
                    ' 5 wide here, against 6 in "081" and later layouts.
                    JuskCode = Trim(HMid(LineRec, 462, 5, False))
                    Bigo = Trim(HMid(LineRec, 467, 1750, False))

                ' "068" and "069" have no drug-margin fields, so the C block ends with CBChung at
                ' 244 and SGubun is at 245. The S amounts end with SSBChung at 395. Johaesu is
                ' read at 405, after the other day counts.
                Case "068", "069"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    Gongsang = Trim(HMid(LineRec, 103, 1, False))
                    YuHyung = Trim(HMid(LineRec, 104, 2, False))
                    NEYuk = Trim(HMid(LineRec, 106, 35, False))
                    Bongubun = Trim(HMid(LineRec, 141, 4, False))
                    CChongKumak = Trim(HMid(LineRec, 145, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 155, 10, False))
                    CTKumak = Trim(HMid(LineRec, 165, 10, False))
                    MRIKumak = 0

                    CJangKumak = Trim(HMid(LineRec, 175, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 185, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 195, 10, False))
                    CChong = Trim(HMid(LineRec, 205, 10, False))
                    CACHong = Trim(HMid(LineRec, 215, 10, False))
                    CBChong = Trim(HMid(LineRec, 225, 10, False))
                    CBChung = Trim(HMid(LineRec, 235, 10, False))

                    SGubun = Trim(HMid(LineRec, 245, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 246, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 256, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 266, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 276, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 286, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 296, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 306, 10, False))

                    SHBKumak = Trim(HMid(LineRec, 316, 10, False))
                    ' From SAddKumak on, the order JO1Kumak, JO2Kumak, SSangKumak, SChong,
                    ' SBChung, SSBChung is the same in "064" to "069".
                    SAddKumak = Trim(HMid(LineRec, 326, 10, False))

                    JO1Kumak = Trim(HMid(LineRec, 336, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 346, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 356, 10, False))
                    SChong = Trim(HMid(LineRec, 366, 10, False))

                    SBChung = Trim(HMid(LineRec, 376, 10, False))
                    SSBChung = Trim(HMid(LineRec, 386, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 396, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 399, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 402, 3, False))
                    Johaesu = Trim(HMid(LineRec, 405, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 408, 8, False))
                    DamdangJo = Trim(HMid(LineRec, 416, 2, False))

                    SpecialKiho = Trim(HMid(LineRec, 418, 4, False))
                    JuskCode = Trim(HMid(LineRec, 422, 5, False))
                    Bigo = Trim(HMid(LineRec, 427, 1750, False))

                ' "066" and "067" are the "068"/"069" layout without Johaesu. GaesiIl moves from
                ' 408 to 405 and every field after it shifts left by 3, while Johaesu keeps its
                ' preset 0.
                Case "066", "067"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    Gongsang = Trim(HMid(LineRec, 103, 1, False))
                    YuHyung = Trim(HMid(LineRec, 104, 2, False))
                    NEYuk = Trim(HMid(LineRec, 106, 35, False))
                    Bongubun = Trim(HMid(LineRec, 141, 4, False))
                    CChongKumak = Trim(HMid(LineRec, 145, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 155, 10, False))
                    CTKumak = Trim(HMid(LineRec, 165, 10, False))
                    MRIKumak = 0

                    CJangKumak = Trim(HMid(LineRec, 175, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 185, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 195, 10, False))
                    CChong = Trim(HMid(LineRec, 205, 10, False))
                    CACHong = Trim(HMid(LineRec, 215, 10, False))
                    CBChong = Trim(HMid(LineRec, 225, 10, False))
                    CBChung = Trim(HMid(LineRec, 235, 10, False))

                    SGubun = Trim(HMid(LineRec, 245, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 246, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 256, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 266, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 276, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 286, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 296, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 306, 10, False))

                    SHBKumak = Trim(HMid(LineRec, 316, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 326, 10, False))

                    JO1Kumak = Trim(HMid(LineRec, 336, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 346, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 356, 10, False))
                    SChong = Trim(HMid(LineRec, 366, 10, False))

                    SBChung = Trim(HMid(LineRec, 376, 10, False))
                    SSBChung = Trim(HMid(LineRec, 386, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 396, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 399, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 402, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 405, 8, False))
                    ' DamdangJo, at 413 to 414, keeps the 2-character width that all layouts from
                    ' "063" up use for it.
                    DamdangJo = Trim(HMid(LineRec, 413, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 415, 4, False))
                    JuskCode = Trim(HMid(LineRec, 419, 5, False))

                    Bigo = Trim(HMid(LineRec, 424, 1750, False))

                ' "065" has no Gongsang, so YuHyung starts at 103 instead of 104. Every later
                ' field sits one position earlier than in "066"/"067", for example Bongubun at 140
                ' and CChongKumak at 144. Gongsang stays "0".
                Case "065"

                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    YuHyung = Trim(HMid(LineRec, 103, 2, False))
                    NEYuk = Trim(HMid(LineRec, 105, 35, False))
                    Bongubun = Trim(HMid(LineRec, 140, 4, False))
                    CChongKumak = Trim(HMid(LineRec, 144, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 154, 10, False))
                    CTKumak = Trim(HMid(LineRec, 164, 10, False))
                    MRIKumak = 0

                    CJangKumak = Trim(HMid(LineRec, 174, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 184, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 194, 10, False))
                    CChong = Trim(HMid(LineRec, 204, 10, False))
                    CACHong = Trim(HMid(LineRec, 214, 10, False))
                    CBChong = Trim(HMid(LineRec, 224, 10, False))
                    CBChung = Trim(HMid(LineRec, 234, 10, False))

                    SGubun = Trim(HMid(LineRec, 244, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 245, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 255, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 265, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 275, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 285, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 295, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 305, 10, False))

                    SHBKumak = Trim(HMid(LineRec, 315, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 325, 10, False))

                    JO1Kumak = Trim(HMid(LineRec, 335, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 345, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 355, 10, False))
                    SChong = Trim(HMid(LineRec, 365, 10, False))

                    SBChung = Trim(HMid(LineRec, 375, 10, False))
                    SSBChung = Trim(HMid(LineRec, 385, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 395, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 398, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 401, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 404, 8, False))
                    DamdangJo = Trim(HMid(LineRec, 412, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 414, 4, False))
                    JuskCode = Trim(HMid(LineRec, 418, 5, False))

                    Bigo = Trim(HMid(LineRec, 423, 1750, False))

                ' "064" also lacks Bongubun, so the amounts begin at 140, which is 144 - 4.
                ' Bongubun stays empty.
                Case "064"

                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    YuHyung = Trim(HMid(LineRec, 103, 2, False))
                    NEYuk = Trim(HMid(LineRec, 105, 35, False))
                    ' CChongKumak at 140 follows NEYuk, at 105 to 139, directly because Bongubun
                    ' is absent.
                    CChongKumak = Trim(HMid(LineRec, 140, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 150, 10, False))
                    CTKumak = Trim(HMid(LineRec, 160, 10, False))
                    MRIKumak = 0

                    CJangKumak = Trim(HMid(LineRec, 170, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 180, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 190, 10, False))
                    CChong = Trim(HMid(LineRec, 200, 10, False))
                    CACHong = Trim(HMid(LineRec, 210, 10, False))
                    CBChong = Trim(HMid(LineRec, 220, 10, False))
                    CBChung = Trim(HMid(LineRec, 230, 10, False))

                    ' SGubun sits at 240, ten positions before "063", because "064" has no
                    ' MRIKumak slice.
                    SGubun = Trim(HMid(LineRec, 240, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 241, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 251, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 261, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 271, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 281, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 291, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 301, 10, False))

                    SHBKumak = Trim(HMid(LineRec, 311, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 321, 10, False))

                    JO1Kumak = Trim(HMid(LineRec, 331, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 341, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 351, 10, False))
                    SChong = Trim(HMid(LineRec, 361, 10, False))

                    SBChung = Trim(HMid(LineRec, 371, 10, False))
                    SSBChung = Trim(HMid(LineRec, 381, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 391, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 394, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 397, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 400, 8, False))
                    DamdangJo = Trim(HMid(LineRec, 408, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 410, 4, False))
                    JuskCode = Trim(HMid(LineRec, 414, 5, False))

                    Bigo = Trim(HMid(LineRec, 419, 1750, False))
                ' "063" carries MRIKumak at 170, which pushes each later C amount 10 positions to
                ' the right of "064": CJangKumak is at 180 instead of 170. DamdangJo is 2 wide at
                ' 418.
                Case "063"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    YuHyung = Trim(HMid(LineRec, 103, 2, False))
                    NEYuk = Trim(HMid(LineRec, 105, 35, False))
                    CChongKumak = Trim(HMid(LineRec, 140, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 150, 10, False))
                    CTKumak = Trim(HMid(LineRec, 160, 10, False))
                    MRIKumak = Trim(HMid(LineRec, 170, 10, False))
                    CJangKumak = Trim(HMid(LineRec, 180, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 190, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 200, 10, False))
                    CChong = Trim(HMid(LineRec, 210, 10, False))
                    CACHong = Trim(HMid(LineRec, 220, 10, False))
                    CBChong = Trim(HMid(LineRec, 230, 10, False))
                    CBChung = Trim(HMid(LineRec, 240, 10, False))

                    ' After SGubun at 250 come 15 S amounts from 251 to 400, so NaewonIlsu starts
                    ' at 401.
                    SGubun = Trim(HMid(LineRec, 250, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 251, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 261, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 271, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 281, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 291, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 301, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 311, 10, False))

                    SHBKumak = Trim(HMid(LineRec, 321, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 331, 10, False))

                    JO1Kumak = Trim(HMid(LineRec, 341, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 351, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 361, 10, False))
                    SChong = Trim(HMid(LineRec, 371, 10, False))

                    SBChung = Trim(HMid(LineRec, 381, 10, False))
                    SSBChung = Trim(HMid(LineRec, 391, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 401, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 404, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 407, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 410, 8, False))
                    DamdangJo = Trim(HMid(LineRec, 418, 2, False))
                    SpecialKiho = Trim(HMid(LineRec, 420, 4, False))
                    JuskCode = Trim(HMid(LineRec, 424, 5, False))

                    Bigo = Trim(HMid(LineRec, 429, 1750, False))

                ' "062" is the "063" layout without DamdangJo. SpecialKiho takes position 418, and
                ' DamdangJo stays empty.
                Case "062"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    YuHyung = Trim(HMid(LineRec, 103, 2, False))
                    NEYuk = Trim(HMid(LineRec, 105, 35, False))
                    CChongKumak = Trim(HMid(LineRec, 140, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 150, 10, False))
                    CTKumak = Trim(HMid(LineRec, 160, 10, False))
                    MRIKumak = Trim(HMid(LineRec, 170, 10, False))

                    CJangKumak = Trim(HMid(LineRec, 180, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 190, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 200, 10, False))
                    CChong = Trim(HMid(LineRec, 210, 10, False))
                    CACHong = Trim(HMid(LineRec, 220, 10, False))
                    CBChong = Trim(HMid(LineRec, 230, 10, False))
                    CBChung = Trim(HMid(LineRec, 240, 10, False))

                    SGubun = Trim(HMid(LineRec, 250, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 251, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 261, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 271, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 281, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 291, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 301, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 311, 10, False))

                    SHBKumak = Trim(HMid(LineRec, 321, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 331, 10, False))

                    JO1Kumak = Trim(HMid(LineRec, 341, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 351, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 361, 10, False))
                    SChong = Trim(HMid(LineRec, 371, 10, False))

                    SBChung = Trim(HMid(LineRec, 381, 10, False))
                    SSBChung = Trim(HMid(LineRec, 391, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 401, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 404, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 407, 3, False))
                    ' GaesiIl matches "063" at 410 to 417. The missing DamdangJo moves only
                    ' SpecialKiho, JuskCode and Bigo, each 2 to the left: 418, 422 and 427 against
                    ' 420, 424 and 429.
                    GaesiIl = Trim(HMid(LineRec, 410, 8, False))

                    SpecialKiho = Trim(HMid(LineRec, 418, 4, False))
                    JuskCode = Trim(HMid(LineRec, 422, 5, False))

                    Bigo = Trim(HMid(LineRec, 427, 1750, False))

                ' "061" has none of CChong, CACHong, CBChong, CBChung, SChong, SBChung or
                ' SSBChung, so those seven keep their preset 0. SGubun follows CSangKumak directly
                ' at 210 and the day counts start at 331.
                Case "061"
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    MilYun = Trim(HMid(LineRec, 34, 5, False))
                    SuName = Trim(HMid(LineRec, 39, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 59, 8, False))
                    SEName = Trim(HMid(LineRec, 67, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 87, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 88, 2, False))
                    JuminNo = Trim(HMid(LineRec, 90, 13, False))
                    YuHyung = Trim(HMid(LineRec, 103, 2, False))
                    NEYuk = Trim(HMid(LineRec, 105, 35, False))
                    CChongKumak = Trim(HMid(LineRec, 140, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 150, 10, False))
                    CTKumak = Trim(HMid(LineRec, 160, 10, False))
                    MRIKumak = Trim(HMid(LineRec, 170, 10, False))

                    CJangKumak = Trim(HMid(LineRec, 180, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 190, 10, False))
                    CSangKumak = Trim(HMid(LineRec, 200, 10, False))

                    SGubun = Trim(HMid(LineRec, 210, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 211, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 221, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 231, 10, False))
                    SUTAKKumak = Trim(HMid(LineRec, 241, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 251, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 261, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 271, 10, False))

                    SHBKumak = Trim(HMid(LineRec, 281, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 291, 10, False))

                    JO1Kumak = Trim(HMid(LineRec, 301, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 311, 10, False))
                    SSangKumak = Trim(HMid(LineRec, 321, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 331, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 334, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 337, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 340, 8, False))

                    ' There is no DamdangJo slice here either, so SpecialKiho follows GaesiIl, at
                    ' 340 to 347, at 348.
                    SpecialKiho = Trim(HMid(LineRec, 348, 4, False))
                    JuskCode = Trim(HMid(LineRec, 352, 5, False))

                    Bigo = Trim(HMid(LineRec, 357, 1750, False))

                ' Layout "060" puts the billing period and the contact block between CNum and
                ' MilYun. GiGan, DamdangTim, DamdangJo, DamdangName and TelNo take 16+35+35+35+20
                ' = 141 characters at positions 34 to 174, so MilYun starts at 175. DamdangJo is
                ' 35 wide here, but only 2 wide in the layouts from "063" up that carry it.
                Case "060"

                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    CNum = Trim(HMid(LineRec, 24, 10, False))
                    GiGan = Trim(HMid(LineRec, 34, 16, False))

                    DamdangTim = Trim(HMid(LineRec, 50, 35, False))
                    DamdangJo = Trim(HMid(LineRec, 85, 35, False))
                    DamdangName = Trim(HMid(LineRec, 120, 35, False))
                    TelNo = Trim(HMid(LineRec, 155, 20, False))

                    ' From MilYun on, the fields keep the order of "061" to "064", each 141
                    ' positions later. For example, YuHyung is at 244 against 103, and NEYuk at
                    ' 246 against 105.
                    MilYun = Trim(HMid(LineRec, 175, 5, False))
                    SuName = Trim(HMid(LineRec, 180, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 200, 8, False))
                    SEName = Trim(HMid(LineRec, 208, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 228, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 229, 2, False))
                    JuminNo = Trim(HMid(LineRec, 231, 13, False))
                    YuHyung = Trim(HMid(LineRec, 244, 2, False))
                    NEYuk = Trim(HMid(LineRec, 246, 35, False))
                    CChongKumak = Trim(HMid(LineRec, 281, 10, False))
                    ' This layout has no CTKumak slice, so CTKumak stays 0. CSangKumak comes right
                    ' after CBonKumak at 301, ahead of CJangKumak. The layouts from "061" up put
                    ' it after CBohoKumak.
                    CBonKumak = Trim(HMid(LineRec, 291, 10, False))

                    CSangKumak = Trim(HMid(LineRec, 301, 10, False))
                    CJangKumak = Trim(HMid(LineRec, 311, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 321, 10, False))

                    SGubun = Trim(HMid(LineRec, 331, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 332, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 342, 10, False))
                    ' SSangKumak is the third S amount here, at 352. The listed layouts from "061"
                    ' up put it after JO2Kumak.
                    SSangKumak = Trim(HMid(LineRec, 352, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 362, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 372, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 382, 10, False))
                    SHBKumak = Trim(HMid(LineRec, 392, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 402, 10, False))

                    ' SUTAKKumak and SSIMSAKumak follow SAddKumak here, at 412 and 422. From "061"
                    ' up they follow SBohoKumak.
                    SUTAKKumak = Trim(HMid(LineRec, 412, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 422, 10, False))
                    JO1Kumak = Trim(HMid(LineRec, 432, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 442, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 452, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 455, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 458, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 461, 8, False))
                    SpecialKiho = Trim(HMid(LineRec, 469, 4, False))
                    JuskCode = Trim(HMid(LineRec, 473, 5, False))

                    Bigo = Trim(HMid(LineRec, 478, 1750, False))

                    '-------------------------------------------------------------------------------
                    SQL = " UPDATE f0601 SET "
                    ' The header fields just cut are copied into the f0601 row for this sChasu. "060"
                    ' compares below "061", so the block after the Select does not read them back.
                    ' The values cut here are the ones stored in f0602.
                    SQL = SQL & " f0601_jupnum = '" & EscapeSqlValue(JupNum) & "', "
                    SQL = SQL & " f0601_mcnum = '" & EscapeSqlValue(MCNum) & "', "
                    SQL = SQL & " f0601_chilyun = '" & EscapeSqlValue(ChilYun) & "', "
                    SQL = SQL & " f0601_cnum = '" & EscapeSqlValue(CNum) & "', "
                    SQL = SQL & " f0601_gigan = '" & EscapeSqlValue(GiGan) & "', "
                    SQL = SQL & " f0601_damdangtim = '" & EscapeSqlValue(DamdangTim) & "', "
                    SQL = SQL & " f0601_damdangjo = '" & EscapeSqlValue(DamdangJo) & "', "
                    SQL = SQL & " f0601_damdangname = '" & EscapeSqlValue(DamdangName) & "', "
                    SQL = SQL & " f0601_tel = '" & EscapeSqlValue(TelNo) & "' "
                    SQL = SQL & " WHERE f0601_schasu = '" & EscapeSqlValue(sChasu) & "' "
                    ' Only f0601 rows for this sChasu whose JupNum is still empty are updated. Once a
                    ' non-empty JupNum has been written, later records for the same sChasu no longer
                    ' match and leave the header row as it is.
                    SQL = SQL & " AND f0601_jupnum = '' "

                    My_EXECUTE(myCon, SQL, WSREC.DBDir)
                    '--------------------------------------------------------------------------------
                Case Else
                    ' This branch handles every version not listed above. It has no CNum field,
                    ' and its contact block starts at 40, so MilYun starts at 165 and the amounts
                    ' at 271.
                    JupNum = Trim(HMid(LineRec, 9, 7, False))
                    MCNum = Trim(HMid(LineRec, 16, 5, False))
                    ChilYun = Trim(HMid(LineRec, 21, 3, False))
                    ' GiGan sits at 24 to 39, where "060" has CNum. Through CBonKumak every field
                    ' is 10 positions earlier than in "060": MilYun is at 165 instead of 175, and
                    ' CChongKumak at 271 instead of 281.
                    GiGan = Trim(HMid(LineRec, 24, 16, False))

                    DamdangTim = Trim(HMid(LineRec, 40, 35, False))
                    DamdangJo = Trim(HMid(LineRec, 75, 35, False))
                    DamdangName = Trim(HMid(LineRec, 110, 35, False))
                    TelNo = Trim(HMid(LineRec, 145, 20, False))

                    MilYun = Trim(HMid(LineRec, 165, 5, False))
                    SuName = Trim(HMid(LineRec, 170, 20, False))
                    SaupKiho = Trim(HMid(LineRec, 190, 8, False))
                    SEName = Trim(HMid(LineRec, 198, 20, False))
                    BojonggubunCode = Trim(HMid(LineRec, 218, 1, False))
                    JinyuHyung = Trim(HMid(LineRec, 219, 2, False))
                    JuminNo = Trim(HMid(LineRec, 221, 13, False))
                    YuHyung = Trim(HMid(LineRec, 234, 2, False))
                    NEYuk = Trim(HMid(LineRec, 236, 35, False))

                    ' There are only four C amounts here. CSangKumak, CTKumak and the later C
                    ' totals keep their preset 0, so CJangKumak is at 291, 20 earlier than in
                    ' "060".
                    CChongKumak = Trim(HMid(LineRec, 271, 10, False))
                    CBonKumak = Trim(HMid(LineRec, 281, 10, False))
                    CJangKumak = Trim(HMid(LineRec, 291, 10, False))
                    CBohoKumak = Trim(HMid(LineRec, 301, 10, False))

                    ' The S order is that of "060" without SSangKumak. SBohoKumak is therefore at
                    ' 332, 30 positions earlier than the 362 of "060".
                    SGubun = Trim(HMid(LineRec, 311, 1, False))
                    SChongKumak = Trim(HMid(LineRec, 312, 10, False))
                    SBonKumak = Trim(HMid(LineRec, 322, 10, False))
                    SBohoKumak = Trim(HMid(LineRec, 332, 10, False))
                    SDaebulKumak = Trim(HMid(LineRec, 342, 10, False))
                    SJangKumak = Trim(HMid(LineRec, 352, 10, False))
                    SHBKumak = Trim(HMid(LineRec, 362, 10, False))
                    SAddKumak = Trim(HMid(LineRec, 372, 10, False))

                    SUTAKKumak = Trim(HMid(LineRec, 382, 10, False))
                    SSIMSAKumak = Trim(HMid(LineRec, 392, 10, False))
                    JO1Kumak = Trim(HMid(LineRec, 402, 10, False))
                    JO2Kumak = Trim(HMid(LineRec, 412, 10, False))

                    NaewonIlsu = Trim(HMid(LineRec, 422, 3, False))
                    ToyakIlsu = Trim(HMid(LineRec, 425, 3, False))
                    ChreHaesu = Trim(HMid(LineRec, 428, 3, False))
                    GaesiIl = Trim(HMid(LineRec, 431, 8, False))
                    SpecialKiho = Trim(HMid(LineRec, 439, 4, False))
                    JuskCode = Trim(HMid(LineRec, 443, 5, False))

                    Bigo = Trim(HMid(LineRec, 448, 1750, False))
                    '-----------------------------------------------------------------------
                    CNum = ChungguNORead(JupNum)


                    ' CNum was set from ChungguNORead(JupNum) just above, because this layout
                    ' carries no CNum of its own. That call must stay before this statement, since
                    ' f0601_cnum takes the value. The f0602 row and the DELETE below also use it.
                    SQL = " UPDATE f0601 SET "
                    SQL = SQL & " f0601_jupnum = '" & EscapeSqlValue(JupNum) & "', "
                    SQL = SQL & " f0601_mcnum = '" & EscapeSqlValue(MCNum) & "', "
                    SQL = SQL & " f0601_chilyun = '" & EscapeSqlValue(ChilYun) & "', "
                    SQL = SQL & " f0601_cnum = '" & EscapeSqlValue(CNum) & "', "
                    SQL = SQL & " f0601_gigan = '" & EscapeSqlValue(GiGan) & "', "
                    SQL = SQL & " f0601_damdangtim = '" & EscapeSqlValue(DamdangTim) & "', "
                    SQL = SQL & " f0601_damdangjo = '" & EscapeSqlValue(DamdangJo) & "', "
                    SQL = SQL & " f0601_damdangname = '" & EscapeSqlValue(DamdangName) & "', "
                    SQL = SQL & " f0601_tel = '" & EscapeSqlValue(TelNo) & "' "
                    SQL = SQL & " WHERE f0601_schasu = '" & EscapeSqlValue(sChasu) & "' "
                    ' As in "060", only a header row whose JupNum is still empty is updated. A
                    ' JupNum that trims to empty leaves the row matchable, so the next record for
                    ' the same sChasu updates it again.
                    SQL = SQL & " AND f0601_jupnum = '' "

                    My_EXECUTE(myCon, SQL, WSREC.DBDir)
            End Select

            ' Versions are compared as strings here as well. Any version that compares >= "061"
            ' takes its period and contact fields from the stored f0601 header row, overwriting
            ' what the Select produced. That includes unlisted versions such as "070" or "084",
            ' which went through Case Else, so their parsed contacts are replaced. "060" and lower
            ' versions keep the values cut from the record. DamdangJo is not read back, so it
            ' always comes from the record or stays empty.
            If Trim(sVersion) >= "061" Then
                ' When f0601 holds one row for the sChasu, a Case Else record that has just
                ' updated it reads its own parsed contacts back here, so they survive. Once the
                ' header JupNum is set, later records for that sChasu receive the first record's
                ' contacts instead.
                tSQL = " SELECT * FROM f0601 "
                tSQL = tSQL & vbCrLf & " WHERE f0601_schasu = '" & EscapeSqlValue(sChasu) & "' "
                RsTemp = My_SELECT(myCon, tSQL, "")
                ' If f0601 has no row for this sChasu, the four fields keep their current values,
                ' which are empty for the listed layouts from "061" up.
                If RsTemp.Rows.Count > 0 Then
                    ' The query has no ORDER BY, so when several f0601 rows share the sChasu, the row
                    ' used is whichever MySQL returns first. Select() with no filter returns every
                    ' row of the table.
                    Dim TempRows As DataRow() = RsTemp.Select()
                    ' Appending "" turns a DBNull column into an empty string before Trim.
                    GiGan = Trim(TempRows(0)("f0601_gigan") & "")
                    DamdangTim = Trim(TempRows(0)("f0601_damdangtim") & "")
                    DamdangName = Trim(TempRows(0)("f0601_damdangname") & "")
                    TelNo = Trim(TempRows(0)("f0601_tel") & "")
                End If
            End If

            ' A numeric MilYun is left-padded to 5 digits, for example "12" becomes "00012".
            ' Non-numeric text is stored unchanged.
            If IsNumeric(MilYun) Then
                MilYun = Format(Val(MilYun), "00000")
            End If

            ' Every amount and count from here down is spliced into the SQL without quotes and
            ' without escaping. Any value that is empty or not numeric is therefore replaced with
            ' 0. Without this guard an empty slice would leave ", ," in the VALUES list and the
            ' statement would fail. A numeric column added to the REPLACE needs the same guard.
            If Not IsNumeric(CChongKumak) Then
                CChongKumak = 0
            End If
            If Not IsNumeric(CBonKumak) Then
                CBonKumak = 0
            End If
            If Not IsNumeric(CSangKumak) Then
                CSangKumak = 0
            End If
            If Not IsNumeric(CJangKumak) Then
                CJangKumak = 0
            End If
            If Not IsNumeric(CBohoKumak) Then
                CBohoKumak = 0
            End If
            If Not IsNumeric(SChongKumak) Then
                SChongKumak = 0
            End If
            If Not IsNumeric(SBonKumak) Then
                SBonKumak = 0
            End If
            If Not IsNumeric(SSangKumak) Then
                SSangKumak = 0
            End If
            If Not IsNumeric(SBohoKumak) Then
                SBohoKumak = 0
            End If
            If Not IsNumeric(SDaebulKumak) Then
                SDaebulKumak = 0
            End If
            If Not IsNumeric(SJangKumak) Then
                SJangKumak = 0
            End If
            If Not IsNumeric(SHBKumak) Then
                SHBKumak = 0
            End If
            If Not IsNumeric(SAddKumak) Then
                SAddKumak = 0
            End If
            If Not IsNumeric(SUTAKKumak) Then
                SUTAKKumak = 0
            End If
            If Not IsNumeric(SSIMSAKumak) Then
                SSIMSAKumak = 0
            End If
            If Not IsNumeric(JO1Kumak) Then
                JO1Kumak = 0
            End If
            If Not IsNumeric(JO2Kumak) Then
                JO2Kumak = 0
            End If
            ' The day counts have no preset. A blank slice, for example from a short line, ends up
            ' as 0 here.
            If Not IsNumeric(NaewonIlsu) Then
                NaewonIlsu = 0
            End If
            If Not IsNumeric(ToyakIlsu) Then
                ToyakIlsu = 0
            End If
            If Not IsNumeric(ChreHaesu) Then
                ChreHaesu = 0
            End If
            ' CTKumak and the fields guarded after it were preset to 0 before the Select. For
            ' layouts that do not cut them, the guard sees "0" and changes nothing. It acts only
            ' on slices that were cut but are blank or non-numeric.
            If Not IsNumeric(CTKumak) Then
                CTKumak = 0
            End If
            ' Only "061" to "063" cut MRIKumak, so only they can reach this guard with blank or
            ' non-numeric text.
            If Not IsNumeric(MRIKumak) Then
                MRIKumak = 0
            End If
            If Not IsNumeric(CChong) Then
                CChong = 0
            End If
            If Not IsNumeric(CACHong) Then
                CACHong = 0
            End If
            If Not IsNumeric(CBChong) Then
                CBChong = 0
            End If
            If Not IsNumeric(CBChung) Then
                CBChung = 0
            End If
            If Not IsNumeric(SChong) Then
                SChong = 0
            End If
            If Not IsNumeric(SBChung) Then
                SBChung = 0
            End If
            If Not IsNumeric(SSBChung) Then
                SSBChung = 0
            End If
            If Not IsNumeric(Johaesu) Then
                Johaesu = 0
            End If
            If Not IsNumeric(CDrugMargin) Then
                CDrugMargin = 0
            End If
            If Not IsNumeric(CSChong) Then
                CSChong = 0
            End If
            If Not IsNumeric(SDrugMargin) Then
                SDrugMargin = 0
            End If
            If Not IsNumeric(SSChong) Then
                SSChong = 0
            End If
            If Not IsNumeric(CACHongKumak) Then
                CACHongKumak = 0
            End If
            If Not IsNumeric(SACHongKumak) Then
                SACHongKumak = 0
            End If
            If Not IsNumeric(BHBonMinus) Then
                BHBonMinus = 0
            End If
            If Not IsNumeric(BHBonAdd) Then
                BHBonAdd = 0
            End If
            If Not IsNumeric(CBHBonKumak) Then
                CBHBonKumak = 0
            End If
            If Not IsNumeric(SBHBonKumak) Then
                SBHBonKumak = 0
            End If
            If Not IsNumeric(PBonMinus) Then
                PBonMinus = 0
            End If
            If Not IsNumeric(PBonAdd) Then
                PBonAdd = 0
            End If
            If Not IsNumeric(CPChongKumak) Then
                CPChongKumak = 0
            End If
            If Not IsNumeric(CPBonKumak) Then
                CPBonKumak = 0
            End If
            If Not IsNumeric(CPChungKumak) Then
                CPChungKumak = 0
            End If
            If Not IsNumeric(CPBChungKumak) Then
                CPBChungKumak = 0
            End If
            If Not IsNumeric(SPChongKumak) Then
                SPChongKumak = 0
            End If
            If Not IsNumeric(SPBonKumak) Then
                SPBonKumak = 0
            End If
            If Not IsNumeric(SPChungKumak) Then
                SPChungKumak = 0
            End If
            If Not IsNumeric(SPBChungKumak) Then
                SPBChungKumak = 0
            End If
            If Not IsNumeric(SBonMinus) Then
                SBonMinus = 0
            End If
            If Not IsNumeric(SBonAdd) Then
                SBonAdd = 0
            End If

            Bigo = GetStr(Bigo, 0)

            '------------------------------------- f0602 Insert -------------------------------------
            SQL = " REPLACE INTO f0602 "
            ' The column list and the VALUES list are matched only by position. Each holds 79
            ' entries in the same order, so a column added, removed or moved here must change at
            ' the same place in the VALUES lines below. REPLACE overwrites any existing f0602 row
            ' that clashes with this one on a primary or unique key, instead of failing on the
            ' duplicate.
            SQL = SQL & " ( f0602_schasu, f0602_jupnum, f0602_mcnum, f0602_chilyun, f0602_cnum, f0602_milyun, f0602_gigan, f0602_bojonggubun, f0602_damdangtim, f0602_damdangjo, f0602_damdangname, "
            ' The column order differs from the order in which fields are cut. f0602_bojonggubun
            ' comes before the contact columns, and fields such as ctkumak, mrikumak and the CP
            ' and SP amounts follow f0602_bigo.
            SQL = SQL & " f0602_tel, f0602_suname, f0602_saupkiho, f0602_sename, f0602_jumin, f0602_jinyuhyung, f0602_yuhyung, f0602_neyuk, f0602_cchongkumak, f0602_cbonkumak, f0602_csangkumak, "
            SQL = SQL & " f0602_jangkumak, f0602_bohokumak, f0602_sgubun, f0602_schongkumak, f0602_sbonkumak, f0602_ssangkumak, f0602_sbohokumak, f0602_sdaebulkumak, f0602_sjangkumak, f0602_shbkumak, "
            SQL = SQL & " f0602_saddkumak, f0602_ssutakkumak, f0602_ssimsakumak, f0602_jo1kumak, f0602_jo2kumak, f0602_naewonilsu, f0602_toyakilsu, f0602_cherhaesu, f0602_gaesiil, f0602_specialkiho, "
            SQL = SQL & " f0602_juskcode, f0602_bigo, f0602_ctkumak, f0602_mrikumak, f0602_cchong, f0602_cachong, f0602_cbchong, f0602_cbchung, f0602_schong, f0602_sbchung, f0602_ssbchung, f0602_bongubun, "
            SQL = SQL & " f0602_gongsang, f0602_johaesu, f0602_cdrugmargin, f0602_cschong, f0602_sdrugmargin, f0602_sschong, f0602_cachongkumak, f0602_sachongkumak, f0602_bhbonminus, f0602_bhbonadd, "
            SQL = SQL & " f0602_cbhbonkumak, f0602_sbhbonkumak, f0602_pbonminus, f0602_pbonadd, f0602_cpchongkumak, f0602_cpbonkumak, f0602_cpchungkumak, f0602_cpbchungkumak, f0602_spchongkumak, "
            SQL = SQL & " f0602_spbonkumak, f0602_spchungkumak, f0602_spbchungkumak, f0602_sbonminus, f0602_sbonadd, f0602_enctype ) "
            SQL = SQL & " VALUES ( "

            ' The first eight values pair with the first eight columns: sChasu, JupNum, MCNum,
            ' ChilYun, CNum, MilYun (already padded to 5 digits when numeric), GiGan and
            ' BojonggubunCode.
            SQL = SQL & " '" & EscapeSqlValue(sChasu) & "', '" & EscapeSqlValue(JupNum) & "', '" & EscapeSqlValue(MCNum) & "', '" & EscapeSqlValue(ChilYun) & "', '" & EscapeSqlValue(CNum) & "', '" & EscapeSqlValue(MilYun) & "', '" & EscapeSqlValue(GiGan) & "', '" & EscapeSqlValue(BojonggubunCode) & "', "
            ' The Encryptsql result is placed without surrounding quotes, so it must supply a
            ' complete SQL expression for f0602_jumin.
            SQL = SQL & " '" & EscapeSqlValue(DamdangTim) & "', '" & EscapeSqlValue(DamdangJo) & "', '" & EscapeSqlValue(DamdangName) & "', '" & EscapeSqlValue(TelNo) & "', '" & EscapeSqlValue(SuName) & "', '" & EscapeSqlValue(SaupKiho) & "', '" & EscapeSqlValue(SEName) & "', " & Encryptsql(JuminNo) & ", "
            ' Amounts go in as the trimmed text from the record, unquoted, once they have passed
            ' the IsNumeric guards above.
            SQL = SQL & " '" & EscapeSqlValue(JinyuHyung) & "', '" & EscapeSqlValue(YuHyung) & "', '" & EscapeSqlValue(NEYuk) & "', " & CChongKumak & ", " & CBonKumak & ", " & CSangKumak & ", " & CJangKumak & ", " & CBohoKumak & ", "
            ' SGubun is the only quoted value in this line. The seven S amounts after it are bare
            ' numbers.
            SQL = SQL & " '" & EscapeSqlValue(SGubun) & "', " & SChongKumak & ", " & SBonKumak & ", " & SSangKumak & ", " & SBohoKumak & ", " & SDaebulKumak & ", " & SJangKumak & ", " & SHBKumak & ", "
            ' NaewonIlsu, ToyakIlsu and ChreHaesu go in here. Johaesu comes much later, paired
            ' with f0602_johaesu after f0602_gongsang.
            SQL = SQL & " " & SAddKumak & ", " & SUTAKKumak & ", " & SSIMSAKumak & ", " & JO1Kumak & ", " & JO2Kumak & ", " & NaewonIlsu & ", " & ToyakIlsu & ", " & ChreHaesu & ", "
            ' GaesiIl is quoted text and is skipped by the numeric guards, so a blank slice is
            ' stored as ''.
            SQL = SQL & " '" & EscapeSqlValue(GaesiIl) & "', '" & EscapeSqlValue(SpecialKiho) & "', '" & EscapeSqlValue(JuskCode) & "', '" & EscapeSqlValue(Bigo) & "', " & CTKumak & ", " & MRIKumak & ", " & CChong & ", " & CACHong & ", "
            ' Bongubun and Gongsang are the only quoted values between the C totals and the drug
            ' margins. Bongubun is '' for "064" and lower listed layouts and for Case Else.
            ' Gongsang is '0' for "065" and lower listed layouts and for Case Else.
            SQL = SQL & " " & CBChong & ", " & CBChung & ", " & SChong & ", " & SBChung & ", " & SSBChung & ", '" & EscapeSqlValue(Bongubun) & "', '" & EscapeSqlValue(Gongsang) & "', " & Johaesu & ", " & CDrugMargin & ", "
            SQL = SQL & " " & CSChong & ", " & SDrugMargin & ", " & SSChong & ", " & CACHongKumak & ", " & SACHongKumak & ", " & BHBonMinus & ", " & BHBonAdd & ", " & CBHBonKumak & ", "
            SQL = SQL & " " & SBHBonKumak & ", " & PBonMinus & ", " & PBonAdd & ", " & CPChongKumak & ", " & CPBonKumak & ", " & CPChungKumak & ", " & CPBChungKumak & ", " & SPChongKumak & ", "
            ' f0602_enctype stores WSREC.Setup237 as it stands at save time, in the same row as
            ' the f0602_jumin value produced by Encryptsql.
            SQL = SQL & " " & SPBonKumak & ", " & SPChungKumak & ", " & SPBChungKumak & ", " & SBonMinus & ", " & SBonAdd & ", '" & EscapeSqlValue(WSREC.Setup237) & "' ) "

            My_EXECUTE(myCon, SQL, WSREC.DBDir)

            '--------------------------------------------------------------------------------------
            SQL = " DELETE FROM f0602 "
            ' This runs after the REPLACE above. It removes the f0602 rows for this sChasu, JupNum and
            ' CNum whose JinyuHyung is empty. If the record's own JinyuHyung slice was blank, the
            ' row just written matches this condition and is removed too.
            SQL = SQL & " WHERE f0602_schasu = '" & EscapeSqlValue(sChasu) & "' "
            SQL = SQL & " AND f0602_jupnum = '" & EscapeSqlValue(JupNum) & "' "
            SQL = SQL & " AND f0602_cnum = '" & EscapeSqlValue(CNum) & "' "
            SQL = SQL & " AND f0602_jinyuhyung = '' "

            My_EXECUTE(myCon, SQL, WSREC.DBDir)
            '--------------------------------------------------------------------------------------

        End If

    End Sub

End Class
