' Reads fixed-width EDI text lines and saves each one as a row in the f0904, f0905 and f1301
' tables, choosing field offsets by a layout version code. The 0904 and 0905 savers find that code
' through F090VersionCheck, using the first 26 characters of the line. Each takes a Dup counter
' and previous key by reference, which the caller must keep across the lines of one file so
' repeated keys are numbered. The F130 reader loads F130.1 into f1301 first and loads F130.2 and
' F130.3 only if that succeeds. F1301Save stores the header's version in f1301_version, and
' F130VersionCheck reads it back by the header's five key fields.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon.modCommon
Imports ComPublic.Rec
Imports cspModComSpread.modComSpread
Imports cspCalculateStructure.csCalculate
Imports ComPublic
Imports cspCalculate

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form


#Region "'0904, 0905파일 읽기"
    '==> 0904 파일 읽기
    Private Sub F0904Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        ' Parses one 0904 line into strings and writes it with a single REPLACE statement. Numeric
        ' fields stay strings throughout and are later put into the SQL without quotes.
        Dim sTymd As String = ""
        Dim sJupsuno As String = ""
        Dim sJulno As String = ""
        Dim sGyobu As String = ""
        Dim sByunkyeong As String = ""
        Dim sByunkyeongUmu As String = ""
        Dim sSayu As String = ""
        Dim sHtoyak As String = ""
        Dim sIlto As String = ""
        Dim sChongto As String = ""
        Dim sJokumak As String = ""
        Dim sYcode As String = ""
        Dim sPhamname As String = ""
        Dim sPhamjupsuno As String = ""
        Dim sPhamjupsuyear As String = ""
        Dim sPhammilyun As String = ""
        Dim sBigo As String = ""
        Dim sSebuSayu As String = ""
        Dim sKey As String = ""
        Dim sSql As String = ""

        Dim sChilyun As String = ""
        Dim sMilyun As String = ""
        Dim sVersion As String = ""

        ' These four fields sit at the same offsets in every layout below, so they can be read
        ' before the version is known and used to look it up.
        sTymd = Trim(HLeft(LineRec, 8, False))
        sJupsuno = Trim(HMid(LineRec, 9, 8, False))
        sJulno = Trim(HMid(LineRec, 17, 7, False))
        sChilyun = Trim(HMid(LineRec, 24, 3, False))

        sVersion = F090VersionCheck(sTymd, sJupsuno, sJulno, sChilyun)

        ' When no version is found the line is dropped and nothing is written, so Dup and svKey
        ' are left unchanged.
        If Trim(sVersion) = "" Then Exit Sub

        ' The string "0" defaults give the unquoted numeric columns a literal even when no layout
        ' branch fills them.
        sByunkyeong = 0
        sByunkyeongUmu = 0
        sBigo = ""

        ' This is a string comparison, so any three-digit code from "082" up, such as "090", takes
        ' this layout. Codes "069" to "080" and codes below "063" match no branch and keep only
        ' the key fields read above.
        Select Case Trim(sVersion)
            Case Is >= "082"
                sJupsuno = Trim(HMid(LineRec, 9, 8, False))
                sJulno = Trim(HMid(LineRec, 17, 7, False))
                sChilyun = Trim(HMid(LineRec, 24, 3, False))
                sMilyun = Trim(HMid(LineRec, 27, 5, False))
                sGyobu = Trim(HMid(LineRec, 32, 13, False))
                sJokumak = Trim(HMid(LineRec, 45, 8, False))
                sPhamname = Trim(HMid(LineRec, 53, 50, False))
                sPhamjupsuno = Trim(HMid(LineRec, 103, 7, False))
                sPhamjupsuyear = Trim(HMid(LineRec, 110, 4, False))
                sPhammilyun = Trim(HMid(LineRec, 114, 5, False))
                sSayu = Trim(HMid(LineRec, 119, 4, False))
                sHtoyak = Trim(HMid(LineRec, 123, 2, False))
                sBigo = Trim(HMid(LineRec, 125, 2, False))
                sByunkyeong = Trim(HMid(LineRec, 127, 9, False))
                sByunkyeongUmu = Trim(HMid(LineRec, 136, 7, False))
                sIlto = Trim(HMid(LineRec, 143, 3, False))
                sChongto = Trim(HMid(LineRec, 146, 10, False))
                sYcode = Trim(HMid(LineRec, 156, 9, False))
                sSebuSayu = Trim(HMid(LineRec, 165, 1750, False))
            ' Same order as the "082" layout, but the changed-amount field is 7 characters instead
            ' of 9. Every later field therefore starts 2 earlier: the daily-dose field is at 141
            ' here and at 143 there.
            Case "067", "068", "081"
                sJupsuno = Trim(HMid(LineRec, 9, 8, False))
                sJulno = Trim(HMid(LineRec, 17, 7, False))
                sChilyun = Trim(HMid(LineRec, 24, 3, False))
                sMilyun = Trim(HMid(LineRec, 27, 5, False))
                sGyobu = Trim(HMid(LineRec, 32, 13, False))
                sJokumak = Trim(HMid(LineRec, 45, 8, False))
                sPhamname = Trim(HMid(LineRec, 53, 50, False))
                sPhamjupsuno = Trim(HMid(LineRec, 103, 7, False))
                sPhamjupsuyear = Trim(HMid(LineRec, 110, 4, False))
                sPhammilyun = Trim(HMid(LineRec, 114, 5, False))
                sSayu = Trim(HMid(LineRec, 119, 4, False))
                sHtoyak = Trim(HMid(LineRec, 123, 2, False))
                sBigo = Trim(HMid(LineRec, 125, 2, False))
                sByunkyeong = Trim(HMid(LineRec, 127, 7, False))
                sByunkyeongUmu = Trim(HMid(LineRec, 134, 7, False))
                sIlto = Trim(HMid(LineRec, 141, 3, False))
                sChongto = Trim(HMid(LineRec, 144, 10, False))
                sYcode = Trim(HMid(LineRec, 154, 9, False))
                sSebuSayu = Trim(HMid(LineRec, 163, 1750, False))
            ' These layouts have no two-character remark field, so the changed amount starts at
            ' 125 and sBigo stays "".
            Case "065", "066"
                sJupsuno = Trim(HMid(LineRec, 9, 8, False))
                sJulno = Trim(HMid(LineRec, 17, 7, False))
                sChilyun = Trim(HMid(LineRec, 24, 3, False))
                sMilyun = Trim(HMid(LineRec, 27, 5, False))
                sGyobu = Trim(HMid(LineRec, 32, 13, False))
                sJokumak = Trim(HMid(LineRec, 45, 8, False))
                sPhamname = Trim(HMid(LineRec, 53, 50, False))
                sPhamjupsuno = Trim(HMid(LineRec, 103, 7, False))
                sPhamjupsuyear = Trim(HMid(LineRec, 110, 4, False))
                sPhammilyun = Trim(HMid(LineRec, 114, 5, False))
                sSayu = Trim(HMid(LineRec, 119, 4, False))
                sHtoyak = Trim(HMid(LineRec, 123, 2, False))
                sByunkyeong = Trim(HMid(LineRec, 125, 7, False))
                sByunkyeongUmu = Trim(HMid(LineRec, 132, 7, False))
                sIlto = Trim(HMid(LineRec, 139, 3, False))
                sChongto = Trim(HMid(LineRec, 142, 10, False))
                sYcode = Trim(HMid(LineRec, 152, 9, False))
                sSebuSayu = Trim(HMid(LineRec, 161, 1750, False))
            ' Here the reason and dose fields come right after the 13-character field at 45, and
            ' the pharmacy fields follow the code field at 88 and later.
            Case "063", "064"
                sJupsuno = Trim(HMid(LineRec, 9, 8, False))
                sJulno = Trim(HMid(LineRec, 17, 7, False))
                sChilyun = Trim(HMid(LineRec, 24, 3, False))
                sMilyun = Trim(HMid(LineRec, 27, 5, False))
                sGyobu = Trim(HMid(LineRec, 32, 13, False))
                sSayu = Trim(HMid(LineRec, 45, 4, False))
                sHtoyak = Trim(HMid(LineRec, 49, 2, False))
                sByunkyeong = Trim(HMid(LineRec, 51, 8, False))
                sByunkyeongUmu = Trim(HMid(LineRec, 59, 7, False))
                sIlto = Trim(HMid(LineRec, 66, 3, False))
                sChongto = Trim(HMid(LineRec, 69, 10, False))
                sYcode = Trim(HMid(LineRec, 79, 9, False))
                sJokumak = Trim(HMid(LineRec, 88, 8, False))
                sPhamname = Trim(HMid(LineRec, 96, 50, False))
                sPhamjupsuno = Trim(HMid(LineRec, 146, 7, False))
                sPhamjupsuyear = Trim(HMid(LineRec, 153, 4, False))
                sPhammilyun = Trim(HMid(LineRec, 157, 5, False))
                sSebuSayu = Trim(HMid(LineRec, 162, 1750, False))
        End Select

        ' Val then Format gives a fixed four-digit code. For example, "12" becomes "0012", and an
        ' empty or non-numeric value becomes "0000", so the grouping key and the stored column
        ' match.
        sSayu = Format(Val(sSayu), "0000")

        ' Only numeric text goes through SosuGaesan (total length 5, 4 decimals here and 2 below).
        ' Anything else becomes 0, because the value is put into the SQL without quotes.
        If IsNumeric(sByunkyeong) = True Then
            sByunkyeong = SosuGaesan(sByunkyeong, (3 + 2), 4)
        Else
            sByunkyeong = 0
        End If

        If IsNumeric(sByunkyeongUmu) = True Then
            sByunkyeongUmu = SosuGaesan(sByunkyeongUmu, (3 + 2), 2)
        Else
            sByunkyeongUmu = 0
        End If

        ' Same guard for the two dose counts, which are not passed through SosuGaesan.
        If IsNumeric(sIlto) = False Then sIlto = 0
        If IsNumeric(sChongto) = False Then sChongto = 0

        ' Dup numbers consecutive lines that share this key. For keys A, A, B, A, Dup is 1, 2, 1,
        ' 1, because only the previous line's key is remembered.
        sKey = sTymd & sJupsuno & sJulno & sChilyun & sMilyun & sGyobu & sSayu
        If Trim(svKey) <> Trim(sKey) Then
            Dup = 0
            svKey = sKey
        End If
        sSebuSayu = GetStr(sSebuSayu, 0)
        ' The increment comes after the reset, so the first line of each group gets 1, not 0.
        Dup = Dup + 1

        ' REPLACE INTO deletes any row that collides on a primary or unique key before inserting.
        ' A re-read line that collides overwrites the old row instead of failing. The values bind
        ' to the column list by position only, so the two lists must change together.
        sSql = " REPLACE INTO f0904 "
        sSql = sSql & " ( f0904_simsachasu, f0904_tymd, f0904_jupsuno, f0904_chilyun, f0904_milyun, f0904_gyobu, f0904_julno, f0904_dup, f0904_sayu, f0904_htoyak, f0904_ilto, f0904_chongto, "
        sSql = sSql & " f0904_jokumak, f0904_ycode, f0904_phamkiho, f0904_phammyung, f0904_phamjupsuno, f0904_phamjupsuyear, f0904_phammilyun, f0904_bigo, f0904_sebusayu ) "
        sSql = sSql & " VALUES ( "
        sSql = sSql & " '" & SqlText(sTymd) & "', '" & SqlText(sJupsuno) & "', '" & SqlText(sJulno) & "', '" & SqlText(sChilyun) & "', '" & SqlText(sMilyun) & "', '" & SqlText(sGyobu) & "', '" & SqlText(sSayu) & "', " & Dup & ", '" & SqlText(sHtoyak) & "', "
        sSql = sSql & " " & sByunkyeong & ", " & sByunkyeongUmu & ", " & sIlto & ", " & sChongto & ", '" & SqlText(sYcode) & "',  '" & SqlText(sJokumak) & "', '" & SqlText(sPhamname) & "', '" & SqlText(sPhamjupsuno) & "', '" & SqlText(sPhamjupsuyear) & "', "
        sSql = sSql & " '" & SqlText(sPhammilyun) & "', '" & SqlText(sSebuSayu) & "', '" & SqlText(sBigo) & "' ) "

        ' Each line runs its own statement as soon as it is parsed.
        My_EXECUTE(myCon, sSql, WSREC.DBDir)
    End Sub

    '==> 0905 파일 읽기
    Private Sub F0905Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        ' The same leading 26-character key as in F0904Save is read once here and used for the
        ' version lookup.
        Dim sTymd As String = Trim(HLeft(LineRec, 8, False))
        Dim sJupsuno As String = Trim(HMid(LineRec, 9, 8, False))
        Dim sJulno As String = Trim(HMid(LineRec, 17, 7, False))
        Dim sChilyun As String = Trim(HMid(LineRec, 24, 3, False))

        Dim sMilyun As String
        Dim sGyobu As String
        Dim sHtoyak As String
        Dim sIlto As String
        Dim sChongto As String
        Dim sKumak As String
        Dim sYcode As String
        Dim sPhamiljad As String
        Dim sPhammyung As String
        Dim sPhamKiho As String
        Dim sPhammilyun As String
        Dim sPhamjupsuno As String
        Dim sPhamjupsuyear As String
        Dim sSayu As String
        Dim sBigo As String

        Dim sKey As String
        Dim sSql As String
        Dim sVersion As String

        sVersion = F090VersionCheck(sTymd, sJupsuno, sJulno, sChilyun)

        If Trim(sVersion) = "" Then Exit Sub

        ' The string "0" defaults keep the unquoted numeric values valid before any field is read.
        sPhamiljad = 0
        sIlto = 0
        sChongto = 0
        sKumak = 0
        ' Only codes "088" and up are parsed and saved. Any lower code writes nothing for this
        ' line and leaves Dup and svKey as they were.
        If Trim(sVersion) >= "088" Then
            sJupsuno = Trim(HMid(LineRec, 9, 8, False))
            sJulno = Trim(HMid(LineRec, 17, 7, False))
            sChilyun = Trim(HMid(LineRec, 24, 3, False))
            sMilyun = Trim(HMid(LineRec, 27, 5, False))
            sGyobu = Trim(HMid(LineRec, 32, 13, False))
            sPhamKiho = Trim(HMid(LineRec, 45, 8, False))
            sPhammyung = Trim(HMid(LineRec, 53, 50, False))
            sPhamjupsuno = Trim(HMid(LineRec, 103, 7, False))
            sPhamjupsuyear = Trim(HMid(LineRec, 110, 4, False))
            sPhammilyun = Trim(HMid(LineRec, 114, 5, False))
            sSayu = Trim(HMid(LineRec, 119, 4, False))
            ' In this layout the dose-type field is 3 characters, not the 2 used in 0904, which
            ' shifts every later offset.
            sHtoyak = Trim(HMid(LineRec, 123, 3, False))
            sPhamiljad = Trim(HMid(LineRec, 126, 9, False))
            sIlto = Trim(HMid(LineRec, 135, 7, False))
            sChongto = Trim(HMid(LineRec, 142, 3, False))
            sKumak = Trim(HMid(LineRec, 145, 10, False))
            sYcode = Trim(HMid(LineRec, 155, 9, False))
            sBigo = Trim(HMid(LineRec, 164, 1750, False))

            sSayu = Format(Val(sSayu), "0000")
            ' The same numeric guard as in F0904Save: numeric text goes through SosuGaesan with 5
            ' and 4 or 2 decimals, and anything else becomes 0.
            If IsNumeric(sPhamiljad) = True Then
                sPhamiljad = SosuGaesan(sPhamiljad, 5, 4)
            Else
                sPhamiljad = 0
            End If
            If IsNumeric(sIlto) = True Then
                sIlto = SosuGaesan(sIlto, 5, 2)
            Else
                sIlto = 0
            End If
            If IsNumeric(sChongto) = False Then sChongto = 0
            If IsNumeric(sKumak) = False Then sKumak = 0

            ' The grouping key and Dup numbering work exactly as in F0904Save, so adjacent lines
            ' with equal keys get 1, 2, 3 and so on.
            sKey = sTymd & sJupsuno & sJulno & sChilyun & sMilyun & sGyobu & sSayu
            If Trim(svKey) <> Trim(sKey) Then
                Dup = 0
                svKey = sKey
            End If
            sBigo = GetStr(sBigo, 0)
            Dup = Dup + 1

            ' The values follow the column list strictly by position; any column added to one list
            ' must be added to the other in the same place.
            sSql = " REPLACE INTO f0905 "
            sSql = sSql & " ( f0905_simsachasu, f0905_tymd, f0905_jupsuno, f0905_chilyun, f0905_milyun, f0905_gyobu, f0905_julno, f0905_dup, f0905_phamkiho, f0905_phammyung, f0905_phamjupsuno, "
            sSql = sSql & " f0905_phamjupsuyear, f0905_phammilyun, f0905_sayu, f0905_htoyak, f0905_ilto, f0905_chongto, f0905_kumak, f0905_ycode, f0905_bigo )"
            sSql = sSql & " VALUES ( "
            sSql = sSql & " '" & SqlText(sTymd) & "', '" & SqlText(sJupsuno) & "', '" & SqlText(sJulno) & "', '" & SqlText(sChilyun) & "', '" & SqlText(sMilyun) & "', '" & SqlText(sGyobu) & "', '" & SqlText(sSayu) & "', " & Dup & ",  '" & SqlText(sPhamKiho) & "', "
            sSql = sSql & " '" & SqlText(sPhammyung) & "', '" & SqlText(sPhamjupsuno) & "', '" & SqlText(sPhamjupsuyear) & "', '" & SqlText(sPhammilyun) & "', '" & SqlText(sHtoyak) & "', " & sPhamiljad & ", " & sIlto & ", " & sChongto & ", " & sKumak & ", "
            sSql = sSql & " '" & SqlText(sYcode) & "', '" & SqlText(sBigo) & "' ) "

            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        End If
    End Sub

