Imports cspModels
Imports cspModCommon
Imports cspVarSetup.VarSetup
Imports cspModComRecord.ComRecord
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports GrapeCity.Win.PluginInputMan
Imports cspDrawPrint.DrawReport
Imports cspModels.Models
Imports System.IO.Ports
Imports GrapeCity.Spreadsheet.Data


Imports GrapeCity.Spreadsheet.Win

Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread.CellType.NumberCellType
Imports FarPoint.Win.Spread.CellType.ComboBoxCellType

Partial Public Class frmEDI

    ''' <summary>
    ''' Parses one detail line, chooses its field layout by the format version for the record, and
    ''' upserts one row into f0203. Dup and svKey are ByRef and carry state between calls. svKey
    ''' holds the key of the previous line, and Dup counts how many lines in a row have shared that
    ''' key. The caller must pass the same two variables for every line, in file order.
    ''' </summary>
    Private Sub F0203Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        Dim f0203_schasu As String, f0203_jupnum As String, f0203_mcnum As String, f0203_chilyun As String, f0203_cnum As String, f0203_milyun As String
        Dim f0203_julnum As String, f0203_gubun As String, f0203_sayu As String, f0203_jokumak As String, f0203_reason As String, f0203_bigo As String
        Dim f0203_ycode As String, f0203_danga As String, f0203_ilto As String, f0203_chongto As String, f0203_sebusayu As String, f0203_htoyak As String
        Dim f0203_mdanga As String, f0203_drugmargin As String, f0203_index As String, f0203_bsayu As String
        Dim sVersion As String
        Dim cgKey As String
        Dim strSQL As String
        Dim nn As String = ""
        ' Positions 1-8 and 9-15 sit at the same place in every layout. They are read before the
        ' version is known because the version lookup is keyed on them.
        f0203_schasu = Trim(HLeft(LineRec, 8, False))
        f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
        sVersion = F020VersionCheck(f0203_schasu, f0203_jupnum)
        ' When the version is blank, the whole method does nothing: no row is written, and Dup and
        ' svKey keep their values from the previous call.
        If Trim(sVersion) <> "" Then
            ' These defaults cover fields that older layouts do not carry. A branch that never
            ' reads a field leaves the value set here, so the VALUES list still gets a number or
            ' text for every column. For example, version 064 never reads htoyak, so it stays "0".
            ' Index is always "1", because no branch reads it.
            f0203_ycode = ""
            f0203_danga = CStr(0)
            f0203_ilto = CStr(0)
            f0203_chongto = CStr(0)
            f0203_sebusayu = ""
            f0203_htoyak = CStr(0)
            f0203_bsayu = ""
            f0203_mdanga = CStr(0)
            f0203_drugmargin = CStr(0)
            f0203_index = "1"
            ' Versions are compared as strings, and the first matching case wins. "100" >= "091"
            ' holds because "1" > "0". Codes that are not listed, such as "084", "086", "089" or
            ' "090", fall through to Case Else.
            Select Case Trim(sVersion)
                Case Is >= "091"
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_cnum = Trim(HMid(LineRec, 24, 10, False))
                    f0203_milyun = Trim(HMid(LineRec, 34, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 39, 4, False))
                    f0203_gubun = Trim(HMid(LineRec, 43, 1, False))
                    f0203_ycode = Trim(HMid(LineRec, 44, 9, False))
                    ' Danga is 12 characters wide here against 10 in the older layouts, so every
                    ' later field starts 2 characters further on. For example, ilto is at 65 here
                    ' and at 63 in 082-088.
                    f0203_danga = Trim(HMid(LineRec, 53, 12, False))
                    f0203_ilto = Trim(HMid(LineRec, 65, 7, False))
                    f0203_chongto = Trim(HMid(LineRec, 72, 3, False))
                    f0203_htoyak = Trim(HMid(LineRec, 75, 9, False))
                    f0203_mdanga = Trim(HMid(LineRec, 84, 10, False))
                    f0203_drugmargin = Trim(HMid(LineRec, 94, 10, False))
                    f0203_sayu = Trim(HMid(LineRec, 104, 2, False))
                    f0203_sebusayu = Trim(HMid(LineRec, 106, 2, False))
                    f0203_bsayu = Trim(HMid(LineRec, 108, 2, False))
                    ' Jokumak is 10 wide here against 8 in the older layouts. Together with the
                    ' danga shift, this puts reason at 120 instead of 116, a difference of 4.
                    f0203_jokumak = Trim(HMid(LineRec, 110, 10, False))
                    f0203_reason = Trim(HMid(LineRec, 120, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 122, 1750, False))
                    ' SosuGaesan runs only on text that IsNumeric accepts. In every branch, its
                    ' two numeric arguments add up to the field's width: 10 + 2 = 12 for this
                    ' danga, 8 + 2 = 10 in the older layouts, and 5 + 2 = 7 for ilto.
                    If IsNumeric(f0203_danga) Then
                        f0203_danga = SosuGaesan(f0203_danga, 10, 2)
                    End If
                    If IsNumeric(f0203_ilto) Then
                        f0203_ilto = SosuGaesan(f0203_ilto, 5, 2)
                    End If
                    If IsNumeric(f0203_htoyak) Then
                        f0203_htoyak = SosuGaesan(f0203_htoyak, 5, 4)
                    End If
                ' These versions share one layout. Htoyak is 9 wide at 73-81, so mdanga starts at
                ' 82, and its SosuGaesan arguments are 5 and 4 (5 + 4 = 9).
                Case "082", "083", "085", "087", "088"
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_cnum = Trim(HMid(LineRec, 24, 10, False))
                    f0203_milyun = Trim(HMid(LineRec, 34, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 39, 4, False))
                    f0203_gubun = Trim(HMid(LineRec, 43, 1, False))
                    f0203_ycode = Trim(HMid(LineRec, 44, 9, False))
                    f0203_danga = Trim(HMid(LineRec, 53, 10, False))
                    f0203_ilto = Trim(HMid(LineRec, 63, 7, False))
                    f0203_chongto = Trim(HMid(LineRec, 70, 3, False))
                    f0203_htoyak = Trim(HMid(LineRec, 73, 9, False))
                    f0203_mdanga = Trim(HMid(LineRec, 82, 10, False))
                    f0203_drugmargin = Trim(HMid(LineRec, 92, 10, False))
                    f0203_sayu = Trim(HMid(LineRec, 102, 2, False))
                    f0203_sebusayu = Trim(HMid(LineRec, 104, 2, False))
                    f0203_bsayu = Trim(HMid(LineRec, 106, 2, False))
                    f0203_jokumak = Trim(HMid(LineRec, 108, 8, False))
                    f0203_reason = Trim(HMid(LineRec, 116, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 118, 1750, False))
                    If IsNumeric(f0203_danga) Then
                        f0203_danga = SosuGaesan(f0203_danga, 8, 2)
                    End If
                    If IsNumeric(f0203_ilto) Then
                        f0203_ilto = SosuGaesan(f0203_ilto, 5, 2)
                    End If
                    If IsNumeric(f0203_htoyak) Then
                        f0203_htoyak = SosuGaesan(f0203_htoyak, 5, 4)
                    End If
                ' This layout matches 082-088 except that htoyak is only 7 wide (73-79). Every
                ' later field therefore sits 2 characters earlier, with mdanga at 80 instead of
                ' 82.
                Case "080", "081"
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_cnum = Trim(HMid(LineRec, 24, 10, False))
                    f0203_milyun = Trim(HMid(LineRec, 34, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 39, 4, False))
                    f0203_gubun = Trim(HMid(LineRec, 43, 1, False))
                    f0203_ycode = Trim(HMid(LineRec, 44, 9, False))
                    f0203_danga = Trim(HMid(LineRec, 53, 10, False))
                    f0203_ilto = Trim(HMid(LineRec, 63, 7, False))
                    f0203_chongto = Trim(HMid(LineRec, 70, 3, False))
                    f0203_htoyak = Trim(HMid(LineRec, 73, 7, False))
                    f0203_mdanga = Trim(HMid(LineRec, 80, 10, False))
                    f0203_drugmargin = Trim(HMid(LineRec, 90, 10, False))
                    f0203_sayu = Trim(HMid(LineRec, 100, 2, False))
                    f0203_sebusayu = Trim(HMid(LineRec, 102, 2, False))
                    f0203_bsayu = Trim(HMid(LineRec, 104, 2, False))
                    f0203_jokumak = Trim(HMid(LineRec, 106, 8, False))
                    f0203_reason = Trim(HMid(LineRec, 114, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 116, 1750, False))
                    If IsNumeric(f0203_danga) Then
                        f0203_danga = SosuGaesan(f0203_danga, 8, 2)
                    End If
                    If IsNumeric(f0203_ilto) Then
                        f0203_ilto = SosuGaesan(f0203_ilto, 5, 2)
                    End If
                    If IsNumeric(f0203_htoyak) Then
                        f0203_htoyak = SosuGaesan(f0203_htoyak, 5, 2)
                    End If
                ' This layout has no mdanga or drugmargin, so those keep the "0" set before the
                ' Select, and sayu follows htoyak directly at 80.
                Case "067", "068", "069"
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_cnum = Trim(HMid(LineRec, 24, 10, False))
                    f0203_milyun = Trim(HMid(LineRec, 34, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 39, 4, False))
                    f0203_gubun = Trim(HMid(LineRec, 43, 1, False))
                    f0203_ycode = Trim(HMid(LineRec, 44, 9, False))
                    f0203_danga = Trim(HMid(LineRec, 53, 10, False))
                    f0203_ilto = Trim(HMid(LineRec, 63, 7, False))
                    f0203_chongto = Trim(HMid(LineRec, 70, 3, False))
                    f0203_htoyak = Trim(HMid(LineRec, 73, 7, False))
                    f0203_sayu = Trim(HMid(LineRec, 80, 2, False))
                    f0203_sebusayu = Trim(HMid(LineRec, 82, 2, False))
                    f0203_bsayu = Trim(HMid(LineRec, 84, 2, False))
                    f0203_jokumak = Trim(HMid(LineRec, 86, 8, False))
                    f0203_reason = Trim(HMid(LineRec, 94, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 96, 1750, False))
                    If IsNumeric(f0203_danga) Then
                        f0203_danga = SosuGaesan(f0203_danga, 8, 2)
                    End If
                    If IsNumeric(f0203_ilto) Then
                        f0203_ilto = SosuGaesan(f0203_ilto, 5, 2)
                    End If
                    If IsNumeric(f0203_htoyak) Then
                        f0203_htoyak = SosuGaesan(f0203_htoyak, 5, 2)
                    End If
                ' This layout has no bsayu, so it stays blank. Sebusayu at 82 is followed directly
                ' by jokumak at 84, which is 2 characters earlier than in 067-069.
                Case "065", "066"
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_cnum = Trim(HMid(LineRec, 24, 10, False))
                    f0203_milyun = Trim(HMid(LineRec, 34, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 39, 4, False))
                    f0203_gubun = Trim(HMid(LineRec, 43, 1, False))
                    f0203_ycode = Trim(HMid(LineRec, 44, 9, False))
                    f0203_danga = Trim(HMid(LineRec, 53, 10, False))
                    f0203_ilto = Trim(HMid(LineRec, 63, 7, False))
                    f0203_chongto = Trim(HMid(LineRec, 70, 3, False))
                    f0203_htoyak = Trim(HMid(LineRec, 73, 7, False))
                    f0203_sayu = Trim(HMid(LineRec, 80, 2, False))
                    f0203_sebusayu = Trim(HMid(LineRec, 82, 2, False))
                    f0203_jokumak = Trim(HMid(LineRec, 84, 8, False))
                    f0203_reason = Trim(HMid(LineRec, 92, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 94, 1750, False))
                    If IsNumeric(f0203_danga) Then
                        f0203_danga = SosuGaesan(f0203_danga, 8, 2)
                    End If
                    If IsNumeric(f0203_ilto) Then
                        f0203_ilto = SosuGaesan(f0203_ilto, 5, 2)
                    End If
                    If IsNumeric(f0203_htoyak) Then
                        f0203_htoyak = SosuGaesan(f0203_htoyak, 5, 2)
                    End If
                ' This layout has no htoyak or sebusayu. They keep their defaults, and sayu moves
                ' up to 73, right after chongto.
                Case "064"
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_cnum = Trim(HMid(LineRec, 24, 10, False))
                    f0203_milyun = Trim(HMid(LineRec, 34, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 39, 4, False))
                    f0203_gubun = Trim(HMid(LineRec, 43, 1, False))
                    f0203_ycode = Trim(HMid(LineRec, 44, 9, False))
                    f0203_danga = Trim(HMid(LineRec, 53, 10, False))
                    f0203_ilto = Trim(HMid(LineRec, 63, 7, False))
                    f0203_chongto = Trim(HMid(LineRec, 70, 3, False))
                    f0203_sayu = Trim(HMid(LineRec, 73, 2, False))
                    f0203_bsayu = Trim(HMid(LineRec, 75, 2, False))
                    f0203_jokumak = Trim(HMid(LineRec, 77, 8, False))
                    f0203_reason = Trim(HMid(LineRec, 85, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 87, 1750, False))
                    If IsNumeric(f0203_danga) Then
                        f0203_danga = SosuGaesan(f0203_danga, 8, 2)
                    End If
                    If IsNumeric(f0203_ilto) Then
                        f0203_ilto = SosuGaesan(f0203_ilto, 5, 2)
                    End If
                ' This is the same as 064 but without bsayu, so jokumak follows sayu directly at
                ' 75.
                Case "062", "063"
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_cnum = Trim(HMid(LineRec, 24, 10, False))
                    f0203_milyun = Trim(HMid(LineRec, 34, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 39, 4, False))
                    f0203_gubun = Trim(HMid(LineRec, 43, 1, False))
                    f0203_ycode = Trim(HMid(LineRec, 44, 9, False))
                    f0203_danga = Trim(HMid(LineRec, 53, 10, False))
                    f0203_ilto = Trim(HMid(LineRec, 63, 7, False))
                    f0203_chongto = Trim(HMid(LineRec, 70, 3, False))
                    f0203_sayu = Trim(HMid(LineRec, 73, 2, False))
                    f0203_jokumak = Trim(HMid(LineRec, 75, 8, False))
                    f0203_reason = Trim(HMid(LineRec, 83, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 85, 1750, False))
                    If IsNumeric(f0203_danga) Then
                        f0203_danga = SosuGaesan(f0203_danga, 8, 2)
                    End If
                    If IsNumeric(f0203_ilto) Then
                        f0203_ilto = SosuGaesan(f0203_ilto, 5, 2)
                    End If
                ' This layout has no ycode, danga, ilto or chongto, so sayu comes right after
                ' gubun at 44. Those four fields keep their defaults and go into the row as "" or
                ' 0.
                Case "060", "061"
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_cnum = Trim(HMid(LineRec, 24, 10, False))
                    f0203_milyun = Trim(HMid(LineRec, 34, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 39, 4, False))
                    f0203_gubun = Trim(HMid(LineRec, 43, 1, False))
                    f0203_sayu = Trim(HMid(LineRec, 44, 2, False))
                    f0203_jokumak = Trim(HMid(LineRec, 46, 8, False))
                    f0203_reason = Trim(HMid(LineRec, 54, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 56, 1750, False))
                ' This branch covers every code below "060" and every code that matched no case
                ' above. The line has no 10-character cnum, so milyun is at 24 instead of 34, and
                ' julnum is only 3 wide.
                Case Else
                    f0203_jupnum = Trim(HMid(LineRec, 9, 7, False))
                    f0203_mcnum = Trim(HMid(LineRec, 16, 5, False))
                    f0203_chilyun = Trim(HMid(LineRec, 21, 3, False))
                    f0203_milyun = Trim(HMid(LineRec, 24, 5, False))
                    f0203_julnum = Trim(HMid(LineRec, 29, 3, False))
                    f0203_gubun = Trim(HMid(LineRec, 32, 1, False))
                    f0203_sayu = Trim(HMid(LineRec, 33, 2, False))
                    f0203_jokumak = Trim(HMid(LineRec, 35, 8, False))
                    f0203_reason = Trim(HMid(LineRec, 43, 2, False))
                    f0203_bigo = Trim(HMid(LineRec, 45, 1750, False))
                    ' Cnum is looked up from jupnum instead of being read from the line. It must
                    ' be set here because it is part of the key built below.
                    f0203_cnum = ChungguNORead(f0203_jupnum)
            End Select
            ' Zero-pads a numeric milyun to five digits. For example, "123" becomes "00123", so
            ' the same value gives the same key text whether or not the file padded it. Text that
            ' is not numeric is kept as it is and stored quoted.
            If IsNumeric(f0203_milyun) Then
                f0203_milyun = Format(Val(f0203_milyun), "00000")
            End If
            ' These eight values go into the SQL without quotes. A blank field, a field the chosen
            ' branch never read, or any other non-numeric text would break the statement, so each
            ' one becomes "0". This pass also checks what SosuGaesan returned.
            If Not IsNumeric(f0203_julnum) Then
                f0203_julnum = CStr(0)
            End If
            If Not IsNumeric(f0203_jokumak) Then
                f0203_jokumak = CStr(0)
            End If
            If Not IsNumeric(f0203_danga) Then
                f0203_danga = CStr(0)
            End If
            If Not IsNumeric(f0203_ilto) Then
                f0203_ilto = CStr(0)
            End If
            If Not IsNumeric(f0203_chongto) Then
                f0203_chongto = CStr(0)
            End If
            If Not IsNumeric(f0203_htoyak) Then
                f0203_htoyak = CStr(0)
            End If
            If Not IsNumeric(f0203_mdanga) Then
                f0203_mdanga = CStr(0)
            End If
            If Not IsNumeric(f0203_drugmargin) Then
                f0203_drugmargin = CStr(0)
            End If
            ' The remark text is the only quoted value that passes through GetStr here instead of
            ' SqlText in the statement below.
            f0203_bigo = GetStr(f0203_bigo, 0)
            ' The key joins the trimmed fields with no separator between them. Because it includes
            ' cnum and milyun, it must be built after the Case Else lookup and after the
            ' zero-padding above.
            cgKey = f0203_schasu & f0203_jupnum & f0203_mcnum & f0203_chilyun & f0203_cnum & f0203_milyun & f0203_julnum
            ' The counter restarts only when this key differs from the previous line's key. For
            ' example, keys A, A, B, A give Dup values 1, 2, 1, 1. Lines that share a key must
            ' therefore arrive one after another to be numbered in sequence.
            If Trim(svKey) <> Trim(cgKey) Then
                Dup = 0
                svKey = cgKey
            End If
            ' Uses the main reason code, or bsayu when sayu is blank. Layouts without bsayu leave
            ' it as "", so nn can still end up blank.
            nn = f0203_sayu
            If Trim(nn) = "" Then
                nn = f0203_bsayu
            End If
            ' Dup is incremented only after the reset check, so the first line of each key group
            ' always gets 1.
            Dup = Dup + 1
            ' SayuReSave runs once per key group, using the reason code from that group's first
            ' line. Later lines in the same group are stored but do not call it again.
            If Dup = 1 Then
                SayuReSave("0", f0203_cnum, f0203_jupnum, f0203_milyun, nn, "04")
            End If

            ' REPLACE INTO deletes any existing row that clashes on a primary or unique key, then
            ' inserts this one. Loading the same line again replaces the row rather than adding a
            ' second one.
            strSQL = " REPLACE INTO f0203 "
            strSQL = strSQL & " ( f0203_schasu, f0203_jupnum, f0203_mcnum, f0203_chilyun, f0203_cnum, f0203_milyun, f0203_julnum, f0203_dup, f0203_gubun, f0203_sayu, f0203_jokumak, f0203_reason, f0203_bigo, "
            strSQL = strSQL & " f0203_ycode, f0203_danga, f0203_ilto, f0203_chongto, f0203_sebusayu, f0203_htoyak, f0203_mdanga, f0203_drugmargin, f0203_index, f0203_bsayu ) "
            strSQL = strSQL & " VALUES ( "
            ' Values are matched to the column list purely by position. The Dup counter fills
            ' f0203_dup, and julnum, jokumak and the amounts appear without quotes, relying on the
            ' IsNumeric pass above.
            strSQL = strSQL & " '" & SqlText(f0203_schasu) & "', '" & SqlText(f0203_jupnum) & "', '" & SqlText(f0203_mcnum) & "', '" & SqlText(f0203_chilyun) & "', '" & SqlText(f0203_cnum) & "', '" & SqlText(f0203_milyun) & "', " & f0203_julnum & ", " & Dup & ", '" & SqlText(f0203_gubun) & "', "
            strSQL = strSQL & " '" & SqlText(f0203_sayu) & "', " & f0203_jokumak & ", '" & SqlText(f0203_reason) & "', '" & f0203_bigo & "', '" & SqlText(f0203_ycode) & "', " & f0203_danga & ", " & f0203_ilto & ", " & f0203_chongto & ", '" & SqlText(f0203_sebusayu) & "', "
            strSQL = strSQL & " " & f0203_htoyak & ", " & f0203_mdanga & ", " & f0203_drugmargin & ", '" & SqlText(f0203_index) & "', '" & SqlText(f0203_bsayu) & "' ) "
            ' Runs the single statement for this line. The method returns nothing, so the caller
            ' cannot tell from here whether the row was written.
            My_EXECUTE(myCon, strSQL, WSREC.DBDir)
        End If
    End Sub


End Class
