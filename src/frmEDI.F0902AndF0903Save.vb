' Turns fixed-width text records into rows of the MySQL tables f0902 and f0903. Each save routine
' first reads the four key fields from the start of the line and passes them to F090VersionCheck.
' It returns without writing anything when no version comes back. Otherwise the version picks the
' positions from which the remaining fields are read. Amounts that are not numeric become 0 and
' are rendered by SqlNumber, and the row is written with REPLACE INTO through modCommon.My_EXECUTE
' on modCommon.myCon.
Imports FarPoint.Win.Spread
Imports System.Data.SqlClient

Imports DevExpress.XtraEditors
Imports cspModCommon
Imports MySql.Data.MySqlClient


Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves one record line into f0902. The key is the first 8 characters, then fields starting at
    ''' 9, 17 and 24 with widths 8, 7 and 3; these sit at the same place in every layout version.
    ''' </summary>
    Private Sub F0902Save(ByVal LineRec As String)
        Dim simsachasu As String = "", tymd As String = "", jupsuno As String = "", chilyun As String = "", jokumak As String = ""
        Dim gunsucnt As String = "", addkumak As String = "", whankumak As String = "", chungaddkumak As String = "", bchungaddkumak As String = ""
        ' bhbonminus and whankumak2 start as "0" because only the newer layouts carry them, so
        ' older records still give a valid number for those columns.
        Dim sVersion As String = "", a0902 As String = "", chungguno As String = "", bhbonminus As String = "0", whankumak2 As String = "0"

        simsachasu = Trim(modCommon.HLeft(LineRec, 8, False))
        tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
        jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
        chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))

        ' The version lookup needs the key fields, which is why they are read before the layout is
        ' known; a blank version means no row is written.
        sVersion = F090VersionCheck(simsachasu, tymd, jupsuno, chilyun)
        If Trim(sVersion) = "" Then Exit Sub

        ' Versions are compared as strings and the first matching Case wins, so "095" or "100"
        ' take the first branch while "085" falls through to its own. A version that matches no
        ' Case, such as "070", leaves every amount empty; the checks below turn those into 0 and
        ' the row is still saved.
        Select Case Trim(sVersion)
            Case Is >= "090"
                tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                ' In every layout of this record the fields are contiguous: each start is the
                ' previous start plus its width, e.g. 27 + 10 = 37 and 37 + 12 = 49.
                gunsucnt = Trim(modCommon.HMid(LineRec, 27, 10, False))

                jokumak = Trim(modCommon.HMid(LineRec, 37, 12, False))
                addkumak = Trim(modCommon.HMid(LineRec, 49, 12, False))
                whankumak = Trim(modCommon.HMid(LineRec, 61, 12, False))

                ' From version 090 on, whankumak2 occupies 73, which pushes bhbonminus to 85 and
                ' the two chung amounts to 97 and 109.
                whankumak2 = Trim(modCommon.HMid(LineRec, 73, 12, False))
                bhbonminus = Trim(modCommon.HMid(LineRec, 85, 12, False))

                chungaddkumak = Trim(modCommon.HMid(LineRec, 97, 12, False))
                bchungaddkumak = Trim(modCommon.HMid(LineRec, 109, 12, False))

            Case "085", "088"
                tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                gunsucnt = Trim(modCommon.HMid(LineRec, 27, 10, False))

                jokumak = Trim(modCommon.HMid(LineRec, 37, 12, False))
                addkumak = Trim(modCommon.HMid(LineRec, 49, 12, False))
                whankumak = Trim(modCommon.HMid(LineRec, 61, 12, False))

                ' The 085 and 088 layouts have no whankumak2, so it stays "0" and bhbonminus takes
                ' position 73.
                bhbonminus = Trim(modCommon.HMid(LineRec, 73, 12, False))
                chungaddkumak = Trim(modCommon.HMid(LineRec, 85, 12, False))

                bchungaddkumak = Trim(modCommon.HMid(LineRec, 97, 12, False))

            Case "063", "064", "065", "066", "067", "068", "081", "082"
                tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                gunsucnt = Trim(modCommon.HMid(LineRec, 27, 10, False))

                jokumak = Trim(modCommon.HMid(LineRec, 37, 12, False))
                addkumak = Trim(modCommon.HMid(LineRec, 49, 12, False))
                whankumak = Trim(modCommon.HMid(LineRec, 61, 12, False))

                ' The oldest layouts end at 85 + 12 = 96 and carry neither bhbonminus nor
                ' whankumak2, so both keep their "0" defaults.
                chungaddkumak = Trim(modCommon.HMid(LineRec, 73, 12, False))
                bchungaddkumak = Trim(modCommon.HMid(LineRec, 85, 12, False))

        End Select

        ' These guards are the precondition for SqlNumber, whose CDbl would throw on "" or on
        ' text. A blank or garbled field, e.g. "   " trimmed to "", is stored as 0 instead.
        If IsNumeric(gunsucnt) = False Then gunsucnt = "0"
        If IsNumeric(jokumak) = False Then jokumak = "0"
        If IsNumeric(addkumak) = False Then addkumak = "0"
        If IsNumeric(whankumak) = False Then whankumak = "0"
        If IsNumeric(chungaddkumak) = False Then chungaddkumak = "0"
        If IsNumeric(bchungaddkumak) = False Then bchungaddkumak = "0"

        If IsNumeric(bhbonminus) = False Then bhbonminus = "0"
        If IsNumeric(whankumak2) = False Then whankumak2 = "0"

        ' chungguno is looked up from jupsuno rather than read from the line; the If(chungguno,
        ' "") in the VALUES list stores an empty string when the lookup yields Nothing.
        chungguno = ChungguNORead(jupsuno)

        ' REPLACE INTO removes any row with the same key before inserting, so importing a file
        ' again overwrites the earlier copy. Note the column mapping: simsachasu goes into
        ' f0902_simsachasu, jupsuno into f0902_jupsuno, and the looked-up chungguno into
        ' f0902_chungguno.
        a0902 = " REPLACE INTO f0902 "
        a0902 = a0902 & " ( f0902_simsachasu, f0902_tymd, f0902_jupsuno, f0902_chilyun, f0902_gunsu, f0902_jokumak, f0902_addkumak, f0902_whankumak, f0902_chungaddkumak, f0902_bchungaddkumak, "
        a0902 = a0902 & " f0902_chungguno, f0902_bhbonminus, f0902_whankumak2 ) "
        a0902 = a0902 & " VALUES ( "
        ' Text fields are escaped and wrapped in quotes, while amounts go in unquoted as numeric
        ' literals built by SqlNumber. The values must keep the same order as the column list
        ' above.
        a0902 = a0902 & " '" & MySqlHelper.EscapeString(simsachasu) & "', '" & MySqlHelper.EscapeString(tymd) & "', '" & MySqlHelper.EscapeString(jupsuno) & "', '" & MySqlHelper.EscapeString(chilyun) & "', " & SqlNumber(gunsucnt) & ", " & SqlNumber(jokumak) & ", " & SqlNumber(addkumak) & ", " & SqlNumber(whankumak) & ", " & SqlNumber(chungaddkumak) & ", "
        a0902 = a0902 & " " & SqlNumber(bchungaddkumak) & ", '" & MySqlHelper.EscapeString(If(chungguno, "")) & "', " & SqlNumber(bhbonminus) & ", " & SqlNumber(whankumak2) & "  ) "
        modCommon.My_EXECUTE(modCommon.myCon, a0902, modCommon.WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Saves one record line into f0903 using the same key fields and version lookup as F0902Save.
    ''' This record has more layouts, and they differ in which optional fields are present and in
    ''' the width of saupkiho.
    ''' </summary>
    Private Sub F0903Save(ByVal LineRec As String)
        Dim simsachasu As String = "", tymd As String = "", jupsuno As String = "", chilyun As String = "", milyun As String = ""
        Dim suname As String = "", saupkiho As String = "", chkjungno As String = "", jongbl As String = "", damdangjo As String = ""
        Dim addkumak As String = "", whankumak As String = "", chungaddkumak As String = "", bchungaddkumak As String = "", bigo As String = ""
        ' jychunggubn defaults to "0" because the 065 and 063/064 layouts do not carry it, and it
        ' is stored as text in every case.
        Dim bhbonminus As String = "0", whankumak2 As String = "0", jychunggubn As String = "0"
        Dim sVersion As String = "", a0903 As String = ""

        simsachasu = Trim(modCommon.HLeft(LineRec, 8, False))
        tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
        jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
        chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))

        sVersion = F090VersionCheck(simsachasu, tymd, jupsuno, chilyun)
        If Trim(sVersion) = "" Then Exit Sub

        Select Case Trim(sVersion)
            ' From 090 on, whankumak2 is read at 107, between whankumak and bhbonminus, and bigo
            ' starts at 147.
            Case Is >= "090"
                tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                milyun = Trim(modCommon.HMid(LineRec, 27, 5, False))
                suname = Trim(modCommon.HMid(LineRec, 32, 20, False))

                saupkiho = Trim(modCommon.HMid(LineRec, 52, 11, False))
                chkjungno = Trim(modCommon.HMid(LineRec, 63, 20, False))
                jongbl = Trim(modCommon.HMid(LineRec, 83, 1, False))
                jychunggubn = Trim(modCommon.HMid(LineRec, 84, 1, False))
                damdangjo = Trim(modCommon.HMid(LineRec, 85, 2, False))

                addkumak = Trim(modCommon.HMid(LineRec, 87, 10, False))
                whankumak = Trim(modCommon.HMid(LineRec, 97, 10, False))
                whankumak2 = Trim(modCommon.HMid(LineRec, 107, 10, False))

                bhbonminus = Trim(modCommon.HMid(LineRec, 117, 12, False))
                chungaddkumak = Trim(modCommon.HMid(LineRec, 127, 10, False))
                bchungaddkumak = Trim(modCommon.HMid(LineRec, 137, 10, False))

                ' bigo is the free-text tail of the record, read for up to 1750 characters from
                ' its start.
                bigo = Trim(modCommon.HMid(LineRec, 147, 1750, False))

            Case "085", "088"
                tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                milyun = Trim(modCommon.HMid(LineRec, 27, 5, False))
                suname = Trim(modCommon.HMid(LineRec, 32, 20, False))

                saupkiho = Trim(modCommon.HMid(LineRec, 52, 11, False))
                chkjungno = Trim(modCommon.HMid(LineRec, 63, 20, False))
                jongbl = Trim(modCommon.HMid(LineRec, 83, 1, False))
                jychunggubn = Trim(modCommon.HMid(LineRec, 84, 1, False))
                damdangjo = Trim(modCommon.HMid(LineRec, 85, 2, False))

                addkumak = Trim(modCommon.HMid(LineRec, 87, 10, False))
                whankumak = Trim(modCommon.HMid(LineRec, 97, 10, False))
                bhbonminus = Trim(modCommon.HMid(LineRec, 107, 12, False))

                chungaddkumak = Trim(modCommon.HMid(LineRec, 117, 10, False))
                bchungaddkumak = Trim(modCommon.HMid(LineRec, 127, 10, False))
                bigo = Trim(modCommon.HMid(LineRec, 137, 1750, False))

            ' Versions 066 to 082 have jychunggubn at 84 but neither bhbonminus nor whankumak2, so
            ' both stay "0".
            Case "066", "067", "068", "081", "082"
                tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                milyun = Trim(modCommon.HMid(LineRec, 27, 5, False))
                suname = Trim(modCommon.HMid(LineRec, 32, 20, False))

                saupkiho = Trim(modCommon.HMid(LineRec, 52, 11, False))
                chkjungno = Trim(modCommon.HMid(LineRec, 63, 20, False))
                jongbl = Trim(modCommon.HMid(LineRec, 83, 1, False))
                jychunggubn = Trim(modCommon.HMid(LineRec, 84, 1, False))
                damdangjo = Trim(modCommon.HMid(LineRec, 85, 2, False))

                addkumak = Trim(modCommon.HMid(LineRec, 87, 10, False))
                whankumak = Trim(modCommon.HMid(LineRec, 97, 10, False))
                chungaddkumak = Trim(modCommon.HMid(LineRec, 107, 10, False))

                bchungaddkumak = Trim(modCommon.HMid(LineRec, 117, 10, False))
                bigo = Trim(modCommon.HMid(LineRec, 127, 1750, False))

            ' The 065 layout has no jychunggubn, so damdangjo starts at 84 and every later field
            ' sits one column earlier than in the 066 to 082 layout.
            Case "065"
                tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                milyun = Trim(modCommon.HMid(LineRec, 27, 5, False))
                suname = Trim(modCommon.HMid(LineRec, 32, 20, False))

                saupkiho = Trim(modCommon.HMid(LineRec, 52, 11, False))
                chkjungno = Trim(modCommon.HMid(LineRec, 63, 20, False))
                jongbl = Trim(modCommon.HMid(LineRec, 83, 1, False))
                damdangjo = Trim(modCommon.HMid(LineRec, 84, 2, False))

                addkumak = Trim(modCommon.HMid(LineRec, 86, 10, False))
                whankumak = Trim(modCommon.HMid(LineRec, 96, 10, False))
                chungaddkumak = Trim(modCommon.HMid(LineRec, 106, 10, False))

                bchungaddkumak = Trim(modCommon.HMid(LineRec, 116, 10, False))
                bigo = Trim(modCommon.HMid(LineRec, 126, 1750, False))

            ' In 063 and 064, saupkiho is only 8 wide, so each following field starts 3 columns
            ' earlier than in 065, e.g. chkjungno at 60 instead of 63.
            Case "063", "064"
                tymd = Trim(modCommon.HMid(LineRec, 9, 8, False))
                jupsuno = Trim(modCommon.HMid(LineRec, 17, 7, False))
                chilyun = Trim(modCommon.HMid(LineRec, 24, 3, False))
                milyun = Trim(modCommon.HMid(LineRec, 27, 5, False))
                suname = Trim(modCommon.HMid(LineRec, 32, 20, False))

                saupkiho = Trim(modCommon.HMid(LineRec, 52, 8, False))
                chkjungno = Trim(modCommon.HMid(LineRec, 60, 20, False))
                jongbl = Trim(modCommon.HMid(LineRec, 80, 1, False))
                damdangjo = Trim(modCommon.HMid(LineRec, 81, 2, False))

                addkumak = Trim(modCommon.HMid(LineRec, 83, 10, False))
                whankumak = Trim(modCommon.HMid(LineRec, 93, 10, False))
                chungaddkumak = Trim(modCommon.HMid(LineRec, 103, 10, False))

                bchungaddkumak = Trim(modCommon.HMid(LineRec, 113, 10, False))
                bigo = Trim(modCommon.HMid(LineRec, 123, 1750, False))

        End Select

        ' Only the amounts are forced to numbers. Text fields, including jychunggubn, are stored
        ' as read, even when empty.
        If IsNumeric(addkumak) = False Then addkumak = "0"
        If IsNumeric(whankumak) = False Then whankumak = "0"
        If IsNumeric(chungaddkumak) = False Then chungaddkumak = "0"
        If IsNumeric(bchungaddkumak) = False Then bchungaddkumak = "0"
        If IsNumeric(bhbonminus) = False Then bhbonminus = "0"
        If IsNumeric(whankumak2) = False Then whankumak2 = "0"

        ' bigo is passed through modCommon.GetStr before escaping; the If(bigo, "") below stores
        ' an empty string if that call returns Nothing.
        bigo = modCommon.GetStr(bigo, 0)

        ' As with f0902, simsachasu is stored in f0903_simsachasu and jupsuno in f0903_jupsuno. An
        ' existing row with the same key is replaced.
        a0903 = " REPLACE INTO f0903 "
        ' Besides the mapping noted above, chkjungno is written to f0903_jungno and jychunggubn to
        ' f0903_gongsang.
        a0903 = a0903 & " ( f0903_simsachasu, f0903_tymd, f0903_jupsuno, f0903_chilyun, f0903_milyun, f0903_suname, f0903_saupkiho, f0903_jungno, f0903_jongbl, f0903_damdangjo, f0903_addkumak, "
        a0903 = a0903 & " f0903_whankumak, f0903_chungaddkumak, f0903_bchungaddkumak, f0903_bigo, f0903_gongsang, f0903_bhbonminus, f0903_whankumak2 ) "
        a0903 = a0903 & " VALUES ( "
        a0903 = a0903 & " '" & MySqlHelper.EscapeString(simsachasu) & "', '" & MySqlHelper.EscapeString(tymd) & "', '" & MySqlHelper.EscapeString(jupsuno) & "', '" & MySqlHelper.EscapeString(chilyun) & "', '" & MySqlHelper.EscapeString(milyun) & "', '" & MySqlHelper.EscapeString(suname) & "', '" & MySqlHelper.EscapeString(saupkiho) & "', '" & MySqlHelper.EscapeString(chkjungno) & "', '" & MySqlHelper.EscapeString(jongbl) & "', "
        a0903 = a0903 & " '" & MySqlHelper.EscapeString(damdangjo) & "', " & SqlNumber(addkumak) & ", " & SqlNumber(whankumak) & ", " & SqlNumber(chungaddkumak) & ", " & SqlNumber(bchungaddkumak) & ", '" & MySqlHelper.EscapeString(If(bigo, "")) & "', '" & MySqlHelper.EscapeString(jychunggubn) & "', " & SqlNumber(bhbonminus) & ",  "
        a0903 = a0903 & "  " & SqlNumber(whankumak2) & " )"
        modCommon.My_EXECUTE(modCommon.myCon, a0903, modCommon.WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Converts an already validated numeric string into a SQL literal. CDbl parses it with the
    ''' current culture, and "R" with InvariantCulture prints it back with a '.' decimal separator
    ''' and no grouping, so "000012345" becomes 12345. Under a culture that uses a comma, "1,5"
    ''' becomes 1.5. Callers must check IsNumeric first, because CDbl throws on input it cannot
    ''' parse.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As String) As String
        Return CDbl(value).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
