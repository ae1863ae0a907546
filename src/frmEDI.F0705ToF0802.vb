' Parses fixed-width EDI lines for the F0705 and F080 record groups and writes each line as one
' row with a REPLACE INTO statement. Fields are cut out by position with HLeft and HMid, and the
' positions depend on a three-character layout version. F0801 header lines carry that version in
' their first three characters. Other lines get it by looking up their header key (jchasu, tymd,
' jupsuno, chilyun) through F080VersionCheck or F070VersionCheck, and a line whose lookup comes
' back empty is skipped. F080FileRead loads F080.1 before F080.2 to F080.5, and F0705Save numbers
' lines through ByRef state that its caller keeps between calls.
Imports cspModCommon.modCommon

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dup and svKey are ByRef so they carry state from one call to the next. The caller must pass
    ''' the same two variables for consecutive lines of a file, so that lines sharing a key are
    ''' numbered 1, 2, 3 in f0705_dup.
    ''' </summary>
    Private Sub F0705Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        ' The four header key fields sit at positions 1 to 26. They are read before the version is
        ' known because the version lookup needs them.
        Dim f0705_jchasu As String = Trim(HLeft(LineRec, 8, False))
        Dim f0705_tymd As String = Trim(HMid(LineRec, 9, 8, False))
        Dim f0705_jupsuno As String = Trim(HMid(LineRec, 17, 7, False))
        Dim f0705_chilyun As String = Trim(HMid(LineRec, 24, 3, False))
        Dim f0705_yeonno As String
        Dim f0705_jilyun As String
        Dim f0705_milyun As String
        Dim f0705_gyobu As String
        Dim f0705_julno As String
        Dim f0705_bigo As String
        Dim sVersion As String = F070VersionCheck(f0705_jchasu, f0705_tymd, f0705_jupsuno, f0705_chilyun)
        ' An empty version means no matching header was found, so the line is dropped and Dup and
        ' svKey are left unchanged.
        If Trim(sVersion) = "" Then Exit Sub
        Dim f0705_phamkiho As String
        Dim f0705_phammyung As String
        Dim f0705_phamjupsuno As String
        Dim f0705_phamjupsuyear As String
        Dim f0705_phammilyun As String
        Dim f0705_ssayu As String
        Dim f0705_sycode As String
        Dim f0705_shtoyak As String
        Dim f0705_silto As String
        Dim f0705_schongto As String
        Dim f0705_skumak As String
        Dim f0705_jsayu As String
        Dim f0705_jycode As String
        Dim f0705_jhtoyak As String
        Dim f0705_jilto As String
        Dim f0705_jchongto As String
        Dim f0705_jkumak As String

        ' Assigning the integer 0 to these String variables stores the text "0".
        f0705_shtoyak = 0
        f0705_silto = 0
        f0705_schongto = 0
        f0705_skumak = 0
        f0705_jhtoyak = 0
        f0705_jilto = 0
        f0705_jchongto = 0
        f0705_jkumak = 0
        Select Case Trim(sVersion)
            ' Versions are compared as strings, which orders three-digit zero-padded codes
            ' correctly. For example, "090" and "100" are both >= "088", while "085" falls to Case
            ' Else and the line is dropped.
            Case >= "088"
                f0705_tymd = Trim(HMid(LineRec, 9, 8, False))
                f0705_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                f0705_chilyun = Trim(HMid(LineRec, 24, 3, False))
                ' yeonno, jilyun, milyun and gyobu, together with julno at 135, complete the row
                ' key that is built below.
                f0705_yeonno = Trim(HMid(LineRec, 27, 10, False))
                f0705_jilyun = Trim(HMid(LineRec, 37, 6, False))
                f0705_milyun = Trim(HMid(LineRec, 43, 5, False))
                f0705_gyobu = Trim(HMid(LineRec, 48, 13, False))
                f0705_phamkiho = Trim(HMid(LineRec, 61, 8, False))
                f0705_phammyung = Trim(HMid(LineRec, 69, 50, False))
                f0705_phamjupsuno = Trim(HMid(LineRec, 119, 7, False))
                f0705_phamjupsuyear = Trim(HMid(LineRec, 126, 4, False))
                f0705_phammilyun = Trim(HMid(LineRec, 130, 5, False))
                f0705_julno = Trim(HMid(LineRec, 135, 4, False))
                ' The s-prefixed group runs from 139 to 179, and the j-prefixed group repeats the
                ' same six widths (3, 9, 9, 7, 3, 10 = 41 bytes) from 180 to 220, so 139 + 41 =
                ' 180.
                f0705_ssayu = Trim(HMid(LineRec, 139, 3, False))
                f0705_sycode = Trim(HMid(LineRec, 142, 9, False))
                f0705_shtoyak = Trim(HMid(LineRec, 151, 9, False))
                f0705_silto = Trim(HMid(LineRec, 160, 7, False))
                f0705_schongto = Trim(HMid(LineRec, 167, 3, False))
                f0705_skumak = Trim(HMid(LineRec, 170, 10, False))
                f0705_jsayu = Trim(HMid(LineRec, 180, 3, False))
                f0705_jycode = Trim(HMid(LineRec, 183, 9, False))
                f0705_jhtoyak = Trim(HMid(LineRec, 192, 9, False))
                f0705_jilto = Trim(HMid(LineRec, 201, 7, False))
                f0705_jchongto = Trim(HMid(LineRec, 208, 3, False))
                f0705_jkumak = Trim(HMid(LineRec, 211, 10, False))
                f0705_bigo = Trim(HMid(LineRec, 221, 1750, False))

                ' Normalises julno to four digits so the key always has the same form. For
                ' example, "7" becomes "0007", and a blank field becomes "0000" because Val("") is
                ' 0.
                f0705_julno = Format(Val(f0705_julno), "0000")

                ' The four decimal fields go through SosuGaesan only when IsNumeric accepts them;
                ' otherwise they become 0. These values are later concatenated into the SQL
                ' unquoted, so blank text would leave an empty slot in the VALUES list.
                If IsNumeric(f0705_shtoyak) = True Then
                    f0705_shtoyak = SosuGaesan(f0705_shtoyak, 5, 4)
                Else
                    f0705_shtoyak = 0
                End If

                If IsNumeric(f0705_silto) = True Then
                    ' The ilto fields use the argument pair (5, 2), while the htoyak fields use
                    ' (5, 4).
                    f0705_silto = SosuGaesan(f0705_silto, 5, 2)
                Else
                    f0705_silto = 0
                End If

                ' The chongto and kumak fields are only checked for being numeric and are not
                ' passed through SosuGaesan.
                If IsNumeric(f0705_schongto) = False Then
                    f0705_schongto = 0
                End If

                If IsNumeric(f0705_skumak) = False Then
                    f0705_skumak = 0
                End If

                If IsNumeric(f0705_jhtoyak) = True Then
                    f0705_jhtoyak = SosuGaesan(f0705_jhtoyak, 5, 4)
                Else
                    f0705_jhtoyak = 0
                End If

                If IsNumeric(f0705_jilto) = True Then
                    f0705_jilto = SosuGaesan(f0705_jilto, 5, 2)
                Else
                    f0705_jilto = 0
                End If

                If IsNumeric(f0705_jchongto) = False Then
                    f0705_jchongto = 0
                End If

                If IsNumeric(f0705_jkumak) = False Then
                    f0705_jkumak = 0
                End If

                f0705_bigo = GetStr(f0705_bigo, 0)
            Case Else
                Exit Sub
        End Select

        Dim f0705_Key As String
        Dim sQry As String

        ' The nine key fields are joined without separators. The comparison below trims both
        ' sides, so trailing spaces do not count as a key change.
        f0705_Key = f0705_jchasu & f0705_tymd & f0705_jupsuno & f0705_chilyun & f0705_yeonno & f0705_jilyun & f0705_milyun & f0705_gyobu & f0705_julno
        ' When a line's key differs from the previous one, numbering restarts. For example, three
        ' adjacent lines with the same key get Dup 1, 2 and 3, and a fourth line with a new key
        ' resets Dup to 0 and then raises it to 1. A key that comes back after a different key
        ' also starts again at 1.
        If Trim(svKey) <> Trim(f0705_Key) Then
            Dup = 0
            svKey = f0705_Key
        End If
        Dup = Dup + 1

        ' With REPLACE INTO, re-importing a line whose unique key values already exist in the
        ' table overwrites that row instead of failing.
        sQry = " REPLACE INTO f0705 "
        sQry += " ( f0705_jchasu, f0705_tymd, f0705_jupsuno, f0705_chilyun, f0705_yeonno, f0705_jilyun, f0705_milyun, f0705_gyobu, f0705_julno, f0705_dup, f0705_phamkiho, f0705_phammyung, "
        sQry += " f0705_phamjupsuno, f0705_phamjupsuyear, f0705_phammilyun, f0705_ssayu, f0705_sycode, f0705_shtoyak, f0705_silto, f0705_schongto, f0705_skumak, f0705_jsayu, f0705_jycode, "
        sQry += " f0705_jhtoyak, f0705_jilto, f0705_jchongto, f0705_jkumak, f0705_bigo ) "
        sQry += " VALUES ( "
        sQry += " '" & EscSql(f0705_jchasu) & "', '" & EscSql(f0705_tymd) & "', '" & EscSql(f0705_jupsuno) & "', '" & EscSql(f0705_chilyun) & "', '" & EscSql(f0705_yeonno) & "', '" & EscSql(f0705_jilyun) & "', '" & EscSql(f0705_milyun) & "', '" & EscSql(f0705_gyobu) & "', '" & EscSql(f0705_julno) & "', "
        sQry += " " & Dup & ", '" & EscSql(f0705_phamkiho) & "', '" & EscSql(f0705_phammyung) & "', '" & EscSql(f0705_phamjupsuno) & "', '" & EscSql(f0705_phamjupsuyear) & "', '" & EscSql(f0705_phammilyun) & "','" & EscSql(f0705_ssayu) & "', '" & EscSql(f0705_sycode) & "', "
        ' Text fields are escaped with EscSql and wrapped in quotes. The eight numeric fields are
        ' inserted bare and rely on the IsNumeric checks above.
        sQry += " " & f0705_shtoyak & ", " & f0705_silto & ", " & f0705_schongto & ", " & f0705_skumak & ", '" & EscSql(f0705_jsayu) & "', '" & EscSql(f0705_jycode) & "', " & f0705_jhtoyak & ", " & f0705_jilto & ", " & f0705_jchongto & ", " & f0705_jkumak & ", "
        sQry += " '" & EscSql(f0705_bigo) & "' ) "
        ' Runs on the shared connection myCon with the database location from WSREC.DBDir.
        My_EXECUTE(myCon, sQry, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Loads the F080 file group from the EDI accept directory, using each file's record tag to
    ''' identify it.
    ''' </summary>
    Private Sub F080FileRead()
        Dim sFile As String

        ' The directory value is trimmed and joined directly to the file name, so it must already
        ' end with a path separator.
        sFile = Trim(edR.EDIAcceptDIR) & "F080.1"
        ' F080.1 is loaded first and gates the rest: only when its load returns True are F080.2 to
        ' F080.5 attempted. F0802Save takes its layout version from table f0801, the table
        ' F0801Save writes. The results of the later four loads are ignored.
        If samFileLoad(sFile, "F0801") = True Then
            sFile = Trim(edR.EDIAcceptDIR) & "F080.2"
            samFileLoad(sFile, "F0802")
            sFile = Trim(edR.EDIAcceptDIR) & "F080.3"
            samFileLoad(sFile, "F0803")
            sFile = Trim(edR.EDIAcceptDIR) & "F080.4"
            samFileLoad(sFile, "F0804")
            sFile = Trim(edR.EDIAcceptDIR) & "F080.5"
            samFileLoad(sFile, "F0805")
        End If
    End Sub

    ''' <summary>
    ''' Writes one header row. Unlike the other records, this line carries its own version in
    ''' positions 1 to 3, so every field starts three positions further right than in the other
    ''' record types.
    ''' </summary>
    Private Sub F0801Save(LineRec As String)
        Dim f0801_jchasu As String = ""
        Dim f0801_tymd As String = ""
        Dim f0801_jupsuno As String = ""
        Dim f0801_chilyun As String = ""
        Dim f0801_version As String = ""
        Dim f0801_seosik As String = ""
        Dim f0801_yoyangkiho As String = ""
        Dim f0801_jiwoncode As String = ""
        Dim f0801_simsachasu As String = ""
        Dim f0801_mcnumber As String = ""
        Dim f0801_jupsuyear As String = ""
        Dim f0801_chungdanwi As String = ""
        Dim f0801_bogubun As String = ""
        Dim f0801_chungguno As String = ""
        Dim sQry As String

        f0801_version = Trim(HLeft(LineRec, 3, False))

        Select Case Trim(f0801_version)
            ' Layouts "064" and later hold a 12-byte claim number at 52 to 63, which pushes the
            ' later fields right by 12. For example, mcnumber moves from 52 to 64 and jupsuyear
            ' from 57 to 69.
            Case >= "064"
                f0801_jchasu = Trim(HMid(LineRec, 4, 8, False))
                f0801_tymd = Trim(HMid(LineRec, 12, 8, False))
                f0801_jupsuno = Trim(HMid(LineRec, 20, 7, False))
                f0801_chilyun = Trim(HMid(LineRec, 27, 3, False))
                f0801_seosik = Trim(HMid(LineRec, 30, 4, False))
                f0801_yoyangkiho = Trim(HMid(LineRec, 34, 8, False))
                f0801_jiwoncode = Trim(HMid(LineRec, 42, 2, False))
                f0801_simsachasu = Trim(HMid(LineRec, 44, 8, False))
                f0801_chungguno = Trim(HMid(LineRec, 52, 12, False))
                f0801_mcnumber = Trim(HMid(LineRec, 64, 5, False))
                f0801_jupsuyear = Trim(HMid(LineRec, 69, 4, False))
                f0801_chungdanwi = Trim(HMid(LineRec, 73, 1, False))
                f0801_bogubun = Trim(HMid(LineRec, 74, 1, False))
            ' Layout "063" has no claim number in the line, so it is derived from jupsuno through
            ' ChungguNORead.
            Case "063"
                f0801_jchasu = Trim(HMid(LineRec, 4, 8, False))
                f0801_tymd = Trim(HMid(LineRec, 12, 8, False))
                f0801_jupsuno = Trim(HMid(LineRec, 20, 7, False))
                f0801_chilyun = Trim(HMid(LineRec, 27, 3, False))
                f0801_seosik = Trim(HMid(LineRec, 30, 4, False))
                f0801_yoyangkiho = Trim(HMid(LineRec, 34, 8, False))
                f0801_jiwoncode = Trim(HMid(LineRec, 42, 2, False))
                f0801_simsachasu = Trim(HMid(LineRec, 44, 8, False))
                f0801_mcnumber = Trim(HMid(LineRec, 52, 5, False))
                f0801_jupsuyear = Trim(HMid(LineRec, 57, 4, False))
                f0801_chungdanwi = Trim(HMid(LineRec, 61, 1, False))
                f0801_bogubun = Trim(HMid(LineRec, 62, 1, False))
                f0801_chungguno = ChungguNORead(f0801_jupsuno)
            ' Any other version leaves every field except the version empty, and the row is still
            ' written. A later F0802 line whose lookup returns such a version (for example "062")
            ' then lands in that method's Case Else.
            Case Else
        End Select

        ' Every value, including the version, is written as quoted escaped text.
        sQry = " REPLACE INTO f0801 "
        sQry += " ( f0801_jchasu, f0801_tymd, f0801_jupsuno, f0801_chilyun, f0801_version, f0801_seosik, f0801_yoyangkiho, f0801_jiwoncode, f0801_simsachasu, f0801_mcnumber, f0801_jupsuyear, "
        sQry += " f0801_chungdanwi, f0801_bogubun, f0801_chungguno ) "
        sQry += " VALUES ( "
        sQry += " '" & EscSql(f0801_jchasu) & "', '" & EscSql(f0801_tymd) & "', '" & EscSql(f0801_jupsuno) & "', '" & EscSql(f0801_chilyun) & "', '" & EscSql(f0801_version) & "', '" & EscSql(f0801_seosik) & "', '" & EscSql(f0801_yoyangkiho) & "', '" & EscSql(f0801_jiwoncode) & "', '" & EscSql(f0801_simsachasu) & "', "
        sQry += " '" & EscSql(f0801_mcnumber) & "', '" & EscSql(f0801_jupsuyear) & "', '" & EscSql(f0801_chungdanwi) & "', '" & EscSql(f0801_bogubun) & "', '" & EscSql(f0801_chungguno) & "' ) "
        My_EXECUTE(myCon, sQry, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Returns the trimmed version stored on the f0801 header row that matches all four key fields,
    ''' or "" when no header exists. Callers treat "" as the signal to skip the line.
    ''' </summary>
    Private Function F080VersionCheck(jChasu As String, Tymd As String, JupsuNO As String, chIlyun As String) As String
        Dim sVersion As String
        Dim RecF0801 As DataTable
        Dim sQry As String

        sQry = " SELECT * FROM f0801 "
        ' Each key field must match exactly as the caller parsed it, which was already trimmed.
        sQry += vbCrLf & " WHERE f0801_jchasu = '" & EscSql(jChasu) & "' "
        sQry += vbCrLf & " AND f0801_tymd = '" & EscSql(Tymd) & "' "
        sQry += vbCrLf & " AND f0801_jupsuno = '" & EscSql(JupsuNO) & "' "
        sQry += vbCrLf & " AND f0801_chilyun = '" & EscSql(chIlyun) & "' "

        RecF0801 = My_SELECT(myCon, sQry, "")
        ' An empty result means the header line for this key has not been stored in f0801.
        If RecF0801.Rows.Count = 0 Then
            sVersion = ""
        Else
            ' Takes the first matching row, since Select() with no filter returns all rows.
            ' Concatenating "" turns a null column into an empty string, which callers also treat
            ' as "not found".
            sVersion = Trim(RecF0801.Select()(0)("f0801_version") & "")
        End If
        RecF0801 = Nothing

        Return sVersion
    End Function

    ''' <summary>
    ''' Writes one F0802 row. Its layout is chosen by the version found on the matching f0801
    ''' header, and successive layouts insert 12-byte amount fields that shift everything after
    ''' them.
    ''' </summary>
    Private Sub F0802Save(LineRec As String)
        Dim f0802_jchasu As String = ""
        Dim f0802_tymd As String = ""
        Dim f0802_jupsuno As String = ""
        Dim f0802_chilyun As String = ""
        Dim f0802_yeonno As String = ""
        Dim f0802_damdangbuseo As String = ""
        Dim f0802_damdangjo As String = ""
        Dim f0802_damdangja As String = ""
        Dim f0802_damdangnumber As String = ""
        Dim f0802_workname As String = ""
        Dim f0802_damdangtel As String = ""
        Dim f0802_whankumak As String = ""
        Dim f0802_alladdkumak As String = ""
        Dim f0802_addkumak As String = ""
        Dim f0802_chungkumak As String = ""
        Dim f0802_bchung As String = ""
        Dim f0802_simsakumak As String = ""
        Dim f0802_gunsu As String = ""
        Dim f0802_chamgo As String = ""
        Dim f0802_chungguno As String = ""
        Dim f0802_workcode As String = ""
        ' These two amounts start as "0" because older layouts do not carry them, yet both are
        ' always included in the insert.
        Dim f0802_bhbonminus As String = "0"
        Dim f0802_whankumak2 As String = "0"
        Dim sVersion As String
        Dim sQry As String

        ' The four key fields occupy the same positions in every layout, so they are read before
        ' the version lookup.
        f0802_jchasu = Trim(HLeft(LineRec, 8, False))
        f0802_tymd = Trim(HMid(LineRec, 9, 8, False))
        f0802_jupsuno = Trim(HMid(LineRec, 17, 7, False))
        f0802_chilyun = Trim(HMid(LineRec, 24, 3, False))
        sVersion = F080VersionCheck(f0802_jchasu, f0802_tymd, f0802_jupsuno, f0802_chilyun)
        If Trim(sVersion) = "" Then Exit Sub

        Select Case Trim(sVersion)
            ' From "090" on, whankumak2 is inserted at 228, moving every later amount right by 12.
            ' For example, bhbonminus moves from 228 to 240 and chamgo from 310 to 322.
            Case >= "090"
                f0802_tymd = Trim(HMid(LineRec, 9, 8, False))
                f0802_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                f0802_chilyun = Trim(HMid(LineRec, 24, 3, False))
                f0802_yeonno = Trim(HMid(LineRec, 27, 10, False))
                f0802_damdangbuseo = Trim(HMid(LineRec, 37, 35, False))
                f0802_damdangjo = Trim(HMid(LineRec, 72, 35, False))
                f0802_damdangja = Trim(HMid(LineRec, 107, 35, False))
                f0802_damdangnumber = Trim(HMid(LineRec, 142, 2, False))
                f0802_workcode = Trim(HMid(LineRec, 144, 2, False))
                f0802_workname = Trim(HMid(LineRec, 146, 50, False))
                f0802_damdangtel = Trim(HMid(LineRec, 196, 20, False))
                f0802_whankumak = Trim(HMid(LineRec, 216, 12, False))
                f0802_whankumak2 = Trim(HMid(LineRec, 228, 12, False))
                f0802_bhbonminus = Trim(HMid(LineRec, 240, 12, False))
                f0802_alladdkumak = Trim(HMid(LineRec, 252, 12, False))
                f0802_addkumak = Trim(HMid(LineRec, 264, 12, False))
                f0802_chungkumak = Trim(HMid(LineRec, 276, 12, False))
                f0802_bchung = Trim(HMid(LineRec, 288, 12, False))
                f0802_simsakumak = Trim(HMid(LineRec, 300, 12, False))
                f0802_gunsu = Trim(HMid(LineRec, 312, 10, False))
                f0802_chamgo = Trim(HMid(LineRec, 322, 1750, False))
            ' Layouts "085" and "088" insert bhbonminus at 228, moving alladdkumak from 228 to 240
            ' and gunsu from 288 to 300. whankumak2 keeps its "0" default.
            Case "085", "088"
                f0802_tymd = Trim(HMid(LineRec, 9, 8, False))
                f0802_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                f0802_chilyun = Trim(HMid(LineRec, 24, 3, False))
                f0802_yeonno = Trim(HMid(LineRec, 27, 10, False))
                f0802_damdangbuseo = Trim(HMid(LineRec, 37, 35, False))
                f0802_damdangjo = Trim(HMid(LineRec, 72, 35, False))
                f0802_damdangja = Trim(HMid(LineRec, 107, 35, False))
                f0802_damdangnumber = Trim(HMid(LineRec, 142, 2, False))
                f0802_workcode = Trim(HMid(LineRec, 144, 2, False))
                f0802_workname = Trim(HMid(LineRec, 146, 50, False))
                f0802_damdangtel = Trim(HMid(LineRec, 196, 20, False))
                f0802_whankumak = Trim(HMid(LineRec, 216, 12, False))
                f0802_bhbonminus = Trim(HMid(LineRec, 228, 12, False))
                f0802_alladdkumak = Trim(HMid(LineRec, 240, 12, False))
                f0802_addkumak = Trim(HMid(LineRec, 252, 12, False))
                f0802_chungkumak = Trim(HMid(LineRec, 264, 12, False))
                f0802_bchung = Trim(HMid(LineRec, 276, 12, False))
                f0802_simsakumak = Trim(HMid(LineRec, 288, 12, False))
                f0802_gunsu = Trim(HMid(LineRec, 300, 10, False))
                f0802_chamgo = Trim(HMid(LineRec, 310, 1750, False))
            ' This case is an explicit list. Versions such as "069" to "080", "083", "084", "086",
            ' "087" and "089" match none of the cases and go to Case Else.
            Case "064", "065", "066", "067", "068", "081", "082"
                f0802_tymd = Trim(HMid(LineRec, 9, 8, False))
                f0802_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                f0802_chilyun = Trim(HMid(LineRec, 24, 3, False))
                f0802_yeonno = Trim(HMid(LineRec, 27, 10, False))
                f0802_damdangbuseo = Trim(HMid(LineRec, 37, 35, False))
                f0802_damdangjo = Trim(HMid(LineRec, 72, 35, False))
                f0802_damdangja = Trim(HMid(LineRec, 107, 35, False))
                f0802_damdangnumber = Trim(HMid(LineRec, 142, 2, False))
                f0802_workcode = Trim(HMid(LineRec, 144, 2, False))
                f0802_workname = Trim(HMid(LineRec, 146, 50, False))
                f0802_damdangtel = Trim(HMid(LineRec, 196, 20, False))
                f0802_whankumak = Trim(HMid(LineRec, 216, 12, False))
                f0802_alladdkumak = Trim(HMid(LineRec, 228, 12, False))
                f0802_addkumak = Trim(HMid(LineRec, 240, 12, False))
                f0802_chungkumak = Trim(HMid(LineRec, 252, 12, False))
                f0802_bchung = Trim(HMid(LineRec, 264, 12, False))
                f0802_simsakumak = Trim(HMid(LineRec, 276, 12, False))
                f0802_gunsu = Trim(HMid(LineRec, 288, 10, False))
                f0802_chamgo = Trim(HMid(LineRec, 298, 1750, False))
            ' Layout "063" has no workcode, so workname starts at 144 and every later field sits
            ' two positions left of the "064" layout. For example, damdangtel is at 194 instead of
            ' 196, and chamgo is at 296 instead of 298.
            Case "063"
                f0802_tymd = Trim(HMid(LineRec, 9, 8, False))
                f0802_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                f0802_chilyun = Trim(HMid(LineRec, 24, 3, False))
                f0802_yeonno = Trim(HMid(LineRec, 27, 10, False))
                f0802_damdangbuseo = Trim(HMid(LineRec, 37, 35, False))
                f0802_damdangjo = Trim(HMid(LineRec, 72, 35, False))
                f0802_damdangja = Trim(HMid(LineRec, 107, 35, False))
                f0802_damdangnumber = Trim(HMid(LineRec, 142, 2, False))
                f0802_workname = Trim(HMid(LineRec, 144, 50, False))
                f0802_damdangtel = Trim(HMid(LineRec, 194, 20, False))
                f0802_whankumak = Trim(HMid(LineRec, 214, 12, False))
                f0802_alladdkumak = Trim(HMid(LineRec, 226, 12, False))
                f0802_addkumak = Trim(HMid(LineRec, 238, 12, False))
                f0802_chungkumak = Trim(HMid(LineRec, 250, 12, False))
                f0802_bchung = Trim(HMid(LineRec, 262, 12, False))
                f0802_simsakumak = Trim(HMid(LineRec, 274, 12, False))
                f0802_gunsu = Trim(HMid(LineRec, 286, 10, False))
                f0802_chamgo = Trim(HMid(LineRec, 296, 1750, False))
                f0802_workcode = ""
            ' For an unmatched version, only the four key fields are set. Text columns stay empty
            ' and the amounts become "0" below, and the row is still written.
            Case Else
        End Select

        ' Every amount is concatenated into the SQL unquoted, so any value IsNumeric rejects
        ' (including an empty field from a shorter layout) is replaced with "0" to keep the VALUES
        ' list filled.
        If IsNumeric(f0802_whankumak) = False Then
            f0802_whankumak = "0"
        End If

        If IsNumeric(f0802_alladdkumak) = False Then
            f0802_alladdkumak = "0"
        End If

        If IsNumeric(f0802_addkumak) = False Then
            f0802_addkumak = "0"
        End If

        If IsNumeric(f0802_chungkumak) = False Then
            f0802_chungkumak = "0"
        End If

        If IsNumeric(f0802_bchung) = False Then
            f0802_bchung = "0"
        End If

        If IsNumeric(f0802_simsakumak) = False Then
            f0802_simsakumak = "0"
        End If

        If IsNumeric(f0802_gunsu) = False Then
            f0802_gunsu = "0"
        End If

        If IsNumeric(f0802_bhbonminus) = False Then
            f0802_bhbonminus = "0"
        End If

        If IsNumeric(f0802_whankumak2) = False Then
            f0802_whankumak2 = "0"
        End If

        f0802_chamgo = GetStr(f0802_chamgo, 0)

        ' The claim number is always derived from jupsuno through ChungguNORead, whatever the
        ' version. F0801Save, by contrast, reads it from the line for versions "064" and later.
        f0802_chungguno = ChungguNORead(f0802_jupsuno)

        sQry = " REPLACE INTO f0802 "
        sQry += " ( f0802_jchasu, f0802_tymd, f0802_jupsuno, f0802_chilyun, f0802_yeonno, f0802_damdangbuseo, f0802_damdangjo, f0802_damdangja, f0802_damdangnumber, f0802_workname, "
        sQry += " f0802_damdangtel, f0802_whankumak, f0802_alladdkumak, f0802_addkumak, f0802_chungkumak, f0802_bchung, f0802_simsakumak, f0802_gunsu, f0802_chamgo, f0802_chungguno, "
        sQry += " f0802_workcode, f0802_bhbonminus, f0802_whankumak2 ) "
        sQry += " VALUES ( "
        sQry += " '" & EscSql(f0802_jchasu) & "', '" & EscSql(f0802_tymd) & "', '" & EscSql(f0802_jupsuno) & "', '" & EscSql(f0802_chilyun) & "', '" & EscSql(f0802_yeonno) & "', '" & EscSql(f0802_damdangbuseo) & "', '" & EscSql(f0802_damdangjo) & "', '" & EscSql(f0802_damdangja) & "', "
        ' Text columns are quoted and escaped, while the amount columns go in bare and rely on the
        ' IsNumeric checks above.
        sQry += " '" & EscSql(f0802_damdangnumber) & "', '" & EscSql(f0802_workname) & "', '" & EscSql(f0802_damdangtel) & "', " & f0802_whankumak & ", " & f0802_alladdkumak & ", " & f0802_addkumak & ", " & f0802_chungkumak & ", " & f0802_bchung & ", "
        sQry += " " & f0802_simsakumak & ", " & f0802_gunsu & ", '" & EscSql(f0802_chamgo) & "', '" & EscSql(f0802_chungguno) & "', '" & EscSql(f0802_workcode) & "', " & f0802_bhbonminus & ", " & f0802_whankumak2 & " ) "
        My_EXECUTE(myCon, sQry, WSREC.DBDir)
    End Sub

End Class
