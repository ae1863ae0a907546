' Parses one fixed-width EDI text line into an f0704 row and writes it to the database with a
' REPLACE INTO statement. F0704Save takes the first four header fields and asks F070VersionCheck
' for a layout code. That code selects the column positions used to slice the rest of the line.
' Numeric fields are then normalised, and a running duplicate counter is kept through the ByRef
' Dup and svKey pair. Callers must pass the same two variables across consecutive lines for the
' counter to work. EscapeSqlText prepares every quoted text value before it is embedded in the
' statement.
Imports System.Data.SqlClient
Imports cspModComRecord.modComRecord
Imports cspModCommon.modCommon
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form
#Region "1. Declares"
    ''' <summary>
    ''' Saves one record. LineRec is a single line of the file. Dup and svKey hold state between
    ''' calls: svKey is the key of the previous saved line and Dup is how many lines in a row have
    ''' shared it. If the layout code comes back blank, the method returns before touching Dup or
    ''' svKey and writes nothing.
    ''' </summary>
    Private Sub F0704Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        Dim SQL As String = ""
        Dim F0704_Jchasu, F0704_Tymd, F0704_jupsuno, F0704_chilyun, F0704_yeonno As String
        Dim F0704_Jilyun, F0704_Milyun, F0704_Gyobu, F0704_julno As String
        Dim F0704_Ssayu, F0704_sycode, F0704_shtoyak As String
        Dim F0704_Silto, F0704_Schongto, F0704_Sjokumak, F0704_simsakumak As String
        Dim F0704_Jsayu, F0704_Jycode, F0704_Jhtoyak As String
        Dim F0704_Jilto, F0704_Jchongto, F0704_Jjokumak As String
        Dim F0704_Jungsankumak, F0704_Phamkiho, F0704_Phammyung, F0704_Phamjupsuno As String
        Dim F0704_Phamjupsuyear, F0704_Phammilyun, F0704_Bigo As String
        Dim F0704_Ssebusayu, F0704_Jsebusayu As String
        Dim F0704_key As String

        ' Every field starts as an empty string. Anything the chosen layout does not set is
        ' therefore stored as blank text, or as 0 for the numeric fields.
        F0704_Jchasu = ""
        F0704_Tymd = ""
        F0704_jupsuno = ""
        F0704_chilyun = ""
        F0704_yeonno = ""
        F0704_Jilyun = ""
        F0704_Milyun = ""
        F0704_Gyobu = ""
        F0704_julno = ""

        F0704_Ssayu = ""
        F0704_sycode = ""
        F0704_shtoyak = ""

        F0704_Silto = ""
        F0704_Schongto = ""
        F0704_Sjokumak = ""
        F0704_simsakumak = ""

        F0704_Jsayu = ""
        F0704_Jycode = ""
        F0704_Jhtoyak = ""

        F0704_Jilto = ""
        F0704_Jchongto = ""
        F0704_Jjokumak = ""

        F0704_Jungsankumak = ""
        F0704_Phamkiho = ""
        F0704_Phammyung = ""
        F0704_Phamjupsuno = ""
        F0704_Phamjupsuyear = ""
        F0704_Phammilyun = ""
        F0704_Bigo = ""
        F0704_Ssebusayu = ""
        F0704_Jsebusayu = ""

        '------------------------------------------------------------------------------------------------

        F0704_Jchasu = Trim(HLeft(LineRec, 8, False))                      '*차수 8          1
        ' These four header positions are the same in every layout. They are read before the
        ' layout is known because F070VersionCheck needs them to decide it.
        F0704_Tymd = Trim(HMid(LineRec, 9, 8, False))                      '*전송일자 8      9
        F0704_jupsuno = Trim(HMid(LineRec, 17, 7, False))                  '*접수번호 7      17
        F0704_chilyun = Trim(HMid(LineRec, 24, 3, False))

        Dim savegbn As String = F070VersionCheck(F0704_Jchasu, F0704_Tymd, F0704_jupsuno, F0704_chilyun)

        ' A blank layout code means the line is not saved at all.
        If Trim(savegbn) = "" Then Exit Sub

        ' The four numeric fields are reset to 0 here, and both sebusayu fields to blank. Layouts
        ' 063 to 066 never read the sebusayu fields, so those rows store empty strings for them.
        F0704_shtoyak = 0
        F0704_Silto = 0
        F0704_Jhtoyak = 0
        F0704_Jilto = 0
        F0704_Ssebusayu = ""
        F0704_Jsebusayu = ""

        ' If the code is non-blank but matches no case (for example "062"), no fields beyond the
        ' header are read. The row is still written with blanks, zeros and julno "0000".
        Select Case Trim(savegbn)
            ' This is a string comparison, not a numeric one. "090" and "100" both satisfy it,
            ' because the first differing character decides.
            Case Is >= "082"
                F0704_Tymd = Trim(HMid(LineRec, 9, 8, False))
                F0704_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                F0704_chilyun = Trim(HMid(LineRec, 24, 3, False))
                F0704_yeonno = Trim(HMid(LineRec, 27, 10, False))
                F0704_Jilyun = Trim(HMid(LineRec, 37, 6, False))
                F0704_Milyun = Trim(HMid(LineRec, 43, 5, False))
                F0704_Gyobu = Trim(HMid(LineRec, 48, 13, False))
                F0704_Phamkiho = Trim(HMid(LineRec, 61, 8, False))
                F0704_Phammyung = Trim(HMid(LineRec, 69, 50, False))
                F0704_Phamjupsuno = Trim(HMid(LineRec, 119, 7, False))
                F0704_Phamjupsuyear = Trim(HMid(LineRec, 126, 4, False))
                F0704_Phammilyun = Trim(HMid(LineRec, 130, 5, False))
                F0704_julno = Trim(HMid(LineRec, 135, 4, False))
                F0704_Ssayu = Trim(HMid(LineRec, 139, 2, False))
                F0704_Ssebusayu = Trim(HMid(LineRec, 141, 2, False))
                F0704_sycode = Trim(HMid(LineRec, 143, 9, False))
                ' In this layout the two shtoyak fields are 9 characters wide. They pass 4 rather
                ' than 3 as the third SosuGaesan argument. From here on, every later column sits
                ' one position to the right of the 067/068/081 layout.
                F0704_shtoyak = Trim(HMid(LineRec, 152, 9, False))
                F0704_Silto = Trim(HMid(LineRec, 161, 7, False))
                F0704_Schongto = Trim(HMid(LineRec, 168, 3, False))
                F0704_Sjokumak = Trim(HMid(LineRec, 171, 10, False))
                F0704_simsakumak = Trim(HMid(LineRec, 181, 10, False))
                F0704_Jsayu = Trim(HMid(LineRec, 191, 2, False))
                F0704_Jsebusayu = Trim(HMid(LineRec, 193, 2, False))
                F0704_Jycode = Trim(HMid(LineRec, 195, 9, False))
                F0704_Jhtoyak = Trim(HMid(LineRec, 204, 9, False))
                F0704_Jilto = Trim(HMid(LineRec, 213, 7, False))
                F0704_Jchongto = Trim(HMid(LineRec, 220, 3, False))
                F0704_Jjokumak = Trim(HMid(LineRec, 223, 10, False))
                F0704_Jungsankumak = Trim(HMid(LineRec, 233, 10, False))
                F0704_Bigo = Trim(HMid(LineRec, 243, 1750, False))

                ' SosuGaesan runs only on numeric text. Non-numeric text stays as read until the
                ' checks after the Select turn it into 0.
                If IsNumeric(F0704_shtoyak) Then
                    F0704_shtoyak = SosuGaesan(F0704_shtoyak, 5, 4)
                End If

                If IsNumeric(F0704_Jhtoyak) Then
                    F0704_Jhtoyak = SosuGaesan(F0704_Jhtoyak, 5, 4)
                End If


            ' Same order as the 082 layout, but shtoyak and Jhtoyak are 8 characters wide. For
            ' example, Silto starts at 160 here instead of 161.
            Case "067", "068", "081"
                F0704_Tymd = Trim(HMid(LineRec, 9, 8, False))
                F0704_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                F0704_chilyun = Trim(HMid(LineRec, 24, 3, False))
                F0704_yeonno = Trim(HMid(LineRec, 27, 10, False))
                F0704_Jilyun = Trim(HMid(LineRec, 37, 6, False))
                F0704_Milyun = Trim(HMid(LineRec, 43, 5, False))
                F0704_Gyobu = Trim(HMid(LineRec, 48, 13, False))
                F0704_Phamkiho = Trim(HMid(LineRec, 61, 8, False))
                F0704_Phammyung = Trim(HMid(LineRec, 69, 50, False))
                F0704_Phamjupsuno = Trim(HMid(LineRec, 119, 7, False))
                F0704_Phamjupsuyear = Trim(HMid(LineRec, 126, 4, False))
                F0704_Phammilyun = Trim(HMid(LineRec, 130, 5, False))
                F0704_julno = Trim(HMid(LineRec, 135, 4, False))
                F0704_Ssayu = Trim(HMid(LineRec, 139, 2, False))
                F0704_Ssebusayu = Trim(HMid(LineRec, 141, 2, False))
                F0704_sycode = Trim(HMid(LineRec, 143, 9, False))
                F0704_shtoyak = Trim(HMid(LineRec, 152, 8, False))
                F0704_Silto = Trim(HMid(LineRec, 160, 7, False))
                F0704_Schongto = Trim(HMid(LineRec, 167, 3, False))
                F0704_Sjokumak = Trim(HMid(LineRec, 170, 10, False))
                F0704_simsakumak = Trim(HMid(LineRec, 180, 10, False))
                F0704_Jsayu = Trim(HMid(LineRec, 190, 2, False))
                F0704_Jsebusayu = Trim(HMid(LineRec, 192, 2, False))
                F0704_Jycode = Trim(HMid(LineRec, 194, 9, False))
                F0704_Jhtoyak = Trim(HMid(LineRec, 203, 8, False))
                F0704_Jilto = Trim(HMid(LineRec, 211, 7, False))
                F0704_Jchongto = Trim(HMid(LineRec, 218, 3, False))
                F0704_Jjokumak = Trim(HMid(LineRec, 221, 10, False))
                F0704_Jungsankumak = Trim(HMid(LineRec, 231, 10, False))
                F0704_Bigo = Trim(HMid(LineRec, 241, 1750, False))
                If IsNumeric(F0704_shtoyak) Then
                    F0704_shtoyak = SosuGaesan(F0704_shtoyak, 5, 3)
                End If

                If IsNumeric(F0704_Jhtoyak) Then
                    F0704_Jhtoyak = SosuGaesan(F0704_Jhtoyak, 5, 3)
                End If

            ' These layouts have no sebusayu fields. Positions after Ssayu therefore start two
            ' characters earlier than in 067/068/081: sycode at 141 instead of 143.
            Case "065", "066"
                F0704_Tymd = Trim(HMid(LineRec, 9, 8, False))
                F0704_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                F0704_chilyun = Trim(HMid(LineRec, 24, 3, False))
                F0704_yeonno = Trim(HMid(LineRec, 27, 10, False))
                F0704_Jilyun = Trim(HMid(LineRec, 37, 6, False))
                F0704_Milyun = Trim(HMid(LineRec, 43, 5, False))
                F0704_Gyobu = Trim(HMid(LineRec, 48, 13, False))
                F0704_Phamkiho = Trim(HMid(LineRec, 61, 8, False))
                F0704_Phammyung = Trim(HMid(LineRec, 69, 50, False))
                F0704_Phamjupsuno = Trim(HMid(LineRec, 119, 7, False))
                F0704_Phamjupsuyear = Trim(HMid(LineRec, 126, 4, False))
                F0704_Phammilyun = Trim(HMid(LineRec, 130, 5, False))
                F0704_julno = Trim(HMid(LineRec, 135, 4, False))
                F0704_Ssayu = Trim(HMid(LineRec, 139, 2, False))
                F0704_sycode = Trim(HMid(LineRec, 141, 9, False))
                F0704_shtoyak = Trim(HMid(LineRec, 150, 8, False))
                F0704_Silto = Trim(HMid(LineRec, 158, 7, False))
                F0704_Schongto = Trim(HMid(LineRec, 165, 3, False))
                F0704_Sjokumak = Trim(HMid(LineRec, 168, 10, False))
                F0704_simsakumak = Trim(HMid(LineRec, 178, 10, False))
                F0704_Jsayu = Trim(HMid(LineRec, 188, 2, False))
                F0704_Jycode = Trim(HMid(LineRec, 190, 9, False))
                F0704_Jhtoyak = Trim(HMid(LineRec, 199, 8, False))
                F0704_Jilto = Trim(HMid(LineRec, 207, 7, False))
                F0704_Jchongto = Trim(HMid(LineRec, 214, 3, False))
                F0704_Jjokumak = Trim(HMid(LineRec, 217, 10, False))
                F0704_Jungsankumak = Trim(HMid(LineRec, 227, 10, False))
                F0704_Bigo = Trim(HMid(LineRec, 237, 1750, False))
                If IsNumeric(F0704_shtoyak) Then
                    F0704_shtoyak = SosuGaesan(F0704_shtoyak, 5, 3)
                End If

                If IsNumeric(F0704_Jhtoyak) Then
                    F0704_Jhtoyak = SosuGaesan(F0704_Jhtoyak, 5, 3)
                End If


            ' In this layout the pharmacy block (Phamkiho through Phammilyun) comes after
            ' Jungsankumak instead of after Gyobu. That moves julno to 61 and Bigo to 237.
            Case "063", "064"
                F0704_Tymd = Trim(HMid(LineRec, 9, 8, False))
                F0704_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                F0704_chilyun = Trim(HMid(LineRec, 24, 3, False))
                F0704_yeonno = Trim(HMid(LineRec, 27, 10, False))
                F0704_Jilyun = Trim(HMid(LineRec, 37, 6, False))
                F0704_Milyun = Trim(HMid(LineRec, 43, 5, False))
                F0704_Gyobu = Trim(HMid(LineRec, 48, 13, False))
                F0704_julno = Trim(HMid(LineRec, 61, 4, False))
                F0704_Ssayu = Trim(HMid(LineRec, 65, 2, False))
                F0704_sycode = Trim(HMid(LineRec, 67, 9, False))
                F0704_shtoyak = Trim(HMid(LineRec, 76, 8, False))
                F0704_Silto = Trim(HMid(LineRec, 84, 7, False))
                F0704_Schongto = Trim(HMid(LineRec, 91, 3, False))
                F0704_Sjokumak = Trim(HMid(LineRec, 94, 10, False))
                F0704_simsakumak = Trim(HMid(LineRec, 104, 10, False))
                F0704_Jsayu = Trim(HMid(LineRec, 114, 2, False))
                F0704_Jycode = Trim(HMid(LineRec, 116, 9, False))
                F0704_Jhtoyak = Trim(HMid(LineRec, 125, 8, False))
                F0704_Jilto = Trim(HMid(LineRec, 133, 7, False))
                F0704_Jchongto = Trim(HMid(LineRec, 140, 3, False))
                F0704_Jjokumak = Trim(HMid(LineRec, 143, 10, False))
                F0704_Jungsankumak = Trim(HMid(LineRec, 153, 10, False))
                F0704_Phamkiho = Trim(HMid(LineRec, 163, 8, False))
                F0704_Phammyung = Trim(HMid(LineRec, 171, 50, False))
                F0704_Phamjupsuno = Trim(HMid(LineRec, 221, 7, False))
                F0704_Phamjupsuyear = Trim(HMid(LineRec, 228, 4, False))
                F0704_Phammilyun = Trim(HMid(LineRec, 232, 5, False))
                F0704_Bigo = Trim(HMid(LineRec, 237, 1750, False))
                If IsNumeric(F0704_shtoyak) Then
                    F0704_shtoyak = SosuGaesan(F0704_shtoyak, 5, 3)
                End If

                If IsNumeric(F0704_Jhtoyak) Then
                    F0704_Jhtoyak = SosuGaesan(F0704_Jhtoyak, 5, 3)
                End If

        End Select

        ' Val reads leading digits and yields 0 for blank text, so "12" and "12a" both become
        ' "0012" and "" becomes "0000". This gives julno a fixed width inside the key built below.
        F0704_julno = Format(Val(F0704_julno), "0000")
        ' Silto and Jilto go through SosuGaesan with 2 as its third argument, which is a different
        ' setting from the shtoyak fields.
        If IsNumeric(F0704_Silto) Then
            F0704_Silto = SosuGaesan(F0704_Silto, 5, 2)
        Else
            F0704_Silto = 0
        End If

        ' These numeric fields are placed into the SQL without quotes. A blank or non-numeric
        ' value would leave a gap such as ", ," in the VALUES list, so each one falls back to 0.
        If Not IsNumeric(F0704_Schongto) Then
            F0704_Schongto = 0
        End If

        If Not IsNumeric(F0704_Sjokumak) Then
            F0704_Sjokumak = 0
        End If

        If Not IsNumeric(F0704_simsakumak) Then
            F0704_simsakumak = 0
        End If

        If IsNumeric(F0704_Jilto) Then
            F0704_Jilto = SosuGaesan(F0704_Jilto, 5, 2)
        Else
            F0704_Jilto = 0
        End If

        If Not IsNumeric(F0704_Jchongto) Then
            F0704_Jchongto = 0
        End If

        If Not IsNumeric(F0704_Jjokumak) Then
            F0704_Jjokumak = 0
        End If

        If Not IsNumeric(F0704_Jungsankumak) Then
            F0704_Jungsankumak = 0
        End If

        ' This also catches shtoyak values that were never numeric and so skipped SosuGaesan
        ' inside the layout branch.
        If Not IsNumeric(F0704_shtoyak) Then
            F0704_shtoyak = 0
        End If

        If Not IsNumeric(F0704_Jhtoyak) Then
            F0704_Jhtoyak = 0
        End If

        ' The remark text is passed through GetStr before it is escaped and stored.
        F0704_Bigo = GetStr(F0704_Bigo, 0)

        ' The key joins nine fields with no separator. Two different field splits that concatenate
        ' to the same text therefore count as the same key.
        F0704_key = F0704_Jchasu & F0704_Tymd & F0704_jupsuno & F0704_chilyun & F0704_yeonno & F0704_Jilyun & F0704_Milyun & F0704_Gyobu & F0704_julno

        ' Only the immediately preceding line is compared. With keys A, A, B, A in that order, Dup
        ' comes out as 1, 2, 1, 1, because the key that reappears restarts the count.
        If Trim(svKey) <> Trim(F0704_key) Then
            Dup = 0
            svKey = F0704_key
        End If

        ' The first line of each run gets Dup 1, and each following line with the same key gets
        ' the next number.
        Dup = Dup + 1

        ' REPLACE INTO deletes any existing row that collides on a primary or unique key and then
        ' inserts this one. Re-running the same file therefore overwrites rows instead of failing
        ' on them.
        SQL = " REPLACE INTO f0704 "
        SQL = SQL & " ( f0704_jchasu, f0704_tymd, f0704_jupsuno, f0704_chilyun, f0704_yeonno, f0704_jilyun, f0704_milyun, f0704_gyobu, f0704_julno, f0704_dup, f0704_ssayu, f0704_sycode, "
        SQL = SQL & " f0704_shtoyak, f0704_silto, f0704_schongto, f0704_sjokumak, f0704_simsakumak, f0704_jsayu, f0704_jycode, f0704_jhtoyak, f0704_jilto, f0704_jchongto, f0704_jjokumak, "
        SQL = SQL & " f0704_jungsankumak, f0704_phamkiho, f0704_phammyung, f0704_phamjupsuno, f0704_phamjupsuyear, f0704_phammilyun, f0704_bigo, f0704_ssebusayu, f0704_jsebusayu ) "
        SQL = SQL & " VALUES ( "
        SQL = SQL & " '" & EscapeSqlText(F0704_Jchasu) & "', '" & EscapeSqlText(F0704_Tymd) & "', '" & EscapeSqlText(F0704_jupsuno) & "', '" & EscapeSqlText(F0704_chilyun) & "', '" & EscapeSqlText(F0704_yeonno) & "', '" & EscapeSqlText(F0704_Jilyun) & "', '" & EscapeSqlText(F0704_Milyun) & "', '" & EscapeSqlText(F0704_Gyobu) & "', '" & EscapeSqlText(F0704_julno) & "', "
        ' Dup and the numeric fields are written as bare literals. Text fields are wrapped in
        ' single quotes after escaping.
        SQL = SQL & " " & Dup & ", '" & EscapeSqlText(F0704_Ssayu) & "', '" & EscapeSqlText(F0704_sycode) & "', " & F0704_shtoyak & ", " & F0704_Silto & ", " & F0704_Schongto & ", " & F0704_Sjokumak & ", " & F0704_simsakumak & ", '" & EscapeSqlText(F0704_Jsayu) & "', '" & EscapeSqlText(F0704_Jycode) & "', "
        SQL = SQL & " " & F0704_Jhtoyak & ", " & F0704_Jilto & ", " & F0704_Jchongto & ", " & F0704_Jjokumak & ", " & F0704_Jungsankumak & ", '" & EscapeSqlText(F0704_Phamkiho) & "', '" & EscapeSqlText(F0704_Phammyung) & "', '" & EscapeSqlText(F0704_Phamjupsuno) & "', "
        SQL = SQL & " '" & EscapeSqlText(F0704_Phamjupsuyear) & "', '" & EscapeSqlText(F0704_Phammilyun) & "', '" & EscapeSqlText(F0704_Bigo) & "', '" & EscapeSqlText(F0704_Ssebusayu) & "', '" & EscapeSqlText(F0704_Jsebusayu) & "' ) "
        ' The statement runs through My_EXECUTE on the form's myCon connection, with wsREC.DBDir
        ' passed along.
        My_EXECUTE(myCon, SQL, wsREC.DBDir)


    End Sub

    ''' <summary>
    ''' Produces text for a single-quoted SQL literal. Backslashes are doubled first, then single
    ''' quotes. For example, O'B\x becomes O''B\\x. A Nothing value becomes an empty string, so the
    ''' quotes around it still form a valid literal.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

#End Region


End Class
