Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>Claim check (frmCheck): builds the claim tables (gi/gn/gs/gt...) from the treatment records (jr/jy/js).</summary>
<Collection("db")>
Public Class CheckTests

    ''' <summary>
    ''' The claim month used by every fixture, table name and assertion, so each month table here
    ''' carries this suffix, as in jr202611.
    ''' </summary>
    Private Const Ym As String = "202611"
    ''' <summary>
    ''' Every fixture row uses this chart number, so ClearPatient and the assertions can pick out
    ''' this patient's rows alone.
    ''' </summary>
    Private Const Chart As String = "T900001"

    ''' <summary>Puts one outpatient health-insurance patient's treatment (consultation + one drug line, one diagnosis) on each day.</summary>
    Private Shared Sub MakeOutpatient(ParamArray days() As String)
        ' Runs before ClearPatient, so the deletes on the month tables come after this call.
        My_EXECUTE(myCon, $"CALL make_month_tables('jinryo01', '{Ym}')", WSREC.DBDir)
        ClearPatient()
        ' Base rate: outpatient co-payment 30% (KiYs 8)
        My_EXECUTE(myCon, "REPLACE INTO kibon (ki_saup, ki_yh, ki_yuhyung, ki_symd, ki_no, ki_value) VALUES ('01', 'Y', '', '20000101', 8, 30)", WSREC.DBDir)
        For Each d In days
            Dim ymd = Ym & d
            My_EXECUTE(myCon, $"INSERT INTO jr{Ym} (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_jy, jr_chong, jr_bon, jr_chung, " &
                              $" jr_suname, jr_jumin, jr_sex, jr_age, jr_kwamok, jr_birthday, jr_jungno, jr_piboname) " &
                              $" VALUES ('01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', 'A', '1', 14000, 4200, 9800, '홍길동', '8001011234567', '1', 46, '01', '19800101', '12345678901', '홍길동')", "jinryo01")
            ' The highest jr_auto is taken as the row just inserted; the drug and diagnosis rows
            ' point back to it through jy_jrauto and js_jrauto.
            Dim auto = My_SELECT(myCon, $"SELECT MAX(jr_auto) FROM jr{Ym}", "jinryo01").Rows(0)(0)
            ' Two lines per visit, numbered 1 and 2 in jy_dup: the consultation (12000 x 1 x 1 x
            ' 1) and the drug (100 x 2 x 3 x 10).
            My_EXECUTE(myCon, $"INSERT INTO jy{Ym} (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_hcode, jy_danga, jy_ilto, jy_haesu, jy_chongto) VALUES " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '1', 'AA154', '재진진찰료', '01', '12000', '1', '1', '1'), " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '2', '643504130', '약', '03', '100', '2', '3', '10')", "jinryo01")
            My_EXECUTE(myCon, $"INSERT INTO js{Ym} (js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_dockind, js_docmeonheo) VALUES " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '1', 'J00', '01', '1', '12345')", "jinryo01")
        Next
    End Sub

    ''' <summary>
    ''' Removes every row the fixtures add. MakeOutpatient and MakeInpatient call it first, so rows
    ''' left behind by a failed test are gone before the next one builds its data.
    ''' </summary>
    Private Shared Sub ClearPatient()
        For Each t In {"jr", "jy", "js", "jc"}
            My_EXECUTE(myCon, $"DELETE FROM {t}{Ym} WHERE {t}_chart = '{Chart}'", "jinryo01")
        Next
        ' Deletes the base-rate, doctor, admission and claim-period rows written by the two Make
        ' methods, matched on the same keys they insert.
        My_EXECUTE(myCon, "DELETE FROM kibon WHERE ki_saup = '01' AND ki_symd = '20000101'", WSREC.DBDir)
        My_EXECUTE(myCon, "DELETE FROM doctor WHERE doctor_code = '01' AND doctor_name = '김의사'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM it WHERE it_chart = '{Chart}'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM ich WHERE ch_chart = '{Chart}'", WSREC.DBDir)
        ' Outpatient claims are read from gdisk01 and inpatient claims from disk01, so both are
        ' cleared. The claim tables may not exist yet, hence the TableExist guard before each
        ' delete.
        For Each db In {"gdisk01", "disk01"}
            For Each t In {"gi", "gn", "gs", "gc", "ge", "gy"}
                If TableExist(myCon, "", db, $"{t}eb1{Ym}", False) Then My_EXECUTE(myCon, $"DELETE FROM {t}eb1{Ym} WHERE {t}_chart = '{Chart}'", db)
            Next
            ' The totals table is cleared for the whole of saup '01' rather than by chart, so any
            ' other totals for this month and saup are removed too.
            If TableExist(myCon, "", db, $"gteb1{Ym}", False) Then My_EXECUTE(myCon, $"DELETE FROM gteb1{Ym} WHERE gt_saup = '01'", db)
        Next
    End Sub

    ''' <summary>On the main screen picks outpatient, health insurance, batch 1, November 2026 and opens the claim check.</summary>
    Private Shared Function OpenCheck(main As frmChungGu, Optional inpatient As Boolean = False) As frmCheck
        main.Show()
        ' Lets the form finish loading before its controls are set.
        Application.DoEvents()
        Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
        Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 11, 1)
        ' Chooses the inpatient or outpatient option, which decides the weibgu of the claim and of
        ' the error table RunCheck reads.
        Ctl(Of CheckBox)(main, If(inpatient, "optIb", "optWe")).Checked = True
        Ctl(Of CheckBox)(main, "optBohum").Checked = True
        Ctl(Of TextBox)(main, "txtChasu").Text = "1"
        Ctl(Of Button)(main, "btnCheck").PerformClick()
        Application.DoEvents()
        ' Single throws unless exactly one check form is open, so a form left open by an earlier
        ' run makes this fail.
        Return Application.OpenForms.OfType(Of frmCheck)().Single()
    End Function

    ''' <summary>
    ''' Opens the claim check from the main screen, ticks only this patient's rows and runs the check. Returns the error table's rows (err_errorcode|err_ymd|err_errorname).
    ''' </summary>
    Private Shared Function RunCheck(Optional inpatient As Boolean = False, Optional expectRows As Integer = -1) As List(Of String)
        ' Exceptions raised in the forms' event handlers reach Application.ThreadException; they
        ' are collected here and asserted on only after the forms are closed.
        Dim errors As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main As New frmChungGu
        Try
            Using New MessageCloser
                Dim chk = OpenCheck(main, inpatient)
                Dim sheet = Ctl(Of FpSpread)(chk, "sprChart").ActiveSheet
                ' Indexes of the list rows whose chart column matches Chart.
                Dim mine = Enumerable.Range(0, sheet.RowCount).Where(Function(r) sheet.Cells(r, sheet.Columns("차트번호").Index).Text = Chart).ToList()
                If expectRows >= 0 Then Assert.Equal(expectRows, mine.Count)
                For r = 0 To sheet.RowCount - 1
                    ' Sets the check column of every row, true only for this patient's rows, so
                    ' other charts in the same month and batch are left out of the check.
                    sheet.Cells(r, sheet.Columns("C").Index).Value = mine.Contains(r)
                Next
                Ctl(Of Button)(chk, "cmdStart").PerformClick()
                ' Lets messages queued by the start button be processed before the form is closed.
                Application.DoEvents()
                chk.Close()
            End Using
        Finally
            RemoveHandler Application.ThreadException, onError
            main.Close()
        End Try
        ' Runs after cleanup, so a failure does not leave forms open; the message joins all caught
        ' exceptions.
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
        ' The error table name is built from saup '01', the weibgu digit ('1' inpatient, '2'
        ' outpatient), 'eb1', the month and COMNAME. A hyphen in COMNAME becomes an underscore
        ' because a hyphen is not allowed in an unquoted SQL table name.
        Dim errTable = $"01{If(inpatient, "1", "2")}eb1{Ym}{Replace(COMNAME, "-", "_")}"
        Return My_SELECT(myCon, $"SELECT * FROM {errTable} WHERE err_chart = '{Chart}'", "test").Rows.Cast(Of DataRow)() _
            .Select(Function(x) $"{x("err_errorcode")}|{x("err_ymd")}|{x("err_errorname")}").ToList()
    End Function

    ''' <summary>Each row's cols as "a|b|c" (read as one computed column: My_SELECT's DataTable.Load merges rows when only part of the primary key is selected).</summary>
    Private Shared Function Lines(db As String, cols As String, rest As String) As String()
        ' Each row becomes one string, for example gi_inymd, gi_dup giving "20261105|1". CONCAT_WS
        ' skips NULL values, so a NULL column drops out of the string instead of leaving an empty
        ' field.
        Return My_SELECT(myCon, $"SELECT CONCAT_WS('|', {cols}) AS x {rest}", db).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub Check_takes_the_batch_double_clicked_in_its_list()
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
        ' Removing this month's batch rows first makes the inserted row the only one, so it is row
        ' 0 of the batch list.
        Dim clear = $"DELETE FROM chasulist WHERE cl_ym = '{Ym}' AND cl_saup = '01' AND cl_gubun = 'b'"
        My_EXECUTE(myCon, clear, WSREC.DBDir)
        My_EXECUTE(myCon, "INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_chunggu, cl_symd, cl_eymd, cl_etc3, cl_lock, cl_dc, cl_inuser, cl_indate) " &
                          $" VALUES ('0', '01', '{Ym}', '2', 'e', 'b', '3', '04', '0', '0', '{Ym}01', '{Ym}30', '0', '0', '0', 'tester', NOW())", WSREC.DBDir)
        Dim main As New frmChungGu
        Try
            Using New MessageCloser
                Dim chk = OpenCheck(main)
                Dim spr = Ctl(Of FpSpread)(chk, "sprChasu")
                ' Calls the form's private double-click handler directly with a click on row 0,
                ' column 1 of the batch list.
                chk.GetType().GetMethod("sprChasu_CellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(chk, {spr, New CellClickEventArgs(spr.ActiveSheet, 0, 1, 0, 0, MouseButtons.Left, False, False)})
                ' The batch number comes from cl_chasu '3', and the week setting from cl_week '0'.
                Assert.Equal("3", Ctl(Of TextBox)(main, "txtChasu").Text)
                Assert.StartsWith("0", Ctl(Of ComboBox)(main, "cmbWeek").Text)
                chk.Close()
            End Using
        Finally
            main.Close()
            ' In Finally, so the inserted batch row is removed even when an assertion fails.
            My_EXECUTE(myCon, clear, WSREC.DBDir)
        End Try
    End Sub

    <Fact>
    Public Sub Check_builds_the_claim_of_each_outpatient_visit()
        MakeOutpatient("05", "12")
        ' One list row per visit day, and no error rows.
        Assert.Empty(RunCheck(expectRows:=2))
        ' One statement per visit day: consultation 12000 + drug 100 won x 2 x 3 times x 10 days = 18000, co-payment 30%
        Assert.Equal({"20261105|18000|5400|12600|1|1", "20261112|18000|5400|12600|1|2"},
                     Lines("gdisk01", "gi_inymd, gi_chongkumak, gi_bon, gi_chung, gi_ilsu, gi_dup", $"FROM gieb1{Ym} WHERE gi_chart = '{Chart}' ORDER BY gi_inymd"))
        ' gn_gidup links each line to its statement. The drug line amount is 100 x 2 x 3 x 10 =
        ' 6000.
        Assert.Equal({"1|AA154|12000", "1|643504130|6000", "2|AA154|12000", "2|643504130|6000"},
                     Lines("gdisk01", "gn_gidup, gn_ycode, gn_kumak", $"FROM gneb1{Ym} WHERE gn_chart = '{Chart}' ORDER BY gn_gidup, gn_dup"))
        Assert.Equal({"1|J00", "2|J00"}, Lines("gdisk01", "gs_gidup, gs_skcode", $"FROM gseb1{Ym} WHERE gs_chart = '{Chart}' ORDER BY gs_gidup"))
        ' Two lines per visit over two visits give 4 rows.
        Assert.Equal(4, Lines("gdisk01", "gy_ycode", $"FROM gyeb1{Ym} WHERE gy_chart = '{Chart}'").Length)
        ' The totals add up both statements: 2 x 18000 = 36000, 2 x 5400 = 10800, 2 x 12600 =
        ' 25200.
        Assert.Equal({"36000|10800|25200"}, Lines("gdisk01", "gt_chongkumak, gt_yulbon, gt_yulchung", $"FROM gteb1{Ym} WHERE gt_saup = '01' AND gt_weibgu = '2'"))
        ' Check marks and check history
        Assert.Equal(2, Lines("jinryo01", "jr_auto", $"FROM jr{Ym} WHERE jr_chart = '{Chart}' AND jr_etc20 = '1'").Length)
        ' The newest history row names the chart and the type code '04'.
        Assert.Contains($"{Chart}-04", Lines(WSREC.DBDir, "gum_etc3", "FROM gumhis ORDER BY gum_auto DESC LIMIT 1")(0))
        ClearPatient()
    End Sub
    ''' <summary>Health-insurance inpatient (3 days, claim period 11/03~11/05): one ward-fee line a day, diagnosis on the first day.</summary>
    Private Shared Sub MakeInpatient()
        My_EXECUTE(myCon, $"CALL make_month_tables('jinryo01', '{Ym}')", WSREC.DBDir)
        ClearPatient()
        ' Base rate: inpatient co-payment 20% (KiYs 8)
        My_EXECUTE(myCon, "INSERT INTO doctor (doctor_saup, doctor_code, doctor_name, doctor_ymd, doctor_meonheo, doctor_kind) VALUES ('01', '01', '김의사', '20000101', '12345', '1')", WSREC.DBDir)
        My_EXECUTE(myCon, "REPLACE INTO kibon (ki_saup, ki_yh, ki_yuhyung, ki_symd, ki_no, ki_value) VALUES ('01', 'Y', '', '20000101', 8, 20)", WSREC.DBDir)
        ' Admission row on day 03. The claim-period row sets 03 to 05, and its ch_etc10 is read
        ' after the check.
        My_EXECUTE(myCon, $"INSERT INTO it (it_suname, it_chart, it_ibymd, it_saup, it_jinchal) VALUES ('홍길동', '{Chart}', '{Ym}03', '01', '01')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO ich (ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun) VALUES ('{Chart}', '{Ym}03', '01', '04', '{Ym}03', '{Ym}05', '0', '01', '1')", WSREC.DBDir)
        For Each d In {"03", "04", "05"}
            Dim ymd = Ym & d
            ' weibgu '1' marks an inpatient row; unlike the outpatient rows, no amounts are stored
            ' here.
            My_EXECUTE(myCon, $"INSERT INTO jr{Ym} (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_jy, jr_suname, jr_jumin, jr_sex, jr_age, jr_kwamok, jr_birthday, jr_jungno, jr_piboname) " &
                              $" VALUES ('01', '1', '{Chart}', '04', '01', '{d}', '{ymd}', 'A', '1', '홍길동', '8001011234567', '1', 46, '01', '19800101', '12345678901', '홍길동')", "jinryo01")
            Dim auto = My_SELECT(myCon, $"SELECT MAX(jr_auto) FROM jr{Ym}", "jinryo01").Rows(0)(0)
            My_EXECUTE(myCon, $"INSERT INTO jy{Ym} (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_hcode, jy_danga, jy_ilto, jy_haesu, jy_chongto) VALUES " &
                              $" ({auto}, '01', '1', '{Chart}', '04', '01', '{d}', '{ymd}', '1', 'AB220', '입원료', '02', '40000', '1', '1', '1')", "jinryo01")
            ' The diagnosis is written only on the admission day.
            If d = "03" Then My_EXECUTE(myCon, $"INSERT INTO js{Ym} (js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_dockind, js_docmeonheo) VALUES " &
                                        $" ({auto}, '01', '1', '{Chart}', '04', '01', '{d}', '{ymd}', '1', 'J18', '01', '1', '12345')", "jinryo01")
        Next
    End Sub

    <Fact>
    Public Sub Check_builds_the_claim_of_an_inpatient_stay()
        MakeInpatient()
        ' The whole stay is one list row.
        Assert.Empty(RunCheck(inpatient:=True, expectRows:=1))
        ' 3 x 40000 = 120000, and at the 20% rate the co-payment is 24000, leaving 96000 claimed
        ' over 3 days. Admission and claim dates are both 20261103.
        Assert.Equal({"20261103|20261103|120000|24000|96000|3"},
                     Lines("disk01", "gi_ibymd, gi_chymd, gi_chongkumak, gi_bon, gi_chung, gi_ilsu", $"FROM gieb1{Ym} WHERE gi_chart = '{Chart}'"))
        ' Equal ward-fee lines are merged into one: 3 days in all, amount 120000
        Assert.Equal({"AB220|40000|3|120000"}, Lines("disk01", "gn_ycode, gn_danga, gn_chongto, gn_kumak", $"FROM gneb1{Ym} WHERE gn_chart = '{Chart}'"))
        ' The single diagnosis from day 03 is carried into the claim.
        Assert.Equal({"J18"}, Lines("disk01", "gs_skcode", $"FROM gseb1{Ym} WHERE gs_chart = '{Chart}'"))
        ' The check sets this flag on the stay's claim-period row.
        Assert.Equal({"1"}, Lines(WSREC.DBDir, "ch_etc10", $"FROM ich WHERE ch_chart = '{Chart}'"))
        ClearPatient()
    End Sub

    <Fact>
    Public Sub A_second_check_replaces_the_claims_of_the_first()
        MakeOutpatient("05")
        ' The check runs twice on the same data.
        Assert.Empty(RunCheck())
        Assert.Empty(RunCheck())
        ' A single statement numbered 1 with total 18000, not two, shows that the second run
        ' replaced the first run's statements rather than adding to them.
        Assert.Equal({"20261105|18000|1"}, Lines("gdisk01", "gi_inymd, gi_chongkumak, gi_dup", $"FROM gieb1{Ym} WHERE gi_chart = '{Chart}'"))
        Assert.Equal(2, Lines("gdisk01", "gn_ycode", $"FROM gneb1{Ym} WHERE gn_chart = '{Chart}'").Length)
        ' The total is one visit's 18000, not 36000, so the totals were rebuilt too.
        Assert.Equal({"18000|5400"}, Lines("gdisk01", "gt_chongkumak, gt_yulbon", $"FROM gteb1{Ym} WHERE gt_saup = '01' AND gt_weibgu = '2'"))
        ClearPatient()
    End Sub

    <Fact>
    Public Sub A_diagnosis_without_the_doctors_licence_is_an_error_and_no_claim()
        MakeOutpatient("05")
        ' Blanking the licence number on the diagnosis row makes the check report an error for
        ' that visit.
        My_EXECUTE(myCon, $"UPDATE js{Ym} SET js_docmeonheo = '' WHERE js_chart = '{Chart}'", "jinryo01")
        ' Exactly one error row: code 120 on 20261105, with its stored message.
        Assert.Equal({"120|20261105|주상병 면허번호 미기재오류(2013년 7월 1일 적용)"}, RunCheck().ToArray())
        ' A visit that has an error gets no statement.
        Assert.Empty(Lines("gdisk01", "gi_inymd", $"FROM gieb1{Ym} WHERE gi_chart = '{Chart}'"))
        ClearPatient()
    End Sub
End Class
