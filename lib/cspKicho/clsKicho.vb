Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports cspModCommon.modCommon

' Stands in for the EMR's base data module cspKicho (called through DllReflection("cspKicho.dll", "clsKicho")). Holds only the
' outpatient periods (tr) that claim search calls.
Namespace cspKicho
    Public Class clsKicho

        ''' <summary>
        ''' Industrial accident outpatient period (tr) window: shows the periods ending in the year
        ''' of wYear (yyyyMMdd); saving rewrites that year's periods as listed (claim search splits
        ''' industrial accident outpatients by these periods).
        ''' </summary>
        Public Sub TongwonLoad(ByVal usrR As cspVarSetup.clsVarSetup.userRecord, ByVal wYear As String)
            ' Keeps the first four characters, the year of a yyyyMMdd value; the LIKE pattern
            ' below becomes that year followed by %.
            Dim Yyyy As String = Left(Trim(wYear), 4)
            TableExist(myCon, "", WSREC.DBDir, "tr", True)
            ' Matching on the end date only: a period that starts in the year before but ends in
            ' this year is listed, one that ends in the next year is not.
            Dim dt As DataTable = My_SELECT(myCon, " SELECT tr_saup, tr_yuhyung, tr_chart, tr_startymd, tr_endymd, tr_check, tr_simsa FROM tr " &
                                                   " WHERE tr_endymd LIKE @Yyyy ORDER BY tr_chart ASC, tr_startymd ASC ", WSREC.DBDir, New With {.Yyyy = Yyyy & "%"})
            ' Titles follow the SELECT column order, as the binding handler assigns them by index.
            Dim heads() As String = {"사업장", "유형", "차트번호", "통원시작", "통원종료", "확인", "심사"}
            Using frm As New Form With {.Text = Yyyy & "년 통원기간 관리", .Width = 760, .Height = 560, .StartPosition = FormStartPosition.CenterParent}
                ' Bound straight to dt, so edits, new rows and deletions in the grid all land in
                ' dt, which the save reads back.
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = dt, .AllowUserToAddRows = True, .AllowUserToDeleteRows = True}
                Dim cmdSave As New Button With {.Text = "저장", .Dock = DockStyle.Bottom, .Height = 32}
                AddHandler grid.DataBindingComplete, Sub()
                                                         ' Min stops at the shorter of titles and columns, so
                                                         ' neither index runs past its end.
                                                         For i As Integer = 0 To Math.Min(heads.Length, grid.Columns.Count) - 1
                                                             grid.Columns(i).HeaderText = heads(i)
                                                         Next
                                                     End Sub
                AddHandler cmdSave.Click, Sub()
                                              ' Commits a cell still being edited into dt before
                                              ' the rows are read.
                                              grid.EndEdit()
                                              Transaction(myCon, Sub()
                                                                     ' Uses the same year filter as the load, so the
                                                                     ' stored periods of the year are replaced by the
                                                                     ' rows shown; a row edited to end in another year is
                                                                     ' still inserted but will not appear in this year's
                                                                     ' list.
                                                                     My_EXECUTE(myCon, " DELETE FROM tr WHERE tr_endymd LIKE @Yyyy ", WSREC.DBDir, New With {.Yyyy = Yyyy & "%"})
                                                                     For Each dR As DataRow In dt.Rows
                                                                         ' Deleted rows are skipped since their fields can no
                                                                         ' longer be read, and rows with a blank chart number
                                                                         ' are dropped from the save.
                                                                         If dR.RowState = DataRowState.Deleted OrElse Trim(dR("tr_chart") & "") = "" Then Continue For
                                                                         ' Both user columns get the current user and both
                                                                         ' time columns the server time formatted as
                                                                         ' yyyyMMddHHmmss.
                                                                         My_EXECUTE(myCon, " INSERT INTO tr ( tr_saup, tr_yuhyung, tr_chart, tr_startymd, tr_endymd, tr_check, tr_simsa, tr_username, tr_upuser, tr_indate, tr_update ) " &
                                                                                           " VALUES ( @Saup, @Yuhyung, @Chart, @Startymd, @Endymd, @Check, @Simsa, @User, @User, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), DATE_FORMAT(now(),'%Y%m%d%H%i%s') ) ",
                                                                                    WSREC.DBDir, New With {.Saup = dR("tr_saup") & "", .Yuhyung = dR("tr_yuhyung") & "", .Chart = dR("tr_chart") & "",
                                                                                                           .Startymd = dR("tr_startymd") & "", .Endymd = dR("tr_endymd") & "",
                                                                                                           .Check = dR("tr_check") & "", .Simsa = dR("tr_simsa") & "", .User = usrR.ID})
                                                                     Next
                                                                 End Sub)
                                              ' Clears the row states so a second save starts from
                                              ' the rows now shown; it is not reached if
                                              ' Transaction throws.
                                              dt.AcceptChanges()
                                              MessageBox.Show("저장되었습니다.", frm.Text)
                                          End Sub
                frm.Controls.Add(grid)
                frm.Controls.Add(cmdSave)
                frm.ShowDialog()
            End Using
        End Sub

    End Class
End Namespace
