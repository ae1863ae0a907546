' Turns fixed-width EDI claim records into database rows: F0405Save and F0406Save each take one
' line, F0501Save takes one F050 header line, and each builds a REPLACE INTO statement and runs it
' through My_EXECUTE. The F0405 and F0406 lines carry no version of their own, so both read the
' four key fields first and get the stored format version from F040VersionCheck before choosing a
' layout. F0501Save reads the version from the first three characters of its own line. F0406Save
' numbers lines that share a key through a counter and last key that the caller passes by
' reference between calls. F050FileRead loads the F050.1 to F050.6 files from the accept
' directory, and F050VersionCheck reads back the version stored in f0501.
Option Strict Off
Option Explicit On

Imports cspModCommon.modCommon
Imports cspModCommon.ModuleWork
Imports cspVarSetup

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

#Region " 요양급여청구 "

    ''' <summary>
    ''' Saves one F0405 line into f0405. Nothing is written when no version is found or when the
    ''' version is below "063".
    ''' </summary>
    Private Sub F0405Save(LineRec As String)

        Dim jChasu, Tymd, Jupsu, ChIlyun As String
        Dim Bunho, Julno, SutakKiho, SutakKumak As String
        Dim JCode, Acnt, Tusu, Bigo As String

        Dim sqlStr As String
        Dim Fver As String


        ' The fields sit back to back, so each start is the previous start plus its width (1+8=9,
        ' 9+8=17, 17+7=24). The first 26 characters hold the key that finds the version.
        jChasu = Trim(HLeft(LineRec, 8, False))
        Tymd = Trim(HMid(LineRec, 9, 8, False))
        Jupsu = Trim(HMid(LineRec, 17, 7, False))
        ChIlyun = Trim(HMid(LineRec, 24, 3, False))

        ' An empty result means no matching header row, and the whole line is then skipped.
        Fver = F040VersionCheck(jChasu, Tymd, Jupsu, ChIlyun, "")

        If Trim(Fver) <> "" Then
            ' Versions are compared as strings, which orders three-digit zero-padded codes the
            ' same way as numbers: "070" passes and "062" fails.
            If Trim(Fver) >= "063" Then
                Tymd = Trim(HMid(LineRec, 9, 8, False))
                Jupsu = Trim(HMid(LineRec, 17, 7, False))
                ChIlyun = Trim(HMid(LineRec, 24, 3, False))
                Bunho = Trim(HMid(LineRec, 27, 10, False))
                Julno = Trim(HMid(LineRec, 37, 6, False))
                SutakKiho = Trim(HMid(LineRec, 43, 5, False))
                SutakKumak = Trim(HMid(LineRec, 48, 4, False))
                JCode = Trim(HMid(LineRec, 52, 8, False))
                Acnt = Trim(HMid(LineRec, 60, 12, False))
                Tusu = Trim(HMid(LineRec, 72, 2, False))
                Bigo = Trim(HMid(LineRec, 74, 350, False))

                ' Pads the value to four digits: "12" becomes "0012". Val reads the leading
                ' digits, and text with no leading digits gives "0000".
                SutakKumak = Format(Val(SutakKumak), "0000")
                ' Acnt goes into the SQL without quotes, so any text that is not numeric is
                ' replaced by 0 to keep the statement valid.
                If IsNumeric(Acnt) = False Then
                    Acnt = 0
                End If
                Bigo = GetStr(Bigo, 0)


                ' Values pair with columns by position, not by name. For example, Bunho goes into
                ' f0405_yeonno, Acnt into f0405_sutakkumak and Tusu into f0405_jcode. Keep both
                ' lists in the same order when editing. REPLACE replaces any existing row with the
                ' same unique key.
                sqlStr = " REPLACE INTO f0405 "
                sqlStr = sqlStr + " ( f0405_jchasu, f0405_tymd, f0405_jupsuno, f0405_chilyun, f0405_yeonno, f0405_jilyun, f0405_milyun, f0405_julno, f0405_sutakkiho, f0405_sutakkumak, f0405_jcode, f0405_bigo ) "
                sqlStr = sqlStr + " VALUES ( "
                sqlStr = sqlStr + " '" & GetStr(jChasu, 0) & "', '" & GetStr(Tymd, 0) & "', '" & GetStr(Jupsu, 0) & "', '" & GetStr(ChIlyun, 0) & "', '" & GetStr(Bunho, 0) & "', '" & GetStr(Julno, 0) & "', '" & GetStr(SutakKiho, 0) & "', '" & GetStr(SutakKumak, 0) & "', '" & GetStr(JCode, 0) & "', "
                sqlStr = sqlStr + " " & Acnt & ", '" & GetStr(Tusu, 0) & "', '" & Bigo & "' ) "

                Call My_EXECUTE(myCon, sqlStr, WSREC.DBDir)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Saves one F0406 detail line. Dup and svKey must be the same variables on consecutive calls,
    ''' because together they number the lines that share a key. Lines that are skipped for version
    ''' reasons leave both unchanged.
    ''' </summary>
    Private Sub F0406Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)

        Dim jChasu, Tymd, Jupsu, ChIlyun As String
        Dim Bunho, Julno, SutakKiho, SutakKumak As String
        Dim JCode, Cnt, Nal, Amt As String
        Dim Ssayu, Shoyo, Shcode, ShScode, Sdanga, Shtoyak, Silto, SdangaAcnt As String
        Dim JSsayu, JShoyo, JShcode, JShScode As String
        Dim Jremark As String

        Dim keyVal As String
        Dim sqlStr As String
        Dim Fver As String


        jChasu = Trim(HLeft(LineRec, 8, False))
        Tymd = Trim(HMid(LineRec, 9, 8, False))
        Jupsu = Trim(HMid(LineRec, 17, 7, False))
        ChIlyun = Trim(HMid(LineRec, 24, 3, False))

        Fver = F040VersionCheck(jChasu, Tymd, Jupsu, ChIlyun, "")

        If Trim(Fver) <> "" Then
            ' Every numeric field starts at "0" (Option Strict Off turns 0 into a string), so it
            ' still holds a value if the parsing below leaves it unset.
            Amt = 0
            Ssayu = 0
            Shoyo = 0
            Shcode = 0
            ShScode = 0
            SdangaAcnt = 0
            JSsayu = 0
            JShoyo = 0
            JShcode = 0
            JShScode = 0

            ' Only "091" and later, and exactly "088", have a layout. Every other version,
            ' including "089" and "090", falls to Case Else and writes nothing.
            Select Case Trim(Fver)

                Case Is >= "091"
                    Tymd = Trim(HMid(LineRec, 9, 8, False))
                    Jupsu = Trim(HMid(LineRec, 17, 7, False))
                    ChIlyun = Trim(HMid(LineRec, 24, 3, False))
                    Bunho = Trim(HMid(LineRec, 27, 10, False))
                    Julno = Trim(HMid(LineRec, 37, 6, False))
                    SutakKiho = Trim(HMid(LineRec, 43, 5, False))
                    SutakKumak = Trim(HMid(LineRec, 48, 4, False))
                    JCode = Trim(HMid(LineRec, 52, 3, False))
                    Cnt = Trim(HMid(LineRec, 55, 2, False))
                    Nal = Trim(HMid(LineRec, 57, 9, False))
                    Amt = Trim(HMid(LineRec, 66, 12, False))
                    Ssayu = Trim(HMid(LineRec, 78, 9, False))
                    Shoyo = Trim(HMid(LineRec, 87, 7, False))
                    Shcode = Trim(HMid(LineRec, 94, 3, False))
                    ShScode = Trim(HMid(LineRec, 97, 10, False))
                    Sdanga = Trim(HMid(LineRec, 107, 3, False))
                    Shtoyak = Trim(HMid(LineRec, 110, 2, False))
                    Silto = Trim(HMid(LineRec, 112, 9, False))
                    SdangaAcnt = Trim(HMid(LineRec, 121, 12, False))
                    JSsayu = Trim(HMid(LineRec, 133, 9, False))
                    JShoyo = Trim(HMid(LineRec, 142, 7, False))
                    JShcode = Trim(HMid(LineRec, 149, 3, False))
                    JShScode = Trim(HMid(LineRec, 152, 10, False))
                    Jremark = Trim(HMid(LineRec, 162, 1750, False))

                    ' The last two arguments add up to the field width (10+2=12 here and 8+2=10 in
                    ' the 088 layout), and only numeric text is passed in.
                    If IsNumeric(Amt) = True Then Amt = SosuGaesan(Amt, 10, 2)
                    If IsNumeric(SdangaAcnt) = True Then SdangaAcnt = SosuGaesan(SdangaAcnt, 10, 2)

                ' The 088 layout has Amt and SdangaAcnt at 10 characters instead of 12. Every
                ' later field starts 2 or 4 positions earlier, so Jremark starts at 158 instead of
                ' 162.
                Case Is = "088"
                    Tymd = Trim(HMid(LineRec, 9, 8, False))
                    Jupsu = Trim(HMid(LineRec, 17, 7, False))
                    ChIlyun = Trim(HMid(LineRec, 24, 3, False))
                    Bunho = Trim(HMid(LineRec, 27, 10, False))
                    Julno = Trim(HMid(LineRec, 37, 6, False))
                    SutakKiho = Trim(HMid(LineRec, 43, 5, False))
                    SutakKumak = Trim(HMid(LineRec, 48, 4, False))
                    JCode = Trim(HMid(LineRec, 52, 3, False))
                    Cnt = Trim(HMid(LineRec, 55, 2, False))
                    Nal = Trim(HMid(LineRec, 57, 9, False))
                    Amt = Trim(HMid(LineRec, 66, 10, False))
                    Ssayu = Trim(HMid(LineRec, 76, 9, False))
                    Shoyo = Trim(HMid(LineRec, 85, 7, False))
                    Shcode = Trim(HMid(LineRec, 92, 3, False))
                    ShScode = Trim(HMid(LineRec, 95, 10, False))
                    Sdanga = Trim(HMid(LineRec, 105, 3, False))
                    Shtoyak = Trim(HMid(LineRec, 108, 2, False))
                    Silto = Trim(HMid(LineRec, 110, 9, False))
                    SdangaAcnt = Trim(HMid(LineRec, 119, 10, False))
                    JSsayu = Trim(HMid(LineRec, 129, 9, False))
                    JShoyo = Trim(HMid(LineRec, 138, 7, False))
                    JShcode = Trim(HMid(LineRec, 145, 3, False))
                    JShScode = Trim(HMid(LineRec, 148, 10, False))
                    Jremark = Trim(HMid(LineRec, 158, 1750, False))

                    If IsNumeric(Amt) = True Then Amt = SosuGaesan(Amt, 8, 2)
                    If IsNumeric(SdangaAcnt) = True Then SdangaAcnt = SosuGaesan(SdangaAcnt, 8, 2)

                Case Else
                    Exit Sub

            End Select

            ' These widths are the same in both layouts: 5+4=9 for the two Ssayu fields and 5+2=7
            ' for the two Shoyo fields.
            If IsNumeric(Ssayu) = True Then Ssayu = SosuGaesan(Ssayu, 5, 4)
            If IsNumeric(Shoyo) = True Then Shoyo = SosuGaesan(Shoyo, 5, 2)
            If IsNumeric(JSsayu) = True Then JSsayu = SosuGaesan(JSsayu, 5, 4)
            If IsNumeric(JShoyo) = True Then JShoyo = SosuGaesan(JShoyo, 5, 2)

            ' Any field still not numeric after conversion becomes 0, because these values are
            ' inserted unquoted below.
            SutakKumak = Format(Val(SutakKumak), "0000")
            If IsNumeric(Amt) = False Then Amt = 0
            If IsNumeric(Ssayu) = False Then Ssayu = 0
            If IsNumeric(Shoyo) = False Then Shoyo = 0
            If IsNumeric(Shcode) = False Then Shcode = 0
            If IsNumeric(ShScode) = False Then ShScode = 0
            If IsNumeric(SdangaAcnt) = False Then SdangaAcnt = 0
            If IsNumeric(JSsayu) = False Then JSsayu = 0
            If IsNumeric(JShoyo) = False Then JShoyo = 0
            If IsNumeric(JShcode) = False Then JShcode = 0
            If IsNumeric(JShScode) = False Then JShScode = 0
            Jremark = GetStr(Jremark, 0)

            ' The eight header fields form the group key. Dup restarts only when the trimmed key
            ' differs from the previous line's key.
            keyVal = jChasu & Tymd & Jupsu & ChIlyun & Bunho & Julno & SutakKiho & SutakKumak

            ' Example: three consecutive lines with key A get Dup 1, 2 and 3. The next line with
            ' key B resets Dup to 0, and the increment then gives 1. If A appears again later, it
            ' restarts at 1.
            If Trim(svKey) <> Trim(keyVal) Then
                Dup = 0
                svKey = keyVal
            End If
            Dup = Dup + 1

            ' The 26 values map to columns by position. Dup lands in f0406_dup as the ninth value.
            ' Numeric fields are unquoted and text fields are quoted.
            sqlStr = " REPLACE INTO f0406 "
            sqlStr = sqlStr + " ( f0406_jchasu, f0406_tymd, f0406_jupsuno, f0406_chilyun, f0406_yeonno, f0406_jilyun, f0406_milyun, f0406_julno, f0406_dup, f0406_ssayu, f0406_shcode, f0406_sycode, "
            sqlStr = sqlStr + " f0406_sdanga, f0406_shtoyak, f0406_silto, f0406_schongto, f0406_skumak, f0406_jsayu, f0406_jhcode, f0406_jycode, f0406_jdanga, f0406_jhtoyak, f0406_jilto, f0406_jchongto, "
            sqlStr = sqlStr + " f0406_jkumak, f0406_bigo ) "
            sqlStr = sqlStr + " VALUES ( "
            sqlStr = sqlStr + " '" & GetStr(jChasu, 0) & "', '" & GetStr(Tymd, 0) & "', '" & GetStr(Jupsu, 0) & "', '" & GetStr(ChIlyun, 0) & "', '" & GetStr(Bunho, 0) & "', '" & GetStr(Julno, 0) & "', '" & GetStr(SutakKiho, 0) & "', '" & GetStr(SutakKumak, 0) & "', " & Dup & ", "
            sqlStr = sqlStr + " '" & GetStr(JCode, 0) & "', '" & GetStr(Cnt, 0) & "', '" & GetStr(Nal, 0) & "', " & Amt & ", " & Ssayu & ", " & Shoyo & ", " & Shcode & ", " & ShScode & ", "
            sqlStr = sqlStr + " '" & GetStr(Sdanga, 0) & "', '" & GetStr(Shtoyak, 0) & "', '" & GetStr(Silto, 0) & "', " & SdangaAcnt & ", " & JSsayu & ", " & JShoyo & ", " & JShcode & ", " & JShScode & ", '" & Jremark & "' ) "

            Call My_EXECUTE(myCon, sqlStr, WSREC.DBDir)

        End If


    End Sub

    ''' <summary>
    ''' Loads the F050 file set. Files .2 to .6 are tried only when F050.1 loads, and their own load
    ''' results are ignored.
    ''' </summary>
    Private Sub F050FileRead()

        Dim FName As String

        ' The directory is joined to the file name with no separator added, so EDIAcceptDIR must
        ' already end with one.
        FName = Trim(edR.EDIAcceptDIR) + "F050.1"
        If samFileLoad(FName, "F0501") = True Then


            FName = Trim(edR.EDIAcceptDIR) + "F050.2"
            samFileLoad(FName, "F0502")

            FName = Trim(edR.EDIAcceptDIR) + "F050.3"
            samFileLoad(FName, "F0503")

            FName = Trim(edR.EDIAcceptDIR) + "F050.4"
            samFileLoad(FName, "F0504")

            FName = Trim(edR.EDIAcceptDIR) + "F050.5"
            samFileLoad(FName, "F0505")

            FName = Trim(edR.EDIAcceptDIR) + "F050.6"
            samFileLoad(FName, "F0506")

        End If


    End Sub

    ''' <summary>
    ''' Saves one F050.1 header line into f0501, including its format version. F050VersionCheck
    ''' later reads that version back.
    ''' </summary>
    Private Sub F0501Save(LineRec As String)

        Dim jChasu, Tymd, Jupsu, ChIlyun, Fver As String
        Dim Bunho, Julno, SutakKiho, SutakKumak As String
        Dim JCode, simsachasu, mcnum As String

        Dim sqlStr As String

        ' Every field starts empty. A version that matches no Case (anything below "063", or a
        ' blank) still writes a row that holds only the version.
        jChasu = ""
        Tymd = ""
        Jupsu = ""
        ChIlyun = ""
        Fver = ""
        Bunho = ""
        Julno = ""
        SutakKiho = ""
        SutakKumak = ""
        JCode = ""
        mcnum = ""
        sqlStr = ""
        simsachasu = ""

        ' Unlike the F040 records, this line carries its own three-character version at the start.
        Fver = Trim(HLeft(LineRec, 3, False))

        Select Case Trim(Fver)
            Case Is >= "066"
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                Tymd = Trim(HMid(LineRec, 12, 8, False))
                Jupsu = Trim(HMid(LineRec, 20, 7, False))
                ChIlyun = Trim(HMid(LineRec, 27, 3, False))
                Bunho = Trim(HMid(LineRec, 30, 4, False))
                Julno = Trim(HMid(LineRec, 34, 8, False))
                SutakKiho = Trim(HMid(LineRec, 42, 2, False))
                SutakKumak = Trim(HMid(LineRec, 44, 8, False))
                ' From 066 on, simsachasu is 10 wide, so JCode starts at 62. In 064 and 065 it is
                ' 12 wide and JCode starts at 64.
                simsachasu = Trim(HMid(LineRec, 52, 10, False))
                JCode = Trim(HMid(LineRec, 62, 5, False))
                mcnum = Trim(HMid(LineRec, 67, 1, False))

            Case Is = "064", "065"
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                Tymd = Trim(HMid(LineRec, 12, 8, False))
                Jupsu = Trim(HMid(LineRec, 20, 7, False))
                ChIlyun = Trim(HMid(LineRec, 27, 3, False))
                Bunho = Trim(HMid(LineRec, 30, 4, False))
                Julno = Trim(HMid(LineRec, 34, 8, False))
                SutakKiho = Trim(HMid(LineRec, 42, 2, False))
                SutakKumak = Trim(HMid(LineRec, 44, 8, False))
                simsachasu = Trim(HMid(LineRec, 52, 12, False))
                JCode = Trim(HMid(LineRec, 64, 5, False))
                mcnum = Trim(HMid(LineRec, 69, 1, False))

            Case Is = "063"
                jChasu = Trim(HMid(LineRec, 4, 8, False))
                Tymd = Trim(HMid(LineRec, 12, 8, False))
                Jupsu = Trim(HMid(LineRec, 20, 7, False))
                ChIlyun = Trim(HMid(LineRec, 27, 3, False))
                Bunho = Trim(HMid(LineRec, 30, 4, False))
                Julno = Trim(HMid(LineRec, 34, 8, False))
                SutakKiho = Trim(HMid(LineRec, 42, 2, False))
                SutakKumak = Trim(HMid(LineRec, 44, 8, False))
                JCode = Trim(HMid(LineRec, 52, 5, False))
                mcnum = Trim(HMid(LineRec, 57, 1, False))
                ' The 063 layout has no simsachasu field, so the value comes from ChungguNORead
                ' using the receipt number.
                simsachasu = ChungguNORead(Jupsu)

        End Select

        ' Positional mapping again: SutakKumak fills f0501_simsachasu, JCode fills f0501_mcnumber,
        ' mcnum fills f0501_chungdanwi and simsachasu fills f0501_chungguno.
        sqlStr = " REPLACE INTO f0501 "
        sqlStr = sqlStr + " ( f0501_jchasu, f0501_tymd, f0501_jupsuno, f0501_chilyun, f0501_version, f0501_seosik, f0501_yoyangkiho, f0501_jiwoncode, f0501_simsachasu, f0501_mcnumber, f0501_chungdanwi, "
        sqlStr = sqlStr + " f0501_chungguno ) "
        sqlStr = sqlStr + " VALUES ( "
        sqlStr = sqlStr + " '" & GetStr(jChasu, 0) & "', '" & GetStr(Tymd, 0) & "', '" & GetStr(Jupsu, 0) & "', '" & GetStr(ChIlyun, 0) & "', '" & GetStr(Fver, 0) & "', '" & GetStr(Bunho, 0) & "', '" & GetStr(Julno, 0) & "', '" & GetStr(SutakKiho, 0) & "', '" & GetStr(SutakKumak, 0) & "', "
        sqlStr = sqlStr + " '" & GetStr(JCode, 0) & "', '" & GetStr(mcnum, 0) & "', '" & GetStr(simsachasu, 0) & "' ) "



        Call My_EXECUTE(myCon, sqlStr, WSREC.DBDir)


    End Sub

    ''' <summary>
    ''' Finds the f0501 row by the four key fields and returns its version. It returns an empty
    ''' string when no row matches.
    ''' </summary>
    Private Function F050VersionCheck(jChasu As String, Tymd As String, JupsuNO As String, chIlyun As String) As String

        Dim sqlStr As String
        Dim myTbl As DataTable

        sqlStr = " SELECT * FROM f0501 "
        sqlStr = sqlStr & vbCrLf & " WHERE f0501_jchasu = '" & GetStr(jChasu, 0) & "' "
        sqlStr = sqlStr & vbCrLf & " AND f0501_tymd = '" & GetStr(Tymd, 0) & "' "
        sqlStr = sqlStr & vbCrLf & " AND f0501_jupsuno = '" & GetStr(JupsuNO, 0) & "' "
        sqlStr = sqlStr & vbCrLf & " AND f0501_chilyun = '" & GetStr(chIlyun, 0) & "' "

        myTbl = My_SELECT(myCon, sqlStr, "")

        If myTbl.Rows.Count = 0 Then
            F050VersionCheck = ""
        Else
            ' When several rows match, the first row in the returned table is used. Concatenating
            ' with "" makes the field a string before Trim.
            F050VersionCheck = Trim(myTbl.Select()(0)("f0501_version") & "")
        End If

        myTbl = Nothing

    End Function

#End Region


End Class