#End Region


#Region "F130 파일 읽기 저장 1/2/3"
    '==> F130 파일 읽기
    Private Sub F130FileRead()
        Dim sFile As String = ""

        ' The file name is joined straight onto the trimmed directory, so EDIAcceptDIR must
        ' already end with a path separator.
        sFile = Trim(edR.EDIAcceptDIR) & "F130.1"
        ' F130.2 and F130.3 are loaded only when F130.1 loads, and their own load results are
        ' ignored.
        If samFileLoad(sFile, "F1301") = True Then
            sFile = Trim(edR.EDIAcceptDIR) & "F130.2"
            samFileLoad(sFile, "F1302")
            sFile = Trim(edR.EDIAcceptDIR) & "F130.3"
            samFileLoad(sFile, "F1303")
        End If
    End Sub

    ''' <summary>
    ''' Parses one F130.1 header line and writes it to f1301. Unlike the 0904/0905 savers, the
    ''' version is read from the line itself and no lookup is made.
    ''' </summary>
    Private Sub F1301Save(LineRec As String)
        Dim sVersion As String = ""
        Dim JupsuNo As String = ""
        Dim Tymd As String = ""
        Dim jChasu As String = ""
        Dim Seosik As String = ""
        Dim yoyangKiho As String = ""
        Dim yoyangName As String = ""
        Dim jiwonCode As String = ""
        Dim ChungguNo As String = ""
        Dim bojongGubun As String = ""
        Dim sSQL As String = ""

        Dim Eymd As String = ""
        Dim simsaChasu As String = ""
        Dim docuNumber As String = ""
        Dim damdangBuseo As String = ""
        Dim damdangJa As String = ""
        Dim chIlyun As String = ""
        Dim damdangTel As String = ""
        Dim Chamgo As String = ""
        Dim tongboja As String = ""

        ' The first three characters are the layout code; all other offsets depend on it.
        sVersion = Trim(HLeft(LineRec, 3, False))

        ' These fields exist only in the "065" to "068" layouts, so they stay "" for newer lines.
        Eymd = ""
        docuNumber = ""
        damdangBuseo = ""
        damdangJa = ""
        damdangTel = ""
        tongboja = ""

        Select Case Trim(sVersion)
            ' The string comparison sends every three-digit code from "081" up to this layout.
            ' Codes below "065" match no branch, so only sVersion is set and a row of empty fields is
            ' still written.
            Case Is >= "081"
                ' This layout has no 8-character date after the sequence field, so the institution
                ' code moves up from 42 to 34. A 35-character field at 113 takes the place of the
                ' document and contact fields.
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                Tymd = Trim(HMid(LineRec, 12, 8, False))
                Seosik = Trim(HMid(LineRec, 20, 4, False))
                JupsuNo = Trim(HMid(LineRec, 24, 7, False))                '접수번호
                chIlyun = Trim(HMid(LineRec, 31, 3, False))
                yoyangKiho = Trim(HMid(LineRec, 34, 8, False))
                yoyangName = Trim(HMid(LineRec, 42, 50, False))
                jiwonCode = Trim(HMid(LineRec, 92, 2, False))
                simsaChasu = Trim(HMid(LineRec, 94, 8, False))
                ChungguNo = Trim(HMid(LineRec, 102, 10, False))
                bojongGubun = Trim(HMid(LineRec, 112, 1, False))
                tongboja = Trim(HMid(LineRec, 113, 35, False))
                Chamgo = Trim(HMid(LineRec, 148, 350, False))

            ' Identical to "065" except that the claim number is 10 characters, not 12. Every
            ' later field starts 2 earlier: the class flag is at 120 here and at 122 in "065".
            Case "066", "067", "068"
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                Tymd = Trim(HMid(LineRec, 12, 8, False))
                Seosik = Trim(HMid(LineRec, 20, 4, False))
                JupsuNo = Trim(HMid(LineRec, 24, 7, False))                '접수번호
                chIlyun = Trim(HMid(LineRec, 31, 3, False))
                Eymd = Trim(HMid(LineRec, 34, 8, False))
                yoyangKiho = Trim(HMid(LineRec, 42, 8, False))
                yoyangName = Trim(HMid(LineRec, 50, 50, False))
                jiwonCode = Trim(HMid(LineRec, 100, 2, False))
                simsaChasu = Trim(HMid(LineRec, 102, 8, False))
                ChungguNo = Trim(HMid(LineRec, 110, 10, False))
                bojongGubun = Trim(HMid(LineRec, 120, 1, False))
                docuNumber = Trim(HMid(LineRec, 121, 60, False))
                damdangBuseo = Trim(HMid(LineRec, 181, 35, False))
                damdangJa = Trim(HMid(LineRec, 216, 35, False))
                damdangTel = Trim(HMid(LineRec, 251, 20, False))
                Chamgo = Trim(HMid(LineRec, 271, 350, False))

            Case "065"
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                Tymd = Trim(HMid(LineRec, 12, 8, False))
                Seosik = Trim(HMid(LineRec, 20, 4, False))
                JupsuNo = Trim(HMid(LineRec, 24, 7, False))              '접수번호
                chIlyun = Trim(HMid(LineRec, 31, 3, False))
                Eymd = Trim(HMid(LineRec, 34, 8, False))
                yoyangKiho = Trim(HMid(LineRec, 42, 8, False))
                yoyangName = Trim(HMid(LineRec, 50, 50, False))
                jiwonCode = Trim(HMid(LineRec, 100, 2, False))
                simsaChasu = Trim(HMid(LineRec, 102, 8, False))
                ChungguNo = Trim(HMid(LineRec, 110, 12, False))
                bojongGubun = Trim(HMid(LineRec, 122, 1, False))
                docuNumber = Trim(HMid(LineRec, 123, 60, False))
                damdangBuseo = Trim(HMid(LineRec, 183, 35, False))
                damdangJa = Trim(HMid(LineRec, 218, 35, False))
                damdangTel = Trim(HMid(LineRec, 253, 20, False))
                Chamgo = Trim(HMid(LineRec, 273, 350, False))
        End Select

        ' Chamgo is cleaned by GetStr before it is stored.
        Chamgo = GetStr(Chamgo, 0)

        ' The line's version is stored in f1301_version, which F130VersionCheck returns later for
        ' the same five key fields.
        sSQL = " REPLACE INTO f1301 "
        sSQL = sSQL & " ( f1301_jchasu, f1301_tymd, f1301_seosik, f1301_jupsuno, f1301_chilyun, f1301_version, f1301_eymd, f1301_yoyangkiho, f1301_yoyangname, f1301_jiwoncode, f1301_simsachasu, "
        sSQL = sSQL & " f1301_chungguno, f1301_bojonggubun, f1301_docunumber, f1301_damdangbuseo, f1301_damdangja, f1301_damdangtel, f1301_chamgo, f1301_tongboja )  "
        sSQL = sSQL & " VALUES ( "
        sSQL = sSQL & " '" & SqlText(jChasu) & "', '" & SqlText(Tymd) & "', '" & SqlText(Seosik) & "', '" & SqlText(JupsuNo) & "', '" & SqlText(chIlyun) & "', '" & SqlText(sVersion) & "', '" & SqlText(Eymd) & "', '" & SqlText(yoyangKiho) & "', '" & SqlText(yoyangName) & "', "
        sSQL = sSQL & " '" & SqlText(jiwonCode) & "', '" & SqlText(simsaChasu) & "', '" & SqlText(ChungguNo) & "', '" & SqlText(bojongGubun) & "', '" & SqlText(docuNumber) & "', '" & SqlText(damdangBuseo) & "', '" & SqlText(damdangJa) & "', '" & SqlText(damdangTel) & "', "
        sSQL = sSQL & " '" & SqlText(Chamgo) & "', '" & SqlText(tongboja) & "' ) "

        My_EXECUTE(myCon, sSQL, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Looks up the saved f1301 header by its five key fields and returns its trimmed version code,
    ''' or "" when no row matches. Callers can skip work on an empty result, the way the 0904/0905
    ''' savers do with their own lookup.
    ''' </summary>
    Private Function F130VersionCheck(jChasu As String, Tymd As String, Seosik As String, JupsuNO As String, chIlyun As String) As String
        Dim sSQL As String
        Dim sRss As DataTable
        Dim sVersion As String

        sSQL = " SELECT * FROM f1301 "
        sSQL = sSQL & vbCrLf & " WHERE f1301_jchasu = '" & SqlText(jChasu) & "' "
        sSQL = sSQL & vbCrLf & " AND f1301_tymd = '" & SqlText(Tymd) & "' "
        sSQL = sSQL & vbCrLf & " AND f1301_seosik = '" & SqlText(Seosik) & "' "
        sSQL = sSQL & vbCrLf & " AND f1301_jupsuno = '" & SqlText(JupsuNO) & "' "
        sSQL = sSQL & vbCrLf & " AND f1301_chilyun = '" & SqlText(chIlyun) & "' "

        sRss = My_SELECT(myCon, sSQL, "")

        If sRss.Rows.Count = 0 Then
            sVersion = ""
        Else
            ' Appending "" turns a null column into an empty string instead of failing. When
            ' several rows match, the first row of the result is used.
            sVersion = Trim(sRss.Select()(0)("f1301_version") & "")
        End If

        sRss = Nothing

        F130VersionCheck = sVersion
    End Function
#End Region

End Class
