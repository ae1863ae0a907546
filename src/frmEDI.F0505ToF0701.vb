Imports System.Data
Imports FarPoint.Win.Spread.CellType
Imports ComPublic.clsRtn
Imports cspModCommon.modCommon
Imports cspModComSpread.modSpread
Imports cspModComRecord.modRecSet
Imports cspVarSetup.modVarSetup
Imports cspChungGu.modChungguStruct
Imports cspChungGu.modChungguFileStruct
Imports cspChungGu.modChungguStr
Imports cspChungGu.modChungguFile
Imports cspChungGu.modChungguEdi
Imports cspChungGu.modChunggu

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores one line as a row of f0505. The four key slices are cut first so F050VersionCheck can
    ''' be asked for a version, and a blank version writes nothing. When the version compares &gt;=
    ''' "063" as text, the remaining fields are cut from fixed positions. For any lower version they
    ''' stay empty, and the row gets only the key, julNo "0000" and sutakKumak 0.
    ''' </summary>
    Private Sub F0505Save(ByVal LineRec As String)
        Dim jChasu As String = ""
        Dim tYmd As String = ""
        Dim jupsuNo As String = ""
        Dim chIlyun As String = ""
        Dim yeonNo As String = ""
        Dim jIlyun As String = ""
        Dim mIlyun As String = ""
        Dim julNo As String = ""
        Dim sutakKiho As String = ""
        Dim sutakKumak As String = ""
        Dim jCode As String = ""
        Dim bigo As String = ""
        Dim version As String = ""
        Dim sql As String = ""

        ' Positions are 1-based and consecutive: jChasu 1 to 8, tYmd 9 to 16, jupsuNo 17 to 23 and
        ' chIlyun 24 to 26. Each start is the previous start plus its width.
        jChasu = Trim(HLeft(LineRec, 8, False))
        tYmd = Trim(HMid(LineRec, 9, 8, False))
        jupsuNo = Trim(HMid(LineRec, 17, 7, False))
        chIlyun = Trim(HMid(LineRec, 24, 3, False))

        version = F050VersionCheck(jChasu, tYmd, jupsuNo, chIlyun)
        If Trim(version) <> "" Then
            ' This is a string comparison, so it matches numeric order only for zero-padded
            ' three-digit codes. "063" to "099" pass, and an unpadded "62" would also pass because
            ' "6" sorts after "0".
            If Trim(version) >= "063" Then
                ' These three slices repeat the cuts made before the lookup, so the stored key
                ' always equals the key the version was checked with. The layout then continues
                ' without gaps: yeonNo 27 to 36, jIlyun 37 to 42, mIlyun 43 to 47 and julNo 48 to
                ' 51.
                tYmd = Trim(HMid(LineRec, 9, 8, False))
                jupsuNo = Trim(HMid(LineRec, 17, 7, False))
                chIlyun = Trim(HMid(LineRec, 24, 3, False))
                yeonNo = Trim(HMid(LineRec, 27, 10, False))
                jIlyun = Trim(HMid(LineRec, 37, 6, False))
                mIlyun = Trim(HMid(LineRec, 43, 5, False))
                julNo = Trim(HMid(LineRec, 48, 4, False))
                sutakKiho = Trim(HMid(LineRec, 52, 8, False))
                ' sutakKumak is 12 characters at 60 to 71. It is spliced into the SQL unquoted,
                ' which is why it gets an IsNumeric guard below.
                sutakKumak = Trim(HMid(LineRec, 60, 12, False))
                jCode = Trim(HMid(LineRec, 72, 2, False))
                bigo = Trim(HMid(LineRec, 74, 350, False))
            End If

            ' Val of a blank or non-numeric julNo is 0, so it is stored as "0000", while "12"
            ' becomes "0012". A value above 9999 keeps all its digits, because the format pads but
            ' does not cut.
            julNo = Format(Val(julNo), "0000")
            ' sutakKumak goes into the VALUES list without quotes. Blank or non-numeric text is
            ' therefore replaced by 0, so the statement does not end up with an empty value.
            If Not IsNumeric(sutakKumak) Then sutakKumak = "0"

            ' REPLACE overwrites an existing f0505 row that collides on a primary or unique key,
            ' so loading the same line again does not fail as a duplicate.
            sql = " REPLACE INTO f0505 "
            sql &= " ( f0505_jchasu, f0505_tymd, f0505_jupsuno, f0505_chilyun, f0505_yeonno, f0505_jilyun, f0505_milyun, f0505_julno, f0505_sutakkiho, f0505_sutakkumak, f0505_jcode, f0505_bigo ) "
            sql &= " VALUES ( "
            sql = sql & " '" & SqlLiteral(jChasu) & "', '" & SqlLiteral(tYmd) & "', '" & SqlLiteral(jupsuNo) & "', '" & SqlLiteral(chIlyun) & "', '" & SqlLiteral(yeonNo) & "', '" & SqlLiteral(jIlyun) & "', '" & SqlLiteral(mIlyun) & "', '" & SqlLiteral(julNo) & "', "
            sql = sql & " '" & SqlLiteral(sutakKiho) & "', " & sutakKumak & ", '" & SqlLiteral(jCode) & "', '" & GetStr(bigo, 0) & "' ) "
            My_EXECUTE(myCon, sql, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Stores one line as a row of f0506. Dup and svKey are passed by reference and carry a running
    ''' count across calls. The caller must pass the same two variables for every line, in file
    ''' order, so that consecutive lines sharing the eight-part key get dup values 1, 2, 3 and so
    ''' on.
    ''' </summary>
    Private Sub F0506Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        Dim jChasu As String = Trim(HLeft(LineRec, 8, False))
        Dim tYmd As String = Trim(HMid(LineRec, 9, 8, False))
        Dim jupsuNo As String = Trim(HMid(LineRec, 17, 7, False))
        Dim chIlyun As String = Trim(HMid(LineRec, 24, 3, False))
        Dim yeonNo, jIlyun, mIlyun, julNo, sSayu, shCode, syCode, sDanga, shToyak, sIlto, sChongto, sKumak, jSayu, jhCode, jyCode, jDanga, jhToyak, jIlto, jChongto, jKumak, bigo As String

        Dim version As String = F050VersionCheck(jChasu, tYmd, jupsuNo, chIlyun)
        ' A blank version from F050VersionCheck writes nothing and leaves Dup and svKey as they
        ' were.
        If Trim(version) <> "" Then
            sDanga = "0"
            shToyak = "0"
            sIlto = "0"
            sChongto = "0"
            sKumak = "0"
            jDanga = "0"
            jhToyak = "0"
            jIlto = "0"
            jChongto = "0"
            jKumak = "0"

            Dim sql, recKey As String

            Select Case Trim(version)
                ' Versions compare as text. Any code from "091" up uses this layout with 12-wide
                ' unit prices, and "089" uses 10-wide prices. "090", codes below "089" and any
                ' other unmatched text reach Case Else and are not stored.
                Case Is >= "091"
                    tYmd = Trim(HMid(LineRec, 9, 8, False))
                    jupsuNo = Trim(HMid(LineRec, 17, 7, False))
                    chIlyun = Trim(HMid(LineRec, 24, 3, False))
                    yeonNo = Trim(HMid(LineRec, 27, 10, False))
                    jIlyun = Trim(HMid(LineRec, 37, 6, False))
                    mIlyun = Trim(HMid(LineRec, 43, 5, False))
                    julNo = Trim(HMid(LineRec, 48, 4, False))
                    sSayu = Trim(HMid(LineRec, 52, 3, False))
                    shCode = Trim(HMid(LineRec, 55, 2, False))
                    syCode = Trim(HMid(LineRec, 57, 9, False))
                    sDanga = Trim(HMid(LineRec, 66, 12, False))
                    shToyak = Trim(HMid(LineRec, 78, 9, False))
                    sIlto = Trim(HMid(LineRec, 87, 7, False))
                    sChongto = Trim(HMid(LineRec, 94, 3, False))
                    sKumak = Trim(HMid(LineRec, 97, 10, False))
                    jSayu = Trim(HMid(LineRec, 107, 3, False))
                    jhCode = Trim(HMid(LineRec, 110, 2, False))
                    jyCode = Trim(HMid(LineRec, 112, 9, False))
                    jDanga = Trim(HMid(LineRec, 121, 12, False))
                    jhToyak = Trim(HMid(LineRec, 133, 9, False))
                    jIlto = Trim(HMid(LineRec, 142, 7, False))
                    jChongto = Trim(HMid(LineRec, 149, 3, False))
                    jKumak = Trim(HMid(LineRec, 152, 10, False))
                    bigo = Trim(HMid(LineRec, 162, 1750, False))

                    ' In every SosuGaesan call in this file, the two numeric arguments add up to
                    ' the slice width. Here 10 + 2 = 12 for the prices, 8 + 2 = 10 in the "089"
                    ' branch, 5 + 4 = 9 for the toyak fields and 5 + 2 = 7 for the ilto fields.
                    ' Non-numeric slices skip the call and become 0 further down.
                    If IsNumeric(sDanga) Then sDanga = SosuGaesan(sDanga, 10, 2)
                    If IsNumeric(jDanga) Then jDanga = SosuGaesan(jDanga, 10, 2)

                ' This layout differs from the one above only in the 10-wide unit prices. Fields
                ' after sDanga start 2 earlier and fields after jDanga 4 earlier. For example,
                ' jSayu is at 105 instead of 107, and bigo is at 158 instead of 162.
                Case "089"
                    tYmd = Trim(HMid(LineRec, 9, 8, False))
                    jupsuNo = Trim(HMid(LineRec, 17, 7, False))
                    chIlyun = Trim(HMid(LineRec, 24, 3, False))
                    yeonNo = Trim(HMid(LineRec, 27, 10, False))
                    jIlyun = Trim(HMid(LineRec, 37, 6, False))
                    mIlyun = Trim(HMid(LineRec, 43, 5, False))
                    julNo = Trim(HMid(LineRec, 48, 4, False))
                    sSayu = Trim(HMid(LineRec, 52, 3, False))
                    shCode = Trim(HMid(LineRec, 55, 2, False))
                    syCode = Trim(HMid(LineRec, 57, 9, False))
                    sDanga = Trim(HMid(LineRec, 66, 10, False))
                    shToyak = Trim(HMid(LineRec, 76, 9, False))
                    sIlto = Trim(HMid(LineRec, 85, 7, False))
                    sChongto = Trim(HMid(LineRec, 92, 3, False))
                    sKumak = Trim(HMid(LineRec, 95, 10, False))
                    jSayu = Trim(HMid(LineRec, 105, 3, False))
                    jhCode = Trim(HMid(LineRec, 108, 2, False))
                    jyCode = Trim(HMid(LineRec, 110, 9, False))
                    jDanga = Trim(HMid(LineRec, 119, 10, False))
                    jhToyak = Trim(HMid(LineRec, 129, 9, False))
                    jIlto = Trim(HMid(LineRec, 138, 7, False))
                    jChongto = Trim(HMid(LineRec, 145, 3, False))
                    jKumak = Trim(HMid(LineRec, 148, 10, False))
                    bigo = Trim(HMid(LineRec, 158, 1750, False))

                    If IsNumeric(sDanga) Then sDanga = SosuGaesan(sDanga, 8, 2)
                    If IsNumeric(jDanga) Then jDanga = SosuGaesan(jDanga, 8, 2)

                Case Else
                    ' Leaving here also skips the key tracking below, so Dup and svKey keep the
                    ' values set by the last line that was stored.
                    Exit Sub
            End Select

            ' These conversions serve both layouts and can sit after the Select because the toyak
            ' and ilto widths are the same in each: 9 and 7 characters.
            If IsNumeric(shToyak) Then shToyak = SosuGaesan(shToyak, 5, 4)
            If IsNumeric(sIlto) Then sIlto = SosuGaesan(sIlto, 5, 2)
            If IsNumeric(jhToyak) Then jhToyak = SosuGaesan(jhToyak, 5, 4)
            If IsNumeric(jIlto) Then jIlto = SosuGaesan(jIlto, 5, 2)

            ' julNo is padded before it joins recKey, so "12" and "0012" in the record count as
            ' the same key.
            julNo = Format(Val(julNo), "0000")
            If Not IsNumeric(sDanga) Then sDanga = "0"
            If Not IsNumeric(shToyak) Then shToyak = "0"
            If Not IsNumeric(sIlto) Then sIlto = "0"
            If Not IsNumeric(sChongto) Then sChongto = "0"
            If Not IsNumeric(sKumak) Then sKumak = "0"
            If Not IsNumeric(jDanga) Then jDanga = "0"
            If Not IsNumeric(jhToyak) Then jhToyak = "0"
            If Not IsNumeric(jIlto) Then jIlto = "0"
            If Not IsNumeric(jChongto) Then jChongto = "0"
            If Not IsNumeric(jKumak) Then jKumak = "0"

            bigo = GetStr(bigo, 0)

            recKey = jChasu & tYmd & jupsuNo & chIlyun & yeonNo & jIlyun & mIlyun & julNo
            ' Only a change from the previous stored line resets the count. Keys A, A, B, A give
            ' Dup 1, 2, 1, 1, so a key that reappears after a different one restarts at 1.
            If Trim(svKey) <> Trim(recKey) Then
                Dup = 0
                svKey = recKey
            End If
            Dup = Dup + 1

            ' f0506_dup is written from Dup, so consecutive lines with the same eight key fields
            ' differ in that column.
            sql = " REPLACE INTO f0506 "
            sql &= " ( f0506_jchasu, f0506_tymd, f0506_jupsuno, f0506_chilyun, f0506_yeonno, f0506_jilyun, f0506_milyun, f0506_julno, f0506_dup, f0506_ssayu, f0506_shcode, f0506_sycode, "
            sql &= " f0506_sdanga, f0506_shtoyak, f0506_silto, f0506_schongto, f0506_skumak, f0506_jsayu, f0506_jhcode, f0506_jycode, f0506_jdanga, f0506_jhtoyak, f0506_jilto, f0506_jchongto, "
            sql &= " f0506_jkumak, f0506_bigo ) "
            sql &= " VALUES ( "
            sql = sql & " '" & SqlLiteral(jChasu) & "', '" & SqlLiteral(tYmd) & "', '" & SqlLiteral(jupsuNo) & "', '" & SqlLiteral(chIlyun) & "', '" & SqlLiteral(yeonNo) & "', '" & SqlLiteral(jIlyun) & "', '" & SqlLiteral(mIlyun) & "', '" & SqlLiteral(julNo) & "', " & CStr(Dup) & ", "
            sql = sql & " '" & SqlLiteral(sSayu) & "', '" & SqlLiteral(shCode) & "', '" & SqlLiteral(syCode) & "', " & sDanga & ", " & shToyak & ", " & sIlto & ", " & sChongto & ", " & sKumak & ", "
            ' All ten amounts are spliced without quotes. The IsNumeric guards above have turned
            ' each one into numeric text.
            sql = sql & " '" & SqlLiteral(jSayu) & "', '" & SqlLiteral(jhCode) & "', '" & SqlLiteral(jyCode) & "', " & jDanga & ", " & jhToyak & ", " & jIlto & ", " & jChongto & ", " & jKumak & ", '" & bigo & "' ) "
            My_EXECUTE(myCon, sql, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Loads the five F070 files from the accept directory. The paths are built by plain
    ''' concatenation, so EDIAcceptDIR must already end with a path separator. Files 2 to 5 are
    ''' tried only when F070.1 loads successfully, and their own results are ignored, so a failed
    ''' F070.3 does not stop F070.4 or F070.5.
    ''' </summary>
    Private Sub F070FileRead()
        Dim fileName As String = Trim(edR.EDIAcceptDIR) & "F070.1"
        If samFileLoad(fileName, "F0701") Then
            fileName = Trim(edR.EDIAcceptDIR) & "F070.2"
            samFileLoad(fileName, "F0702")
            fileName = Trim(edR.EDIAcceptDIR) & "F070.3"
            samFileLoad(fileName, "F0703")
            fileName = Trim(edR.EDIAcceptDIR) & "F070.4"
            samFileLoad(fileName, "F0704")
            fileName = Trim(edR.EDIAcceptDIR) & "F070.5"
            samFileLoad(fileName, "F0705")
        End If
    End Sub

    ''' <summary>
    ''' Stores one header line as a row of f0701. Unlike the other savers, it takes the version from
    ''' the first three characters of the line instead of looking it up. F070VersionCheck later
    ''' returns this stored f0701_version for the same four key values.
    ''' </summary>
    Private Sub F0701Save(ByVal LineRec As String)
        Dim jChasu As String = ""
        Dim tYmd As String = ""
        Dim jupsuNo As String = ""
        Dim chIlyun As String = ""
        Dim version As String = ""
        Dim seosik As String = ""
        Dim yoyangKiho As String = ""
        Dim jiwonCode As String = ""
        Dim simsaChasu As String = ""
        Dim mcNumber As String = ""
        Dim chungDanwi As String = ""
        Dim sql As String = ""
        Dim chungguNo As String = ""
        Dim boGubun As String = ""
        Dim jupsuYear As String = ""

        version = Trim(HLeft(LineRec, 3, False))
        Select Case Trim(version)
            ' Versions compare as text. From "066" up, chungguNo is 10 wide at 52 to 61, so
            ' mcNumber starts at 62.
            Case Is >= "066"
                ' Every field sits 3 positions later than in F0505Save because the version
                ' occupies 1 to 3: jChasu 4 to 11, tYmd 12 to 19, jupsuNo 20 to 26 and chIlyun 27
                ' to 29.
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                tYmd = Trim(HMid(LineRec, 12, 8, False))
                jupsuNo = Trim(HMid(LineRec, 20, 7, False))
                chIlyun = Trim(HMid(LineRec, 27, 3, False))
                seosik = Trim(HMid(LineRec, 30, 4, False))
                yoyangKiho = Trim(HMid(LineRec, 34, 8, False))
                jiwonCode = Trim(HMid(LineRec, 42, 2, False))
                simsaChasu = Trim(HMid(LineRec, 44, 8, False))
                chungguNo = Trim(HMid(LineRec, 52, 10, False))
                mcNumber = Trim(HMid(LineRec, 62, 5, False))
                jupsuYear = Trim(HMid(LineRec, 67, 4, False))
                chungDanwi = Trim(HMid(LineRec, 71, 1, False))
                boGubun = Trim(HMid(LineRec, 72, 1, False))

            ' In "064" and "065", chungguNo is 12 wide, so mcNumber starts at 64 and every later
            ' field sits 2 positions further right than from "066" up.
            Case "064", "065"
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                tYmd = Trim(HMid(LineRec, 12, 8, False))
                jupsuNo = Trim(HMid(LineRec, 20, 7, False))
                chIlyun = Trim(HMid(LineRec, 27, 3, False))
                seosik = Trim(HMid(LineRec, 30, 4, False))
                yoyangKiho = Trim(HMid(LineRec, 34, 8, False))
                jiwonCode = Trim(HMid(LineRec, 42, 2, False))
                simsaChasu = Trim(HMid(LineRec, 44, 8, False))
                chungguNo = Trim(HMid(LineRec, 52, 12, False))
                mcNumber = Trim(HMid(LineRec, 64, 5, False))
                jupsuYear = Trim(HMid(LineRec, 69, 4, False))
                chungDanwi = Trim(HMid(LineRec, 73, 1, False))
                boGubun = Trim(HMid(LineRec, 74, 1, False))

            ' "063" has no chungguNo slice. mcNumber takes its place at 52, and the value comes
            ' from ChungguNORead, which needs jupsuNo to have been cut first.
            Case "063"
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                tYmd = Trim(HMid(LineRec, 12, 8, False))
                jupsuNo = Trim(HMid(LineRec, 20, 7, False))
                chIlyun = Trim(HMid(LineRec, 27, 3, False))
                seosik = Trim(HMid(LineRec, 30, 4, False))
                yoyangKiho = Trim(HMid(LineRec, 34, 8, False))
                jiwonCode = Trim(HMid(LineRec, 42, 2, False))
                simsaChasu = Trim(HMid(LineRec, 44, 8, False))
                mcNumber = Trim(HMid(LineRec, 52, 5, False))
                jupsuYear = Trim(HMid(LineRec, 57, 4, False))
                chungDanwi = Trim(HMid(LineRec, 61, 1, False))
                boGubun = Trim(HMid(LineRec, 62, 1, False))
                chungguNo = ChungguNORead(jupsuNo)
        End Select

        ' A version that matches no Case, such as "062" or a blank one, leaves every field empty.
        ' The REPLACE still runs, writing a row whose only source value is f0701_version.
        sql = " REPLACE INTO f0701 "
        sql &= " ( f0701_jchasu, f0701_tymd, f0701_jupsuno, f0701_chilyun, f0701_version, f0701_seosik, f0701_yoyangkiho, f0701_jiwoncode, f0701_simsachasu, f0701_mcnumber, "
        sql &= " f0701_jupsuyear, f0701_chungdanwi, f0701_bogubun, f0701_chungguno ) "
        sql &= " VALUES ( "
        sql = sql & " '" & SqlLiteral(jChasu) & "', '" & SqlLiteral(tYmd) & "', '" & SqlLiteral(jupsuNo) & "', '" & SqlLiteral(chIlyun) & "', '" & SqlLiteral(version) & "', '" & SqlLiteral(seosik) & "', '" & SqlLiteral(yoyangKiho) & "', '" & SqlLiteral(jiwonCode) & "', "
        sql = sql & " '" & SqlLiteral(simsaChasu) & "', '" & SqlLiteral(mcNumber) & "', '" & SqlLiteral(jupsuYear) & "', '" & SqlLiteral(chungDanwi) & "', '" & SqlLiteral(boGubun) & "', '" & SqlLiteral(chungguNo) & "' ) "
        My_EXECUTE(myCon, sql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Returns the trimmed f0701_version stored by F0701Save for the four key values, or "" when no
    ''' f0701 row matches. The query has no ORDER BY, so with several matching rows the first one
    ''' returned is used. A DBNull version becomes "" through the &amp; "" concatenation.
    ''' </summary>
    Private Function F070VersionCheck(ByVal jChasu As String, ByVal Tymd As String, ByVal JupsuNO As String, ByVal chIlyun As String) As String
        Dim ver As String
        Dim dt As DataTable
        Dim sql As String = " SELECT * FROM f0701 "
        sql = sql & vbCrLf & " WHERE f0701_jchasu = '" & SqlLiteral(jChasu) & "' "
        sql = sql & vbCrLf & " AND f0701_tymd = '" & SqlLiteral(Tymd) & "' "
        sql = sql & vbCrLf & " AND f0701_jupsuno = '" & SqlLiteral(JupsuNO) & "' "
        sql = sql & vbCrLf & " AND f0701_chilyun = '" & SqlLiteral(chIlyun) & "' "
        dt = My_SELECT(myCon, sql, "")
        If dt.Rows.Count = 0 Then
            ver = ""
        Else
            ver = Trim(dt.Select()(0)("f0701_version") & "")
        End If
        dt = Nothing
        Return ver
    End Function

    ''' <summary>
    ''' Escapes a value for use between single quotes in the SQL of this file, and turns Nothing
    ''' into "" so an unset field still yields ''. Numeric fields are not passed through it because
    ''' they are spliced unquoted.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    End Class
'-------------------------------------------------------------------------
