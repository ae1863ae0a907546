' Parses one fixed-width record line, picks a column layout from a version code, and writes the
' fields as one row of table f0703. F0703Save first reads the header fields and asks
' F070VersionCheck for the layout version. It then slices the rest of the line with HMid for that
' version and forces every amount field to a number. Finally it builds a REPLACE INTO statement
' and passes it to My_EXECUTE. F0703SqlText and F0703SqlNumber turn each value into a SQL literal,
' so text cannot close its quotes early and amounts are written with invariant formatting.
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports cspModCommon

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

#Region "1단계 자료 자격득실 저장"


#End Region

#Region "2단계 자격취득 저장(장애)"

#End Region

#Region "3단계 고지내역 저장(장애)"

#End Region

#Region "4단계 고지자료 및 미납 저장(장애)"

#End Region

#Region "7단계 보험료부과내역"
    ''' <summary>
    ''' Splits one record line into fields and saves it to f0703. Which positions hold which field
    ''' depends on the version F070VersionCheck returns for the record's header, so the header must
    ''' be read first. Each field is HMid(start, width), trimmed, and the starts follow one another:
    ''' each start is the previous start plus its width (9+8=17, 17+7=24, 24+3=27).
    ''' </summary>
    Private Sub F0703Save(LineRec As String)
        Dim Record As String = ""                '//일련번호
        Dim NewDate As String = ""                    '//신고연월
        Dim JupsuNo As String = ""                     '//접수번호
        Dim Chilyun As String = ""
        Dim Yeonno As String = ""
        Dim Jilyun As String = ""
        Dim Milyun As String = ""
        Dim JData As String = ""
        Dim StrVersion As String = ""
        Dim Suname As String = ""                 '//성명/ 사업장명
        Dim Saupkiho As String = ""                   '//사업장 기호
        Dim BonGubun As String = ""
        Dim Jongbl As String = ""
        Dim SwhanKumak As String = ""
        Dim SaddKumak As String = ""
        Dim SchungKumak As String = ""
        Dim SbChung As String = ""
        Dim SsimsaKumak As String = ""
        Dim JwhanKumak As String = ""
        Dim JaddKumak As String = ""
        Dim JchungKumak As String = ""
        Dim JbChung As String = ""
        Dim JungsanKumak As String = ""
        Dim JungsanChaek As String = ""
        Dim Bigo As String = ""                  '//특기사항
        Dim Jungsan As String = ""
        Dim PIBONAME As String = ""
        ' These six start at "0" rather than empty because older layouts have no such columns.
        ' When a branch does not read them, they reach the row as 0 (the four amounts) or '0' (the
        ' two flags).
        Dim Sgongsang As String = "0"
        Dim Jgongsang As String = "0"
        Dim SBHBON As String = "0"
        Dim JBHBON As String = "0"
        Dim SwtBon1 As String = "0"
        Dim JwtBon1 As String = "0"

        ' Only the four header fields are read here. They sit at the same positions in every
        ' layout and are all F070VersionCheck receives. They are also all that gets saved for a
        ' version that matches none of the cases below.
        Record = Trim(HLeft(LineRec, 8))
        NewDate = Trim(HMid(LineRec, 9, 8))
        JupsuNo = Trim(HMid(LineRec, 17, 7))
        Chilyun = Trim(HMid(LineRec, 24, 3))
        StrVersion = F070VersionCheck(Record, NewDate, JupsuNo, Chilyun)

        ' An empty version skips the record entirely: nothing past the header is parsed and no
        ' statement is run.
        Select Case Trim(StrVersion)
            Case ""

            Case Else
                Select Case Trim(StrVersion)

                    ' Is >= compares strings, not numbers, so any three-character code sorting at
                    ' or above "090" (for example "095" or "100") takes this newest layout. The
                    ' first matching case wins. A version matching no case, such as "070", runs no
                    ' branch, so the row is saved with only the header fields, empty text and zero
                    ' amounts.
                    Case Is >= "090"
                        NewDate = Trim(HMid(LineRec, 9, 8))
                        JupsuNo = Trim(HMid(LineRec, 17, 7))
                        Chilyun = Trim(HMid(LineRec, 24, 3))
                        Yeonno = Trim(HMid(LineRec, 27, 10))
                        Jilyun = Trim(HMid(LineRec, 37, 6))
                        Milyun = Trim(HMid(LineRec, 43, 5))
                        Jungsan = Trim(HMid(LineRec, 48, 1))
                        Suname = Trim(HMid(LineRec, 49, 20))
                        PIBONAME = Trim(HMid(LineRec, 69, 20))
                        Saupkiho = Trim(HMid(LineRec, 89, 11))
                        Jongbl = Trim(HMid(LineRec, 100, 20))
                        BonGubun = Trim(HMid(LineRec, 120, 1))
                        Sgongsang = Trim(HMid(LineRec, 121, 1))
                        SwhanKumak = Trim(HMid(LineRec, 122, 10))
                        ' Compared with 085/088, this layout inserts SwtBon1 at 132, which pushes
                        ' every later field 10 positions right. The S block here runs from 121 to
                        ' 191 (one flag plus seven 10-wide amounts), so Jgongsang sits at 192
                        ' instead of 182.
                        SwtBon1 = Trim(HMid(LineRec, 132, 10))
                        SBHBON = Trim(HMid(LineRec, 142, 10))
                        SaddKumak = Trim(HMid(LineRec, 152, 10))
                        SchungKumak = Trim(HMid(LineRec, 162, 10))
                        SbChung = Trim(HMid(LineRec, 172, 10))
                        SsimsaKumak = Trim(HMid(LineRec, 182, 10))

                        '/**** 18.01 추가
                        Jgongsang = Trim(HMid(LineRec, 192, 1))
                        ' The J block mirrors the S block: one flag, then 10-wide amounts in the
                        ' same order, with JwtBon1 again present only in this layout, followed by
                        ' the two Jungsan amounts.
                        JwhanKumak = Trim(HMid(LineRec, 193, 10))
                        JwtBon1 = Trim(HMid(LineRec, 203, 10))
                        JBHBON = Trim(HMid(LineRec, 213, 10))
                        JaddKumak = Trim(HMid(LineRec, 223, 10))
                        JchungKumak = Trim(HMid(LineRec, 233, 10))
                        JbChung = Trim(HMid(LineRec, 243, 10))
                        JungsanKumak = Trim(HMid(LineRec, 253, 10))
                        JungsanChaek = Trim(HMid(LineRec, 263, 10))

                        ' The remark starts right after JungsanChaek (263+10=273) and takes up to
                        ' 1750 positions.
                        Bigo = Trim(HMid(LineRec, 273, 1750))
                    ' Same as the newest layout but without SwtBon1 and JwtBon1. Those two keep
                    ' their "0" default, and every field after 132 starts 10 positions earlier,
                    ' down to the remark at 253.
                    Case "085", "088"


                        NewDate = Trim(HMid(LineRec, 9, 8))
                        JupsuNo = Trim(HMid(LineRec, 17, 7))
                        Chilyun = Trim(HMid(LineRec, 24, 3))
                        Yeonno = Trim(HMid(LineRec, 27, 10))
                        Jilyun = Trim(HMid(LineRec, 37, 6))
                        Milyun = Trim(HMid(LineRec, 43, 5))
                        Jungsan = Trim(HMid(LineRec, 48, 1))
                        Suname = Trim(HMid(LineRec, 49, 20))
                        PIBONAME = Trim(HMid(LineRec, 69, 20))
                        Saupkiho = Trim(HMid(LineRec, 89, 11))
                        Jongbl = Trim(HMid(LineRec, 100, 20))
                        BonGubun = Trim(HMid(LineRec, 120, 1))
                        Sgongsang = Trim(HMid(LineRec, 121, 1))
                        SwhanKumak = Trim(HMid(LineRec, 122, 10))
                        SBHBON = Trim(HMid(LineRec, 132, 10))
                        SaddKumak = Trim(HMid(LineRec, 142, 10))
                        SchungKumak = Trim(HMid(LineRec, 152, 10))
                        SbChung = Trim(HMid(LineRec, 162, 10))
                        SsimsaKumak = Trim(HMid(LineRec, 172, 10))
                        Jgongsang = Trim(HMid(LineRec, 182, 1))
                        JwhanKumak = Trim(HMid(LineRec, 183, 10))
                        JBHBON = Trim(HMid(LineRec, 193, 10))
                        JaddKumak = Trim(HMid(LineRec, 203, 10))
                        JchungKumak = Trim(HMid(LineRec, 213, 10))
                        JbChung = Trim(HMid(LineRec, 223, 10))
                        JungsanKumak = Trim(HMid(LineRec, 233, 10))
                        JungsanChaek = Trim(HMid(LineRec, 243, 10))
                        Bigo = Trim(HMid(LineRec, 253, 1750))
                    ' Has the two flag columns but neither SBHBON nor JBHBON. The S amounts follow
                    ' Sgongsang directly from 122, and the J block starts at 172.
                    Case "066", "067", "068", "081", "082"
                        NewDate = Trim(HMid(LineRec, 9, 8))
                        JupsuNo = Trim(HMid(LineRec, 17, 7))
                        Chilyun = Trim(HMid(LineRec, 24, 3))
                        Yeonno = Trim(HMid(LineRec, 27, 10))
                        Jilyun = Trim(HMid(LineRec, 37, 6))
                        Milyun = Trim(HMid(LineRec, 43, 5))
                        Jungsan = Trim(HMid(LineRec, 48, 1))
                        Suname = Trim(HMid(LineRec, 49, 20))
                        PIBONAME = Trim(HMid(LineRec, 69, 20))
                        Saupkiho = Trim(HMid(LineRec, 89, 11))
                        Jongbl = Trim(HMid(LineRec, 100, 20))
                        BonGubun = Trim(HMid(LineRec, 120, 1))
                        Sgongsang = Trim(HMid(LineRec, 121, 1))
                        SwhanKumak = Trim(HMid(LineRec, 122, 10))
                        SaddKumak = Trim(HMid(LineRec, 132, 10))
                        SchungKumak = Trim(HMid(LineRec, 142, 10))
                        SbChung = Trim(HMid(LineRec, 152, 10))
                        SsimsaKumak = Trim(HMid(LineRec, 162, 10))
                        Jgongsang = Trim(HMid(LineRec, 172, 1))
                        JwhanKumak = Trim(HMid(LineRec, 173, 10))
                        JaddKumak = Trim(HMid(LineRec, 183, 10))
                        JchungKumak = Trim(HMid(LineRec, 193, 10))
                        JbChung = Trim(HMid(LineRec, 203, 10))
                        JungsanKumak = Trim(HMid(LineRec, 213, 10))
                        JungsanChaek = Trim(HMid(LineRec, 223, 10))
                        Bigo = Trim(HMid(LineRec, 233, 1750))
                    ' No flag columns: the amounts start at 121, where the flag sits in later
                    ' layouts, and Sgongsang and Jgongsang are saved as '0'.
                    Case "065"
                        NewDate = Trim(HMid(LineRec, 9, 8))
                        JupsuNo = Trim(HMid(LineRec, 17, 7))
                        Chilyun = Trim(HMid(LineRec, 24, 3))
                        Yeonno = Trim(HMid(LineRec, 27, 10))
                        Jilyun = Trim(HMid(LineRec, 37, 6))
                        Milyun = Trim(HMid(LineRec, 43, 5))
                        Jungsan = Trim(HMid(LineRec, 48, 1))
                        Suname = Trim(HMid(LineRec, 49, 20))
                        PIBONAME = Trim(HMid(LineRec, 69, 20))
                        Saupkiho = Trim(HMid(LineRec, 89, 11))
                        Jongbl = Trim(HMid(LineRec, 100, 20))
                        BonGubun = Trim(HMid(LineRec, 120, 1))
                        SwhanKumak = Trim(HMid(LineRec, 121, 10))
                        SaddKumak = Trim(HMid(LineRec, 131, 10))
                        SchungKumak = Trim(HMid(LineRec, 141, 10))
                        SbChung = Trim(HMid(LineRec, 151, 10))
                        SsimsaKumak = Trim(HMid(LineRec, 161, 10))
                        JwhanKumak = Trim(HMid(LineRec, 171, 10))
                        JaddKumak = Trim(HMid(LineRec, 181, 10))
                        JchungKumak = Trim(HMid(LineRec, 191, 10))
                        JbChung = Trim(HMid(LineRec, 201, 10))
                        JungsanKumak = Trim(HMid(LineRec, 211, 10))
                        JungsanChaek = Trim(HMid(LineRec, 221, 10))
                        Bigo = Trim(HMid(LineRec, 231, 1750))
                    ' Saupkiho is only 8 wide here, so every later field starts 3 positions before
                    ' its counterpart in 065 (Jongbl at 97 instead of 100, the remark at 228
                    ' instead of 231).
                    Case "064"
                        NewDate = Trim(HMid(LineRec, 9, 8))
                        JupsuNo = Trim(HMid(LineRec, 17, 7))
                        Chilyun = Trim(HMid(LineRec, 24, 3))
                        Yeonno = Trim(HMid(LineRec, 27, 10))
                        Jilyun = Trim(HMid(LineRec, 37, 6))
                        Milyun = Trim(HMid(LineRec, 43, 5))
                        Jungsan = Trim(HMid(LineRec, 48, 1))
                        Suname = Trim(HMid(LineRec, 49, 20))
                        PIBONAME = Trim(HMid(LineRec, 69, 20))
                        Saupkiho = Trim(HMid(LineRec, 89, 8))
                        Jongbl = Trim(HMid(LineRec, 97, 20))
                        BonGubun = Trim(HMid(LineRec, 117, 1))
                        SwhanKumak = Trim(HMid(LineRec, 118, 10))
                        SaddKumak = Trim(HMid(LineRec, 128, 10))
                        SchungKumak = Trim(HMid(LineRec, 138, 10))
                        SbChung = Trim(HMid(LineRec, 148, 10))
                        SsimsaKumak = Trim(HMid(LineRec, 158, 10))
                        JwhanKumak = Trim(HMid(LineRec, 168, 10))
                        JaddKumak = Trim(HMid(LineRec, 178, 10))
                        JchungKumak = Trim(HMid(LineRec, 188, 10))
                        JbChung = Trim(HMid(LineRec, 198, 10))
                        JungsanKumak = Trim(HMid(LineRec, 208, 10))
                        JungsanChaek = Trim(HMid(LineRec, 218, 10))
                        Bigo = Trim(HMid(LineRec, 228, 1750))
                    ' Has no PIBONAME field: Saupkiho begins at 69, where PIBONAME begins in later
                    ' layouts, and PIBONAME is set to empty at the end of the branch.
                    Case "063"
                        NewDate = Trim(HMid(LineRec, 9, 8))
                        JupsuNo = Trim(HMid(LineRec, 17, 7))
                        Chilyun = Trim(HMid(LineRec, 24, 3))
                        Yeonno = Trim(HMid(LineRec, 27, 10))
                        Jilyun = Trim(HMid(LineRec, 37, 6))
                        Milyun = Trim(HMid(LineRec, 43, 5))
                        Jungsan = Trim(HMid(LineRec, 48, 1))
                        Suname = Trim(HMid(LineRec, 49, 20))
                        Saupkiho = Trim(HMid(LineRec, 69, 8))
                        Jongbl = Trim(HMid(LineRec, 77, 20))
                        BonGubun = Trim(HMid(LineRec, 97, 1))
                        SwhanKumak = Trim(HMid(LineRec, 98, 10))
                        SaddKumak = Trim(HMid(LineRec, 108, 10))
                        SchungKumak = Trim(HMid(LineRec, 118, 10))
                        SbChung = Trim(HMid(LineRec, 128, 10))
                        SsimsaKumak = Trim(HMid(LineRec, 138, 10))
                        JwhanKumak = Trim(HMid(LineRec, 148, 10))
                        JaddKumak = Trim(HMid(LineRec, 158, 10))
                        JchungKumak = Trim(HMid(LineRec, 168, 10))
                        JbChung = Trim(HMid(LineRec, 178, 10))
                        JungsanKumak = Trim(HMid(LineRec, 188, 10))
                        JungsanChaek = Trim(HMid(LineRec, 198, 10))
                        Bigo = Trim(HMid(LineRec, 208, 1750))
                        PIBONAME = ""
                End Select
                '금액이상한것
                If IsNumeric(SwhanKumak) = False Then
                    ' Any amount that is blank, holds non-numeric text, or was never read for this
                    ' layout becomes "0", so every numeric column receives a number. The two flag
                    ' fields are not checked; they are stored as text.
                    SwhanKumak = "0"
                End If
                If IsNumeric(SaddKumak) = False Then
                    SaddKumak = "0"
                End If
                If IsNumeric(SchungKumak) = False Then
                    SchungKumak = "0"
                End If
                If IsNumeric(SbChung) = False Then
                    SbChung = "0"
                End If
                If IsNumeric(SsimsaKumak) = False Then
                    SsimsaKumak = "0"
                End If
                If IsNumeric(JwhanKumak) = False Then
                    JwhanKumak = "0"
                End If
                If IsNumeric(JaddKumak) = False Then
                    JaddKumak = "0"
                End If
                If IsNumeric(JchungKumak) = False Then
                    JchungKumak = "0"
                End If
                If IsNumeric(JbChung) = False Then
                    JbChung = "0"
                End If
                If IsNumeric(JungsanKumak) = False Then
                    JungsanKumak = "0"
                End If
                If IsNumeric(JungsanChaek) = False Then
                    JungsanChaek = "0"
                End If
                If IsNumeric(SBHBON) = False Then
                    SBHBON = "0"
                End If
                If IsNumeric(JBHBON) = False Then
                    JBHBON = "0"
                End If
                If IsNumeric(SwtBon1) = False Then
                    SwtBon1 = "0"
                End If
                If IsNumeric(JwtBon1) = False Then
                    JwtBon1 = "0"
                End If


                ' The remark passes through GetStr before escaping, so the escaping below applies
                ' to GetStr's result.
                Bigo = GetStr(Bigo, 0)

                ' REPLACE INTO, as MySQL and SQLite read it, deletes any existing row that
                ' collides with the new one on a primary or unique key and then inserts. Loading
                ' the same record again therefore overwrites the row instead of failing.
                JData = " REPLACE INTO f0703 "
                ' Values are matched to columns by position only, and variable and column names do
                ' not line up one to one. Jungsan goes to f0703_gubun, Jongbl to f0703_jungno and
                ' BonGubun to f0703_jongbl. SBHBON and JBHBON go to the bhbonminus columns, and
                ' SwtBon1 and JwtBon1 to the whankumak2 columns. Adding or moving a column means
                ' changing both lists in the same order.
                JData = JData & " ( f0703_jchasu, f0703_tymd, f0703_jupsuno, f0703_chilyun, f0703_yeonno, f0703_jilyun, f0703_milyun, f0703_gubun, f0703_suname, f0703_saupkiho, f0703_jungno, "
                JData = JData & " f0703_jongbl, f0703_swhankumak, f0703_saddkumak, f0703_schungkumak, f0703_sbchung, f0703_ssimsakumak, f0703_jwhankumak, f0703_jaddkumak, f0703_jchungkumak, f0703_jbchung, "
                JData = JData & " f0703_jungsankumak, f0703_jungsanchaek, f0703_bigo, f0703_piboname, f0703_sgongsang, f0703_jgongsang, f0703_sbhbonminus, f0703_jbhbonminus , f0703_swhankumak2, f0703_jwhankumak2) "
                JData = JData & " VALUES ( "
                ' Text fields are wrapped in single quotes after F0703SqlText escaping. Amounts go
                ' in unquoted through F0703SqlNumber. The two flags are quoted text even though
                ' they default to "0".
                JData = JData & " '" & F0703SqlText(Record) & "', '" & F0703SqlText(NewDate) & "', '" & F0703SqlText(JupsuNo) & "', '" & F0703SqlText(Chilyun) & "', '" & F0703SqlText(Yeonno) & "', '" & F0703SqlText(Jilyun) & "', '" & F0703SqlText(Milyun) & "', '" & F0703SqlText(Jungsan) & "', '" & F0703SqlText(Suname) & "', "
                JData = JData & " '" & F0703SqlText(Saupkiho) & "', '" & F0703SqlText(Jongbl) & "', '" & F0703SqlText(BonGubun) & "', " & F0703SqlNumber(SwhanKumak) & ", " & F0703SqlNumber(SaddKumak) & ", " & F0703SqlNumber(SchungKumak) & ", " & F0703SqlNumber(SbChung) & ", " & F0703SqlNumber(SsimsaKumak) & ", " & F0703SqlNumber(JwhanKumak) & ", "
                JData = JData & " " & F0703SqlNumber(JaddKumak) & ", " & F0703SqlNumber(JchungKumak) & ", " & F0703SqlNumber(JbChung) & ", " & F0703SqlNumber(JungsanKumak) & ", " & F0703SqlNumber(JungsanChaek) & ", '" & F0703SqlText(Bigo) & "', '" & F0703SqlText(PIBONAME) & "', '" & F0703SqlText(Sgongsang) & "', "
                JData = JData & " '" & F0703SqlText(Jgongsang) & "', " & F0703SqlNumber(SBHBON) & ", " & F0703SqlNumber(JBHBON) & ",  " & F0703SqlNumber(SwtBon1) & ", " & F0703SqlNumber(JwtBon1) & " ) "

                ' The finished statement runs once per record through My_EXECUTE on myCon, with
                ' WSREC.DBDir passed along.
                My_EXECUTE(myCon, JData, WSREC.DBDir)
        End Select

    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal; Nothing becomes an empty string.
    ''' Backslashes are doubled because servers such as MySQL treat them as escapes inside strings,
    ''' where a trailing backslash would otherwise swallow the closing quote. Quotes are doubled so
    ''' they stay text. Example: a\b'c becomes a\\b''c.
    ''' </summary>
    Private Function F0703SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns a value into an unquoted numeric literal; Nothing, or anything IsNumeric rejects,
    ''' becomes 0. Otherwise the text is parsed as a Double and written back in round-trip format
    ''' under the invariant culture. Leading zeros and padding vanish and the decimal separator is
    ''' always a dot, so "0000012500" gives 12500 and "-300" gives -300.
    ''' </summary>
    Private Function F0703SqlNumber(value As String) As String
        If value Is Nothing OrElse IsNumeric(value) = False Then Return "0"
        Return CDbl(value).ToString("R", CultureInfo.InvariantCulture)
    End Function

#End Region
End Class
