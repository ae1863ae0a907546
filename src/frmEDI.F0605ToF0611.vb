Option Strict Off
Option Explicit On

Imports cspModels
Imports cspRefInterface
Imports cspControls
Imports cspModCommon.modCommon
Imports cspModComRecord
Imports cspModComSpread.modComSpread
Imports cspVarSetup.varSetup
Imports cspModComSpread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports cspCalculate.ModRefCalc
Imports cspCalculate.ModCalculate
Imports cspCalculateStructure.ModRefStructure
Imports cspDrawPrint
Imports cspRefInterface.enmGlobal
Imports System.Data.Common
Imports DevExpress.XtraEditors

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

#Region "F061 Function..."

    ''' <summary>
    ''' Parses one fixed-width line into a row of f0605. The field positions depend on the version
    ''' code that F060VersionCheck returns for the line's first eight characters (ChungguNO) and the
    ''' seven characters from position 9 (JupsuNO).
    ''' </summary>
    Private Sub F0605Save(ByVal LineRec As String)
        Dim ChungguNO As String = Trim(HLeft(LineRec, 8))
        Dim JupsuNO As String = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
        Dim McNO As String, Chilyun As String, Cnum As String, Milyun As String, JulNum As String
        Dim SutakKiho As String, SutakKumak As String, ChCode As String, BigoEtc As String
        Dim Ret As String = F060VersionCheck(ChungguNO, JupsuNO)

        ' A blank version code means no layout applies to this record, so the line is dropped
        ' without any database write.
        If Trim(Ret) = "" Then Return

        ' Version codes are compared as strings, which matches numeric order only while they stay
        ' three zero-padded digits. "060" or "089" take this layout; "059" takes the older one.
        If Trim(Ret) >= "060" Then
            JupsuNO = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
            McNO = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
            Chilyun = Trim(HMid(LineRec, 21, 3)) '실차유무 (3)
            Cnum = Trim(HMid(LineRec, 24, 10)) '차대번호 (10)
            Milyun = Trim(HMid(LineRec, 34, 5)) '밀대유무 (5)
            JulNum = Trim(HMid(LineRec, 39, 4)) '절취번호 (4)
            SutakKiho = Trim(HMid(LineRec, 43, 8)) '수탁기호 (8)
            SutakKumak = Trim(HMid(LineRec, 51, 12)) '수탁금액 (12)
            ChCode = Trim(HMid(LineRec, 63, 2)) '체크코드 (2)
            BigoEtc = Trim(HMid(LineRec, 65, 350)) '비고 (350)

        Else
            ' The older layout has no Chilyun or Cnum fields, so every later field starts earlier.
            ' For example, JulNum is three characters at 26 instead of four at 39.
            JupsuNO = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
            McNO = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
            Milyun = Trim(HMid(LineRec, 21, 5)) '밀대유무 (5)
            JulNum = Trim(HMid(LineRec, 26, 3)) '절취번호 (3)
            SutakKiho = Trim(HMid(LineRec, 29, 8)) '수탁기호 (8)
            SutakKumak = Trim(HMid(LineRec, 37, 12)) '수탁금액 (12)
            ChCode = Trim(HMid(LineRec, 49, 2)) '체크코드 (2)
            BigoEtc = Trim(HMid(LineRec, 51, 350)) '비고 (350)

            Chilyun = "" '실차유무 (3)
            ' Cnum is not in the line for this layout, so it is filled by ChungguNORead from the
            ' receipt number instead.
            Cnum = ChungguNORead(JupsuNO)
        End If

        ' A numeric Milyun is zero-padded to five digits, so "12" and "00012" both store "00012".
        ' Non-numeric text is kept as read.
        If IsNumeric(Milyun) Then Milyun = Format(Val(Milyun), "00000")
        ' Non-numeric values, blank fields included, become 0 so they remain valid literals.
        ' SutakKumak in particular is written unquoted into the VALUES list.
        If Not IsNumeric(JulNum) Then JulNum = 0
        If Not IsNumeric(SutakKumak) Then SutakKumak = 0

        ' BigoEtc goes through GetStr here and not again when the SQL is built, while the other
        ' text fields get GetStr inline.
        BigoEtc = GetStr(BigoEtc)

        ''SQL
        Dim SqlStr As String = " REPLACE INTO f0605 "
        ' REPLACE INTO overwrites any existing row whose unique key matches, so loading the same
        ' line again replaces that row instead of failing.
        SqlStr += " ( f0605_schasu, f0605_jupnum, f0605_mcnum, f0605_chilyun, f0605_cnum, f0605_milyun, f0605_julnum, f0605_sutakkiho, f0605_sutakkumak, f0605_chcode, f0605_bigo ) "
        SqlStr += " VALUES ( "
        SqlStr += " '" & GetStr(ChungguNO) & "', '" & GetStr(JupsuNO) & "', '" & GetStr(McNO) & "', '" & GetStr(Chilyun) & "', '" & GetStr(Cnum) & "', '" & GetStr(Milyun) & "', '" & JulNum & "', '" & GetStr(SutakKiho) & "', "
        SqlStr += " " & SutakKumak & ", '" & GetStr(ChCode) & "', '" & BigoEtc & "' ) "

        ' Each line becomes one separate statement, run on the shared connection myCon against
        ' WSREC.DBDir.
        My_EXECUTE(myCon, SqlStr, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Follows the same flow as F0605Save but writes f0606. It chooses among four line layouts by
    ''' version code and passes a numeric Sayu through SosuGaesan before storing it.
    ''' </summary>
    Private Sub F0606Save(ByVal LineRec As String)

        Dim ChungguNO As String = Trim(HLeft(LineRec, 8))
        Dim JupsuNO As String = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
        Dim McNO As String, Chilyun As String, Cnum As String, Milyun As String, Gubun As String
        Dim Julnum As String, Sayu As String, Johaesu As String, BigoEtc As String
        Dim Ret As String = F060VersionCheck(ChungguNO, JupsuNO)

        If Trim(Ret) = "" Then Return

        ' Gyobu is never read from the line, so every row gets 0 in the f0606_dup position.
        Dim Gyobu As Integer = 0

        ' The cases are tested in order, so "082" and later match the first one. Below "082", only
        ' the codes listed explicitly get the newer layouts; any other code, for example "070" or
        ' "059", falls to the oldest layout in Case Else.
        Select Case Trim(Ret)
            Case Is >= "082"
                JupsuNO = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
                McNO = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
                Chilyun = Trim(HMid(LineRec, 21, 3)) '실차유무 (3)
                Cnum = Trim(HMid(LineRec, 24, 10)) '차대번호 (10)
                Milyun = Trim(HMid(LineRec, 34, 5)) '밀대유무 (5)
                Gubun = Trim(HMid(LineRec, 39, 13)) '구분(13) 주파수
                Julnum = Trim(HMid(LineRec, 52, 4)) '절취번호 (4)
                Sayu = Trim(HMid(LineRec, 56, 9)) '사용연료 (9)
                Johaesu = Trim(HMid(LineRec, 65, 2)) '조해수 (2)
                BigoEtc = Trim(HMid(LineRec, 67, 1750)) '비고 (1750)

                ' In this layout Sayu is nine characters and SosuGaesan gets 5 and 4. The two
                ' middle layouts use ten characters with 8 and 2.
                If IsNumeric(Sayu) Then Sayu = SosuGaesan(Sayu, 5, 4)
            Case "065", "066", "067", "068", "069", "080", "081"
                JupsuNO = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
                McNO = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
                Chilyun = Trim(HMid(LineRec, 21, 3)) '실차유무 (3)
                Cnum = Trim(HMid(LineRec, 24, 10)) '차대번호 (10)
                Milyun = Trim(HMid(LineRec, 34, 5)) '밀대유무 (5)
                Gubun = Trim(HMid(LineRec, 39, 13)) '구분(13) 주파수
                Julnum = Trim(HMid(LineRec, 52, 4)) '절취번호 (4)
                Sayu = Trim(HMid(LineRec, 56, 10)) '사용연료 (10)
                Johaesu = Trim(HMid(LineRec, 66, 2)) '조해수 (2)
                BigoEtc = Trim(HMid(LineRec, 68, 1750)) '비고 (1750)

                If IsNumeric(Sayu) Then Sayu = SosuGaesan(Sayu, 8, 2)
            ' This layout has the same widths as the "065" group, but Johaesu and Sayu swap
            ' places: Johaesu is at 56 and Sayu at 58, instead of Sayu at 56 and Johaesu at 66.
            Case "060", "061", "062", "063", "064"

                JupsuNO = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
                McNO = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
                Chilyun = Trim(HMid(LineRec, 21, 3)) '실차유무 (3)
                Cnum = Trim(HMid(LineRec, 24, 10)) '차대번호 (10)
                Milyun = Trim(HMid(LineRec, 34, 5)) '밀대유무 (5)
                Gubun = Trim(HMid(LineRec, 39, 13)) '구분(13) 주파수
                Julnum = Trim(HMid(LineRec, 52, 4)) '절취번호 (4)
                Johaesu = Trim(HMid(LineRec, 56, 2)) '조해수 (2)
                Sayu = Trim(HMid(LineRec, 58, 10)) '사용연료 (10)
                BigoEtc = Trim(HMid(LineRec, 68, 1750)) '비고 (1750)

                If IsNumeric(Sayu) Then Sayu = SosuGaesan(Sayu, 8, 2)
            ' This is the oldest layout, as in F0605Save: no Chilyun or Cnum in the line, a
            ' three-character JulNum and a 350-character remark instead of 1750.
            Case Else

                JupsuNO = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
                McNO = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
                Milyun = Trim(HMid(LineRec, 21, 5)) '밀대유무 (5)
                Gubun = Trim(HMid(LineRec, 26, 13)) '구분 (13) 주파수
                Julnum = Trim(HMid(LineRec, 39, 3)) '절취번호 (3)
                Johaesu = Trim(HMid(LineRec, 42, 2)) '조해수 (2)
                Sayu = Trim(HMid(LineRec, 44, 10)) '사용연료 (10)
                BigoEtc = Trim(HMid(LineRec, 54, 350)) '비고 (350)

                Chilyun = "" '실차유무 (3)
                Cnum = ChungguNORead(JupsuNO)

                If IsNumeric(Sayu) Then Sayu = SosuGaesan(Sayu, 8, 2)
        End Select

        If IsNumeric(Milyun) Then Milyun = Format(Val(Milyun), "00000")
        If Not IsNumeric(Julnum) Then Julnum = 0
        ' Sayu is written unquoted, so a blank or text value is replaced by 0 to keep the
        ' statement valid.
        If Not IsNumeric(Sayu) Then Sayu = 0

        BigoEtc = GetStr(BigoEtc)

        ''SQL
        Dim SqlStr As String = " REPLACE INTO f0606 "
        ' Values are bound by position to this column list, so any change to the list must keep
        ' the VALUES order below in step.
        SqlStr += " ( f0606_schasu, f0606_jupnum, f0606_mcnum, f0606_chilyun, f0606_cnum, f0606_milyun, f0606_gyobu, f0606_julnum, f0606_dup, f0606_sayu, f0606_johaesu, f0606_bigo ) "
        SqlStr += " VALUES ( "
        SqlStr += " '" & GetStr(ChungguNO) & "', '" & GetStr(JupsuNO) & "', '" & GetStr(McNO) & "', '" & GetStr(Chilyun) & "', '" & GetStr(Cnum) & "', '" & GetStr(Milyun) & "', '" & GetStr(Gubun) & "', '" & Julnum & "', " & Gyobu & ", '" & GetStr(Johaesu) & "', "
        SqlStr += " " & Sayu & ", '" & BigoEtc & "' ) "

        My_EXECUTE(myCon, SqlStr, WSREC.DBDir)


    End Sub

    ''' <summary>
    ''' Writes one f0607 row per line. Dup and svKey are held by the caller across successive lines
    ''' and number the rows that share the same key.
    ''' </summary>
    Private Sub F0607Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)

        Dim ChungguNO As String = Trim(HLeft(LineRec, 8))
        Dim JupsuNO As String = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
        Dim Ret As String = F060VersionCheck(ChungguNO, JupsuNO)

        If Trim(Ret) = "" Then Return

        Dim SqlKey As String
        Dim McNO As String, Chilyun As String, Cnum As String, Milyun As String, Julnum As String, Gyobu As String
        Dim BigoEtc As String

        ' These defaults are what gets stored for fields that the chosen layout leaves unset or
        ' that fail the numeric checks below.
        Dim Sayu As String = ""
        Dim Danga As String = 0
        Dim Htoyak As String = 0
        Dim Ilto As String = 0
        Dim Chongto As String = 0
        Dim Kumak As String = 0

        Select Case Trim(Ret)
            ' For "091" and later, Danga is twelve characters and SosuGaesan gets 10 and 2. Every
            ' following field therefore sits two places further right than in the "089" layout.
            Case Is >= "091"
                McNO = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
                Chilyun = Trim(HMid(LineRec, 21, 3)) '실차유무 (3)
                Cnum = Trim(HMid(LineRec, 24, 10)) '차대번호 (10)
                Milyun = Trim(HMid(LineRec, 34, 5)) '밀대유무 (5)
                Julnum = Trim(HMid(LineRec, 39, 4)) '절취번호 (4)
                Gyobu = Trim(HMid(LineRec, 43, 3)) '교부 (3)
                Sayu = Trim(HMid(LineRec, 46, 9)) '사용연료 (9)
                Danga = Trim(HMid(LineRec, 55, 12)) '단가 (12)
                Htoyak = Trim(HMid(LineRec, 67, 9)) '환산약량 (9)
                Ilto = Trim(HMid(LineRec, 76, 7)) '일토상 (7)
                Chongto = Trim(HMid(LineRec, 83, 3)) '총토 (3)
                Kumak = Trim(HMid(LineRec, 86, 10)) '대체화학류 (10)
                BigoEtc = Trim(HMid(LineRec, 96, 1750)) '비고 (1750)

                If IsNumeric(Danga) Then
                    Danga = SosuGaesan(Danga, 10, 2)
                End If

            Case "089"
                McNO = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
                Chilyun = Trim(HMid(LineRec, 21, 3)) '실차유무 (3)
                Cnum = Trim(HMid(LineRec, 24, 10)) '차대번호 (10)
                Milyun = Trim(HMid(LineRec, 34, 5)) '밀대유무 (5)
                Julnum = Trim(HMid(LineRec, 39, 4)) '절취번호 (4)
                Gyobu = Trim(HMid(LineRec, 43, 3)) '교부 (3)
                Sayu = Trim(HMid(LineRec, 46, 9)) '사용연료 (9)
                Danga = Trim(HMid(LineRec, 55, 10)) '단가 (10)
                Htoyak = Trim(HMid(LineRec, 65, 9)) '환산약량 (9)
                Ilto = Trim(HMid(LineRec, 74, 7)) '일토상 (7)
                Chongto = Trim(HMid(LineRec, 81, 3)) '총토 (3)
                Kumak = Trim(HMid(LineRec, 84, 10)) '대체화학류 (10)
                BigoEtc = Trim(HMid(LineRec, 94, 1750)) '비고 (1750)

                If IsNumeric(Danga) Then
                    Danga = SosuGaesan(Danga, 8, 2)
                End If

            ' Only "089" and codes from "091" up have a layout. "090" and any older code leave the
            ' line unsaved and Dup untouched.
            Case Else
                Exit Sub
        End Select

        ' The conversions run before the zero defaults, so a non-numeric Htoyak or Ilto skips
        ' SosuGaesan and is then stored as 0.
        If IsNumeric(Htoyak) Then Htoyak = SosuGaesan(Htoyak, 5, 4)
        If IsNumeric(Ilto) Then Ilto = SosuGaesan(Ilto, 5, 2)
        If IsNumeric(Milyun) Then Milyun = Format(Val(Milyun), "00000")
        If Not IsNumeric(Julnum) Then Julnum = 0
        If Not IsNumeric(Kumak) Then Kumak = 0
        If Not IsNumeric(Danga) Then Danga = 0
        If Not IsNumeric(Ilto) Then Ilto = 0
        If Not IsNumeric(Chongto) Then Chongto = 0
        If Not IsNumeric(Htoyak) Then Htoyak = 0


        BigoEtc = GetStr(BigoEtc)

        ' The key joins the identifying fields of the line, and Dup counts consecutive lines that
        ' share it.
        SqlKey = ChungguNO & JupsuNO & McNO & Chilyun & Cnum & Milyun & Julnum
        ' Trace: three lines with key A give Dup 1, 2, 3, and a following line with key B resets
        ' to 0 and stores 1. Lines of one key that are not adjacent restart at 1, so the caller
        ' must feed lines in file order and keep passing the same variables.
        If Trim(svKey) <> Trim(SqlKey) Then Dup = 0 : svKey = SqlKey
        Dup = Dup + 1

        Dim SqlStr As String = " REPLACE INTO f0607 "
        SqlStr += " ( f0607_schasu, f0607_jupnum, f0607_mcnum, f0607_chilyun, f0607_cnum, f0607_milyun, f0607_julnum, f0607_dup, f0607_sayu, f0607_ycode, f0607_danga, f0607_htoyak, f0607_ilto, "
        SqlStr += " f0607_chongto, f0607_kumak, f0607_bigo )  "
        SqlStr += " VALUES ( "
        SqlStr += " '" & GetStr(ChungguNO) & "', '" & GetStr(JupsuNO) & "', '" & GetStr(McNO) & "', '" & GetStr(Chilyun) & "', '" & GetStr(Cnum) & "', '" & GetStr(Milyun) & "', " & Julnum & ", " & Dup & ", '" & GetStr(Gyobu) & "', '" & GetStr(Sayu) & "', "
        SqlStr += " " & Danga & ", " & Htoyak & ", " & Ilto & ", " & Chongto & ", " & Kumak & ", '" & BigoEtc & "' ) "

        My_EXECUTE(myCon, SqlStr, WSREC.DBDir)


    End Sub

    ''' <summary>
    ''' Writes f0608 rows only for version codes "089" and up. Older codes produce no row and leave
    ''' Dup and svKey as they were.
    ''' </summary>
    Private Sub F0608Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)

        Dim ChungguNO As String = Trim(HLeft(LineRec, 8))
        Dim JupsuNO As String = Trim(HMid(LineRec, 9, 7)) '접수번호(7)
        Dim Ret As String = F060VersionCheck(ChungguNO, JupsuNO)

        If Trim(Ret) = "" Then Return

        Dim SqlKey As String

        If Trim(Ret) >= "089" Then
            Dim McNO As String = Trim(HMid(LineRec, 16, 5)) '목차번호 (5)
            Dim Chilyun As String = Trim(HMid(LineRec, 21, 3)) '실차유무 (3)
            Dim Cnum As String = Trim(HMid(LineRec, 24, 10)) '차대번호 (10)
            Dim Milyun As String = Trim(HMid(LineRec, 34, 5)) '밀대유무 (5)
            Dim Gubun As String = Trim(HMid(LineRec, 39, 13)) '구분(13) 주파수
            Dim Julnum As String = Trim(HMid(LineRec, 52, 4)) '절취번호 (4)
            Dim Gyobun As String = Trim(HMid(LineRec, 56, 3)) '교부 (3)
            Dim Sayu2 As String = Trim(HMid(LineRec, 59, 9)) '사용연료 (9)
            ' Haesu2 holds the 1750-character remark, which is stored in f0608_bigo.
            Dim Haesu2 As String = Trim(HMid(LineRec, 68, 1750)) '비고 (1750)

            If IsNumeric(Sayu2) Then
                ' This uses the same SosuGaesan arguments, 5 and 4, as the newest f0606 layout,
                ' for a nine-character field.
                Sayu2 = SosuGaesan(Sayu2, 5, 4)
            End If

            If IsNumeric(Milyun) Then
                Milyun = Format(Val(Milyun), "00000")
            End If

            If Not IsNumeric(Julnum) Then
                Julnum = 0
            End If

            If Not IsNumeric(Sayu2) Then
                Sayu2 = 0
            End If

            Haesu2 = GetStr(Haesu2)

            ' Unlike F0607Save, the key also includes Gubun, so lines that differ only there start
            ' a new Dup sequence.
            SqlKey = ChungguNO & JupsuNO & McNO & Chilyun & Cnum & Milyun & Gubun & Julnum
            If Trim(svKey) <> Trim(SqlKey) Then Dup = 0 : svKey = SqlKey
            Dup = Dup + 1

            Dim SqlStr As String = " REPLACE INTO f0608 "
            SqlStr += " ( f0608_schasu, f0608_jupnum, f0608_mcnum, f0608_chilyun, f0608_cnum, f0608_milyun, f0608_gyobu, f0608_julnum, f0608_dup, f0608_sayu, f0608_haesu, f0608_bigo ) "
            SqlStr += " VALUES ( "
            SqlStr += " '" & GetStr(ChungguNO) & "', '" & GetStr(JupsuNO) & "', '" & GetStr(McNO) & "', '" & GetStr(Chilyun) & "', '" & GetStr(Cnum) & "', '" & GetStr(Milyun) & "', '" & GetStr(Gubun) & "', '" & Julnum & "', " & Dup & ", '" & GetStr(Gyobun) & "', "
            SqlStr += " " & Sayu2 & ", '" & Haesu2 & "' ) "

            My_EXECUTE(myCon, SqlStr, WSREC.DBDir)
        End If

    End Sub

    ''' <summary>
    ''' F061.1 & F061.2
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub F061FileRead()
        ' The directory value is joined directly to the file name, so EDIAcceptDIR must already
        ' end with a path separator.
        Dim FName As String = Trim(edR.EDIAcceptDIR) & "F061.1"

        ' F061.2 is loaded only when samFileLoad returns True for F061.1; each file is passed its
        ' own tag, "F0611" or "F0612".
        If samFileLoad(FName, "F0611") Then
            FName = Trim(edR.EDIAcceptDIR) & "F061.2"
            samFileLoad(FName, "F0612")
        End If


    End Sub

    ''' <summary>
    ''' Stores one F061 record in f0611. Unlike the F060 savers, it does no version check and uses a
    ''' single layout.
    ''' </summary>
    Private Sub F0611Save(ByVal LineRec As String)
        ' Blank lines are skipped before any parsing.
        If Trim(LineRec) = "" Then Return


        ' Only the first character is taken as ChungguNO; the order number starts at position 2.
        Dim ChungguNO As String = Trim(HLeft(LineRec, 1))
        Dim OrderNo As String = Trim(HMid(LineRec, 2, 8))       '오더번호 8
        Dim Prgmno As String = Trim(HMid(LineRec, 10, 4))      'Prgm # 4
        Dim PurchID As String = Trim(HMid(LineRec, 14, 8))     '구입처ID 8
        Dim InputDate As String = Trim(HMid(LineRec, 22, 8))   '입력일자 8
        Dim RecGb As String = Trim(HMid(LineRec, 30, 2))       'Record구분 2
        Dim BigoEtc As String = Trim(HMid(LineRec, 32, 1750))  '비고 1750

        ' No column list is given, so the values must follow the table's own column order. That
        ' order is OrderNo, PurchID, Prgmno, InputDate, ChungguNO, RecGb, remark, which differs
        ' from the order of fields in the line.
        Dim SqlStr As String = " REPLACE INTO f0611 VALUES ( "
        SqlStr += " '" & GetStr(OrderNo) & "', '" & GetStr(PurchID) & "', '" & GetStr(Prgmno) & "', '" & GetStr(InputDate) & "', "
        SqlStr += " '" & GetStr(ChungguNO) & "', '" & GetStr(RecGb) & "', '" & GetStr(BigoEtc) & "' ) "

        My_EXECUTE(myCon, SqlStr, WSREC.DBDir)

    End Sub


#End Region


End Class
