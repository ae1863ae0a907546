Imports braneTec
Imports cspModCommon.modCommon
Imports Xunit

''' <summary>The start (clsChunggu) and the main claims window (frmChungGu): conditions, claim number.</summary>
<Collection("db")>
Public Class ChungGuTests

    Private Shared Function OpenMain() As frmChungGu
        Dim f As New frmChungGu
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Picks the conditions outpatient, health insurance, batch 1, November 2026.</summary>
    Private Shared Sub ChooseOutpatientBohum(f As frmChungGu)
        Ctl(Of ComboBox)(f, "cmbSaup").SelectedValue = "01"
        Ctl(Of DateTimePicker)(f, "dtpMonth").Value = New Date(2026, 11, 1)
        Ctl(Of CheckBox)(f, "optWe").Checked = True
        Ctl(Of CheckBox)(f, "optBohum").Checked = True
        Ctl(Of TextBox)(f, "txtChasu").Text = "1"
    End Sub

    <Fact>
    Public Sub ChungguStart_opens_the_main_window_and_logs_the_login()
        ' Dropping docilsu first means the assertion below that it exists can only pass if
        ' ChungguStart creates it.
        My_EXECUTE(myCon, "DROP TABLE IF EXISTS docilsu", WSREC.DBDir)
        Dim before = CInt(My_SELECT(myCon, "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = DATABASE() AND table_name = 'loginlog'", WSREC.DBDir).Rows(0)(0))
        Dim usr = UserLoad("tester")

        ' The first argument is empty here; the user record loaded for "tester" is the one whose
        ' id the login log row must carry.
        Call New clsChunggu().ChungguStart("", usr)
        Application.DoEvents()

        ' ChungguStart returns nothing, so the test finds the main window among the open forms;
        ' FirstOrDefault gives Nothing if none opened, which the next assert catches.
        Dim main = Application.OpenForms.OfType(Of frmChungGu)().FirstOrDefault()
        Assert.NotNull(main)
        Assert.True(TableExist(myCon, "", WSREC.DBDir, "docilsu", False))
        ' plogAuto holds the key of the login log row just written, so it is used to fetch exactly
        ' that row.
        Assert.True(cUsrR.plogAuto > 0)
        Dim log = My_SELECT(myCon, "SELECT ll_id, ll_menu FROM loginlog WHERE ll_auto = " & cUsrR.plogAuto, WSREC.DBDir)
        Assert.Equal("tester", log.Rows(0)("ll_id").ToString())
        Assert.Equal("청구업무", log.Rows(0)("ll_menu").ToString())
        main.Close()
    End Sub

    <Fact>
    Public Sub Jogun_fills_the_conditions_that_a_screen_takes()
        ' The procedure builds the month's tables in jinryo01 for 202611, so Jogun has tables to
        ' work against for that month.
        My_EXECUTE(myCon, "CALL make_month_tables('jinryo01', '202611')", WSREC.DBDir)
        Dim f = OpenMain()
        Using New MessageCloser
            ChooseOutpatientBohum(f)
            Dim deR As New modChunggu.DBEntri
            ' With outpatient (optWe) and health insurance (optBohum) chosen, the test expects
            ' inpatient/outpatient code "2" and type "04", and the month to span 20261101 to
            ' 20261130.
            Assert.True(f.Jogun(deR))
            Assert.Equal("01", deR.dbSaup)
            Assert.Equal("202611", deR.dbYm)
            Assert.Equal("2", deR.dbWeibgu)
            Assert.Equal("04", deR.dbYuhyung)
            Assert.Equal("eb1202611", deR.dbGFile)
            Assert.Equal("gdisk01", deR.dbGDbName)
            Assert.Equal("jinryo01", deR.dbJDbName)
            Assert.Equal("20261101", deR.dbSymd)
            Assert.Equal("20261130", deR.dbEymd)

            ' The check screen takes the main window's conditions when it reloads its list.
            Dim chk As New frmCheck(f)
            ' frmCheck is built with the main window as its owner; listRefresh reads the main
            ' window's conditions into its own deR, so the month and claim file match those
            ' asserted above.
            chk.listRefresh()
            Assert.Equal("202611", chk.deR.dbYm)
            Assert.Equal("eb1202611", chk.deR.dbGFile)
            Assert.Equal("진료일자", Ctl(Of FarPoint.Win.Spread.FpSpread)(chk, "sprChart").ActiveSheet.ColumnHeader.Cells(0, 4).Text)
            chk.Dispose()
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub Jogun_stops_when_the_conditions_are_incomplete()
        Dim f = OpenMain()
        Using closer As New MessageCloser
            ChooseOutpatientBohum(f)
            ' A non-numeric batch number must make Jogun fail.
            Ctl(Of TextBox)(f, "txtChasu").Text = "x"
            Dim deR As New modChunggu.DBEntri
            Assert.False(f.Jogun(deR))
            Ctl(Of TextBox)(f, "txtChasu").Text = "1"
            ' With neither outpatient nor inpatient checked, Jogun must fail again.
            Ctl(Of CheckBox)(f, "optWe").Checked = False
            Ctl(Of CheckBox)(f, "optIb").Checked = False
            Assert.False(f.Jogun(deR))
            ' Each failed Jogun call is expected to raise exactly one message, so two failures
            ' give a count of 2.
            Assert.Equal(2, closer.Count)
            ' A failed Jogun leaves the entry unfilled, so its month stays Nothing.
            Assert.Null(deR.dbYm)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub ChungNoRead_gives_the_next_claim_number_of_the_month()
        ' Ensures the chasu table exists; the DELETE below then empties both test months so
        ' earlier runs cannot change the expected numbers.
        TableCreate(myCon, "", WSREC.DBDir, "chasu")
        My_EXECUTE(myCon, "DELETE FROM chasu WHERE chasu_ym IN ('202611', '202612')", WSREC.DBDir)
        Dim f = OpenMain()
        Ctl(Of DateTimePicker)(f, "dtpMonth").Value = New Date(2026, 11, 1)
        ' With no rows for 202611 the first claim number is "1".
        Assert.Equal("1", f.ChungNoRead())
        My_EXECUTE(myCon, "INSERT INTO chasu (chasu_ym, chasu_chungno) VALUES ('202611', 3), ('202611', 12), ('202612', 20)", WSREC.DBDir)
        ' Rows 3 and 12 exist for 202611, so the next number is 12 + 1 = "13"; the 202612 row with
        ' 20 is not counted because it belongs to another month.
        Assert.Equal("13", f.ChungNoRead())
        My_EXECUTE(myCon, "DELETE FROM chasu WHERE chasu_ym IN ('202611', '202612')", WSREC.DBDir)
        f.Close()
    End Sub

    ''' <summary>
    ''' Batch 1 of August 2026 holds two health-insurance (04) and one medical-aid (05) statement: double-clicking the
    ''' 05 row of the screen review's batch list takes its type, and the screen shows that batch's patient and totals.
    ''' </summary>
    <Fact>
    Public Sub Double_clicking_a_batch_row_takes_its_type()
        Const gfile As String = "eb1202608"
        ' clear removes only this test's rows (claim list rows of 202608, business 01, gubun 'b',
        ' and charts starting T22); it runs before the test and again in Finally.
        Dim clear = Sub()
                        My_EXECUTE(myCon, "DELETE FROM chasulist WHERE cl_ym = '202608' AND cl_saup = '01' AND cl_gubun = 'b'", WSREC.DBDir)
                        My_EXECUTE(myCon, $"DELETE FROM gi{gfile} WHERE gi_chart LIKE 'T22%'", "gdisk01")
                    End Sub
        ' make_claim_tables creates the gi table of the eb1202608 claim file in gdisk01 so the
        ' inserts below have a target.
        My_EXECUTE(myCon, $"CALL make_claim_tables('gdisk01', '{gfile}')", WSREC.DBDir)
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
        clear()
        Dim main = OpenMain()
        Try
            Using New MessageCloser
                Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
                Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 8, 1)
                Ctl(Of CheckBox)(main, "optWe").Checked = True
                ' optAll takes every type, so both the 04 and the 05 batch rows below belong to
                ' the same conditions.
                Ctl(Of CheckBox)(main, "optAll").Checked = True
                Ctl(Of TextBox)(main, "txtChasu").Text = "1"
                Dim deR As New modChunggu.DBEntri
                ' Jogun must run before the inserts because they take dbWeek from the entry it
                ' fills.
                Assert.True(main.Jogun(deR))
                For Each y In {"04", "05"}
                    ' One claim-list row per type (04 and 05), both batch 1 of 202608, so the
                    ' review's batch list shows two rows.
                    My_EXECUTE(myCon, "INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_chunggu, cl_symd, cl_eymd, cl_etc3, cl_lock, cl_dc, cl_inuser, cl_indate) " &
                                      $" VALUES ('0', '01', '202608', '2', 'e', 'b', '1', '{y}', '{deR.dbWeek}', '0', '20260801', '20260831', '0', '0', '0', 'tester', NOW())", WSREC.DBDir)
                Next
                ' Each entry is chart|type|amount; two charts are type 04 and one (T2203, 13440)
                ' is type 05.
                For Each g In {"T2201|04|12000", "T2202|04|32700", "T2203|05|13440"}
                    Dim v = g.Split("|"c)
                    ' gi_sutak takes the type's second character plus "0", e.g. "05" gives "50";
                    ' the amount fills both gi_chong and gi_chongkumak.
                    My_EXECUTE(myCon, $"INSERT INTO gi{gfile} (gi_week, gi_section, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gi_suname, gi_piboname, gi_jumin, gi_chong, gi_chongkumak, gi_okchk, gi_sutak) " &
                                      $" VALUES ('{deR.dbWeek}', '', '01', '2', '{v(0)}', '{v(1)}', '000', '20260805', 1, '환자', '환자', '', {v(2)}, {v(2)}, '0', '{v(1)(1)}0')", "gdisk01")
                Next
                Ctl(Of Button)(main, "btnSimsa").PerformClick()
                Application.DoEvents()
                Dim f = Application.OpenForms.OfType(Of frmSimsa)().Single()
                Dim chasu = Ctl(Of FarPoint.Win.Spread.FpSpread)(f, "sprChasu")
                Dim sh = chasu.Sheets(0)
                ' Single fails unless exactly one row of the batch list has type "05" in its
                ' yuhyung column.
                Dim row = Enumerable.Range(0, sh.RowCount).Single(Function(r) sh.Cells(r, sh.Columns("yuhyung").Index).Text = "05")
                Handler(f, "sprChasu_CellDoubleClick", chasu, Click(sh, row, 1))
                ' Taking the 05 row switches the main window's type option to optBoho.
                Assert.True(Ctl(Of CheckBox)(main, "optBoho").Checked)
                Assert.Equal("05", f.deR.dbYuhyung)
                Dim md = Ctl(Of FarPoint.Win.Spread.FpSpread)(f, "sprMyungdan").ActiveSheet
                ' Blank cells are dropped, so the patient list must hold the 05 chart and neither
                ' 04 chart.
                Assert.Equal({"T2203"}, Enumerable.Range(0, md.RowCount).Select(Function(r) md.Cells(r, 1).Text).Where(Function(t) t <> "").ToArray())
                Dim kumak = Ctl(Of FarPoint.Win.Spread.FpSpread)(Ctl(Of Form)(f, "frmDetail2"), "sprKumak").Sheets(0)
                ' The totals grid shows a count of 1 and the single 05 amount 13440, formatted as
                ' "13,440".
                Assert.Equal("1|13,440", kumak.Cells(0, 0).Text & "|" & kumak.Cells(0, 1).Text)
                f.Close()
            End Using
        Finally
            ' Closing the main window and clearing the rows in Finally keeps later tests in the db
            ' collection from seeing this data even when an assertion fails.
            main.Close()
            clear()
        End Try
    End Sub
End Class
