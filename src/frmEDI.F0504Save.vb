' Turns one fixed-width text record into a row of table f0504, choosing the field layout from a
' version code that is looked up by the record's leading key fields. F0504Save reads four key
' fields and asks F050VersionCheck for the code. It then slices the rest of the line at that
' layout's offsets, scales and defaults the numeric fields, and writes one REPLACE INTO statement
' through My_EXECUTE on myCon. Dup and svKey are passed by reference and carry state from one call
' to the next, so the caller must feed a file's lines in order and keep both variables alive
' across them; consecutive lines that share the nine-field key get a rising sequence number.
Imports cspModCommon.modCommon
Imports cspVarSetup.VarSetup
Imports cspModels.Views
Imports FarPoint.Win.Spread.CellType
Imports cspCalculate.calculate
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports cspModComSpread.modComSpread
Imports DevExpress.Utils.KeyTip
Imports FarPoint.CalcEngine
Imports DevExpress.Utils.Drawing

Partial Public Class frmEDI
    Inherits Form

    ''' <summary>
    ''' LineRec is one record line, and Dup and svKey belong to the caller and are updated here.
    ''' When the version lookup returns a blank code, nothing is parsed or written and neither
    ''' argument changes. For a line whose key equals svKey, Dup goes up by one; for any other key,
    ''' Dup restarts at 1 and svKey takes the new key.
    ''' </summary>
    Private Sub F0504Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        ' Every field is held as a String, amounts included, so the later assignments of 0 store
        ' the text "0".
        Dim SL_f0504_jchasu As String = ""
        Dim SL_f0504_tymd As String = ""
        Dim SL_f0504_jupsuno As String = ""
        Dim SL_f0504_chilyun As String = ""
        Dim SL_f0504_yeonno As String = ""
        Dim SL_f0504_jilyun As String = ""
        Dim SL_f0504_milyun As String = ""
        Dim SL_f0504_hcode As String = ""
        Dim SL_f0504_julno As String = ""
        Dim SL_f0504_ssayu As String = ""
        Dim SL_f0504_sgasan As String = ""
        Dim SL_f0504_sycode As String = ""
        Dim SL_f0504_sdanga As String = ""
        Dim SL_f0504_silto As String = ""
        Dim SL_f0504_schongto As String = ""
        Dim SL_f0504_sjokumak As String = ""
        Dim SL_f0504_simsakumak As String = ""
        Dim SL_f0504_sgungeo As String = ""
        Dim SL_f0504_jsayu As String = ""
        Dim SL_f0504_jycode As String = ""
        Dim SL_f0504_jdanga As String = ""
        Dim SL_f0504_jilto As String = ""
        Dim SL_f0504_jchongto As String = ""
        Dim SL_f0504_jjokumak As String = ""
        Dim SL_f0504_jungsankumak As String = ""
        Dim SL_f0504_bigo As String = ""
        Dim SL_f0504_shtoyak As String = ""
        Dim SL_f0504_jhtoyak As String = ""
        Dim SL_f0504_ssebusayu As String = ""
        Dim SL_f0504_jsebusayu As String = ""
        Dim SL_f0504_smdanga As String = ""
        Dim SL_f0504_sdrugmargin As String = ""
        Dim SL_f0504_sjdrugmargin As String = ""
        Dim SL_f0504_jmdanga As String = ""
        Dim SL_f0504_jidrugmargin As String = ""
        Dim SL_f0504_jjdrugmargin As String = ""

        Dim VerCode As String = ""
        Dim SqlStmt As String = ""
        Dim NowKey As String = ""
        ' Doubles each backslash and each single quote so that a value stays inside its
        ' single-quoted SQL literal on a server that treats backslash as an escape character; for
        ' example a\b'c becomes a\\b''c. Only the quoted text fields go through it, and the
        ' numeric fields are written bare.
        Dim SqlText As Func(Of String, String) = Function(v) Replace(Replace(v, "\", "\\"), "'", "''")

        ' These four fields sit at the same offsets in every layout, so they can be read before
        ' the version is known, and they are the lookup arguments for F050VersionCheck. Offsets
        ' run contiguously: each start is the previous start plus its width, as in 1+8=9, 9+8=17,
        ' 17+7=24 and 24+3=27.
        SL_f0504_jchasu = Trim(HLeft(LineRec, 8))
        SL_f0504_tymd = Trim(HMid(LineRec, 9, 8))
        SL_f0504_jupsuno = Trim(HMid(LineRec, 17, 7))
        SL_f0504_chilyun = Trim(HMid(LineRec, 24, 3))

        ' A blank result skips the whole save for this line, leaving the table, Dup and svKey
        ' untouched.
        VerCode = F050VersionCheck(SL_f0504_jchasu, SL_f0504_tymd, SL_f0504_jupsuno, SL_f0504_chilyun)

        If Trim(VerCode) <> "" Then
            ' Gives a value to fields that some layouts do not carry: 0 for amounts and blank for
            ' codes. Layouts 080 and older have no hcode, 063 to 066 have no sebusayu fields,
            ' 063/064 have no shtoyak or jhtoyak, and 063 to 069 have no mdanga or drug-margin
            ' fields. For those layouts these defaults are what reaches the table.
            SL_f0504_sdanga = 0
            SL_f0504_silto = 0
            SL_f0504_shtoyak = 0
            SL_f0504_jdanga = 0
            SL_f0504_jilto = 0
            SL_f0504_jhtoyak = 0
            SL_f0504_ssebusayu = ""
            SL_f0504_jsebusayu = ""
            SL_f0504_smdanga = 0
            SL_f0504_sdrugmargin = 0
            SL_f0504_jmdanga = 0
            SL_f0504_jidrugmargin = 0
            SL_f0504_jjdrugmargin = 0
            SL_f0504_hcode = ""

            ' VerCode is compared as text, and the clauses are tried from top to bottom with the
            ' first match winning. Every exact code listed below sorts before "091", so none of
            ' them collides with the first clause. A code that matches no clause, such as "070",
            ' keeps only the four leading fields and the defaults above, and the row is still
            ' written with the other key parts blank.
            Select Case Trim(VerCode)
                ' Because the comparison is on text, "092", "099" and "100" all land here, but
                ' "09" does not, since it sorts before "091". This is the widest layout: both unit
                ' prices (sdanga at 68, jdanga at 164) are 12 wide, which shifts every later field
                ' two positions to the right of the 082–089 layout, so silto starts at 80 here and
                ' at 78 there.
                Case Is >= "091"
                    SL_f0504_tymd = Trim(HMid(LineRec, 9, 8))
                    SL_f0504_jupsuno = Trim(HMid(LineRec, 17, 7))
                    SL_f0504_chilyun = Trim(HMid(LineRec, 24, 3))
                    SL_f0504_yeonno = Trim(HMid(LineRec, 27, 10))
                    SL_f0504_jilyun = Trim(HMid(LineRec, 37, 6))
                    SL_f0504_milyun = Trim(HMid(LineRec, 43, 5))
                    ' hcode occupies two positions at 48 only in layouts 081 and later, and julno
                    ' follows it at 50.
                    SL_f0504_hcode = Trim(HMid(LineRec, 48, 2))
                    SL_f0504_julno = Trim(HMid(LineRec, 50, 4))
                    SL_f0504_ssayu = Trim(HMid(LineRec, 54, 2))
                    SL_f0504_ssebusayu = Trim(HMid(LineRec, 56, 2))
                    SL_f0504_sgasan = Trim(HMid(LineRec, 58, 1))
                    SL_f0504_sycode = Trim(HMid(LineRec, 59, 9))
                    SL_f0504_sdanga = Trim(HMid(LineRec, 68, 12))
                    SL_f0504_silto = Trim(HMid(LineRec, 80, 7))
                    SL_f0504_schongto = Trim(HMid(LineRec, 87, 3))
                    SL_f0504_shtoyak = Trim(HMid(LineRec, 90, 9))
                    SL_f0504_sjokumak = Trim(HMid(LineRec, 99, 10))
                    SL_f0504_simsakumak = Trim(HMid(LineRec, 109, 10))
                    SL_f0504_smdanga = Trim(HMid(LineRec, 119, 10))
                    SL_f0504_sdrugmargin = Trim(HMid(LineRec, 129, 10))
                    SL_f0504_sjdrugmargin = Trim(HMid(LineRec, 139, 10))
                    SL_f0504_sgungeo = Trim(HMid(LineRec, 149, 2))
                    SL_f0504_jsayu = Trim(HMid(LineRec, 151, 2))
                    SL_f0504_jsebusayu = Trim(HMid(LineRec, 153, 2))
                    SL_f0504_jycode = Trim(HMid(LineRec, 155, 9))
                    SL_f0504_jdanga = Trim(HMid(LineRec, 164, 12))
                    SL_f0504_jilto = Trim(HMid(LineRec, 176, 7))
                    SL_f0504_jchongto = Trim(HMid(LineRec, 183, 3))
                    SL_f0504_jhtoyak = Trim(HMid(LineRec, 186, 9))
                    SL_f0504_jjokumak = Trim(HMid(LineRec, 195, 10))
                    SL_f0504_jungsankumak = Trim(HMid(LineRec, 205, 10))
                    SL_f0504_jmdanga = Trim(HMid(LineRec, 215, 10))
                    SL_f0504_jidrugmargin = Trim(HMid(LineRec, 225, 10))
                    SL_f0504_jjdrugmargin = Trim(HMid(LineRec, 235, 10))
                    ' The remark is the last field, read from position 245 with a width of 1750.
                    SL_f0504_bigo = Trim(HMid(LineRec, 245, 1750))

                    ' SosuGaesan runs only on values that IsNumeric accepts, so blank or garbled
                    ' fields skip it and are zeroed after the Select. In every call in this
                    ' method, the two numeric arguments add up to the width the field was read
                    ' with: 5+4=9 for these 9-wide fields, 10+2=12 for the 12-wide unit prices,
                    ' 8+2=10 for the 10-wide prices of older layouts, and 5+2=7 for 7-wide fields.
                    If IsNumeric(SL_f0504_shtoyak) Then SL_f0504_shtoyak = SosuGaesan(SL_f0504_shtoyak, 5, 4)
                    If IsNumeric(SL_f0504_jhtoyak) Then SL_f0504_jhtoyak = SosuGaesan(SL_f0504_jhtoyak, 5, 4)

                    If IsNumeric(SL_f0504_sdanga) Then SL_f0504_sdanga = SosuGaesan(SL_f0504_sdanga, 10, 2)
                    If IsNumeric(SL_f0504_jdanga) Then SL_f0504_jdanga = SosuGaesan(SL_f0504_jdanga, 10, 2)

                ' The field order matches the newest layout, but the unit prices are 10 wide (read
                ' at 68 and 162) and are scaled with 8 and 2 instead of 10 and 2.
                Case "082", "083", "085", "089"
                    SL_f0504_tymd = Trim(HMid(LineRec, 9, 8))
                    SL_f0504_jupsuno = Trim(HMid(LineRec, 17, 7))
                    SL_f0504_chilyun = Trim(HMid(LineRec, 24, 3))
                    SL_f0504_yeonno = Trim(HMid(LineRec, 27, 10))
                    SL_f0504_jilyun = Trim(HMid(LineRec, 37, 6))
                    SL_f0504_milyun = Trim(HMid(LineRec, 43, 5))
                    SL_f0504_hcode = Trim(HMid(LineRec, 48, 2))
                    SL_f0504_julno = Trim(HMid(LineRec, 50, 4))
                    SL_f0504_ssayu = Trim(HMid(LineRec, 54, 2))
                    SL_f0504_ssebusayu = Trim(HMid(LineRec, 56, 2))
                    SL_f0504_sgasan = Trim(HMid(LineRec, 58, 1))
                    SL_f0504_sycode = Trim(HMid(LineRec, 59, 9))
                    SL_f0504_sdanga = Trim(HMid(LineRec, 68, 10))
                    SL_f0504_silto = Trim(HMid(LineRec, 78, 7))
                    SL_f0504_schongto = Trim(HMid(LineRec, 85, 3))
                    SL_f0504_shtoyak = Trim(HMid(LineRec, 88, 9))
                    SL_f0504_sjokumak = Trim(HMid(LineRec, 97, 10))
                    SL_f0504_simsakumak = Trim(HMid(LineRec, 107, 10))
                    SL_f0504_smdanga = Trim(HMid(LineRec, 117, 10))
                    SL_f0504_sdrugmargin = Trim(HMid(LineRec, 127, 10))
                    SL_f0504_sjdrugmargin = Trim(HMid(LineRec, 137, 10))
                    SL_f0504_sgungeo = Trim(HMid(LineRec, 147, 2))
                    SL_f0504_jsayu = Trim(HMid(LineRec, 149, 2))
                    SL_f0504_jsebusayu = Trim(HMid(LineRec, 151, 2))
                    SL_f0504_jycode = Trim(HMid(LineRec, 153, 9))
                    SL_f0504_jdanga = Trim(HMid(LineRec, 162, 10))
                    SL_f0504_jilto = Trim(HMid(LineRec, 172, 7))
                    SL_f0504_jchongto = Trim(HMid(LineRec, 179, 3))
                    SL_f0504_jhtoyak = Trim(HMid(LineRec, 182, 9))
                    SL_f0504_jjokumak = Trim(HMid(LineRec, 191, 10))
                    SL_f0504_jungsankumak = Trim(HMid(LineRec, 201, 10))
                    SL_f0504_jmdanga = Trim(HMid(LineRec, 211, 10))
                    SL_f0504_jidrugmargin = Trim(HMid(LineRec, 221, 10))
                    SL_f0504_jjdrugmargin = Trim(HMid(LineRec, 231, 10))
                    SL_f0504_bigo = Trim(HMid(LineRec, 241, 1750))

                    If IsNumeric(SL_f0504_shtoyak) Then SL_f0504_shtoyak = SosuGaesan(SL_f0504_shtoyak, 5, 4)
                    If IsNumeric(SL_f0504_jhtoyak) Then SL_f0504_jhtoyak = SosuGaesan(SL_f0504_jhtoyak, 5, 4)

                    If IsNumeric(SL_f0504_sdanga) Then SL_f0504_sdanga = SosuGaesan(SL_f0504_sdanga, 8, 2)
                    If IsNumeric(SL_f0504_jdanga) Then SL_f0504_jdanga = SosuGaesan(SL_f0504_jdanga, 8, 2)

                ' Layout 081 matches 082–089 up to shtoyak, which is 7 wide here and is scaled
                ' with 5 and 2 instead of 5 and 4. Every field after it therefore starts two
                ' positions earlier, for example sjokumak at 95 instead of 97.
                Case "081"
                    SL_f0504_tymd = Trim(HMid(LineRec, 9, 8))
                    SL_f0504_jupsuno = Trim(HMid(LineRec, 17, 7))
                    SL_f0504_chilyun = Trim(HMid(LineRec, 24, 3))
                    SL_f0504_yeonno = Trim(HMid(LineRec, 27, 10))
                    SL_f0504_jilyun = Trim(HMid(LineRec, 37, 6))
                    SL_f0504_milyun = Trim(HMid(LineRec, 43, 5))
                    SL_f0504_hcode = Trim(HMid(LineRec, 48, 2))
                    SL_f0504_julno = Trim(HMid(LineRec, 50, 4))
                    SL_f0504_ssayu = Trim(HMid(LineRec, 54, 2))
                    SL_f0504_ssebusayu = Trim(HMid(LineRec, 56, 2))
                    SL_f0504_sgasan = Trim(HMid(LineRec, 58, 1))
                    SL_f0504_sycode = Trim(HMid(LineRec, 59, 9))
                    SL_f0504_sdanga = Trim(HMid(LineRec, 68, 10))
                    SL_f0504_silto = Trim(HMid(LineRec, 78, 7))
                    SL_f0504_schongto = Trim(HMid(LineRec, 85, 3))
                    SL_f0504_shtoyak = Trim(HMid(LineRec, 88, 7))
                    SL_f0504_sjokumak = Trim(HMid(LineRec, 95, 10))
                    SL_f0504_simsakumak = Trim(HMid(LineRec, 105, 10))
                    SL_f0504_smdanga = Trim(HMid(LineRec, 115, 10))
                    SL_f0504_sdrugmargin = Trim(HMid(LineRec, 125, 10))
                    SL_f0504_sjdrugmargin = Trim(HMid(LineRec, 135, 10))
                    SL_f0504_sgungeo = Trim(HMid(LineRec, 145, 2))
                    SL_f0504_jsayu = Trim(HMid(LineRec, 147, 2))
                    SL_f0504_jsebusayu = Trim(HMid(LineRec, 149, 2))
                    SL_f0504_jycode = Trim(HMid(LineRec, 151, 9))
                    SL_f0504_jdanga = Trim(HMid(LineRec, 160, 10))
                    SL_f0504_jilto = Trim(HMid(LineRec, 170, 7))
                    SL_f0504_jchongto = Trim(HMid(LineRec, 177, 3))
                    SL_f0504_jhtoyak = Trim(HMid(LineRec, 180, 7))
                    SL_f0504_jjokumak = Trim(HMid(LineRec, 187, 10))
                    SL_f0504_jungsankumak = Trim(HMid(LineRec, 197, 10))
                    SL_f0504_jmdanga = Trim(HMid(LineRec, 207, 10))
                    SL_f0504_jidrugmargin = Trim(HMid(LineRec, 217, 10))
                    SL_f0504_jjdrugmargin = Trim(HMid(LineRec, 227, 10))
                    SL_f0504_bigo = Trim(HMid(LineRec, 237, 1750))

                    If IsNumeric(SL_f0504_shtoyak) Then SL_f0504_shtoyak = SosuGaesan(SL_f0504_shtoyak, 5, 2)
                    If IsNumeric(SL_f0504_jhtoyak) Then SL_f0504_jhtoyak = SosuGaesan(SL_f0504_jhtoyak, 5, 2)

                    If IsNumeric(SL_f0504_sdanga) Then SL_f0504_sdanga = SosuGaesan(SL_f0504_sdanga, 8, 2)
                    If IsNumeric(SL_f0504_jdanga) Then SL_f0504_jdanga = SosuGaesan(SL_f0504_jdanga, 8, 2)

                ' Layout 080 has no hcode, so hcode keeps its blank default and julno moves up to
                ' position 48. Everything after it starts two positions earlier than in 081, for
                ' example sdanga at 66 instead of 68.
                Case "080"
                    SL_f0504_tymd = Trim(HMid(LineRec, 9, 8))
                    SL_f0504_jupsuno = Trim(HMid(LineRec, 17, 7))
                    SL_f0504_chilyun = Trim(HMid(LineRec, 24, 3))
                    SL_f0504_yeonno = Trim(HMid(LineRec, 27, 10))
                    SL_f0504_jilyun = Trim(HMid(LineRec, 37, 6))
                    SL_f0504_milyun = Trim(HMid(LineRec, 43, 5))
                    SL_f0504_julno = Trim(HMid(LineRec, 48, 4))
                    SL_f0504_ssayu = Trim(HMid(LineRec, 52, 2))
                    SL_f0504_ssebusayu = Trim(HMid(LineRec, 54, 2))
                    SL_f0504_sgasan = Trim(HMid(LineRec, 56, 1))
                    SL_f0504_sycode = Trim(HMid(LineRec, 57, 9))
                    SL_f0504_sdanga = Trim(HMid(LineRec, 66, 10))
                    SL_f0504_silto = Trim(HMid(LineRec, 76, 7))
                    SL_f0504_schongto = Trim(HMid(LineRec, 83, 3))
                    SL_f0504_shtoyak = Trim(HMid(LineRec, 86, 7))
                    SL_f0504_sjokumak = Trim(HMid(LineRec, 93, 10))
                    SL_f0504_simsakumak = Trim(HMid(LineRec, 103, 10))
                    SL_f0504_smdanga = Trim(HMid(LineRec, 113, 10))
                    SL_f0504_sdrugmargin = Trim(HMid(LineRec, 123, 10))
                    SL_f0504_sjdrugmargin = Trim(HMid(LineRec, 133, 10))
                    SL_f0504_sgungeo = Trim(HMid(LineRec, 143, 2))
                    SL_f0504_jsayu = Trim(HMid(LineRec, 145, 2))
                    SL_f0504_jsebusayu = Trim(HMid(LineRec, 147, 2))
                    SL_f0504_jycode = Trim(HMid(LineRec, 149, 9))
                    SL_f0504_jdanga = Trim(HMid(LineRec, 158, 10))
                    SL_f0504_jilto = Trim(HMid(LineRec, 168, 7))
                    SL_f0504_jchongto = Trim(HMid(LineRec, 175, 3))
                    SL_f0504_jhtoyak = Trim(HMid(LineRec, 178, 7))
                    SL_f0504_jjokumak = Trim(HMid(LineRec, 185, 10))
                    SL_f0504_jungsankumak = Trim(HMid(LineRec, 195, 10))
                    SL_f0504_jmdanga = Trim(HMid(LineRec, 205, 10))
                    SL_f0504_jidrugmargin = Trim(HMid(LineRec, 215, 10))
                    SL_f0504_jjdrugmargin = Trim(HMid(LineRec, 225, 10))
                    SL_f0504_bigo = Trim(HMid(LineRec, 235, 1750))

                    If IsNumeric(SL_f0504_shtoyak) Then SL_f0504_shtoyak = SosuGaesan(SL_f0504_shtoyak, 5, 2)
                    If IsNumeric(SL_f0504_jhtoyak) Then SL_f0504_jhtoyak = SosuGaesan(SL_f0504_jhtoyak, 5, 2)

                    If IsNumeric(SL_f0504_sdanga) Then SL_f0504_sdanga = SosuGaesan(SL_f0504_sdanga, 8, 2)
                    If IsNumeric(SL_f0504_jdanga) Then SL_f0504_jdanga = SosuGaesan(SL_f0504_jdanga, 8, 2)

                ' These layouts lack the mdanga and drug-margin fields, so sgungeo comes straight
                ' after simsakumak at 113 (103+10), and those six fields keep their zero defaults.
                Case "067", "068", "069"
                    SL_f0504_tymd = Trim(HMid(LineRec, 9, 8))
                    SL_f0504_jupsuno = Trim(HMid(LineRec, 17, 7))
                    SL_f0504_chilyun = Trim(HMid(LineRec, 24, 3))
                    SL_f0504_yeonno = Trim(HMid(LineRec, 27, 10))
                    SL_f0504_jilyun = Trim(HMid(LineRec, 37, 6))
                    SL_f0504_milyun = Trim(HMid(LineRec, 43, 5))
                    SL_f0504_julno = Trim(HMid(LineRec, 48, 4))
                    SL_f0504_ssayu = Trim(HMid(LineRec, 52, 2))
                    SL_f0504_ssebusayu = Trim(HMid(LineRec, 54, 2))
                    SL_f0504_sgasan = Trim(HMid(LineRec, 56, 1))
                    SL_f0504_sycode = Trim(HMid(LineRec, 57, 9))
                    SL_f0504_sdanga = Trim(HMid(LineRec, 66, 10))
                    SL_f0504_silto = Trim(HMid(LineRec, 76, 7))
                    SL_f0504_schongto = Trim(HMid(LineRec, 83, 3))
                    SL_f0504_shtoyak = Trim(HMid(LineRec, 86, 7))
                    SL_f0504_sjokumak = Trim(HMid(LineRec, 93, 10))
                    SL_f0504_simsakumak = Trim(HMid(LineRec, 103, 10))
                    SL_f0504_sgungeo = Trim(HMid(LineRec, 113, 2))
                    SL_f0504_jsayu = Trim(HMid(LineRec, 115, 2))
                    SL_f0504_jsebusayu = Trim(HMid(LineRec, 117, 2))
                    SL_f0504_jycode = Trim(HMid(LineRec, 119, 9))
                    SL_f0504_jdanga = Trim(HMid(LineRec, 128, 10))
                    SL_f0504_jilto = Trim(HMid(LineRec, 138, 7))
                    SL_f0504_jchongto = Trim(HMid(LineRec, 145, 3))
                    SL_f0504_jhtoyak = Trim(HMid(LineRec, 148, 7))
                    SL_f0504_jjokumak = Trim(HMid(LineRec, 155, 10))
                    SL_f0504_jungsankumak = Trim(HMid(LineRec, 165, 10))
                    SL_f0504_bigo = Trim(HMid(LineRec, 175, 1750))

                    If IsNumeric(SL_f0504_shtoyak) Then SL_f0504_shtoyak = SosuGaesan(SL_f0504_shtoyak, 5, 2)
                    If IsNumeric(SL_f0504_jhtoyak) Then SL_f0504_jhtoyak = SosuGaesan(SL_f0504_jhtoyak, 5, 2)

                    If IsNumeric(SL_f0504_sdanga) Then SL_f0504_sdanga = SosuGaesan(SL_f0504_sdanga, 8, 2)
                    If IsNumeric(SL_f0504_jdanga) Then SL_f0504_jdanga = SosuGaesan(SL_f0504_jdanga, 8, 2)

                ' Layouts 065 and 066 also lack both sebusayu fields, so sgasan moves from 56 to
                ' 54 and each later field starts two positions earlier than in 067–069.
                Case "065", "066"
                    SL_f0504_tymd = Trim(HMid(LineRec, 9, 8))
                    SL_f0504_jupsuno = Trim(HMid(LineRec, 17, 7))
                    SL_f0504_chilyun = Trim(HMid(LineRec, 24, 3))
                    SL_f0504_yeonno = Trim(HMid(LineRec, 27, 10))
                    SL_f0504_jilyun = Trim(HMid(LineRec, 37, 6))
                    SL_f0504_milyun = Trim(HMid(LineRec, 43, 5))
                    SL_f0504_julno = Trim(HMid(LineRec, 48, 4))
                    SL_f0504_ssayu = Trim(HMid(LineRec, 52, 2))
                    SL_f0504_sgasan = Trim(HMid(LineRec, 54, 1))
                    SL_f0504_sycode = Trim(HMid(LineRec, 55, 9))
                    SL_f0504_sdanga = Trim(HMid(LineRec, 64, 10))
                    SL_f0504_silto = Trim(HMid(LineRec, 74, 7))
                    SL_f0504_schongto = Trim(HMid(LineRec, 81, 3))
                    SL_f0504_shtoyak = Trim(HMid(LineRec, 84, 7))
                    SL_f0504_sjokumak = Trim(HMid(LineRec, 91, 10))
                    SL_f0504_simsakumak = Trim(HMid(LineRec, 101, 10))
                    SL_f0504_sgungeo = Trim(HMid(LineRec, 111, 2))
                    SL_f0504_jsayu = Trim(HMid(LineRec, 113, 2))
                    SL_f0504_jycode = Trim(HMid(LineRec, 115, 9))
                    SL_f0504_jdanga = Trim(HMid(LineRec, 124, 10))
                    SL_f0504_jilto = Trim(HMid(LineRec, 134, 7))
                    SL_f0504_jchongto = Trim(HMid(LineRec, 141, 3))
                    SL_f0504_jhtoyak = Trim(HMid(LineRec, 144, 7))
                    SL_f0504_jjokumak = Trim(HMid(LineRec, 151, 10))
                    SL_f0504_jungsankumak = Trim(HMid(LineRec, 161, 10))
                    SL_f0504_bigo = Trim(HMid(LineRec, 171, 1750))

                    If IsNumeric(SL_f0504_shtoyak) Then SL_f0504_shtoyak = SosuGaesan(SL_f0504_shtoyak, 5, 2)
                    If IsNumeric(SL_f0504_jhtoyak) Then SL_f0504_jhtoyak = SosuGaesan(SL_f0504_jhtoyak, 5, 2)

                    If IsNumeric(SL_f0504_sdanga) Then SL_f0504_sdanga = SosuGaesan(SL_f0504_sdanga, 8, 2)
                    If IsNumeric(SL_f0504_jdanga) Then SL_f0504_jdanga = SosuGaesan(SL_f0504_jdanga, 8, 2)

                ' Layouts 063 and 064 have no shtoyak or jhtoyak field, so sjokumak comes straight
                ' after schongto at 84 (81+3).
                Case "063", "064"
                    SL_f0504_tymd = Trim(HMid(LineRec, 9, 8))
                    SL_f0504_jupsuno = Trim(HMid(LineRec, 17, 7))
                    SL_f0504_chilyun = Trim(HMid(LineRec, 24, 3))
                    SL_f0504_yeonno = Trim(HMid(LineRec, 27, 10))
                    SL_f0504_jilyun = Trim(HMid(LineRec, 37, 6))
                    SL_f0504_milyun = Trim(HMid(LineRec, 43, 5))
                    SL_f0504_julno = Trim(HMid(LineRec, 48, 4))
                    SL_f0504_ssayu = Trim(HMid(LineRec, 52, 2))
                    SL_f0504_sgasan = Trim(HMid(LineRec, 54, 1))
                    SL_f0504_sycode = Trim(HMid(LineRec, 55, 9))
                    SL_f0504_sdanga = Trim(HMid(LineRec, 64, 10))
                    SL_f0504_silto = Trim(HMid(LineRec, 74, 7))
                    SL_f0504_schongto = Trim(HMid(LineRec, 81, 3))
                    SL_f0504_sjokumak = Trim(HMid(LineRec, 84, 10))
                    SL_f0504_simsakumak = Trim(HMid(LineRec, 94, 10))
                    SL_f0504_sgungeo = Trim(HMid(LineRec, 104, 2))
                    SL_f0504_jsayu = Trim(HMid(LineRec, 106, 2))
                    SL_f0504_jycode = Trim(HMid(LineRec, 108, 9))
                    SL_f0504_jdanga = Trim(HMid(LineRec, 117, 10))
                    SL_f0504_jilto = Trim(HMid(LineRec, 127, 7))
                    SL_f0504_jchongto = Trim(HMid(LineRec, 134, 3))
                    SL_f0504_jjokumak = Trim(HMid(LineRec, 137, 10))
                    SL_f0504_jungsankumak = Trim(HMid(LineRec, 147, 10))
                    SL_f0504_bigo = Trim(HMid(LineRec, 157, 1750))

                    ' No shtoyak or jhtoyak was read in this layout, so these calls work on the
                    ' default 0 set before the Select rather than on record data.
                    If IsNumeric(SL_f0504_shtoyak) Then SL_f0504_shtoyak = SosuGaesan(SL_f0504_shtoyak, 5, 2)
                    If IsNumeric(SL_f0504_jhtoyak) Then SL_f0504_jhtoyak = SosuGaesan(SL_f0504_jhtoyak, 5, 2)

                    If IsNumeric(SL_f0504_sdanga) Then SL_f0504_sdanga = SosuGaesan(SL_f0504_sdanga, 8, 2)
                    If IsNumeric(SL_f0504_jdanga) Then SL_f0504_jdanga = SosuGaesan(SL_f0504_jdanga, 8, 2)

            End Select

            ' Val reads leading digits and gives 0 for blank text, so "12" and "012" both become
            ' "0012", "" becomes "0000" and "7a" becomes "0007". Because julno is part of NowKey
            ' and of the stored row, the key no longer depends on how the record padded this
            ' field.
            SL_f0504_julno = Format(Val(SL_f0504_julno), "0000")
            ' Any amount that IsNumeric rejects, a blank field included, becomes 0. These checks
            ' run after every scaling step, so each value that is later written without quotes is
            ' checked after its last change.
            If Not IsNumeric(SL_f0504_sdanga) Then SL_f0504_sdanga = 0
            If Not IsNumeric(SL_f0504_shtoyak) Then SL_f0504_shtoyak = 0
            If Not IsNumeric(SL_f0504_jdanga) Then SL_f0504_jdanga = 0
            If Not IsNumeric(SL_f0504_jhtoyak) Then SL_f0504_jhtoyak = 0

            ' silto and jilto are scaled here whatever the layout, with 5 and 2 matching their
            ' 7-wide field, and the check on the following line looks at the scaled result.
            If IsNumeric(SL_f0504_silto) Then SL_f0504_silto = SosuGaesan(SL_f0504_silto, 5, 2)
            If Not IsNumeric(SL_f0504_silto) Then SL_f0504_silto = 0

            ' The remaining numeric fields are not scaled; they are only set to 0 when IsNumeric
            ' rejects them.
            If Not IsNumeric(SL_f0504_schongto) Then SL_f0504_schongto = 0
            If Not IsNumeric(SL_f0504_sjokumak) Then SL_f0504_sjokumak = 0
            If Not IsNumeric(SL_f0504_simsakumak) Then SL_f0504_simsakumak = 0

            If IsNumeric(SL_f0504_jilto) Then SL_f0504_jilto = SosuGaesan(SL_f0504_jilto, 5, 2)
            If Not IsNumeric(SL_f0504_jilto) Then SL_f0504_jilto = 0
            If Not IsNumeric(SL_f0504_jchongto) Then SL_f0504_jchongto = 0
            If Not IsNumeric(SL_f0504_jjokumak) Then SL_f0504_jjokumak = 0
            If Not IsNumeric(SL_f0504_jungsankumak) Then SL_f0504_jungsankumak = 0
            If Not IsNumeric(SL_f0504_smdanga) Then SL_f0504_smdanga = 0
            If Not IsNumeric(SL_f0504_sdrugmargin) Then SL_f0504_sdrugmargin = 0
            If Not IsNumeric(SL_f0504_sjdrugmargin) Then SL_f0504_sjdrugmargin = 0
            If Not IsNumeric(SL_f0504_jmdanga) Then SL_f0504_jmdanga = 0
            If Not IsNumeric(SL_f0504_jidrugmargin) Then SL_f0504_jidrugmargin = 0
            If Not IsNumeric(SL_f0504_jjdrugmargin) Then SL_f0504_jjdrugmargin = 0

            SL_f0504_bigo = GetStr(SL_f0504_bigo, 0)

            ' The nine fields are joined in this order with no separators, and together they
            ' identify a run of consecutive lines; they are also the first nine columns written
            ' below, with the sequence number after them.
            NowKey = SL_f0504_jchasu & SL_f0504_tymd & SL_f0504_jupsuno & SL_f0504_chilyun & SL_f0504_yeonno & SL_f0504_jilyun & SL_f0504_milyun & SL_f0504_hcode & SL_f0504_julno

            ' Both sides are trimmed before the comparison. Suppose svKey is "" and Dup is 0
            ' before the first line. A line with key K1 makes Dup 1, the next K1 line makes it 2,
            ' and a K2 line resets it to 0, after which the increment makes it 1. A K1 line
            ' arriving after K2 starts again at 1, so the number counts runs of equal keys, not
            ' all lines that have that key.
            If Trim(svKey) <> Trim(NowKey) Then
                Dup = 0
                svKey = NowKey
            End If

            ' Incremented for every written line, so the first line of a run gets 1.
            Dup = Dup + 1

            ' REPLACE INTO is the MySQL form that deletes any existing row colliding on a primary
            ' or unique key before inserting, so writing the same record again overwrites the row
            ' instead of failing. The column list and the value list are matched only by position,
            ' 37 columns to 37 values, so adding or moving a column needs the same change in both
            ' lists.
            SqlStmt = " REPLACE INTO f0504 "
            SqlStmt = SqlStmt & " ( f0504_jchasu, f0504_tymd, f0504_jupsuno, f0504_chilyun, f0504_yeonno, f0504_jilyun, f0504_milyun, f0504_hcode, f0504_julno, f0504_dup, f0504_ssayu, f0504_sgasan, "
            SqlStmt = SqlStmt & " f0504_sycode, f0504_sdanga, f0504_silto, f0504_schongto, f0504_sjokumak, f0504_simsakumak, f0504_sgungeo, f0504_jsayu, f0504_jycode, f0504_jdanga, f0504_jilto, f0504_jchongto, "
            SqlStmt = SqlStmt & " f0504_jjokumak, f0504_jungsankumak, f0504_bigo, f0504_shtoyak, f0504_jhtoyak, f0504_ssebusayu, f0504_jsebusayu, f0504_smdanga, f0504_sdrugmargin, f0504_sjdrugmargin, "
            SqlStmt = SqlStmt & " f0504_jmdanga, f0504_jidrugmargin, f0504_jjdrugmargin )"

            SqlStmt = SqlStmt & " VALUES ( "
            ' The nine key fields are quoted and passed through SqlText, and Dup is written as a
            ' bare number through CStr.
            SqlStmt = SqlStmt & " '" & SqlText(SL_f0504_jchasu) & "', " &
                                "'" & SqlText(SL_f0504_tymd) & "', " &
                                "'" & SqlText(SL_f0504_jupsuno) & "', " &
                                "'" & SqlText(SL_f0504_chilyun) & "', " &
                                "'" & SqlText(SL_f0504_yeonno) & "', " &
                                "'" & SqlText(SL_f0504_jilyun) & "', " &
                                "'" & SqlText(SL_f0504_milyun) & "', " &
                                "'" & SqlText(SL_f0504_hcode) & "', " &
                                "'" & SqlText(SL_f0504_julno) & "', " &
                                CStr(Dup) & ", "

            ' Amounts are concatenated without quotes or escaping; they depend on the IsNumeric
            ' checks and zero defaults above to hold numeric text.
            SqlStmt = SqlStmt & " '" & SqlText(SL_f0504_ssayu) & "', " &
                                "'" & SqlText(SL_f0504_sgasan) & "', " &
                                "'" & SqlText(SL_f0504_sycode) & "', " &
                                "" & SL_f0504_sdanga & ", " &
                                "" & SL_f0504_silto & ", " &
                                "" & SL_f0504_schongto & ", " &
                                "" & SL_f0504_sjokumak & ", " &
                                "" & SL_f0504_simsakumak & ", " &
                                "'" & SqlText(SL_f0504_sgungeo) & "', "

            ' shtoyak and jhtoyak come after bigo here because the column list puts them there, so
            ' the value order follows the column list, not the record layout.
            SqlStmt = SqlStmt & " '" & SqlText(SL_f0504_jsayu) & "', " &
                                "'" & SqlText(SL_f0504_jycode) & "', " &
                                "" & SL_f0504_jdanga & ", " &
                                "" & SL_f0504_jilto & ", " &
                                "" & SL_f0504_jchongto & ", " &
                                "" & SL_f0504_jjokumak & ", " &
                                "" & SL_f0504_jungsankumak & ", " &
                                "'" & SqlText(SL_f0504_bigo) & "', " &
                                "" & SL_f0504_shtoyak & ", "

            SqlStmt = SqlStmt & " " & SL_f0504_jhtoyak & ", " &
                                "'" & SqlText(SL_f0504_ssebusayu) & "', " &
                                "'" & SqlText(SL_f0504_jsebusayu) & "', " &
                                "" & SL_f0504_smdanga & ", " &
                                "" & SL_f0504_sdrugmargin & ", " &
                                "" & SL_f0504_sjdrugmargin & ", " &
                                "" & SL_f0504_jmdanga & ", " &
                                "" & SL_f0504_jidrugmargin & ","

            SqlStmt = SqlStmt & " " & SL_f0504_jjdrugmargin & " ) "

            ' The statement runs on myCon, with WSREC.DBDir passed along; this is the only
            ' database call, made once for each line whose version code is not blank.
            My_EXECUTE(myCon, SqlStmt, WSREC.DBDir)

        End If

    End Sub
End Class
