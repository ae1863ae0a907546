' Parses one fixed-width record line and writes it as a row of table f0702. The first four fields
' are cut out first and passed to F070VersionCheck. The version string it returns picks one of
' four column layouts, because the versions place the same fields at different positions.
' Non-numeric values in the numeric fields are then replaced with "0", the long text field goes
' through GetStr, and ChungguNORead supplies one more value keyed by jupsuno. Finally a single
' MySQL REPLACE statement is built by string concatenation and run through My_EXECUTE.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports ComPublic.My
Imports ComPublic.My.Resources
Imports AxXtremeSuiteControls
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports cspModCommon
Imports cspVarSetup
Imports cspModComSpread
Imports cspModComRecord
Imports System.Net.NetworkInformation

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

#Region " 청구파일 기록준수 Check "
    ''' <summary>
    ''' Handles one record line per call and returns nothing. LineRec must hold the whole
    ''' fixed-width line, since the widest layout reads up to position 2190 (441 + 1750 − 1). When
    ''' no version is found, nothing is parsed and nothing is written.
    ''' </summary>
    Private Sub F0702Save(ByVal LineRec As String)
        Dim r_jchasu As String = ""
        Dim r_tymd As String = ""
        Dim r_jupsuno As String = ""
        Dim r_chilyun As String = ""

        Dim r_simsagubun As String = ""
        Dim r_yeonno As String = ""
        Dim r_damdangbuseo As String = ""
        Dim r_damdangjo As String = ""

        Dim r_damdangja As String = ""
        Dim r_damdangnumber As String = ""
        Dim r_workname As String = ""
        Dim r_damdangtel As String = ""

        Dim r_swhankumak As String = ""
        Dim r_sjojungkumak As String = ""
        ' saddkumak, schungkumak, jbchung and jsimsakumak start as "0" because some layouts below
        ' never read them. For those versions they stay zero in the written row.
        Dim r_saddkumak As String = "0"
        Dim r_schungkumak As String = "0"

        Dim r_sbchung As String = ""
        Dim r_ssimsakumak As String = ""
        Dim r_sgunsu As String = ""
        Dim r_jwhankumak As String = ""

        Dim r_jjojungkumak As String = ""
        Dim r_jaddkumak As String = ""
        Dim r_jchungkumak As String = ""
        Dim r_jbchung As String = "0"

        Dim r_jsimsakumak As String = "0"
        Dim r_jungsanchaek As String = ""
        Dim r_jgunsu As String = ""
        Dim r_chamgo As String = ""

        Dim r_chungguno As String = ""
        Dim r_workcode As String = ""
        Dim r_sbhbonminus As String = ""
        Dim r_jbhbonminus As String = ""

        Dim r_swhankumak2 As String = ""
        Dim r_chungguread As String = ""

        Dim strSQL As String = ""
        Dim tmpVersion As String = ""

        ' These four leading fields sit at the same positions in every layout, so they can be read
        ' before the version is known: jchasu at 1-8, tymd at 9-16, jupsuno at 17-23 and chilyun
        ' at 24-26.
        r_jchasu = Trim(HLeft(LineRec, 8, False))
        r_tymd = Trim(HMid(LineRec, 9, 8, False))
        r_jupsuno = Trim(HMid(LineRec, 17, 7, False))
        r_chilyun = Trim(HMid(LineRec, 24, 3, False))

        ' The returned version string selects the layout. An empty or all-blank result skips both
        ' the parsing and the database write.
        tmpVersion = F070VersionCheck(r_jchasu, r_tymd, r_jupsuno, r_chilyun)

        If Not Trim(tmpVersion) = "" Then
            ' Cases are tried top to bottom as string comparisons, not numeric ones. "091" and
            ' "100" both satisfy >= "090", while "085" fails it and falls through to the next
            ' case. A version matching no case leaves every field after chilyun at its initial
            ' value, so the row is still written with blank text and zero amounts.
            Select Case Trim(tmpVersion)
                Case Is >= "090"
                    ' Widest layout. It is the only one that reads saddkumak (229) and jbchung
                    ' (335), and it also reads schungkumak and jsimsakumak, so swhankumak2 starts
                    ' at 441. tymd, jupsuno and chilyun are re-read from the same positions as
                    ' before, so they keep the values passed to F070VersionCheck.
                    r_tymd = Trim(HMid(LineRec, 9, 8, False))
                    r_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                    r_chilyun = Trim(HMid(LineRec, 24, 3, False))

                    r_simsagubun = Trim(HMid(LineRec, 27, 10, False))    'CHAR 10
                    r_yeonno = Trim(HMid(LineRec, 37, 1, False))         'CHAR 1
                    r_damdangbuseo = Trim(HMid(LineRec, 38, 35, False))  'CHAR 35
                    r_damdangjo = Trim(HMid(LineRec, 73, 35, False))     'CHAR 35

                    r_damdangja = Trim(HMid(LineRec, 108, 35, False))    'CHAR 35
                    r_damdangnumber = Trim(HMid(LineRec, 143, 2, False)) 'CHAR 2
                    r_damdangtel = Trim(HMid(LineRec, 145, 2, False))    'CHAR 2
                    r_workname = Trim(HMid(LineRec, 147, 50, False))     'CHAR 50

                    r_swhankumak = Trim(HMid(LineRec, 197, 20, False))   'CHAR 20
                    r_sjojungkumak = Trim(HMid(LineRec, 217, 12, False)) 'CHAR 12
                    r_saddkumak = Trim(HMid(LineRec, 229, 12, False))    'CHAR 12
                    r_schungkumak = Trim(HMid(LineRec, 241, 12, False))  'CHAR 12

                    r_sbchung = Trim(HMid(LineRec, 253, 12, False))      'CHAR 12
                    r_ssimsakumak = Trim(HMid(LineRec, 265, 12, False))  'CHAR 12
                    r_sgunsu = Trim(HMid(LineRec, 277, 12, False))       'CHAR 12
                    r_jwhankumak = Trim(HMid(LineRec, 289, 12, False))   'CHAR 12
                    r_jjojungkumak = Trim(HMid(LineRec, 301, 12, False))    'CHAR 12
                    ' jaddkumak is 10 wide in every layout, so the next field starts 10 further
                    ' on: 313 + 10 = 323 here.
                    r_jaddkumak = Trim(HMid(LineRec, 313, 10, False))      'char 10
                    r_jchungkumak = Trim(HMid(LineRec, 323, 12, False))    'CHAR 12
                    r_jbchung = Trim(HMid(LineRec, 335, 12, False))        'CHAR 12
                    r_jsimsakumak = Trim(HMid(LineRec, 347, 12, False))     'CHAR 12
                    r_jungsanchaek = Trim(HMid(LineRec, 359, 12, False))    'CHAR 12
                    r_jgunsu = Trim(HMid(LineRec, 371, 12, False))          'CHAR 12
                    r_chamgo = Trim(HMid(LineRec, 383, 12, False))          'CHAR 12
                    r_chungguno = Trim(HMid(LineRec, 395, 12, False))       'CHAR 12
                    r_workcode = Trim(HMid(LineRec, 407, 12, False))        'CHAR 12
                    r_sbhbonminus = Trim(HMid(LineRec, 419, 12, False))     'CHAR 12
                    r_jbhbonminus = Trim(HMid(LineRec, 431, 10, False))     'CHAR 10
                    ' The last field is 1750 wide and ends at position 2190 in this layout.
                    r_swhankumak2 = Trim(HMid(LineRec, 441, 1750, False))   'CHAR 1750
                Case "085", "088"
                    ' Same fields as the 090 layout but without saddkumak and jbchung. Each later
                    ' field moves back 12 for every missing field before it: schungkumak moves
                    ' from 241 to 229, and swhankumak2 from 441 to 417 (441 − 24).
                    r_tymd = Trim(HMid(LineRec, 9, 8, False))
                    r_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                    r_chilyun = Trim(HMid(LineRec, 24, 3, False))

                    r_simsagubun = Trim(HMid(LineRec, 27, 10, False))    'CHAR 10
                    r_yeonno = Trim(HMid(LineRec, 37, 1, False))         'CHAR 1
                    r_damdangbuseo = Trim(HMid(LineRec, 38, 35, False))  'CHAR 35
                    r_damdangjo = Trim(HMid(LineRec, 73, 35, False))     'CHAR 35

                    r_damdangja = Trim(HMid(LineRec, 108, 35, False))    'CHAR 35
                    r_damdangnumber = Trim(HMid(LineRec, 143, 2, False)) 'CHAR 2
                    r_damdangtel = Trim(HMid(LineRec, 145, 2, False))    'CHAR 2
                    r_workname = Trim(HMid(LineRec, 147, 50, False))     'CHAR 50

                    r_swhankumak = Trim(HMid(LineRec, 197, 20, False))   'CHAR 20
                    r_sjojungkumak = Trim(HMid(LineRec, 217, 12, False)) 'CHAR 12
                    r_schungkumak = Trim(HMid(LineRec, 229, 12, False))  'CHAR 12
                    r_sbchung = Trim(HMid(LineRec, 241, 12, False))      'CHAR 12

                    r_ssimsakumak = Trim(HMid(LineRec, 253, 12, False))  'CHAR 12
                    r_sgunsu = Trim(HMid(LineRec, 265, 12, False))       'CHAR 12
                    r_jwhankumak = Trim(HMid(LineRec, 277, 12, False))   'CHAR 12
                    r_jjojungkumak = Trim(HMid(LineRec, 289, 12, False)) 'CHAR 12

                    r_jaddkumak = Trim(HMid(LineRec, 301, 10, False))    'CHAR 10
                    r_jchungkumak = Trim(HMid(LineRec, 311, 12, False))  'CHAR 12
                    r_jsimsakumak = Trim(HMid(LineRec, 323, 12, False))  'CHAR 12
                    r_jungsanchaek = Trim(HMid(LineRec, 335, 12, False)) 'CHAR 12

                    r_jgunsu = Trim(HMid(LineRec, 347, 12, False))       'CHAR 12
                    r_chamgo = Trim(HMid(LineRec, 359, 12, False))       'CHAR 12
                    r_chungguno = Trim(HMid(LineRec, 371, 12, False))    'CHAR 12
                    r_workcode = Trim(HMid(LineRec, 383, 12, False))     'CHAR 12

                    r_sbhbonminus = Trim(HMid(LineRec, 395, 12, False))   'CHAR 12
                    r_jbhbonminus = Trim(HMid(LineRec, 407, 10, False))   'CHAR 10
                    r_swhankumak2 = Trim(HMid(LineRec, 417, 1750, False)) 'CHAR 1750

                Case "064", "065", "066", "067", "068", "081", "082"

                    ' This layout also drops schungkumak and jsimsakumak, so sbchung lands at 229
                    ' and swhankumak2 at 393 (417 − 24). Those two amounts keep their initial "0".
                    r_tymd = Trim(HMid(LineRec, 9, 8, False))
                    r_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                    r_chilyun = Trim(HMid(LineRec, 24, 3, False))

                    r_simsagubun = Trim(HMid(LineRec, 27, 10, False))    'CHAR 10
                    r_yeonno = Trim(HMid(LineRec, 37, 1, False))         'CHAR 1
                    r_damdangbuseo = Trim(HMid(LineRec, 38, 35, False))  'CHAR 35
                    r_damdangjo = Trim(HMid(LineRec, 73, 35, False))     'CHAR 35

                    r_damdangja = Trim(HMid(LineRec, 108, 35, False))    'CHAR 35
                    r_damdangnumber = Trim(HMid(LineRec, 143, 2, False)) 'CHAR 2
                    r_damdangtel = Trim(HMid(LineRec, 145, 2, False))    'CHAR 2
                    r_workname = Trim(HMid(LineRec, 147, 50, False))     'CHAR 50

                    r_swhankumak = Trim(HMid(LineRec, 197, 20, False))   'CHAR 20
                    r_sjojungkumak = Trim(HMid(LineRec, 217, 12, False)) 'CHAR 12
                    r_sbchung = Trim(HMid(LineRec, 229, 12, False))      'CHAR 12
                    r_ssimsakumak = Trim(HMid(LineRec, 241, 12, False))  'CHAR 12

                    r_sgunsu = Trim(HMid(LineRec, 253, 12, False))       'CHAR 12
                    r_jwhankumak = Trim(HMid(LineRec, 265, 12, False))   'CHAR 12
                    r_jjojungkumak = Trim(HMid(LineRec, 277, 12, False)) 'CHAR 12
                    r_jaddkumak = Trim(HMid(LineRec, 289, 10, False))    'CHAR 10

                    r_jchungkumak = Trim(HMid(LineRec, 299, 12, False))  'CHAR 12
                    r_jungsanchaek = Trim(HMid(LineRec, 311, 12, False)) 'CHAR 12
                    r_jgunsu = Trim(HMid(LineRec, 323, 12, False))       'CHAR 12
                    r_chamgo = Trim(HMid(LineRec, 335, 12, False))       'CHAR 12

                    r_chungguno = Trim(HMid(LineRec, 347, 12, False))    'CHAR 12
                    r_workcode = Trim(HMid(LineRec, 359, 12, False))     'CHAR 12
                    r_sbhbonminus = Trim(HMid(LineRec, 371, 12, False))  'CHAR 12
                    r_jbhbonminus = Trim(HMid(LineRec, 383, 10, False))  'CHAR 10

                    r_swhankumak2 = Trim(HMid(LineRec, 393, 1750, False))  'CHAR 1750

                Case "063"

                    ' Same fields as the group above but without damdangtel. workname therefore
                    ' starts at 145 instead of 147, and every later field sits two positions
                    ' earlier, ending with swhankumak2 at 391 instead of 393.
                    r_tymd = Trim(HMid(LineRec, 9, 8, False))
                    r_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                    r_chilyun = Trim(HMid(LineRec, 24, 3, False))

                    r_simsagubun = Trim(HMid(LineRec, 27, 10, False))    'CHAR 10
                    r_yeonno = Trim(HMid(LineRec, 37, 1, False))         'CHAR 1
                    r_damdangbuseo = Trim(HMid(LineRec, 38, 35, False))  'CHAR 35
                    r_damdangjo = Trim(HMid(LineRec, 73, 35, False))     'CHAR 35

                    r_damdangja = Trim(HMid(LineRec, 108, 35, False))    'CHAR 35
                    r_damdangnumber = Trim(HMid(LineRec, 143, 2, False)) 'CHAR 2
                    r_workname = Trim(HMid(LineRec, 145, 50, False))      'CHAR 50

                    r_swhankumak = Trim(HMid(LineRec, 195, 20, False))   'CHAR 20
                    r_sjojungkumak = Trim(HMid(LineRec, 215, 12, False)) 'CHAR 12
                    r_sbchung = Trim(HMid(LineRec, 227, 12, False))      'CHAR 12
                    r_ssimsakumak = Trim(HMid(LineRec, 239, 12, False))  'CHAR 12

                    r_sgunsu = Trim(HMid(LineRec, 251, 12, False))       'CHAR 12
                    r_jwhankumak = Trim(HMid(LineRec, 263, 12, False))   'CHAR 12
                    r_jjojungkumak = Trim(HMid(LineRec, 275, 12, False)) 'CHAR 12
                    r_jaddkumak = Trim(HMid(LineRec, 287, 10, False))    'CHAR 10

                    r_jchungkumak = Trim(HMid(LineRec, 297, 12, False))  'CHAR 12
                    r_jungsanchaek = Trim(HMid(LineRec, 309, 12, False)) 'CHAR 12
                    r_jgunsu = Trim(HMid(LineRec, 321, 12, False))       'CHAR 12
                    r_chamgo = Trim(HMid(LineRec, 333, 12, False))       'CHAR 12

                    r_chungguno = Trim(HMid(LineRec, 345, 12, False))    'CHAR 12
                    r_workcode = Trim(HMid(LineRec, 357, 12, False))     'CHAR 12
                    r_sbhbonminus = Trim(HMid(LineRec, 369, 12, False))  'CHAR 12
                    r_jbhbonminus = Trim(HMid(LineRec, 381, 10, False))  'CHAR 10

                    r_swhankumak2 = Trim(HMid(LineRec, 391, 1750, False))    'CHAR 1750
                    ' damdangtel has no slot in this layout, so it is set blank explicitly rather
                    ' than left to the case branch.
                    r_damdangtel = ""

            End Select


            ' Amounts and counts are later written into the SQL without quotes. Any value that
            ' IsNumeric rejects, including a blank field, becomes "0" so the statement still has a
            ' literal in that place. Text fields such as swhankumak and damdangnumber are quoted
            ' instead and are not checked.
            If Not IsNumeric(r_sjojungkumak) Then r_sjojungkumak = "0"
            If Not IsNumeric(r_sbchung) Then r_sbchung = "0"
            If Not IsNumeric(r_ssimsakumak) Then r_ssimsakumak = "0"
            If Not IsNumeric(r_sgunsu) Then r_sgunsu = "0"
            If Not IsNumeric(r_jwhankumak) Then r_jwhankumak = "0"

            If Not IsNumeric(r_jjojungkumak) Then r_jjojungkumak = "0"
            If Not IsNumeric(r_jaddkumak) Then r_jaddkumak = "0"
            If Not IsNumeric(r_jchungkumak) Then r_jchungkumak = "0"
            If Not IsNumeric(r_jungsanchaek) Then r_jungsanchaek = "0"
            If Not IsNumeric(r_jgunsu) Then r_jgunsu = "0"

            If Not IsNumeric(r_chamgo) Then r_chamgo = "0"
            If Not IsNumeric(r_chungguno) Then r_chungguno = "0"
            If Not IsNumeric(r_workcode) Then r_workcode = "0"
            If Not IsNumeric(r_sbhbonminus) Then r_sbhbonminus = "0"
            If Not IsNumeric(r_jbhbonminus) Then r_jbhbonminus = "0"

            ' These four are read only by some layouts. When they were read, the same zero default
            ' applies; otherwise they still hold their initial "0".
            If Not IsNumeric(r_schungkumak) Then r_schungkumak = "0"
            If Not IsNumeric(r_jsimsakumak) Then r_jsimsakumak = "0"
            If Not IsNumeric(r_saddkumak) Then r_saddkumak = "0"
            If Not IsNumeric(r_jbchung) Then r_jbchung = "0"

            ' The 1750-wide field is passed through GetStr with 0, and that result is what gets
            ' escaped and quoted below.
            r_swhankumak2 = GetStr(r_swhankumak2, 0)

            ' ChungguNORead is looked up by jupsuno alone, and its result is stored as one more
            ' quoted string value.
            r_chungguread = ChungguNORead(r_jupsuno)

            ' REPLACE INTO makes loading the same record twice repeatable. MySQL removes any
            ' existing row whose primary or unique key matches and then inserts this one, so a
            ' duplicate line overwrites the old row rather than failing.
            strSQL = " REPLACE INTO f0702 "
            strSQL = strSQL & " ( f0702_jchasu, f0702_tymd, f0702_jupsuno, f0702_chilyun, f0702_yeonno, f0702_simsagubun, f0702_damdangbuseo, f0702_damdangjo, f0702_damdangja, f0702_damdangnumber, "
            strSQL = strSQL & " f0702_workname, f0702_damdangtel, f0702_swhankumak, f0702_sjojungkumak, f0702_saddkumak, f0702_schungkumak, f0702_sbchung, f0702_ssimsakumak, f0702_sgunsu, "
            strSQL = strSQL & " f0702_jwhankumak, f0702_jjojungkumak, f0702_jaddkumak, f0702_jchungkumak, f0702_jbchung, f0702_jsimsakumak, f0702_jungsanchaek, f0702_jgunsu, f0702_chamgo, "
            strSQL = strSQL & " f0702_chungguno, f0702_workcode, f0702_sbhbonminus, f0702_jbhbonminus, f0702_swhankumak2, f0702_jwhankumak2 ) "
            strSQL = strSQL & " VALUES ( "
            ' Values are appended in exactly the order written here. String values go through
            ' MySqlHelper.EscapeString inside single quotes; numeric ones are inserted bare, which
            ' is why they were defaulted above. Any change to the column list needs the matching
            ' change to this value sequence.
            strSQL = strSQL & " '" & MySqlHelper.EscapeString(r_jchasu) & "', '" & MySqlHelper.EscapeString(r_tymd) & "', '" & MySqlHelper.EscapeString(r_jupsuno) & "', '" & MySqlHelper.EscapeString(r_chilyun) & "', '" & MySqlHelper.EscapeString(r_simsagubun) & "', '" & MySqlHelper.EscapeString(r_yeonno) & "', '" & MySqlHelper.EscapeString(r_damdangbuseo) & "', '" & MySqlHelper.EscapeString(r_damdangjo) & "', "
            strSQL = strSQL & " '" & MySqlHelper.EscapeString(r_damdangja) & "', '" & MySqlHelper.EscapeString(r_damdangnumber) & "', '" & MySqlHelper.EscapeString(r_workname) & "', '" & MySqlHelper.EscapeString(r_swhankumak) & "', " & r_sjojungkumak & ", " & r_sbchung & ", " & r_ssimsakumak & ", " & r_sgunsu & ", "
            strSQL = strSQL & " " & r_jwhankumak & ", " & r_jjojungkumak & ", " & r_jaddkumak & ", " & r_jchungkumak & ", " & r_jungsanchaek & ", " & r_jgunsu & ", " & r_chamgo & ", " & r_chungguno & ", "
            ' swhankumak2, chungguread and damdangtel are added as quoted strings, followed by
            ' schungkumak and jsimsakumak as bare numbers.
            strSQL = strSQL & " " & r_workcode & ", " & r_sbhbonminus & ", " & r_jbhbonminus & ", '" & MySqlHelper.EscapeString(r_swhankumak2) & "', '" & MySqlHelper.EscapeString(r_chungguread) & "', '" & MySqlHelper.EscapeString(r_damdangtel) & "', " & r_schungkumak & ", " & r_jsimsakumak & ",  "
            ' saddkumak and jbchung close the value list. For every layout except 090 they are
            ' still "0" here.
            strSQL = strSQL & " " & r_saddkumak & ", " & r_jbchung & " )"
            ' The finished statement runs through My_EXECUTE with myCon and WSREC.DBDir. No result
            ' is checked here, so handling of a failing statement is left to My_EXECUTE.
            My_EXECUTE(myCon, strSQL, WSREC.DBDir)
        End If

    End Sub
#End Region

End Class
