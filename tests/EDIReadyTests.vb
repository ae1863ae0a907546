Imports System.IO
Imports System.Reflection
Imports System.Text
Imports braneTec
Imports cspModCommon.modCommon
Imports Xunit

''' <summary>
''' EDI preparation (frmEDIReady): builds the HIRA send files from the claim tables (gi/gs/gn...).
''' The contract (ASDate) and approval number (licenseSeek) checks refuse, so the file tests call the code the program runs behind them.
''' </summary>
<Collection("db")>
Public Class EDIReadyTests
    Private Shared ReadOnly KSC As Encoding = Encoding.GetEncoding("ks_c_5601-1987")

    ''' <summary>
    ''' Picks outpatient (or inpatient), health insurance, run 1, November 2026 on the main window, opens the screen with the
    ''' EDI preparation button, runs body and closes every opened window. The claim tables and chasu rows start and end empty.
    ''' </summary>
    Private Shared Sub WithReady(inpatient As Boolean, body As Action(Of frmChungGu, frmEDIReady, MessageCloser))
        Dim main As New frmChungGu
        Dim d As New modChunggu.DBEntri
        ' Empties the six claim tables named by prefix plus dbGFile in dbGDbName, and the 202611
        ' chasu rows, which live in WSREC.DBDir rather than the claim database; it runs before the
        ' screen opens and again in Finally, so each test starts and ends with no rows.
        Dim clear = Sub()
                        For Each t In {"gi", "gn", "gs", "gc", "ge", "gt"}
                            My_EXECUTE(myCon, $"DELETE FROM {t}{d.dbGFile}", d.dbGDbName)
                        Next
                        My_EXECUTE(myCon, "DELETE FROM chasu WHERE chasu_ym = '202611'", WSREC.DBDir)
                    End Sub
        Using closer As New MessageCloser
            Try
                ' The window is shown and its messages pumped before any control is set, so its
                ' Load has run first.
                main.Show()
                Application.DoEvents()
                ' Business "01" matches the gi_saup and gt_saup value '01' that the tests insert.
                Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
                Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 11, 1)
                Ctl(Of CheckBox)(main, If(inpatient, "optIb", "optWe")).Checked = True
                Ctl(Of CheckBox)(main, "optBohum").Checked = True
                Ctl(Of TextBox)(main, "txtChasu").Text = "1"
                Ctl(Of TextBox)(main, "txtTitle").Text = "11월 청구"
                ' Emptied here, so any claim number taken during a run would show in this box.
                Ctl(Of TextBox)(main, "txtChungguNo").Text = ""
                ' Jogun fills d from the picks; its dbGFile suffix and dbGDbName name every claim
                ' table, so nothing that touches those tables may run before it succeeds.
                Assert.True(main.Jogun(d))
                ' Creates the claim tables for this suffix; TableExist with True is then called
                ' for chasu before clear deletes from it.
                My_EXECUTE(myCon, $"CALL make_claim_tables('{d.dbGDbName}', '{d.dbGFile}')", WSREC.DBDir)
                TableExist(myCon, "", WSREC.DBDir, "chasu", True)
                ' Cleared after the tables exist and before the button, so rows left by an earlier
                ' run cannot reach the preparation screen.
                clear()
                Ctl(Of Button)(main, "btnEDIReady").PerformClick()
                Application.DoEvents()
                ' The site ID comes from the site settings (EDI receive ID); here the user types it.
                Ctl(Of TextBox)(main, "txtSiteID").Text = "10100001"
                ' Single throws unless exactly one preparation screen opened from the button.
                body(main, Application.OpenForms.OfType(Of frmEDIReady)().Single(), closer)
            Finally
                ' ToList copies the open forms first, since closing a form removes it from
                ' Application.OpenForms while it is being walked.
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
                    f.Close()
                Next
                main.Close()
                ' dbGFile stays Nothing when Jogun failed or was never reached; the interpolated
                ' names would then have no suffix, e.g. "DELETE FROM gi", so clear is skipped.
                If d.dbGFile IsNot Nothing Then clear()
            End Try
        End Using
    End Sub

    ''' <summary>One patient's claim: statement (gi), diagnosis (gs), treatment line (gn).</summary>
    Private Shared Sub OnePatient(d As modChunggu.DBEntri)
        ' The eight key columns every insert shares, so the gs and gn rows match their gi
        ' statement; gi_ackgubun is '2' when dbWeibgu is "1" and '1' otherwise.
        Dim k = $"'{d.dbWeek}', '0', '{d.dbSaup}', '{d.dbWeibgu}', 'C0001', '04', '{If(d.dbWeibgu = "1", "2", "1")}', '20261105'"
        ' The amounts keep chong = bon + chung (15000 = 4500 + 10500); 15000 and 4500 reappear
        ' zero-padded in the H010 header checked later.
        My_EXECUTE(myCon, $"INSERT INTO gi{d.dbGFile} (gi_week, gi_section, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,
                    gi_jy, gi_yulaek, gi_sutak, gi_saupkiho, gi_jungno, gi_piboname, gi_suname, gi_jumin, gi_ilsu, gi_kigan, gi_chymd,
                    gi_chong, gi_bon, gi_chung, gi_chongkumak)
                   VALUES ({k}, 1, '9', '0', '40', '12345678901', '5-12345', '김보험', '홍길동', '8001011234567', 1, 1, '20261105',
                    15000, 4500, 10500, 15000)", d.dbGDbName)
        ' Diagnosis J00.0 is expected in record B without its dot, as J000.
        My_EXECUTE(myCon, $"INSERT INTO gs{d.dbGFile} (gs_week, gs_section, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup,
                    gs_skgubun, gs_skcode, gs_kwamok, gs_ymd)
                   VALUES ({k}, 1, 1, '1', 'J00.0', '01', '20261105')", d.dbGDbName)
        ' One AA154 line at 15000 with daily count, times and days all 1, so gn_kumak equals
        ' gn_danga; record C carries the code padded to 9 bytes.
        My_EXECUTE(myCon, $"INSERT INTO gn{d.dbGFile} (gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup,
                    gn_hcode, gn_ehcode, gn_emcode, gn_yakgu, gn_ycode, gn_danga, gn_ilto, gn_haesu, gn_toyak, gn_chongto, gn_kumak, gn_ymd)
                   VALUES ({k}, 1, 1, '01', '01', '01', '1', 'AA154', 15000, 1, 1, 1, 1, 15000, '20261105')", d.dbGDbName)
    End Sub

    Private Shared Sub ClickItem(item As DevComponents.DotNetBar.BaseItem)
        ' The DotNetBar item is clicked by invoking its non-public RaiseClick; if the method is
        ' not found, GetMethod returns Nothing and the Invoke call throws.
        GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, Nothing)
    End Sub

    Private Shared Function Item(f As frmEDIReady, name As String) As DevComponents.DotNetBar.BaseItem
        ' Reads the form's non-public field whose name is the given name with a leading
        ' underscore, e.g. "btnReadyDel" reads _btnReadyDel; a missing field makes GetValue throw.
        Return CType(GetType(frmEDIReady).GetField("_" & name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DevComponents.DotNetBar.BaseItem)
    End Function

    Private Shared Function Count(d As modChunggu.DBEntri, table As String) As Integer
        ' Row count of the claim table named by the prefix plus the run's dbGFile.
        Return CInt(My_SELECT(myCon, $"SELECT COUNT(*) FROM {table}{d.dbGFile}", d.dbGDbName).Rows(0)(0))
    End Function

    <Fact>
    Public Sub V090Ready_writes_the_H010_header_and_the_patient_records()
        WithReady(False,
            Sub(main, f, closer)
                ' What the program does behind the contract and approval checks: fill the conditions, set the send folder, build the file.
                Assert.True(main.EDIReadyJogun(f.deR, True, False))
                ' Inserted after EDIReadyJogun because the rows take week, business and type from
                ' f.deR.
                OnePatient(f.deR)
                ' The folder set here is the EDISendDir in which the .ghp file is looked for
                ' below.
                Assert.True(modChunggu.EDIDirSeek(f.deR.dbYm, "08"))
                ' A doctor count of the month (gh) goes into the first statement's MT025 notes.
                My_EXECUTE(myCon, "INSERT INTO gh (gh_saup, gh_ymd, gh_doctor, gh_movesu) VALUES ('01', '20261102', '2', '2')", WSREC.DBDir)
                ' CallPrivate returns the argument array; the third argument, passed as False, is
                ' read back from index 2 and must come back True.
                Dim args = CallPrivate(f, "V090Ready", "091", "12345678", False)
                ' The gh row is removed right after the call and before any assert, so a failing
                ' assert cannot leave it behind for other tests.
                My_EXECUTE(myCon, "DELETE FROM gh WHERE gh_ymd = '20261102'", WSREC.DBDir)
                Assert.True(CBool(args(2)))
                Assert.Equal(1, CInt(My_SELECT(myCon, $"SELECT COUNT(*) FROM gc{f.deR.dbGFile} WHERE gc_spcode = 'MT025' AND gc_ymd = '20261102'", f.deR.dbGDbName).Rows(0)(0)))

                Dim file = Path.Combine(modChunggu.EDISendDir, "2026110001.ghp")
                Assert.True(IO.File.Exists(file), file)
                Dim recs = Records(file)
                Dim h = recs(0)
                ' Cut as 091, 091, 2026110001, H010, 12345678 and 1, giving 3+3+10+4+8+1 = 29
                ' bytes.
                Assert.Equal("0910912026110001H010123456781", Field(h, 0, 29))
                Assert.Equal("4 01 2", Field(h, 29, 6))
                ' 202611, then 000001, then the statement's 15000 and 4500, each zero-padded to 12
                ' digits: 6+6+12+12 = 36 bytes.
                Assert.Equal("202611000001000000015000000000004500", Field(h, 35, 36))

                Dim a = recs(1)
                ' Records A, B and C share the 15-byte prefix 202611, 0001, 00001 and then carry
                ' their own letter.
                Assert.Equal("202611000100001AH02112345678", Field(a, 0, 28))
                Assert.Equal("12345678901", Field(a, 28, 11))
                ' The name takes 6 KS C 5601 bytes and 14 spaces fill the 20-byte field, so Field
                ' counts bytes, not characters.
                Assert.Equal("홍길동" & Space(14), Field(a, 105, 20))
                Assert.Equal("8001011234567", Field(a, 125, 13))
                Assert.Equal("202611000100001B1J000  ", Field(recs(2), 0, 23))
                Assert.Equal("202611000100001C01010001" & "1" & "AA154    " & "000001500000", Field(recs(3), 0, 46))
                ' The claim number stays in chasu.
                Dim ch = My_SELECT(myCon, "SELECT chasu_chungno FROM chasu WHERE chasu_ym = '202611'", WSREC.DBDir)
                Assert.Equal(1, ch.Rows.Count)
                Assert.Equal("1", ch.Rows(0)(0).ToString())
            End Sub)
    End Sub

    ''' <summary>No send file, no claim number in chasu, no receipt number on the claim.</summary>
    Private Shared Sub AssertNothingWritten(f As frmEDIReady, sendDir As String)
        ' The send folder may be missing or empty; either counts as no file written.
        Assert.True(Not Directory.Exists(sendDir) OrElse Directory.GetFiles(sendDir).Length = 0)
        Assert.Equal(0, CInt(My_SELECT(myCon, "SELECT COUNT(*) FROM chasu WHERE chasu_ym = '202611'", WSREC.DBDir).Rows(0)(0)))
        ' Rows(0) needs the one statement that OnePatient inserted.
        Assert.Equal("", My_SELECT(myCon, "SELECT gi_ilyun FROM gi" & f.deR.dbGFile, f.deR.dbGDbName).Rows(0)(0).ToString())
    End Sub

    Private Shared Function EmptySendDir() As String
        ' Only files are deleted; the folder is neither created nor removed, which
        ' AssertNothingWritten allows.
        Dim sendDir = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HIRAEDI", "SEND")
        If Directory.Exists(sendDir) Then Array.ForEach(Directory.GetFiles(sendDir), AddressOf IO.File.Delete)
        Return sendDir
    End Function

    <Fact>
    Public Sub Start_is_refused_by_the_AS_contract_check_of_the_makers_server()
        WithReady(False,
            Sub(main, f, closer)
                OnePatient(f.deR)
                Dim sendDir = EmptySendDir()

                ' The real button path runs here, checks included.
                Ctl(Of Button)(f, "btnReady").PerformClick()
                Application.DoEvents()

                ' The A/S message is EDIReadyJogun's first check: it stops before the claim number is taken.
                Assert.Equal({"A/S 계약기간이 지났습니다. 담당자에게 문의하세요.!!"}, MessageCloser.Texts)
                Assert.Equal("", Ctl(Of TextBox)(main, "txtChungguNo").Text)
                AssertNothingWritten(f, sendDir)
            End Sub)
    End Sub

    <Fact>
    Public Sub Preparation_is_refused_without_an_approval_number_in_programlicense()
        WithReady(False,
            Sub(main, f, closer)
                OnePatient(f.deR)
                Dim sendDir = EmptySendDir()
                ' Precondition: no approval row for version 091, which the refusal below depends
                ' on.
                Assert.Equal(0, CInt(My_SELECT(myCon, "SELECT COUNT(*) FROM programlicense WHERE pl_version = '091'", WSREC.DBDir).Rows(0)(0)))

                ' Right behind the A/S gate: the conditions are filled as after a passed check, then the run starts.
                Assert.True(main.EDIReadyJogun(f.deR, True, False))
                ' Starts the run directly, past the A/S gate that refuses the button.
                CallPrivate(f, "EDIReady", 0)
                Application.DoEvents()

                ' Contains is used, so other messages shown during the run do not fail the check.
                Assert.Contains(MessageCloser.Texts, Function(t) t.Contains("승인번호가 없습니다"))
                AssertNothingWritten(f, sendDir)
            End Sub)
    End Sub

    <Fact>
    Public Sub Split_claim_list_shows_a_patient_and_delete_removes_it_from_the_run()
        WithReady(True,
            Sub(main, f, closer)
                Dim d = f.deR
                OnePatient(d)
                ' gi_chunggu is set to '3' before btnDivide loads the split claim list, which is
                ' then expected to show this patient.
                My_EXECUTE(myCon, $"UPDATE gi{d.dbGFile} SET gi_chunggu = '3'", d.dbGDbName)
                ' Run totals for 2 statements: 25000, 7500 and 17500; the delete is expected to
                ' subtract this statement's count, its 15000 and its 10500.
                My_EXECUTE(myCon, $"INSERT INTO gt{d.dbGFile} (gt_week, gt_saup, gt_weibgu, gt_sutak, gt_saupkiho, gt_yulcnt, gt_yulchong, gt_yulbon, gt_yulchung)
                           VALUES ('{d.dbWeek}', '01', '1', '40', '0', 2, 25000, 7500, 17500)", d.dbGDbName)

                Ctl(Of Button)(f, "btnDivide").PerformClick()
                Dim sheet = Ctl(Of FarPoint.Win.Spread.FpSpread)(f, "sprMyungdan").Sheets(0)
                Assert.Equal("C0001", sheet.Cells(0, sheet.Columns("차트번호").Index).Text)
                Assert.Equal("홍길동", sheet.Cells(0, sheet.Columns("성명").Index).Text)

                ' Row 0, the only patient, is made active before btnReadyDel is clicked.
                sheet.SetActiveCell(0, 0)
                ClickItem(Item(f, "btnReadyDel"))
                Assert.Equal(0, Count(d, "gi"))
                Assert.Equal(0, Count(d, "gs"))
                Assert.Equal(0, Count(d, "gn"))
                Dim gt = My_SELECT(myCon, $"SELECT gt_yulcnt, gt_yulchong, gt_yulchung FROM gt{d.dbGFile}", d.dbGDbName).Rows(0)
                ' 2-1 = 1, 25000-15000 = 10000 and 17500-10500 = 7000; gt_yulbon is not read.
                Assert.Equal("1 10000 7000", $"{gt(0)} {gt(1)} {gt(2)}")
            End Sub)
    End Sub

    <Fact>
    Public Sub Batch_list_locks_and_unlocks_a_run()
        WithReady(False,
            Sub(main, f, closer)
                TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
                ' Deleting first leaves exactly the one 202611 row inserted next, which lockOf
                ' reads through Rows(0).
                My_EXECUTE(myCon, "DELETE FROM chasulist WHERE cl_ym = '202611'", WSREC.DBDir)
                My_EXECUTE(myCon, $"INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_chunggu, cl_dc, cl_lock)
                           VALUES ('0', '01', '202611', '2', 'e', '{f.deR.dbGubun}', '1', '04', '{f.deR.dbWeek}', '0', '', 0)", WSREC.DBDir)
                ' Finally removes the chasulist row even when an assert fails, since WithReady's
                ' clear does not touch chasulist.
                Try
                    Assert.True(f.EDIReadyChasuListLoad())
                    Dim sheet = Ctl(Of FarPoint.Win.Spread.FpSpread)(f, "sprChasu").Sheets(0)
                    Dim lockOf = Function() CInt(My_SELECT(myCon, "SELECT cl_lock FROM chasulist WHERE cl_ym = '202611'", WSREC.DBDir).Rows(0)(0))
                    ' The active cell is set on row 0, the one inserted batch, before each click.
                    sheet.SetActiveCell(0, 1)
                    ClickItem(Item(f, "btnChungLock"))
                    Assert.Equal(1, lockOf())
                    Assert.Equal(True, sheet.Cells(0, 0).Value)
                    sheet.SetActiveCell(0, 1)
                    ClickItem(Item(f, "btnChungLockCancel"))
                    Assert.Equal(0, lockOf())
                Finally
                    My_EXECUTE(myCon, "DELETE FROM chasulist WHERE cl_ym = '202611'", WSREC.DBDir)
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Both a 5-digit and a 7-digit license number must come back unchanged in txtDoctorNO and
    ''' di_doctorno.
    ''' </summary>
    <Theory>
    <InlineData("12345")>
    <InlineData("1234567")>
    Public Sub Home_nurse_days_are_saved_for_the_claim_month(meonheo As String)
        TableExist(myCon, "", WSREC.DBDir, "docilsu", True)
        ' Old docilsu rows for the month and the N30 employee are removed first, so the single row
        ' asserted below is the one just saved.
        My_EXECUTE(myCon, "DELETE FROM docilsu WHERE di_ym = '202611'", WSREC.DBDir)
        My_EXECUTE(myCon, "DELETE FROM employee WHERE emp_code = 'N30'", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO employee (emp_code, emp_meonheo, emp_name, emp_bcode, emp_ymd, emp_eymd)
                   VALUES ('N30', '{meonheo}', '간호사', '30', '20200101', '20991231')", WSREC.DBDir)
        ' As the home nursing button (btnGajung) of the preparation screen opens it: home nurse working days (diIndex 2).
        Dim f As New frmDoctorIlsu With {.diIndex = "2"}
        Using New MessageCloser
            Try
                ' firstSetting must succeed before Show, with month 202611, week "0" and index
                ' "2".
                Assert.True(f.firstSetting("202611", "0", "2"))
                f.Show()
                Application.DoEvents()
                Assert.Equal(meonheo, Ctl(Of Control)(f, "txtDoctorNO").Text)
                Ctl(Of Control)(f, "txtJinilsu").Text = "20"
                Ctl(Of Button)(f, "cmdSave").PerformClick()
                Dim r = My_SELECT(myCon, "SELECT di_index, di_saup, di_week, di_jinchal, di_doctorno, di_jinilsu FROM docilsu WHERE di_ym = '202611'", WSREC.DBDir)
                Assert.Equal(1, r.Rows.Count)
                ' The trimmed values in order: index 2, business 01, week 0, employee code N30 in
                ' di_jinchal, the license number and 20 days.
                Assert.Equal($"2 01 0 N30 {meonheo} 20", String.Join(" ", r.Rows(0).ItemArray.Select(Function(v) Trim(v & ""))))
            Finally
                ' Finally closes the screen and removes both test rows even when an assert fails.
                f.Close()
                My_EXECUTE(myCon, "DELETE FROM docilsu WHERE di_ym = '202611'", WSREC.DBDir)
                My_EXECUTE(myCon, "DELETE FROM employee WHERE emp_code = 'N30'", WSREC.DBDir)
            End Try
        End Using
    End Sub
End Class
