' Parses fixed-width EDI record lines of three record kinds (N0204, N0205, N0206) and stores each
' one as a row in the MySQL table of the same name. It also updates a reason field in a
' claim-batch table. Each save routine first reads the fields at positions 1–8, 9–15 and 21–23 and
' passes them to N020VersionCheck to get a format version string. It then slices version-specific
' positions, turns numeric fields into Decimal (or 0), escapes text through EscapeSql, and runs
' one REPLACE INTO through My_EXECUTE on the shared myCon connection. N0206Save depends on its
' caller passing the same Dup counter and svKey from line to line. jaboSayuReSave finds the chasu
' row for a claim number, builds a qualified table name from that row and the WSREC directory
' settings, and then updates that table.
Option Strict Off
Option Explicit On

Imports ComFunction.WinNumber
Imports ComFunction.WinDateTime
Imports DevExpress.Doc
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraSpreadsheet.Import
Imports cspSpread = cspModComSpread.modComSpread
Imports GrapeCity.Win.Spread.Chart
Imports cspCalculate.modCalculate
Imports GrapeCity.Win.Office.CalcEngine
Imports DevExpress.XtraEditors.ItemSliderArrow
Imports MySql.Data.MySqlClient
Imports System.Net.WebRequestMethods
Imports FarPoint.Win.Spread
Imports System.Security.Cryptography
Imports DevExpress.Utils.Taskbar.Core
Imports System.Web.UI.WebControls
Imports File = System.IO.File
Imports cspModCommon.modCommon


Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

