Imports System.Reflection
Imports braneTec
Imports cspModCommon
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' Sub-screens of the claim check (frmCheck): error list, excluded list, check history, missed claims, supplementary
''' claims, opening time, doctors' working days, visit period, options, and the hanbang index. Each opens from the
''' check screen's button after the check was opened from the main window and run.
''' </summary>
<Collection("db")>
Public Class CheckScreensTests

    ''' <summary>
    ''' Every month table the tests touch carries this suffix (jr202607, jy202607, gieb1202607 and
    ''' so on), so the setup, the checks and the clean-up all work on July 2026 only.
    ''' </summary>
    Private Const Ym As String = "202607"
    ''' <summary>
    ''' The one test patient. Every fixture inserts under it, and ClearPatient deletes its rows from
    ''' every table the tests write to. The claim tables also lose rows of 90000058, the other
    ''' patient the hanbang test adds.
    ''' </summary>
    Private Const Chart As String = "90000057"

    ''' <summary>Puts one outpatient health-insurance patient's visit (consultation + drug, one diagnosis) on each day (db: mis01 for hanbang).</summary>
    Private Shared Sub MakeOutpatient(db As String, ParamArray days() As String)
        ' Calls the database's make_month_tables procedure for db and this month before the
        ' jr/jy/js inserts below, which name those month tables directly.
        My_EXECUTE(myCon, $"CALL make_month_tables('{db}', '{Ym}')", WSREC.DBDir)
        ' Clears first, so leftovers of an earlier run cannot turn up as extra visits or duplicate
        ' claim lines.
        ClearPatient()
        ' REPLACE keeps a rerun from failing on the existing kibon key. The rows use site '01' and
        ' start date 20000101, the same key ClearPatient deletes.
        My_EXECUTE(myCon, "REPLACE INTO kibon (ki_saup, ki_yh, ki_yuhyung, ki_symd, ki_no, ki_value) VALUES ('01', 'Y', '', '20000101', 8, 30), ('01', 'H', '', '20000101', 8, 30)", WSREC.DBDir)
        For Each d In days
            Dim ymd = Ym & d
            ' One visit row per day; ymd is the month plus the day, so "05" gives "20260705". The
            ' amounts agree with each other: 4200 paid by the patient plus 9800 claimed is the
            ' total of 14000.
            My_EXECUTE(myCon, $"INSERT INTO jr{Ym} (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_jy, jr_chong, jr_bon, jr_chung, " &
                              $" jr_suname, jr_jumin, jr_sex, jr_age, jr_kwamok, jr_birthday, jr_jungno, jr_piboname) " &
                              $" VALUES ('01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', 'A', '1', 14000, 4200, 9800, '홍길동', '8001011234567', '1', 46, '01', '19800101', '12345678901', '홍길동')", db)
            ' The largest jr_auto is taken as the row just inserted. jy_jrauto and js_jrauto below
            ' link the treatment and diagnosis lines to that visit through it.
            Dim auto = My_SELECT(myCon, $"SELECT MAX(jr_auto) FROM jr{Ym}", db).Rows(0)(0)
            ' Two lines: the consultation AA154 at 12000 × 1 × 1 × 1 = 12000, and a drug at 100 ×
            ' 2 × 3 × 10 = 6000. The 18000 the error-list test expects in gi_chongkumak is their
            ' sum.
            My_EXECUTE(myCon, $"INSERT INTO jy{Ym} (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_hcode, jy_danga, jy_ilto, jy_haesu, jy_chongto) VALUES " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '1', 'AA154', '재진진찰료', '01', '12000', '1', '1', '1'), " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '2', '643504130', '약', '03', '100', '2', '3', '10')", db)
            ' One diagnosis (J00) with licence number 12345. The error-list test blanks
            ' js_docmeonheo to make the check report error 120.
            My_EXECUTE(myCon, $"INSERT INTO js{Ym} (js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_dockind, js_docmeonheo) VALUES " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '1', 'J00', '01', '1', '12345')", db)
        Next
    End Sub

    ''' <summary>
    ''' Deletes only this patient's rows where it can, but the kibon, chasulist, gumhis, hgumhis,
    ''' docilsu and gt deletes remove every row of site 01, of the month or of the key used. Any
    ''' other data with those keys in the test database goes with them.
    ''' </summary>
    Private Shared Sub ClearPatient()
        For Each db In {"jinryo01", "mis01"}
            ' Each table is checked with TableExist before the DELETE, because a month whose
            ' tables were never made would make the statement fail.
            For Each t In {"jr", "jy", "js", "jc"}
                If TableExist(myCon, "", db, $"{t}{Ym}", False) Then My_EXECUTE(myCon, $"DELETE FROM {t}{Ym} WHERE {t}_chart = '{Chart}'", db)
            Next
        Next
        My_EXECUTE(myCon, "DELETE FROM kibon WHERE ki_saup = '01' AND ki_symd = '20000101'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM exerrorlist WHERE eel_chart = '{Chart}'", WSREC.DBDir)
        ' The per-computer error table lives in the "test" database; see ErrorTable for its name.
        If TableExist(myCon, "", "test", ErrorTable(), False) Then My_EXECUTE(myCon, $"DELETE FROM {ErrorTable()} WHERE err_chart = '{Chart}'", "test")
        My_EXECUTE(myCon, $"DELETE FROM chasulist WHERE cl_saup = '01' AND cl_ym = '{Ym}'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM gumhis WHERE gum_ym = '{Ym}'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM hgumhis WHERE gum_ym = '{Ym}'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM docilsu WHERE di_saup = '01' AND di_ym = '{Ym}'", WSREC.DBDir)
        ' The hanbang doctor that
        ' Hanbang_check_asks_the_doctors_working_days_and_applies_the_index inserts.
        My_EXECUTE(myCon, "DELETE FROM doctor WHERE doctor_code = '01' AND doctor_name = '김한의'", WSREC.DBDir)
        ' Claim tables are named type + file + month, for example gieb1202607. Both gdisk01 and
        ' hgdisk01, and both eb1 and eb2, are cleared, so a hanbang run or a second file leaves
        ' nothing behind.
        For Each db In {"gdisk01", "hgdisk01"}
            For Each f In {"eb1", "eb2"}
                For Each t In {"gi", "gn", "gs", "gc", "ge", "gy"}
                    ' Besides Chart, 90000058 is removed: the hanbang test writes that patient's
                    ' 199-day statement into gieb1 of hgdisk01.
                    If TableExist(myCon, "", db, $"{t}{f}{Ym}", False) Then My_EXECUTE(myCon, $"DELETE FROM {t}{f}{Ym} WHERE {t}_chart IN ('{Chart}', '90000058')", db)
                Next
                ' gt rows have no chart, so the whole site 01 is cleared for the month.
                If TableExist(myCon, "", db, $"gt{f}{Ym}", False) Then My_EXECUTE(myCon, $"DELETE FROM gt{f}{Ym} WHERE gt_saup = '01'", db)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Opens the claim check from the main window for outpatient, health insurance, batch 1, July 2026, runs the check
    ''' on this patient's lines only, then calls body. Closes every screen it opened at the end.
    ''' </summary>
    Private Shared Sub WithCheck(body As Action(Of frmChungGu, frmCheck), Optional han As Boolean = False, Optional runCheck As Boolean = True, Optional onlyDay As String = "")
        ' The user is "tester". The tests expect that name in eel_dcuser and tr_username after
        ' saving.
        cUsrR = UserLoad("tester")
        Dim errors As New List(Of Exception)
        ' Exceptions thrown in the screens' event handlers go to Application.ThreadException, not
        ' to the test. They are collected here and asserted once everything is closed, so a
        ' failing handler still fails the test.
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main As New frmChungGu
        ' Message boxes opened during the run must not block the thread. The error-list test reads
        ' their texts afterwards from MessageCloser.Texts.
        Using New MessageCloser
            Try
                main.Show()
                ' Lets the main window finish loading before its filter controls are set.
                Application.DoEvents()
                ' The filters: site 01, July 2026, optWe (outpatient), hanbang or yang depending
                ' on han, health insurance, batch 1.
                Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
                Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 7, 1)
                Ctl(Of CheckBox)(main, "optWe").Checked = True
                Ctl(Of CheckBox)(main, "chkHan").Checked = han
                Ctl(Of CheckBox)(main, "chkYang").Checked = Not han
                Ctl(Of CheckBox)(main, "optBohum").Checked = True
                Ctl(Of TextBox)(main, "txtChasu").Text = "1"
                ' The check screen opens from this button. Single() fails the test if none or more
                ' than one frmCheck is open.
                Ctl(Of Button)(main, "btnCheck").PerformClick()
                Application.DoEvents()
                Dim chk = Application.OpenForms.OfType(Of frmCheck)().Single()
                If runCheck Then StartCheck(chk, onlyDay)
                body(main, chk)
            Finally
                RemoveHandler Application.ThreadException, onError
                ' Every other form is closed before the main window. ToList copies the list first,
                ' because closing a form changes Application.OpenForms while it is being walked.
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
                    f.Close()
                Next
                main.subFormIng = False
                main.Close()
            End Try
        End Using
        ' Asserted only after the Finally block, so the screens are closed even when handler
        ' errors were collected.
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
    End Sub

    ''' <summary>Picks this patient's lines (only dates ending in onlyDay) on the check screen and runs the check.</summary>
    Private Shared Sub StartCheck(chk As frmCheck, Optional onlyDay As String = "")
        ' Ticks column "C" only on rows whose chart is Chart and whose 입원일자 ends with onlyDay;
        ' every other row is set to False. With onlyDay "05", "2026-07-05" is picked and
        ' "2026-07-12" is not. An empty onlyDay matches every date, so all of this patient's rows
        ' are picked.
        Dim sheet = Ctl(Of FpSpread)(chk, "sprChart").ActiveSheet
        For r = 0 To sheet.RowCount - 1
            sheet.Cells(r, sheet.Columns("C").Index).Value = sheet.Cells(r, sheet.Columns("차트번호").Index).Text = Chart AndAlso
                sheet.Cells(r, sheet.Columns("입원일자").Index).Text.EndsWith(onlyDay)
        Next
        Ctl(Of Button)(chk, "cmdStart").PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Calls a (Private) method of the screen.</summary>
    Private Shared Function Invoke(f As Object, name As String, ParamArray args As Object()) As Object
        ' Looks the method up by name, public or not. A misspelled name gives Nothing, and the
        ' Invoke call then throws. DoEvents afterwards lets messages the handler posted run before
        ' the test reads the screen.
        Dim r = f.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, args)
        Application.DoEvents()
        Return r
    End Function

    ''' <summary>A (Friend) field of the designer.</summary>
    Private Shared Function Field(Of T)(f As Object, name As String) As T
        ' A designer control declared WithEvents is held in a field named with a leading
        ' underscore, so that name is tried first, then the plain name.
        Dim fi = If(f.GetType().GetField("_" & name, BindingFlags.Instance Or BindingFlags.NonPublic), f.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic))
        Return CType(fi.GetValue(f), T)
    End Function

    ''' <summary>
    ''' Waits for the screen (which) that open shows modally, calls act and closes it (a WinForms timer on the same thread also runs inside a modal loop).
    ''' </summary>
    Private Shared Sub OnDialog(which As Func(Of Form, Boolean), act As Action(Of Form), open As Action)
        Dim err As Exception = Nothing, seen = False
        ' ShowDialog blocks the calling code, so the dialog is handled from this timer. Its Tick
        ' still runs inside the modal message loop on the same thread.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 ' Polls every 100 ms for a modal form that which accepts, and
                                 ' stops after the first match so act runs once.
                                 Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso which(x))
                                 If f Is Nothing Then Return
                                 tmr.Stop()
                                 seen = True
                                 Try
                                     ' An exception from act is kept instead of thrown. Thrown
                                     ' inside Tick, it would go to Application.ThreadException and
                                     ' not to this test.
                                     act(f)
                                 Catch ex As Exception
                                     err = ex
                                 End Try
                                 ' act may already have closed the dialog, for example through a
                                 ' save that closes it. Otherwise closing it here makes ShowDialog
                                 ' return, so open() can finish.
                                 If Not f.IsDisposed Then f.Close()
                             End Sub
        tmr.Start()
        Try
            open()
        Finally
            ' Stopped here as well, for when the dialog never appeared and open() returned on its
            ' own.
            tmr.Stop()
            tmr.Dispose()
        End Try
        If err IsNot Nothing Then Throw New Exception("dialog", err)
        ' Fails when open() returned without the dialog ever showing, so a screen that silently
        ' stops opening is caught.
        Assert.True(seen, "the dialog was not shown")
    End Sub

    Private Shared Function Lines(db As String, cols As String, rest As String) As String()
        ' Joins the given columns with '|' into one string per row, for example "120|0". MySQL's
        ' CONCAT_WS skips NULL columns rather than writing an empty field. rest supplies the FROM,
        ' WHERE and ORDER BY.
        Return My_SELECT(myCon, $"SELECT CONCAT_WS('|', {cols}) AS x {rest}", db).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray()
    End Function

    Private Shared Function ErrorTable() As String
        ' Per-computer error table: "012eb1" + month + computer name with '-' turned into '_'. A
        ' computer named A-B gives 012eb1202607A_B. The batch-9 case below shows the digit after
        ' "eb" changing with the batch entered.
        Return $"012eb1{Ym}{Replace(COMNAME, "-", "_")}"
    End Function

    <Fact>
    Public Sub Error_list_shows_the_errors_excludes_them_and_rechecks_a_patient()
        MakeOutpatient("jinryo01", "05")
        ' With the licence number blank, the check records error 120 on the 5th for this patient.
        My_EXECUTE(myCon, $"UPDATE js{Ym} SET js_docmeonheo = '' WHERE js_chart = '{Chart}'", "jinryo01")
        Try
            WithCheck(Sub(main, chk)
                          Invoke(chk, "cmdError_Click", chk, EventArgs.Empty)
                          Dim f = Application.OpenForms.OfType(Of frmCheckErrorList)().Single()
                          Dim sh = Ctl(Of FpSpread)(f, "sprError").ActiveSheet
                          ' Column 0 holds the chart number. Single() also asserts that the
                          ' patient has exactly one error line.
                          Dim row = Enumerable.Range(0, sh.RowCount).Single(Function(r) sh.Cells(r, 0).Text = Chart)
                          Assert.Equal("120", sh.Cells(row, sh.Columns("에러코드").Index).Text)
                          Assert.Equal("2026-07-05", sh.Cells(row, sh.Columns("진료일자").Index).Text)
                          ' Exclude / cancel exclusion (context menu: every line with the same error code)
                          sh.ActiveRowIndex = row
                          Dim menu = Field(Of ContextMenuStrip)(f, "ctmsMenu")
                          ' Excluding writes an exerrorlist row with eel_dc 0. Cancelling sets it
                          ' to 1. Excluding again adds a new row with 0 rather than resetting the
                          ' old one, hence the two rows ordered by eel_dc.
                          Invoke(f, "mnuException_Click", menu.Items("mnuException"), EventArgs.Empty)
                          Assert.Equal({"120|0"}, Lines(WSREC.DBDir, "eel_errorcode, eel_dc", $"FROM exerrorlist WHERE eel_chart = '{Chart}'"))
                          Invoke(f, "mnuException_Click", menu.Items("mnuExceptionCancel"), EventArgs.Empty)
                          Assert.Equal({"120|1"}, Lines(WSREC.DBDir, "eel_errorcode, eel_dc", $"FROM exerrorlist WHERE eel_chart = '{Chart}'"))
                          Invoke(f, "mnuException_Click", menu.Items("mnuException"), EventArgs.Empty)
                          Assert.Equal({"120|0", "120|1"}, Lines(WSREC.DBDir, "eel_errorcode, eel_dc", $"FROM exerrorlist WHERE eel_chart = '{Chart}' ORDER BY eel_dc"))
                          ' Correcting the licence number and double-clicking the line re-checks that patient only
                          My_EXECUTE(myCon, $"UPDATE js{Ym} SET js_docmeonheo = '12345' WHERE js_chart = '{Chart}'", "jinryo01")
                          Invoke(f, "sprError_CellDoubleClick", f, Click(sh, row, 0))
                          Assert.Empty(Lines("test", "err_errorcode", $"FROM {ErrorTable()} WHERE err_chart = '{Chart}'"))
                          Assert.Equal({"20260705|18000"}, Lines("gdisk01", "gi_inymd, gi_chongkumak", $"FROM gieb1{Ym} WHERE gi_chart = '{Chart}'"))
                          Assert.False(Enumerable.Range(0, sh.RowCount).Any(Function(r) sh.Cells(r, 0).Text = Chart))
                          ' The error count box must follow the list after the re-checked row is
                          ' removed.
                          Assert.Equal(sh.RowCount, CInt(myVal(Ctl(Of TextBox)(f, "txtErrorCount").Text)))
                          ' Materials check list: only err_index B lines; changed to the confirmed code (C) the list is empty
                          My_EXECUTE(myCon, $"INSERT INTO {ErrorTable()} (err_index, err_saup, err_weibgu, err_chart, err_yuhyung, err_errorcode, err_errorname, err_ymd, err_jy, err_yscode, err_ycode) " &
                                            $" VALUES ('B', '01', '2', '{Chart}', '04', '150', '재료 확인', '{Ym}05', '1', 'M0001', 'M0001')", "test")
                          f.Close()
                          ' The same list form opens from the materials button and shows only B
                          ' lines. Selecting optWhakin switches it to the confirmed code, which
                          ' this patient has none of.
                          Invoke(chk, "btiJaeryo_Click", chk, EventArgs.Empty)
                          Dim b = Application.OpenForms.OfType(Of frmCheckErrorList)().Single()
                          Dim bs = Ctl(Of FpSpread)(b, "sprError").ActiveSheet
                          Assert.Equal({"150"}, Enumerable.Range(0, bs.RowCount).Where(Function(r) bs.Cells(r, 0).Text = Chart).Select(Function(r) bs.Cells(r, bs.Columns("에러코드").Index).Text).ToArray())
                          Ctl(Of DevComponents.DotNetBar.Controls.CheckBoxX)(b, "optWhakin").Checked = True
                          Invoke(b, "optJaeryo_Click", b, EventArgs.Empty)
                          Assert.False(Enumerable.Range(0, bs.RowCount).Any(Function(r) bs.Cells(r, 0).Text = Chart))
                          ' A run never checked on this computer has no error table: the failure is reported.
                          Ctl(Of TextBox)(main, "txtChasu").Text = "9"
                          Invoke(chk, "cmdError_Click", chk, EventArgs.Empty)
                          Assert.Contains(MessageCloser.Texts, Function(t) t.Contains("012eb9"))
                      End Sub)
        Finally
            ClearPatient()
        End Try
    End Sub

    <Fact>
    Public Sub Excluded_error_list_cancels_an_exclusion()
        ' Starts from a clean patient, since this test makes no visit.
        ClearPatient()
        ' eel_indate is stored as yyyyMMddHHmmss; the list shows 20260701093000 as "2026-07-01
        ' 09:30:00".
        My_EXECUTE(myCon, "INSERT INTO exerrorlist (eel_chart, eel_yuhyung, eel_suname, eel_errorcode, eel_errorname, eel_dc, eel_inuser, eel_indate) " &
                          $" VALUES ('{Chart}', '04', '홍길동', '73', '오류', '0', 'tester', '20260701093000')", WSREC.DBDir)
        Try
            WithCheck(Sub(main, chk)
                          Invoke(chk, "btnExErrorList_Click", chk, EventArgs.Empty)
                          Dim f = Application.OpenForms.OfType(Of frmCheckExErrorList)().Single()
                          Invoke(f, "cmdStart_Click", f, EventArgs.Empty)
                          Dim sh = Ctl(Of FpSpread)(f, "sprExList").ActiveSheet
                          Dim row = Enumerable.Range(0, sh.RowCount).Single(Function(r) sh.Cells(r, sh.Columns("차트번호").Index).Text = Chart)
                          Assert.Equal("2026-07-01 09:30:00", sh.Cells(row, sh.Columns("일시").Index).Text)
                          ' Ticking 제외취소 and saving sets eel_dc to 1 with the current user, and
                          ' the row leaves the list.
                          sh.Cells(row, sh.Columns("제외취소").Index).Value = True
                          Invoke(f, "cmdSave_Click", f, EventArgs.Empty)
                          Assert.Equal({"1|tester"}, Lines(WSREC.DBDir, "eel_dc, eel_dcuser", $"FROM exerrorlist WHERE eel_chart = '{Chart}'"))
                          Assert.False(Enumerable.Range(0, sh.RowCount).Any(Function(r) sh.Cells(r, sh.Columns("차트번호").Index).Text = Chart))
                      End Sub, runCheck:=False)
        Finally
            ClearPatient()
        End Try
    End Sub

    <Fact>
    Public Sub History_list_shows_the_check_run()
        MakeOutpatient("jinryo01", "05")
        Try
            WithCheck(Sub(main, chk)
                          OnDialog(Function(x) TypeOf x Is frmCheckHistoryList,
                                   Sub(f)
                                       Dim sh = Ctl(Of FpSpread)(f, "sprList").ActiveSheet
                                       ' The history row is found by chart and visit type joined
                                       ' with '-'. One statement was processed with no errors,
                                       ' because the licence number is present.
                                       Dim row = Enumerable.Range(0, sh.RowCount).Single(Function(r) sh.Cells(r, sh.Columns("검색차트").Index).Text = $"{Chart}-04")
                                       Assert.Equal("외래", sh.Cells(row, sh.Columns("구분").Index).Text)
                                       Assert.Equal("1", sh.Cells(row, sh.Columns("진행건수").Index).Text)
                                       Assert.Equal("0", sh.Cells(row, sh.Columns("에러건수").Index).Text)
                                   End Sub,
                                   Sub() Invoke(chk, "cmdCheckHistoryList_Click", chk, EventArgs.Empty))
                      End Sub)
        Finally
            ClearPatient()
        End Try
    End Sub

    <Fact>
    Public Sub Miss_list_checks_the_visits_left_out()
        ' Visits on the 5th and the 12th, but the check runs on the 5th only (onlyDay), so only
        ' the 12th counts as missed.
        MakeOutpatient("jinryo01", "05", "12")
        Try
            WithCheck(Sub(main, chk)
                          Invoke(chk, "cmdMissCheck_Click", chk, EventArgs.Empty)
                          Dim f = Application.OpenForms.OfType(Of frmCheckMissList)().Single()
                          Dim list = Ctl(Of FpSpread)(f, "sprCheckList").ActiveSheet
                          ' The 5th, already checked, drops out and only the 12th remains
                          Dim rows = Enumerable.Range(0, list.RowCount).Where(Function(r) list.Cells(r, list.Columns("차트번호").Index).Text = Chart).ToList()
                          Assert.Equal({"2026-07-12"}, rows.Select(Function(r) list.Cells(r, list.Columns("입원일자").Index).Text).ToArray())
                          ' Double-clicked twice: the same visit must end up once in sprMissList,
                          ' not twice.
                          Invoke(f, "sprCheckList_CellDoubleClick", f, Click(list, rows(0), 0))
                          Invoke(f, "sprCheckList_CellDoubleClick", f, Click(list, rows(0), 0))
                          Assert.Equal(1, Ctl(Of FpSpread)(f, "sprMissList").ActiveSheet.RowCount)
                          Invoke(f, "cmdStart_Click", f, EventArgs.Empty)
                          ' Checking the missed visit adds it as the second statement (gi_dup 2)
                          ' after the 5th's (gi_dup 1).
                          Assert.Equal({"20260705|1", "20260712|2"}, Lines("gdisk01", "gi_inymd, gi_dup", $"FROM gieb1{Ym} WHERE gi_chart = '{Chart}' ORDER BY gi_inymd"))
                      End Sub, onlyDay:="05")
        Finally
            ClearPatient()
        End Try
    End Sub

    <Fact>
    Public Sub Open_time_saves_the_opening_time_of_a_day()
        ' The opening-time screen saves under site '99', so that site's rows for the month are
        ' cleared before and after.
        My_EXECUTE(myCon, $"DELETE FROM gh WHERE gh_saup = '99' AND gh_ymd LIKE '{Ym}%'", WSREC.DBDir)
        Try
            WithCheck(Sub(main, chk)
                          OnDialog(Function(x) TypeOf x Is frmOpenTime,
                                   Sub(f)
                                       Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpYmd").Value = New Date(2026, 7, 10)
                                       Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpTime").Value = New Date(2026, 7, 10, 9, 30, 0)
                                       Ctl(Of DevComponents.DotNetBar.Controls.CheckBoxX)(f, "chkJisu").Checked = True
                                       Invoke(f, "cmdSave_Click", f, EventArgs.Empty)
                                       Dim sh = Ctl(Of FpSpread)(f, "sprList").Sheets(0)
                                       Assert.Equal(1, sh.RowCount)
                                       Assert.Equal("09:30", sh.Cells(0, sh.Columns("개문시각").Index).Text)
                                   End Sub,
                                   Sub() Invoke(chk, "cmdOpenTime_Click", chk, EventArgs.Empty))
                      End Sub, runCheck:=False)
            ' Read after WithCheck has closed the screens. gh_doctor holds the time as HHmm
            ' ("0930"), and gh_movesu holds the chkJisu flag as '1'.
            Assert.Equal({"20260710|0930|1"}, Lines(WSREC.DBDir, "gh_ymd, gh_doctor, gh_movesu", $"FROM gh WHERE gh_saup = '99' AND gh_ymd LIKE '{Ym}%'"))
        Finally
            My_EXECUTE(myCon, $"DELETE FROM gh WHERE gh_saup = '99' AND gh_ymd LIKE '{Ym}%'", WSREC.DBDir)
        End Try
    End Sub

    <Fact>
    Public Sub Open_time_shows_the_flag_of_the_day_picked()
        My_EXECUTE(myCon, $"DELETE FROM gh WHERE gh_saup = '99' AND gh_ymd LIKE '{Ym}%'", WSREC.DBDir)
        ' Two saved days with different flags: the 10th with '1' and the 11th with '0'.
        My_EXECUTE(myCon, $"INSERT INTO gh (gh_saup, gh_ymd, gh_doctor, gh_movesu, gh_jinsu, gh_username) VALUES ('99', '{Ym}10', '0930', '1', '', ''), ('99', '{Ym}11', '0900', '0', '', '')", WSREC.DBDir)
        Try
            WithCheck(Sub(main, chk)
                          OnDialog(Function(x) TypeOf x Is frmOpenTime,
                                   Sub(f)
                                       Dim ymd = Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpYmd")
                                       ymd.Value = New Date(2026, 7, 10)
                                       ' Picking the 10th and then the 11th must leave the
                                       ' checkbox showing the 11th's flag (0), not the one loaded
                                       ' first.
                                       Invoke(f, "dtpYmd_Click", f, EventArgs.Empty)
                                       ymd.Value = New Date(2026, 7, 11)
                                       Invoke(f, "dtpYmd_Click", f, EventArgs.Empty)
                                       Assert.False(Ctl(Of DevComponents.DotNetBar.Controls.CheckBoxX)(f, "chkJisu").Checked)
                                       Invoke(f, "cmdSave_Click", f, EventArgs.Empty)
                                   End Sub,
                                   Sub() Invoke(chk, "cmdOpenTime_Click", chk, EventArgs.Empty))
                      End Sub, runCheck:=False)
            ' Saving on the 11th must leave the 10th's row as it was.
            Assert.Equal({"20260710|0930|1", "20260711|0900|0"}, Lines(WSREC.DBDir, "gh_ymd, gh_doctor, gh_movesu", $"FROM gh WHERE gh_saup = '99' AND gh_ymd LIKE '{Ym}%' ORDER BY gh_ymd"))
        Finally
            My_EXECUTE(myCon, $"DELETE FROM gh WHERE gh_saup = '99' AND gh_ymd LIKE '{Ym}%'", WSREC.DBDir)
        End Try
    End Sub

    <Fact>
    Public Sub Error_list_excludes_the_error_of_the_row_right_clicked()
        MakeOutpatient("jinryo01", "05")
        Try
            WithCheck(Sub(main, chk)
                          ' Two errors on the same visit: 120 on the active row and 73 on another
                          ' row.
                          My_EXECUTE(myCon, $"INSERT INTO {ErrorTable()} (err_index, err_saup, err_weibgu, err_chart, err_yuhyung, err_errorcode, err_errorname, err_ymd, err_jy, err_yscode, err_ycode) " &
                                            $" VALUES ('A', '01', '2', '{Chart}', '04', '120', '면허', '{Ym}05', '1', '', ''), ('A', '01', '2', '{Chart}', '04', '73', '오류', '{Ym}05', '1', '', '')", "test")
                          Invoke(chk, "cmdError_Click", chk, EventArgs.Empty)
                          Dim f = Application.OpenForms.OfType(Of frmCheckErrorList)().Single()
                          Dim sh = Ctl(Of FpSpread)(f, "sprError").ActiveSheet
                          Dim rowOf = Function(code As String) Enumerable.Range(0, sh.RowCount).Single(Function(r) sh.Cells(r, 0).Text = Chart AndAlso sh.Cells(r, sh.Columns("에러코드").Index).Text = code)
                          sh.ActiveRowIndex = rowOf("120")
                          ' A right click on the 73 row while the active row is on 120. The
                          ' exclusion below must use the row clicked, so only 73 is written.
                          Invoke(f, "sprError_CellClick", f, New CellClickEventArgs(sh, rowOf("73"), 0, 0, 0, MouseButtons.Right, False, False))
                          Dim menu = Field(Of ContextMenuStrip)(f, "ctmsMenu")
                          menu.Close()
                          Invoke(f, "mnuException_Click", menu.Items("mnuException"), EventArgs.Empty)
                          Assert.Equal({"73|0"}, Lines(WSREC.DBDir, "eel_errorcode, eel_dc", $"FROM exerrorlist WHERE eel_chart = '{Chart}'"))
                      End Sub)
        Finally
            ClearPatient()
        End Try
    End Sub

    <Fact>
    Public Sub Doctor_days_open_the_row_double_clicked()
        ClearPatient()
        My_EXECUTE(myCon, "INSERT INTO docilsu (di_index, di_saup, di_ym, di_weibgu, di_week, di_jinchal, di_doctorno, di_doctorname, di_doctorsu, di_movesu, di_jinilsu) " &
                          $" VALUES ('0', '01', '{Ym}', '2', '0', '01', '12345', '김의사', '1', 0, 3), ('0', '01', '{Ym}', '2', '0', '02', '23456', '이의사', '1', 0, 7)", WSREC.DBDir)
        Try
            WithCheck(Sub(main, chk)
                          OnDialog(Function(x) TypeOf x Is frmDocIlsu,
                                   Sub(f)
                                       Dim sh = Ctl(Of FpSpread)(f, "sprList").Sheets(0)
                                       Invoke(f, "sprList_CellDoubleClick", f, Click(sh, 1, 0))
                                       Assert.Equal({"23456", "7"}, {Ctl(Of TextBox)(f, "txtDoctorNO").Text, Ctl(Of TextBox)(f, "txtJinilsu").Text})
                                   End Sub,
                                   Sub() Invoke(chk, "cmdDocIlsu_Click", chk, EventArgs.Empty))
                      End Sub, runCheck:=False)
        Finally
            ClearPatient()
        End Try
    End Sub

    <Fact>
    Public Sub Tongwon_periods_are_saved_for_the_year()
        My_EXECUTE(myCon, $"DELETE FROM tr WHERE tr_chart = '{Chart}'", WSREC.DBDir)
        Try
            WithCheck(Sub(main, chk)
                          ' This dialog has no class of its own to test for, so it is found by its
                          ' caption, which carries the year of the month picked.
                          OnDialog(Function(x) x.Text = "2026년 통원기간 관리",
                                   Sub(f)
                                       Dim grid = f.Controls.OfType(Of DataGridView)().Single()
                                       ' A row added to the grid's bound DataTable: site 01, type
                                       ' 08, the patient, 1–31 July. The two trailing columns are
                                       ' left empty, and the dialog's only button saves it.
                                       CType(grid.DataSource, DataTable).Rows.Add("01", "08", Chart, "20260701", "20260731", "", "")
                                       f.Controls.OfType(Of Button)().Single().PerformClick()
                                   End Sub,
                                   Sub() Invoke(chk, "cmdTongwon_Click", chk, EventArgs.Empty))
                      End Sub, runCheck:=False)
            ' Saved with the logged-in user as tr_username.
            Assert.Equal({"01|08|20260701|20260731|tester"}, Lines(WSREC.DBDir, "tr_saup, tr_yuhyung, tr_startymd, tr_endymd, tr_username", $"FROM tr WHERE tr_chart = '{Chart}'"))
        Finally
            My_EXECUTE(myCon, $"DELETE FROM tr WHERE tr_chart = '{Chart}'", WSREC.DBDir)
        End Try
    End Sub

    <Fact>
    Public Sub Options_popup_keeps_the_check_options()
        WithCheck(Sub(main, chk)
                      ' chkLimit mirrors the "GUM"/"상한제분리" entry of clsBaseList. Opening the popup
                      ' loads the box from the entry, and ticking it writes the entry at once. The
                      ' Finally restores the original value for other tests.
                      Dim limit = Field(Of DevComponents.DotNetBar.CheckBoxItem)(chk, "chkLimit")
                      Dim was = clsBaseList.Exists("GUM", "상한제분리")
                      Try
                          Invoke(chk, "cmdEtc_PopupOpen", chk, EventArgs.Empty)
                          Assert.Equal(was, limit.Checked)
                          limit.Checked = Not was
                          Assert.Equal(Not was, clsBaseList.Exists("GUM", "상한제분리"))
                          Invoke(chk, "cmdEtc_PopupOpen", chk, EventArgs.Empty)
                          Assert.Equal(Not was, limit.Checked)
                      Finally
                          limit.Checked = was
                      End Try
                  End Sub, runCheck:=False)
    End Sub
    ''' <summary>
    ''' Hanbang outpatient: without the doctors' working days the check shows the working-days screen and applies the
    ''' index from the days saved (other patients 199 days + this patient 1 = 200 / 2 working days = 100 a day, 90%).
    ''' </summary>
    <Fact>
    Public Sub Hanbang_check_asks_the_doctors_working_days_and_applies_the_index()
        ' Hanbang visits go to mis01, and their statements to hgdisk01.
        MakeOutpatient("mis01", "05")
        ' The hanbang doctor whose licence (54321) and birth date (19700101) the working-days
        ' dialog and the docilsu row must carry.
        My_EXECUTE(myCon, "INSERT INTO doctor (doctor_saup, doctor_code, doctor_name, doctor_jungji, doctor_ymd, doctor_kwamok, doctor_meonheo, doctor_etc2, doctor_kind) " &
                          " VALUES ('01', '01', '김한의', '', '20000101', '80', '54321', '19700101', '1')", WSREC.DBDir)
        ' Site 01 as a hanbang site (kSetup11 = su_no 111)
        My_EXECUTE(myCon, "REPLACE INTO setup (su_kwamok, su_no, su_value) VALUES ('01', '111', 'Y')", WSREC.DBDir)
        ' The settings are reloaded so the setup change just made is read.
        SettingsLoad(DbFixture.FindIni())
        My_EXECUTE(myCon, $"CALL make_claim_tables('hgdisk01', 'eb1{Ym}')", WSREC.DBDir)
        ' Another patient with 199 days already claimed. With this patient's 1 day, that makes 200
        ' against the 2 working days entered below.
        My_EXECUTE(myCon, $"INSERT INTO gieb1{Ym} (gi_week, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_inymd, gi_dup, gi_ym, gi_ilsu, gi_chung) " &
                          $" VALUES ('0', '01', '2', '90000058', '04', '{Ym}01', 1, '{Ym}', 199, 100000)", "hgdisk01")
        Try
            WithCheck(Sub(main, chk)
                          OnDialog(Function(x) TypeOf x Is frmDocIlsu,
                                   Sub(f)
                                       Assert.Equal("54321", Ctl(Of TextBox)(f, "txtDoctorNO").Text)
                                       Assert.Equal("1", Ctl(Of TextBox)(f, "txtJinilsu").Text)
                                       Ctl(Of TextBox)(f, "txtJinilsu").Text = "2"
                                       Invoke(f, "cmdSave_Click", f, EventArgs.Empty)
                                   End Sub,
                                   Sub() StartCheck(chk))
                      End Sub, han:=True, runCheck:=False)
            Assert.Equal({"01|54321|19700101|2"}, Lines(WSREC.DBDir, "di_jinchal, di_doctorno, di_doctorjumin, di_jinilsu", $"FROM docilsu WHERE di_saup = '01' AND di_ym = '{Ym}'"))
            Dim gi = My_SELECT(myCon, $"SELECT gi_chung, gi_chachungkum FROM gieb1{Ym} WHERE gi_chart = '{Chart}'", "hgdisk01").Rows.Cast(Of DataRow).Single()
            Assert.True(CDbl(gi("gi_chung")) > 0)
            ' The 90% index takes 10% of gi_chung, rounded down to tens. A gi_chung of 18050 gives
            ' 1805, then 180.5, floored to 180, then 1800.
            Assert.Equal(Math.Floor(CDbl(gi("gi_chung")) * 0.1 / 10) * 10, CDbl(gi("gi_chachungkum")))
            ' One doctor, 2 working days, 200 visits, and index 90 stored on the site's gt row.
            Assert.Equal({"1|2|200|90"}, Lines("hgdisk01", "gt_doctorcnt, gt_sililsu, gt_jinhaesu, gt_chajisu", $"FROM gteb1{Ym} WHERE gt_saup = '01' AND gt_weibgu = '2'"))
        Finally
            ' The hanbang flag is removed and the settings reloaded, so later tests see site 01 as
            ' before.
            My_EXECUTE(myCon, "DELETE FROM setup WHERE su_kwamok = '01' AND su_no = '111'", WSREC.DBDir)
            SettingsLoad(DbFixture.FindIni())
            ClearPatient()
        End Try
    End Sub
    ''' <summary>
    ''' Supplementary claims: picking batch 1 in the batch list and opening the supplementary check shows the batch 1
    ''' statements (old batch tables) that have a receipt number and a supplement reason, with the reason's name, and
    ''' moves them (once) to the list to re-check.
    ''' </summary>
    <Fact>
    Public Sub Modify_list_shows_the_returned_statements_of_the_old_batch()
        MakeOutpatient("jinryo01", "05")
        My_EXECUTE(myCon, "DELETE FROM ed WHERE ed_site = '0' AND ed_code = '91'", WSREC.DBDir)
        ' Reason code 91, sub-code 01. The list shows the statement's gi_sayu "9101" followed by
        ' this name.
        My_EXECUTE(myCon, "INSERT INTO ed (ed_site, ed_index, ed_gubun, ed_code, ed_sebucode, ed_myung) VALUES ('0', '0', 'A', '91', '01', '상병 보완')", WSREC.DBDir)
        Try
            WithCheck(Sub(main, chk)
                          ' Set after the check has written the batch-1 statement: a receipt
                          ' number and a supplement reason are what make it a returned statement.
                          My_EXECUTE(myCon, $"UPDATE gieb1{Ym} SET gi_jupsuno = 'R1', gi_sayu = '9101' WHERE gi_chart = '{Chart}'", "gdisk01")
                          Ctl(Of TextBox)(main, "txtChasu").Text = "2"
                          Dim chasu = Ctl(Of FpSpread)(chk, "sprChasu").ActiveSheet
                          ' Batch 2 is entered in the main window, but batch 1 is picked in the
                          ' batch list, so the supplementary list reads the old batch tables.
                          chasu.ActiveRowIndex = Enumerable.Range(0, chasu.RowCount).Single(Function(r) chasu.Cells(r, 1).Text = "1")
                          OnDialog(Function(x) TypeOf x Is frmCheckModifyList,
                                   Sub(f)
                                       Dim list = Ctl(Of FpSpread)(f, "sprCheckList").ActiveSheet
                                       Assert.Equal(1, list.RowCount)
                                       Assert.Equal("9101 상병 보완", list.Cells(0, list.Columns("보완사유").Index).Text)
                                       Invoke(f, "mnuMoveAll_Click", f, EventArgs.Empty)
                                       ' Moving all twice must still leave one row: a statement
                                       ' already moved is not added again.
                                       Invoke(f, "mnuMoveAll_Click", f, EventArgs.Empty)
                                       Dim moved = Ctl(Of FpSpread)(f, "sprModifyList").ActiveSheet
                                       Assert.Equal(1, moved.RowCount)
                                       Assert.Equal({Chart, "R1", "20260705"}, {"차트번호", "접수번호", "진료일자"}.Select(Function(c) moved.Cells(0, moved.Columns(c).Index).Text).ToArray())
                                       ' (Not pressed here: the dialog disposes itself on close (FormClosed -> Me.Dispose) while
                                       '  cmdStart_Click pumps messages in checkStart, and under Mono modifyListShow's ShowDialog then
                                       '  does not return; hiding the dialog is not the cause)
                                   End Sub,
                                   Sub() Invoke(chk, "mnuModifyCheck_Click", chk, EventArgs.Empty))
                      End Sub)
        Finally
            My_EXECUTE(myCon, "DELETE FROM ed WHERE ed_site = '0' AND ed_code = '91'", WSREC.DBDir)
            ClearPatient()
        End Try
    End Sub
End Class
