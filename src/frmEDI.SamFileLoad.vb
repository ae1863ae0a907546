' Loads a text file into the program line by line and looks up values tied to a receipt number.
' samFileLoad opens the file only if it exists, reads it with the ks_c_5601-1987 encoding, and
' passes each line to the save routine picked by the form code while a progress bar tracks lines
' read against the total; it deletes the file only after every line is handled. ChasuRead runs two
' queries in order: it gets i010_chungguno from i010, then splits it into a six-character prefix
' and a number that select a row in chasu.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System
Imports System.IO
Imports System.Data.OleDb

Imports cspModCommon
Imports cspModComRecord
Imports cspModComSpread
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False without touching the bar when the file is missing. If a save routine throws,
    ''' the Finally block still closes the reader, but the exception propagates, so the file is
    ''' neither deleted nor reported as loaded.
    ''' </summary>
    Private Function samFileLoad(ByVal samFile As String, ByVal sForm As String) As Boolean
        Dim linesRead As Integer
        Dim ss As StreamReader
        Dim sdata As String = ""
        ' idx and idir start at 0 and empty and are never set here. The same two locals go to
        ' every routine that takes them, on every line.
        Dim idx As Long
        Dim numLines As Integer
        Dim idir As String = ""

        samFileLoad = False

        If Dir(samFile) = "" Then

            Exit Function

        End If

        Bar.Visible = True : Bar.Value = 0 : Bar.Text = ""

        ss = New StreamReader(samFile, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        ' The total line count comes from a separate full read and only feeds the percentage. An
        ' empty file skips the loop, so the division below never sees a zero count.
        numLines = IO.File.ReadAllLines(samFile).Length
        Try

        While ss.Peek() > -1

            ' Lets the form process pending messages so the progress bar repaints during long
            ' loads. It also means other UI events can run mid-load.
            System.Windows.Forms.Application.DoEvents()

            sdata = ""
            sdata = ss.ReadLine

            linesRead = linesRead + 1

            ' The form code is compared in upper case, so "f0101" and "F0101" pick the same
            ' routine. An unknown code saves nothing for that line, but the line still counts
            ' toward progress.
            Select Case UCase(sForm)
                Case "F0101"
                    F0101Save(sdata)
                Case "F0102"
                    F0102Save(sdata)
                Case "F0103"
                    F0103Save(sdata)
                Case "F0201"
                    F0201Save(sdata)
                Case "F0202"
                    F0202Save(sdata)
                Case "F0203"
                    F0203Save(sdata, idx, idir)
                Case "F0204"
                    F0204Save(sdata)
                Case "F0205"
                    F0205Save(sdata)
                Case "F0206"
                    F0206Save(sdata)
                Case "F0207"
                    F0207Save(sdata)
                Case "F0208"
                    F0208Save(sdata, idx, idir)
                Case "F0209"
                    F0209Save(sdata, idx, idir)
                Case "F0401"
                    F0401Save(sdata)
                Case "F0402"
                    F0402Save(sdata)
                Case "F0403"
                    F0403Save(sdata)
                Case "F0404"
                    F0404Save(sdata, idx, idir)
                Case "F0405"
                    F0405Save(sdata)
                Case "F0406"
                    F0406Save(sdata, idx, idir)
                Case "F0601"
                    F0601Save(sdata)
                Case "F0602"
                    F0602Save(sdata)
                Case "F0603"
                    F0603Save(sdata, idx, idir)
                Case "F0604"
                    F0604Save(sdata)
                Case "F0605"
                    F0605Save(sdata)
                Case "F0606"
                    F0606Save(sdata)
                Case "F0607"
                    F0607Save(sdata, idx, idir)
                Case "F0608"
                    F0608Save(sdata, idx, idir)
                Case "F0501"
                    F0501Save(sdata)
                Case "F0502"
                    F0502Save(sdata)
                Case "F0503"
                    F0503Save(sdata)
                Case "F0504"
                    F0504Save(sdata, idx, idir)
                Case "F0505"
                    F0505Save(sdata)
                Case "F0506"
                    F0506Save(sdata, idx, idir)
                Case "F0611"
                    F0611Save(sdata)
                Case "F0612"
                    F0612Save(sdata)
                Case "F0701"
                    F0701Save(sdata)
                Case "F0702"
                    F0702Save(sdata)
                Case "F0703"
                    F0703Save(sdata)
                Case "F0704"
                    F0704Save(sdata, idx, idir)
                Case "F0705"
                    F0705Save(sdata, idx, idir)
                Case "F0801"
                    F0801Save(sdata)
                Case "F0802"
                    F0802Save(sdata)
                Case "F0803"
                    F0803Save(sdata)
                Case "F0804"
                    F0804Save(sdata, idx, idir)
                Case "F0805"
                    F0805Save(sdata, idx, idir)
                Case "F0901"
                    F0901Save(sdata)
                Case "F0902"
                    F0902Save(sdata)
                Case "F0903"
                    F0903Save(sdata)
                Case "F0904"
                    F0904Save(sdata, idx, idir)
                Case "F0905"
                    F0905Save(sdata, idx, idir)
                Case "F1101"
                    F1101Save(sdata)
                Case "F1102"
                    F1102Save(sdata)
                Case "F1103"
                    F1103Save(sdata)
                Case "F1301"
                    F1301Save(sdata)
                Case "F1302"
                    F1302Save(sdata)
                Case "F1303"
                    F1303Save(sdata)

                Case "N0101"
                    N0101Save(sdata)
                Case "N0102"
                    N0102Save(sdata)
                Case "N0103"
                    N0103Save(sdata)

                Case "N0201"
                    N0201Save(sdata)
                Case "N0202"
                    N0202Save(sdata)
                Case "N0203"
                    N0203Save(sdata, idx, idir)
                Case "N0204"
                    N0204Save(sdata)
                Case "N0205"
                    N0205Save(sdata)
                Case "N0206"
                    N0206Save(sdata, idx, idir)

                Case "N1101"
                    N1101Save(sdata)
                Case "N1102"
                    N1102Save(sdata)
                Case "N1103"
                    N1103Save(sdata)

                ' The N15xx codes share the N13xx save routines, one to one.
                Case "N1301", "N1501"
                    N1301Save(sdata)
                Case "N1302", "N1502"
                    N1302Save(sdata)
                Case "N1303", "N1503"
                    N1303Save(sdata)

            End Select

            ' Percentage of lines read so far. For example, 50 of 200 lines gives CLng(0.25 * 100)
            ' = 25, shown as "25%".
            Bar.Value = CLng((linesRead / numLines) * 100)
            Bar.Text = Bar.Value & "%"

        End While

        Bar.Visible = False

        Finally
        ss.Close() : ss = Nothing
        End Try

        ' Deletion runs only after the loop has finished and the reader is closed, so a failed
        ' load leaves the file in place.
        Kill(samFile)
        samFileLoad = True

    End Function


    ''' <summary>
    ''' All four ByRef outputs are cleared first. Any early exit (no i010 row, a non-numeric number
    ''' part, no chasu row) leaves them empty, except that ChungguNO stays filled once the first
    ''' query finds a row.
    ''' </summary>
    Private Sub ChasuRead(ByVal JupsuNO As String, ByRef ChungguNO As String, ByRef Saup As String, ByRef Weibgu As String, ByRef Chasu As String)
        Dim Sql As String
        ChungguNO = "" : Saup = "" : Weibgu = "" : Chasu = ""

        Sql = " SELECT i010_chungguno FROM i010 "
        ' Backslashes are doubled and single quotes are doubled before the value is placed inside
        ' the quoted SQL literal.
        Sql = Sql & " WHERE i010_jupsuno = '" & Replace(Replace(JupsuNO & "", "\", "\\"), "'", "''") & "' "
        Dim DtS As DataTable = My_SELECT(myCon, Sql, "")
        If DtS.Rows.Count = 0 Then
            DtS = Nothing
            Exit Sub
        End If
        ChungguNO = Trim(DtS.Rows(0).Item("i010_chungguno") & "")
        DtS = Nothing

        Dim YYMM As String = Microsoft.VisualBasic.Left(ChungguNO, 6)
        Dim CHUNGNO As Integer
        ' With an "A" in position 7, the number is the three characters after it. "202401A012"
        ' gives YYMM "202401" and CHUNGNO 12. Without the "A", positions 7 to 10 are used:
        ' "2024010123" gives 123.
        If UCase(Mid(ChungguNO, 7, 1)) = "A" Then
            If IsNumeric(Mid(ChungguNO, 8, 3)) = False Then Exit Sub
            CHUNGNO = CInt(Mid(ChungguNO, 8, 3))
        Else
            If IsNumeric(Mid(ChungguNO, 7, 4)) = False Then Exit Sub
            CHUNGNO = CInt(Mid(ChungguNO, 7, 4))
        End If

        Sql = " SELECT chasu_chasu, chasu_saup, chasu_weibgu FROM chasu "
        Sql = Sql & " WHERE chasu_ym = '" & Replace(Replace(YYMM & "", "\", "\\"), "'", "''") & "' "
        Sql = Sql & " AND chasu_chungno = " & CHUNGNO & " "
        ' Only rows with chasu_sde 'e' and chasu_gubun 's' or 'f' qualify. If several rows match,
        ' the first one returned is used.
        Sql = Sql & " AND chasu_sde = 'e' "
        Sql = Sql & " AND ( chasu_gubun = 's' OR chasu_gubun = 'f' ) "
        DtS = My_SELECT(myCon, Sql, "")
        If DtS.Rows.Count = 0 Then
            DtS = Nothing
            Exit Sub
        End If
        Chasu = Trim(DtS.Rows(0).Item("chasu_chasu") & "")
        Saup = Trim(DtS.Rows(0).Item("chasu_saup") & "")
        Weibgu = Trim(DtS.Rows(0).Item("chasu_weibgu") & "")
        DtS = Nothing
    End Sub

End Class