#Region "EDI data Save"

    ''' <summary>
    ''' Nothing becomes an empty string before escaping, so a missing text field is written as ''
    ''' instead of failing. Only the content is escaped; every caller still adds the surrounding
    ''' single quotes itself.
    ''' </summary>
    Private Shared Function EscapeSql(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Saves one N0204 line. If the version is neither "010" nor at least "020", nothing is
    ''' written.
    ''' </summary>
    Private Sub N0204Save(LineRec As String)

        Dim SQL As String = ""

        ' Starts empty and is passed to N020VersionCheck. Only the "020"-or-later branch reads it
        ' from the line (positions 386–387). In the "010" branch it keeps whatever value it has
        ' after the version check.
        Dim n0204_jabokiho As String = "" '안심번호
        Dim n0204_schasu As String = ""
        Dim n0204_acnumber As String = ""
        Dim n0204_mcnumber As String = ""
        Dim n0204_cilyun As String = ""
        Dim n0204_chungguno As String = ""

        Dim TmpN0204_cgunsu As String = ""
        Dim TmpN0204_cdrugmargin As String = ""
        Dim TmpN0204_cchongkumak As String = ""
        Dim TmpN0204_cbonkumak As String = ""
        Dim TmpN0204_cchungkumak As String = ""
        Dim TmpN0204_sgunsu As String = ""
        Dim TmpN0204_ssutakkumak As String = ""
        Dim TmpN0204_sdrugmargin As String = ""
        Dim TmpN0204_schongkumak As String = ""
        Dim TmpN0204_sbonkumak As String = ""
        Dim TmpN0204_schungkumak As String = ""
        Dim TmpN0204_simsakumak As String = ""
        Dim TmpN0204_jdrugmargin As String = ""
        Dim TmpN0204_bgunsu As String = ""
        Dim TmpN0204_bchongkumak As String = ""
        Dim TmpN0204_bbonkumak As String = ""
        Dim TmpN0204_bchungkumak As String = ""
        Dim TmpN0204_jgunsu As String = ""
        Dim TmpN0204_jchongkumak As String = ""
        Dim TmpN0204_jbonkumak As String = ""
        Dim TmpN0204_jchungkumak As String = ""

        ' Positions are 1-based. These three fields are read before the version is known because
        ' the version check needs them.
        n0204_schasu = Trim(HLeft(LineRec, 8)) '안심번호
        n0204_acnumber = Trim(HMid(LineRec, 9, 7)) '###########왜 Blank
        n0204_cilyun = Trim(HMid(LineRec, 21, 3))

        '업무번호 : N0204
        '파일버전 : None = 1.0
        '010 = 2.2 버전
        '2.6 버전 부터 : 안심번호(8) + 자료구분번호(7) + Acc번호(3) +  조제처 사업자등록번호(수취인 사업자등록번호)(5) + 처방일자(10) + 물품제조번호(6) ; 처방전 데이터 --> 사업기관에서 사용시 처리기관 사업자번호(4)(+1)추가
        Dim Version As String = N020VersionCheck(n0204_schasu, n0204_acnumber, n0204_cilyun, n0204_jabokiho, "")
        ' The Tmp fields are declared as String, but Option Strict Off allows numeric assignments,
        ' so each holds "0" until its branch overwrites it. A field that no branch reads stays 0
        ' and is written as 0.
        TmpN0204_cgunsu = 0
        TmpN0204_cdrugmargin = 0
        TmpN0204_cchongkumak = 0
        TmpN0204_cbonkumak = 0
        TmpN0204_cchungkumak = 0
        TmpN0204_sgunsu = 0
        TmpN0204_ssutakkumak = 0
        TmpN0204_sdrugmargin = 0
        TmpN0204_schongkumak = 0
        TmpN0204_sbonkumak = 0
        TmpN0204_schungkumak = 0
        TmpN0204_simsakumak = 0
        TmpN0204_jdrugmargin = 0
        TmpN0204_bgunsu = 0
        TmpN0204_bchongkumak = 0
        TmpN0204_bbonkumak = 0
        TmpN0204_bchungkumak = 0
        TmpN0204_jgunsu = 0
        TmpN0204_jchongkumak = 0
        TmpN0204_jbonkumak = 0
        TmpN0204_jchungkumak = 0
        ' This is a string comparison, not a numeric one. For example, "021" and "030" take the
        ' first branch, "010" takes the second, and "015" or an empty version falls to Case Else.
        Select Case Trim(Version)
            Case Is >= "020"

                ' The two branches use the same offsets. The only difference is that this one also
                ' reads jabokiho. Positions 34, 89–149, 228–288, 331 and 338–349 are skipped in
                ' both branches.
                n0204_mcnumber = Trim(HMid(LineRec, 16, 5))
                n0204_chungguno = Trim(HMid(LineRec, 24, 10))
                TmpN0204_cgunsu = Trim(HMid(LineRec, 35, 6))
                TmpN0204_cdrugmargin = Trim(HMid(LineRec, 41, 12))
                TmpN0204_cchongkumak = Trim(HMid(LineRec, 53, 12))
                TmpN0204_cbonkumak = Trim(HMid(LineRec, 65, 12))
                TmpN0204_cchungkumak = Trim(HMid(LineRec, 77, 12))

                TmpN0204_sgunsu = Trim(HMid(LineRec, 150, 6))
                TmpN0204_ssutakkumak = Trim(HMid(LineRec, 156, 12))
                TmpN0204_sdrugmargin = Trim(HMid(LineRec, 168, 12))
                TmpN0204_schongkumak = Trim(HMid(LineRec, 180, 12))
                TmpN0204_sbonkumak = Trim(HMid(LineRec, 192, 12))
                TmpN0204_simsakumak = Trim(HMid(LineRec, 204, 12))
                TmpN0204_jdrugmargin = Trim(HMid(LineRec, 216, 12))

                TmpN0204_bgunsu = Trim(HMid(LineRec, 289, 6))
                TmpN0204_bchongkumak = Trim(HMid(LineRec, 295, 12))
                TmpN0204_bbonkumak = Trim(HMid(LineRec, 307, 12))
                TmpN0204_bchungkumak = Trim(HMid(LineRec, 319, 12))
                TmpN0204_jgunsu = Trim(HMid(LineRec, 332, 6))
                TmpN0204_jchongkumak = Trim(HMid(LineRec, 350, 12))
                TmpN0204_jbonkumak = Trim(HMid(LineRec, 362, 12))
                TmpN0204_jchungkumak = Trim(HMid(LineRec, 374, 12))
                ' This 2-character field exists only in the "020"-or-later layout.
                n0204_jabokiho = Trim(HMid(LineRec, 386, 2))

            ' Same layout as above without the trailing jabokiho field, which therefore stays as
            ' set before the Select.
            Case Is = "010"

                n0204_mcnumber = Trim(HMid(LineRec, 16, 5))
                n0204_chungguno = Trim(HMid(LineRec, 24, 10))
                TmpN0204_cgunsu = Trim(HMid(LineRec, 35, 6))
                TmpN0204_cdrugmargin = Trim(HMid(LineRec, 41, 12))
                TmpN0204_cchongkumak = Trim(HMid(LineRec, 53, 12))
                TmpN0204_cbonkumak = Trim(HMid(LineRec, 65, 12))
                TmpN0204_cchungkumak = Trim(HMid(LineRec, 77, 12))

                TmpN0204_sgunsu = Trim(HMid(LineRec, 150, 6))
                TmpN0204_ssutakkumak = Trim(HMid(LineRec, 156, 12))
                TmpN0204_sdrugmargin = Trim(HMid(LineRec, 168, 12))
                TmpN0204_schongkumak = Trim(HMid(LineRec, 180, 12))
                TmpN0204_sbonkumak = Trim(HMid(LineRec, 192, 12))
                TmpN0204_simsakumak = Trim(HMid(LineRec, 204, 12))
                TmpN0204_jdrugmargin = Trim(HMid(LineRec, 216, 12))

                TmpN0204_bgunsu = Trim(HMid(LineRec, 289, 6))
                TmpN0204_bchongkumak = Trim(HMid(LineRec, 295, 12))
                TmpN0204_bbonkumak = Trim(HMid(LineRec, 307, 12))
                TmpN0204_bchungkumak = Trim(HMid(LineRec, 319, 12))
                TmpN0204_jgunsu = Trim(HMid(LineRec, 332, 6))
                TmpN0204_jchongkumak = Trim(HMid(LineRec, 350, 12))
                TmpN0204_jbonkumak = Trim(HMid(LineRec, 362, 12))
                TmpN0204_jchungkumak = Trim(HMid(LineRec, 374, 12))

            ' Leaves without writing anything, so lines with any other version are dropped
            ' silently.
            Case Else
                Exit Sub
        End Select

        ' Each amount field goes through the same pattern: a numeric text is converted with CDec
        ' and then stored back into the String variable; blank or non-numeric text becomes 0. For
        ' example, "000001234" becomes "1234" and "12A" becomes "0". The result is concatenated
        ' unquoted into the VALUES list, so it must never remain an empty string.
        If IsNumeric(TmpN0204_cgunsu) Then
            TmpN0204_cgunsu = CDec(TmpN0204_cgunsu)
        Else : TmpN0204_cgunsu = 0
        End If
        If IsNumeric(TmpN0204_cdrugmargin) Then
            TmpN0204_cdrugmargin = CDec(TmpN0204_cdrugmargin)
        Else : TmpN0204_cdrugmargin = 0
        End If
        If IsNumeric(TmpN0204_cchongkumak) Then
            TmpN0204_cchongkumak = CDec(TmpN0204_cchongkumak)
        Else : TmpN0204_cchongkumak = 0
        End If
        If IsNumeric(TmpN0204_cbonkumak) Then
            TmpN0204_cbonkumak = CDec(TmpN0204_cbonkumak)
        Else : TmpN0204_cbonkumak = 0
        End If
        If IsNumeric(TmpN0204_cchungkumak) Then
            TmpN0204_cchungkumak = CDec(TmpN0204_cchungkumak)
        Else : TmpN0204_cchungkumak = 0
        End If
        If IsNumeric(TmpN0204_sgunsu) Then
            TmpN0204_sgunsu = CDec(TmpN0204_sgunsu)
        Else : TmpN0204_sgunsu = 0
        End If
        If IsNumeric(TmpN0204_ssutakkumak) Then
            TmpN0204_ssutakkumak = CDec(TmpN0204_ssutakkumak)
        Else : TmpN0204_ssutakkumak = 0
        End If
        If IsNumeric(TmpN0204_sdrugmargin) Then
            TmpN0204_sdrugmargin = CDec(TmpN0204_sdrugmargin)
        Else : TmpN0204_sdrugmargin = 0
        End If
        If IsNumeric(TmpN0204_schongkumak) Then
            TmpN0204_schongkumak = CDec(TmpN0204_schongkumak)
        Else : TmpN0204_schongkumak = 0
        End If
        If IsNumeric(TmpN0204_sbonkumak) Then
            TmpN0204_sbonkumak = CDec(TmpN0204_sbonkumak)
        Else : TmpN0204_sbonkumak = 0
        End If
        If IsNumeric(TmpN0204_schungkumak) Then
            TmpN0204_schungkumak = CDec(TmpN0204_schungkumak)
        Else : TmpN0204_schungkumak = 0
        End If
        If IsNumeric(TmpN0204_simsakumak) Then
            TmpN0204_simsakumak = CDec(TmpN0204_simsakumak)
        Else : TmpN0204_simsakumak = 0
        End If
        If IsNumeric(TmpN0204_jdrugmargin) Then
            TmpN0204_jdrugmargin = CDec(TmpN0204_jdrugmargin)
        Else : TmpN0204_jdrugmargin = 0
        End If

        If IsNumeric(TmpN0204_bgunsu) Then
            TmpN0204_bgunsu = CDec(TmpN0204_bgunsu)
        Else : TmpN0204_bgunsu = 0
        End If
        If IsNumeric(TmpN0204_bchongkumak) Then
            TmpN0204_bchongkumak = CDec(TmpN0204_bchongkumak)
        Else : TmpN0204_bchongkumak = 0
        End If
        If IsNumeric(TmpN0204_bbonkumak) Then
            TmpN0204_bbonkumak = CDec(TmpN0204_bbonkumak)
        Else : TmpN0204_bbonkumak = 0
        End If
        If IsNumeric(TmpN0204_bchungkumak) Then
            TmpN0204_bchungkumak = CDec(TmpN0204_bchungkumak)
        Else : TmpN0204_bchungkumak = 0
        End If
        If IsNumeric(TmpN0204_jgunsu) Then
            TmpN0204_jgunsu = CDec(TmpN0204_jgunsu)
        Else : TmpN0204_jgunsu = 0
        End If
        If IsNumeric(TmpN0204_jchongkumak) Then
            TmpN0204_jchongkumak = CDec(TmpN0204_jchongkumak)
        Else : TmpN0204_jchongkumak = 0
        End If
        If IsNumeric(TmpN0204_jbonkumak) Then
            TmpN0204_jbonkumak = CDec(TmpN0204_jbonkumak)
        Else : TmpN0204_jbonkumak = 0
        End If
        If IsNumeric(TmpN0204_jchungkumak) Then
            TmpN0204_jchungkumak = CDec(TmpN0204_jchungkumak)
        Else : TmpN0204_jchungkumak = 0
        End If

        '안심번호 NOT NULL 제거
        SQL = " REPLACE INTO n0204 "
        ' REPLACE INTO lets MySQL delete any existing row with the same primary or unique key
        ' before inserting. Re-importing a line therefore overwrites the earlier row instead of
        ' failing on a duplicate.
        SQL = SQL & " ( n0204_jabokiho, n0204_schasu, n0204_acnumber, n0204_mcnumber, n0204_cilyun, n0204_chungguno, n0204_cgunsu, n0204_cdrugmargin, n0204_cchongkumak, n0204_cbonkumak, "
        SQL = SQL & " n0204_cchungkumak, n0204_sgunsu, n0204_ssutakkumak, n0204_sdrugmargin, n0204_schongkumak, n0204_sbonkumak, n0204_schungkumak, n0204_simsakumak, n0204_jdrugmargin, "
        SQL = SQL & " n0204_bgunsu, n0204_bchongkumak, n0204_bbonkumak, n0204_bchungkumak, n0204_jgunsu, n0204_jchongkumak, n0204_jbonkumak, n0204_jchungkumak )  "
        SQL = SQL & " VALUES ( "
        ' The six key and code fields are quoted and escaped. Every amount after them is inserted
        ' as a bare number, in the same order as the column list.
        SQL = SQL & " '" & EscapeSql(n0204_jabokiho) & "', '" & EscapeSql(n0204_schasu) & "', '" & EscapeSql(n0204_acnumber) & "', '" & EscapeSql(n0204_mcnumber) & "', '" & EscapeSql(n0204_cilyun) & "', '" & EscapeSql(n0204_chungguno) & "', " & TmpN0204_cgunsu & ", " & TmpN0204_cdrugmargin & ", "
        SQL = SQL & " " & TmpN0204_cchongkumak & ", " & TmpN0204_cbonkumak & ", " & TmpN0204_cchungkumak & ", " & TmpN0204_sgunsu & ", " & TmpN0204_ssutakkumak & ", " & TmpN0204_sdrugmargin & ", " & TmpN0204_schongkumak & ", " & TmpN0204_sbonkumak & ", "
        SQL = SQL & " " & TmpN0204_schungkumak & ", " & TmpN0204_simsakumak & ", " & TmpN0204_jdrugmargin & ", " & TmpN0204_bgunsu & ", " & TmpN0204_bchongkumak & ", " & TmpN0204_bbonkumak & ", " & TmpN0204_bchungkumak & ", " & TmpN0204_jgunsu & ", "
        SQL = SQL & " " & TmpN0204_jchongkumak & ", " & TmpN0204_jbonkumak & ", " & TmpN0204_jchungkumak & " ) "
        ' The statement runs immediately, one database round trip per input line.
        Call My_EXECUTE(myCon, SQL, WSREC.DBDir)

    End Sub
    ''' <summary>
    ''' Saves one N0205 line. Any version of "010" or higher uses the same single layout. A lower or
    ''' empty version matches no Case, and nothing is written.
    ''' </summary>
    Private Sub N0205Save(LineRec As String)
        Dim SQL As String = ""

        Dim n0205_jabokiho As String = "" '안심번호
        Dim n0205_schasu As String = ""
        Dim n0205_acnumber As String = ""
        Dim n0205_mcnumber As String = ""
        Dim n0205_cilyun As String = ""
        Dim n0205_chungguno As String = ""
        Dim n0205_milyun As String = ""
        Dim n0205_lineno As String = ""
        Dim n0205_syoyangkiho As String = ""
        Dim TmpN0205_sutakkumak As String = ""
        Dim n0205_bigo As String = ""

        n0205_schasu = Trim(HLeft(LineRec, 8)) '안심번호
        n0205_acnumber = Trim(HMid(LineRec, 9, 7)) '###########왜 Blank
        n0205_cilyun = Trim(HMid(LineRec, 21, 3))

        '업무번호 : N0205
        '파일버전 : None = 1.0
        '010 = 2.2 버전
        Dim Version As String = N020VersionCheck(n0205_schasu, n0205_acnumber, n0205_cilyun, n0205_jabokiho, "")
        TmpN0205_sutakkumak = 0
        Select Case Trim(Version)
            ' As a string comparison, "020" and later also satisfy this, so N0205 has no
            ' version-specific offsets.
            Case Is >= "010"

                n0205_mcnumber = Trim(HMid(LineRec, 16, 5))
                n0205_chungguno = Trim(HMid(LineRec, 24, 10))
                n0205_milyun = Trim(HMid(LineRec, 34, 5))
                n0205_lineno = Trim(HMid(LineRec, 39, 4))
                n0205_syoyangkiho = Trim(HMid(LineRec, 43, 8))
                TmpN0205_sutakkumak = Trim(HMid(LineRec, 51, 12))
                ' Reads the free-text remark from up to 350 positions starting at 63, after the
                ' fixed fields.
                n0205_bigo = GetStr(Trim(HMid(LineRec, 63, 350)), 0)

                ' A blank or non-numeric amount is written as 0, so the unquoted value in the SQL
                ' is always a number.
                If IsNumeric(TmpN0205_sutakkumak) Then
                    TmpN0205_sutakkumak = CDec(TmpN0205_sutakkumak)
                Else : TmpN0205_sutakkumak = 0
                End If

                ' Unlike N0204, the item number fields (milyun, lineno) are stored as quoted text,
                ' not numbers.
                SQL = " REPLACE INTO n0205 "
                SQL = SQL & " ( n0205_jabokiho, n0205_schasu, n0205_acnumber, n0205_mcnumber, n0205_cilyun, n0205_chungguno, n0205_milyun, n0205_lineno, n0205_syoyangkiho, n0205_sutakkumak, "
                SQL = SQL & " n0205_bigo ) "
                SQL = SQL & " VALUES ( "
                SQL = SQL & " '" & EscapeSql(n0205_jabokiho) & "', '" & EscapeSql(n0205_schasu) & "', '" & EscapeSql(n0205_acnumber) & "', '" & EscapeSql(n0205_mcnumber) & "', '" & EscapeSql(n0205_cilyun) & "', '" & EscapeSql(n0205_chungguno) & "', '" & EscapeSql(n0205_milyun) & "', '" & EscapeSql(n0205_lineno) & "', "
                SQL = SQL & " '" & EscapeSql(n0205_syoyangkiho) & "', " & TmpN0205_sutakkumak & ", '" & EscapeSql(n0205_bigo) & "' ) "
                Call My_EXECUTE(myCon, SQL, WSREC.DBDir)


        End Select

    End Sub
    ''' <summary>
    ''' Dup and svKey are passed by reference, so the reset and increment below carry over to the
    ''' caller's counter and key for the next line.
    ''' </summary>
    Private Sub N0206Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        ' Saves one N0206 line. It also numbers consecutive lines that share the same key through
        ' the Dup and svKey variables belonging to the caller.
        Dim SQL As String = ""

        Dim n0206_jabokiho As String = "" '안심번호
        Dim n0206_schasu As String = ""
        Dim n0206_acnumber As String = ""
        Dim n0206_mcnumber As String = ""
        Dim n0206_cilyun As String = ""
        Dim n0206_chungguno As String = ""
        Dim n0206_milyun As String = ""
        Dim n0206_gyobu As String = ""
        Dim n0206_lineno As String = ""
        Dim TmpN0206_johaesu As String = ""
        Dim n0206_sayu As String = ""
        Dim n0206_bigo As String = ""

        n0206_schasu = Trim(HLeft(LineRec, 8)) '안심번호
        n0206_acnumber = Trim(HMid(LineRec, 9, 7)) '###########왜 Blank
        n0206_cilyun = Trim(HMid(LineRec, 21, 3))

        '업무번호 : N0206
        '파일버전 : None = 1.0
        '010 = 2.2 버전
        Dim Version As String = N020VersionCheck(n0206_schasu, n0206_acnumber, n0206_cilyun, n0206_jabokiho, "")
        ' If the version is below "010", the Select below is skipped. In that case Dup and svKey
        ' are not touched either.
        TmpN0206_johaesu = 0
        Select Case Trim(Version)
            Case Is >= "010"

                n0206_mcnumber = Trim(HMid(LineRec, 16, 5))
                n0206_chungguno = Trim(HMid(LineRec, 24, 10))
                n0206_milyun = Trim(HMid(LineRec, 34, 5))
                ' The 13-character gyobu field sits between milyun and lineno. This layout shifts
                ' lineno to position 52, compared with 39 in N0205.
                n0206_gyobu = Trim(HMid(LineRec, 39, 13))
                n0206_lineno = Trim(HMid(LineRec, 52, 4))
                TmpN0206_johaesu = Trim(HMid(LineRec, 56, 9))
                ' A 2-character reason code is read here, and the remark starts right after it at
                ' position 67, with up to 1750 positions.
                n0206_sayu = Trim(HMid(LineRec, 65, 2)) '해당없음
                n0206_bigo = GetStr(Trim(HMid(LineRec, 67, 1750)), 0)

                ' The quantity goes through SosuGaesan with 5 and 4 only when the raw text is
                ' numeric. Its result is then checked again before CDec, so anything that does not
                ' end up numeric is written as 0.
                If IsNumeric(TmpN0206_johaesu) Then
                    TmpN0206_johaesu = SosuGaesan(TmpN0206_johaesu, 5, 4)
                End If
                If IsNumeric(TmpN0206_johaesu) Then
                    TmpN0206_johaesu = CDec(TmpN0206_johaesu)
                Else : TmpN0206_johaesu = 0
                End If


                ' The key joins jabokiho, schasu, acnumber, cilyun, chungguno, milyun, gyobu and
                ' lineno, with no separator between them. mcnumber is not part of it.
                Dim svkey_chk As String = ""
                svkey_chk = n0206_jabokiho & n0206_schasu & n0206_acnumber & n0206_cilyun & n0206_chungguno & n0206_milyun & n0206_gyobu & n0206_lineno
                ' On the first call svKey is normally empty, so the first line always resets. The
                ' values are compared after Trim.
                If Trim(svKey) <> Trim(svkey_chk) Then
                    Dup = 0
                    svKey = svkey_chk
                End If
                ' Dup is a running count of consecutive lines with the same key. For example,
                ' three lines in a row with key K get 1, 2 and 3, and the next line with a
                ' different key gets 1. If K comes back after another key, its numbering starts
                ' again at 1.
                Dup = Dup + 1

                SQL = " REPLACE INTO n0206 "
                SQL = SQL & " ( n0206_jabokiho, n0206_schasu, n0206_acnumber, n0206_mcnumber, n0206_cilyun, n0206_chungguno, n0206_milyun, n0206_gyobu, n0206_lineno, n0206_dup, n0206_johaesu, "
                SQL = SQL & " n0206_sayu, n0206_bigo ) "
                SQL = SQL & " VALUES ( "
                SQL = SQL & " '" & EscapeSql(n0206_jabokiho) & "', '" & EscapeSql(n0206_schasu) & "', '" & EscapeSql(n0206_acnumber) & "', '" & EscapeSql(n0206_mcnumber) & "', '" & EscapeSql(n0206_cilyun) & "', '" & EscapeSql(n0206_chungguno) & "', '" & EscapeSql(n0206_milyun) & "', '" & EscapeSql(n0206_gyobu) & "', '" & EscapeSql(n0206_lineno) & "', "
                ' Dup is written unquoted as the n0206_dup column. This keeps repeated lines with
                ' the same key apart when the REPLACE INTO runs.
                SQL = SQL & " " & Dup & ", " & TmpN0206_johaesu & ", '" & EscapeSql(n0206_sayu) & "', '" & EscapeSql(n0206_bigo) & "' ) "
                Call My_EXECUTE(myCon, SQL, WSREC.DBDir)

        End Select
    End Sub

#End Region


#Region "jabosayu Resave"
    ''' <summary>
    ''' Writes a reason (Sayu), the receipt number and the previous serial into the gi table for the
    ''' claim batch named by ChungguNO. If anything along the way does not match, the routine exits
    ''' quietly.
    ''' </summary>
    Public Sub jaboSayuReSave(ChungguNO As String, acNumber As String, Ilyun As String, Sayu As String, Yuhyung As String)


        ' A blank reason means nothing to store, so the routine makes no database calls at all.
        If Trim(Sayu) = "" Then Exit Sub

        Dim SqlCmd As String
        Dim myDr As DataTable

        ' The first six characters are the chasu_ym key. The rest is the batch number. If
        ' character 7 is a digit, the number starts there; otherwise one character is skipped. For
        ' example, "ABCDEF12" gives ch "12", and "ABCDEFX12" also gives ch "12".
        Dim uym As String = Strings.Left(ChungguNO, 6)

        Dim ch As String
        If (IsNumeric(Strings.Mid(ChungguNO, 7, 1))) = True Then
            ch = Strings.Mid(ChungguNO, 7)
        Else
            ch = Strings.Mid(ChungguNO, 8)
        End If

        ' A non-numeric remainder (for example from a short or malformed ChungguNO) ends the
        ' routine before any query.
        If (IsNumeric(ch)) = False Then
            Exit Sub
        End If

        SqlCmd = " SELECT * FROM chasu "
        SqlCmd += vbCrLf + " WHERE chasu_ym = '" & EscapeSql(uym) & "' "
        ' CInt runs outside the Try below. A number too large for Integer, such as "99999999999",
        ' therefore throws an OverflowException back to the caller. CInt also rounds a decimal
        ' like "1.5" to 2.
        SqlCmd += vbCrLf + " AND chasu_chungno = " & CInt(ch) & " "
        myDr = My_SELECT(myCon, SqlCmd, WSREC.DBDir)

        ' If no batch matches, there is no target table to update.
        If myDr.Rows.Count = 0 Then
            myDr = Nothing
            Exit Sub
        End If

        Dim dbRec() As DataRow
        ' Only the first matching row is used, even if the query returns more than one.
        dbRec = myDr.Select()

        ' Appending "" turns a DBNull column into an empty string, so Trim never sees DBNull.
        Dim WSSaup As String = Trim(dbRec(0)("chasu_saup") & "")
        Dim weibgu As String = Trim(dbRec(0)("chasu_weibgu") & "")
        Dim WSChasu As String = Trim(dbRec(0)("chasu_chasu") & "")
        Dim sdeGubun As String = Trim(dbRec(0)("chasu_sde") & "")
        Dim Gubun As String = Trim(dbRec(0)("chasu_gubun") & "")
        Dim WSweekGubun As String = Trim(dbRec(0)("chasu_week") & "")
        Dim ChasuHan As String = Trim(dbRec(0)("chasu_han") & "")
        Dim Chasutype As String = Trim(dbRec(0)("chasu_etc2") & "")

        myDr = Nothing

        Dim fileDir As String
        ' Picks the database prefix. With chasu_han "Y", weibgu "1" selects Setup39 and any other
        ' value selects Setup38. Otherwise weibgu "1" selects DiskDir and any other value selects
        ' GdiskDir. The setting is lowercased and the saup code is appended.
        If UCase(ChasuHan) = "Y" Then
            If Trim(weibgu) = "1" Then
                fileDir = LCase(Trim(WSREC.Setup39)) + WSSaup
            Else
                fileDir = LCase(Trim(WSREC.Setup38)) + WSSaup
            End If
        Else
            If Trim(weibgu) = "1" Then
                fileDir = LCase(Trim(WSREC.DiskDir)) + WSSaup
            Else
                fileDir = LCase(Trim(WSREC.GdiskDir)) + WSSaup
            End If

        End If

        ' Any exception from the update, such as a table that does not exist for this batch, is
        ' caught and discarded. The caller gets no signal either way.
        Try

            ' fileDir acts as the database part of a qualified name. For example, with fileDir
            ' "db01", sde "S", gubun "1", chasu "2" and uym "ABCDEF", the target is
            ' db01.giS12ABCDEF.
            Dim giTable As String = fileDir + ".gi" + sdeGubun + Gubun + WSChasu + uym
            SqlCmd = " UPDATE " & giTable & " SET "
            ' The same Ilyun value is stored as gi_beforeilyun and also used below to select the
            ' row by gi_ilyun.
            SqlCmd += " gi_beforeilyun = '" & EscapeSql(Ilyun) & "', "
            SqlCmd += " gi_jupsuno = '" & EscapeSql(acNumber) & "', "
            SqlCmd += " gi_sayu = '" & EscapeSql(Sayu) & "' "
            ' Rows are matched on week, saup and weibgu from the chasu row, on the Yuhyung and
            ' Ilyun arguments, and on saupkiho equal to chasu_etc2. Zero matching rows is not
            ' treated as an error.
            SqlCmd += " WHERE gi_week = '" & EscapeSql(WSweekGubun) & "' "
            SqlCmd += " AND gi_saup = '" & EscapeSql(WSSaup) & "' "
            SqlCmd += " AND gi_weibgu = '" & EscapeSql(weibgu) & "' "
            SqlCmd += " AND gi_yuhyung = '" & EscapeSql(Yuhyung) & "' "
            SqlCmd += " AND gi_ilyun = '" & EscapeSql(Ilyun) & "' "
            SqlCmd += " AND gi_saupkiho = '" & EscapeSql(Chasutype) & "' "
            Call My_EXECUTE(myCon, SqlCmd, WSREC.DBDir)


        Catch ex As Exception


        End Try


    End Sub
#End Region


End Class
