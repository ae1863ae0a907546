' Stands in for the EMR's cspExchange. Licence number change (cspExchange.dll, called through DllReflection): picks one of the
' practitioners on duty on the day and swaps the licence kind and number.
Imports System.Drawing
Imports System.Windows.Forms
Imports cspModCommon.modCommon
Imports cspVarSetup.clsVarSetup

Namespace cspExchange

    Public Class ClsExchange

        ''' <summary>
        ''' Lists the practitioners (doctor) on duty on Ymd (yyyyMMdd) and returns the chosen one's
        ''' licence kind and number in newKind / newLicense. Oriental medicine shows oriental
        ''' subjects (80 and up), otherwise the other subjects only. With onlyKind only that licence
        ''' kind is shown. False when closed without a choice.
        ''' </summary>
        Public Function LicenseExchange(ByVal con As IDbConnection, ByVal Ymd As String, ByVal Kind As String, ByVal License As String,
                                        ByRef newKind As String, ByRef newLicense As String, ByVal usr As userRecord,
                                        ByVal Hanbang As Boolean, Optional ByVal onlyKind As String = "") As Boolean
            Dim sql As String = " SELECT DISTINCT doctor_kind, doctor_meonheo, doctor_name, doctor_code FROM doctor " &
                                " WHERE doctor_ymd <= @ymd AND ( doctor_jungji = '' OR doctor_jungji >= @ymd ) " &
                                If(Hanbang, " AND doctor_kwamok >= '80' ", " AND doctor_kwamok < '80' ") &
                                If(Trim(onlyKind) <> "", " AND doctor_kind = @kind ", "") &
                                " ORDER BY doctor_kind, doctor_name "
            Dim dt As DataTable = My_SELECT(con, sql, WSREC.DBDir, New With {.ymd = Trim(Ymd), .kind = Trim(onlyKind)})
            If dt.Rows.Count = 0 Then
                Msg(Format(Val(Ymd), "0000-00-00") & " 에 근무하는 진료자가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            Using frm As New Form With {.Text = "면허번호변경", .Size = New Size(460, 360), .StartPosition = FormStartPosition.CenterParent,
                                        .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False}
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = dt, .ReadOnly = True, .AllowUserToAddRows = False,
                                                   .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
                                                   .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
                Dim btnOk As New Button With {.Text = "변경", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom, .Height = 30}
                frm.Controls.Add(grid)
                frm.Controls.Add(btnOk)
                frm.AcceptButton = btnOk
                AddHandler grid.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then frm.DialogResult = DialogResult.OK
                AddHandler frm.Shown, Sub()
                                          ' Put the cursor on the practitioner of the current
                                          ' licence (kind, number).
                                          For Each r As DataGridViewRow In grid.Rows
                                              If Trim(r.Cells("doctor_kind").Value & "") = Trim(Kind) AndAlso Trim(r.Cells("doctor_meonheo").Value & "") = Trim(License) Then
                                                  grid.CurrentCell = r.Cells(0)
                                              End If
                                          Next
                                      End Sub
                If frm.ShowDialog() <> DialogResult.OK OrElse grid.CurrentRow Is Nothing Then Return False
                newKind = Trim(grid.CurrentRow.Cells("doctor_kind").Value & "")
                newLicense = Trim(grid.CurrentRow.Cells("doctor_meonheo").Value & "")
            End Using
            Return True
        End Function

    End Class

End Namespace
