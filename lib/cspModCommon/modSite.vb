' Shared EMR module (site combo, age and day counts, settings write, this computer's settings).
Imports System.IO

Namespace cspModCommon

    Partial Public Module modCommon
        ''' <summary>Program folder (same as BasePath).</summary>
        Public ReadOnly Property APPPATH As String
            Get
                Return BasePath
            End Get
        End Property

        ''' <summary>
        ''' Site combo (pnl is hidden when there is only one site). hanbang lists only oriental
        ''' medicine sites (kSetup11 "Y").
        ''' </summary>
        Public Sub ComboSaupSet1(ByVal cmb As ComboBox, ByVal pnl As Control, ByVal hanbang As Boolean)
            ComboSaupSet3(cmb, False, hanbang)
            If pnl IsNot Nothing Then pnl.Visible = cmb.Items.Count > 1
        End Sub

        ''' <summary>
        ''' Site combo: addAll puts "00 전체" first, hanbang lists only oriental medicine sites.
        ''' </summary>
        Public Sub ComboSaupSet3(ByVal cmb As ComboBox, ByVal addAll As Boolean, ByVal hanbang As Boolean)
            ComboSaupSet(cmb)
            Dim dt = CType(cmb.DataSource, DataTable)
            For i = dt.Rows.Count - 1 To 0 Step -1
                If hanbang AndAlso UCase(WKSREC(CInt(dt.Rows(i)("code"))).kSetup11) <> "Y" Then dt.Rows.RemoveAt(i)
            Next
            If addAll Then dt.Rows.InsertAt(dt.NewRow(), 0) : dt.Rows(0)("name") = "00 전체" : dt.Rows(0)("code") = "00"
            If cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
        End Sub

        ''' <summary>Age in full years (three characters).</summary>
        Public Function NaiGaesan(ByVal ymd As String, ByVal jumin As String) As String
            Return NaiGaesan2(ymd, jumin, "")
        End Function

        ''' <summary>Number of days in the month of that date.</summary>
        Public Function NalsuGaesan(ByVal d As Date) As Integer
            Return Date.DaysInMonth(d.Year, d.Month)
        End Function

        ''' <summary>Writes [section] key in an INI file (adding it when missing).</summary>
        Public Sub IniFile_Write(ByVal fileName As String, ByVal section As String, ByVal key As String, ByVal value As String)
            Dim lines = If(File.Exists(fileName), File.ReadAllLines(fileName).ToList(), New List(Of String))
            Dim sec = lines.FindIndex(Function(l) l.Trim().Equals("[" & section & "]", StringComparison.OrdinalIgnoreCase))
            If sec < 0 Then lines.Add("[" & section & "]") : sec = lines.Count - 1
            Dim i = sec + 1
            While i < lines.Count AndAlso Not lines(i).TrimStart().StartsWith("[")
                If lines(i).Split("="c)(0).Trim().Equals(key, StringComparison.OrdinalIgnoreCase) Then
                    lines(i) = key & "=" & value
                    File.WriteAllLines(fileName, lines)
                    Return
                End If
                i += 1
            End While
            lines.Insert(i, key & "=" & value)
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(fileName)))
            File.WriteAllLines(fileName, lines)
        End Sub

        ''' <summary>Setting value of this computer (COMNAME) (clientsetup).</summary>
        Public Function clientSetupRead(ByVal kwamok As String, ByVal no As String) As String
            TableExist(myCon, "", WSREC.DBDir, "clientsetup", True)
            Dim dt = My_SELECT(myCon, "SELECT cls_value FROM clientsetup WHERE cls_comname = @com AND cls_kwamok = @kwamok AND cls_no = @no",
                               WSREC.DBDir, New With {.com = COMNAME, kwamok, no})
            Return If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
        End Function

        Public Sub clientSetupSave(ByVal kwamok As String, ByVal no As String, ByVal value As String)
            TableExist(myCon, "", WSREC.DBDir, "clientsetup", True)
            My_EXECUTE(myCon, "DELETE FROM clientsetup WHERE cls_comname = @com AND cls_kwamok = @kwamok AND cls_no = @no; " &
                       "INSERT INTO clientsetup (cls_comname, cls_kwamok, cls_no, cls_value) VALUES (@com, @kwamok, @no, @value)",
                       WSREC.DBDir, New With {.com = COMNAME, kwamok, no, value})
        End Sub
    End Module

End Namespace
