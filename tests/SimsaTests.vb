Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>Screen review (frmSimsa): batch list, lock, patient list and statement, reviewed/cancel, statement delete, re-check, period, layout save, statement PDF.</summary>
<Collection("db")>
Public Class SimsaTests

    ''' <summary>
    ''' Ym is the claim month as yyyymm, and GFile is the suffix of every claim table name: the
    ''' tables become gi, gn, gs and so on followed by GFile, for example gieb1202611.
    ''' </summary>
    Private Const Ym As String = "202611"
    Private Const GFile As String = "eb1" & Ym
    ''' <summary>
    ''' Each test patient gets one statement, and the list order is relied on: index 0 is named 환자1
    ''' and index 1 is named 환자2, because the name is built from i + 1.
    ''' </summary>
    Private Shared ReadOnly Charts As String() = {"T910001", "T910002"}

    ''' <summary>Makes one outpatient health-insurance batch 1 row and one statement per patient (one consultation line, one diagnosis).</summary>
    Private Shared Sub MakeClaims(week As String)
        ' The claim tables for this file must exist before ClearClaims deletes from them and
        ' before the inserts below, so the procedure call comes first.
        My_EXECUTE(myCon, $"CALL make_claim_tables('gdisk01', '{GFile}')", WSREC.DBDir)
        ClearClaims()
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
        ' A single unlocked batch row (cl_lock '0') for the month's 1st to 30th. Its cl_week is
        ' the week the main screen computed, so the review screen's query finds it.
        My_EXECUTE(myCon, "INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_chunggu, cl_symd, cl_eymd, cl_etc3, cl_lock, cl_dc, cl_inuser, cl_indate) " &
                          $" VALUES ('0', '01', '{Ym}', '2', 'e', 'b', '1', '04', '{week}', '0', '{Ym}01', '{Ym}30', '0', '0', '0', 'tester', NOW())", WSREC.DBDir)
        ' For i = 0 and 1 this writes a header, one line and one diagnosis each, with gi_ilyun
        ' formatted as 00001 and 00002. The header total 12000 splits into 3600 patient share plus
        ' 8400 claim, and gi_okchk starts at '0' (not reviewed).
        For i = 0 To Charts.Length - 1
            Dim c = Charts(i)
            My_EXECUTE(myCon, $"INSERT INTO gi{GFile} (gi_week, gi_section, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gi_suname, gi_piboname, gi_jungno, gi_jumin, " &
                              " gi_ilsu, gi_naewonil, gi_chong, gi_bon, gi_chung, gi_chongkumak, gi_ilyun, gi_okchk, gi_chymd, gi_teymd, gi_jy, gi_yulaek, gi_sutak) " &
                              $" VALUES ('{week}', '', '01', '2', '{c}', '04', '000', '{Ym}05', 1, '환자{i + 1}', '환자{i + 1}', '1234567890{i}', '800101123456{i}', " &
                              $" 1, '05', 12000, 3600, 8400, 12000, '{i + 1:00000}', '0', '{Ym}05', '{Ym}05', '1', '9', '40')", "gdisk01")
            ' One line: unit price 12000 × 1 per day × 1 day = 12000, which matches the header
            ' total. gn_dup = 1 is the key a later test copies rows from.
            My_EXECUTE(myCon, $"INSERT INTO gn{GFile} (gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_haesu) " &
                              $" VALUES ('{week}', '', '01', '2', '{c}', '04', '000', '{Ym}05', 1, 1, 'AA154', '재진진찰료', '01', 'AA154', 12000, 1, 1, 12000, '{Ym}05', 1)", "gdisk01")
            My_EXECUTE(myCon, $"INSERT INTO gs{GFile} (gs_week, gs_section, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup, gs_skcode) " &
                              $" VALUES ('{week}', '', '01', '2', '{c}', '04', '000', '{Ym}05', 1, 1, 'J00')", "gdisk01")
        Next
    End Sub

    ''' <summary>
    ''' This deletes the batch row by the same keys MakeClaims uses, and deletes every claim table
    ''' kind for the two test charts. That includes gc, ge and gy, which MakeClaims never fills, so
    ''' rows the screen writes there are removed too.
    ''' </summary>
    Private Shared Sub ClearClaims()
        My_EXECUTE(myCon, $"DELETE FROM chasulist WHERE cl_ym = '{Ym}' AND cl_saup = '01' AND cl_weibgu = '2' AND cl_gubun = 'b'", WSREC.DBDir)
        ' This builds an SQL list such as ('T910001','T910002') from Charts.
        Dim inList = "('" & String.Join("','", Charts) & "')"
        For Each t In {"gi", "gn", "gs", "gc", "ge", "gy"}
            My_EXECUTE(myCon, $"DELETE FROM {t}{GFile} WHERE {t}_chart IN {inList}", "gdisk01")
        Next
    End Sub

    ''' <summary>On the main screen picks outpatient, health insurance, batch 1, November 2026 and opens the screen review.</summary>
    Private Shared Function OpenSimsa(main As frmChungGu) As frmSimsa
        ' The form is shown and messages are pumped so its controls are loaded before the search
        ' conditions are set on them.
        main.Show()
        Application.DoEvents()
        Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
        ' The picked month must be the same month as Ym, or the screen would query other tables.
        Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 11, 1)
        Ctl(Of CheckBox)(main, "optWe").Checked = True
        Ctl(Of CheckBox)(main, "optBohum").Checked = True
        Ctl(Of TextBox)(main, "txtChasu").Text = "1"
        Dim deR As New modChunggu.DBEntri
        ' Jogun fills deR from the chosen conditions. Its dbWeek is needed before the rows are
        ' made, so the rows are created after this call and before the review button is clicked.
        Assert.True(main.Jogun(deR))
        MakeClaims(deR.dbWeek)
        Ctl(Of Button)(main, "btnSimsa").PerformClick()
        Application.DoEvents()
        ' Single fails if no review screen opened or if more than one is open.
        Return Application.OpenForms.OfType(Of frmSimsa)().Single()
    End Function

    ''' <summary>Double-clicks the first row of the batch list (this batch) to read the patient list.</summary>
    Private Shared Function OpenBatch(f As frmSimsa) As FpSpread
        ' Double-clicking row 0, column 1 of the batch list loads its patients into sprMyungdan,
        ' and that spread is returned.
        Dim chasu = Ctl(Of FpSpread)(f, "sprChasu")
        Handler(f, "sprChasu_CellDoubleClick", chasu, Click(chasu.Sheets(0), 0, 1))
        Return Ctl(Of FpSpread)(f, "sprMyungdan")
    End Function

    Private Shared Function Gi(chart As String, col As String) As String
        ' Rows(0) throws if the chart has no header row, and appending "" turns a DBNull value
        ' into "".
        Return My_SELECT(myCon, $"SELECT {col} FROM gi{GFile} WHERE gi_chart = '{chart}'", "gdisk01").Rows(0)(0) & ""
    End Function

    ''' <summary>Makes the rows, opens the screen, runs body, then closes and deletes. No exception may come through ThreadException meanwhile.</summary>
    Private Shared Sub Run(body As Action(Of frmSimsa))
        ' Exceptions raised inside UI event handlers go to ThreadException rather than to the
        ' test, so they are gathered here and asserted after cleanup.
        Dim errors As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main As New frmChungGu
        Try
            Using New MessageCloser
                body(OpenSimsa(main))
            End Using
        Finally
            ' The open forms are copied with ToList first, because closing a form changes
            ' Application.OpenForms while it is being enumerated.
            For Each f In Application.OpenForms.OfType(Of frmSimsa)().ToList()
                f.Close()
            Next
            RemoveHandler Application.ThreadException, onError
            main.Close()
            ' Cleanup sits in Finally, so the claim rows are removed even when body or OpenSimsa
            ' throws.
            ClearClaims()
        End Try
        ' This assertion runs only after the forms are closed and the rows deleted, and its
        ' message joins all the collected exceptions.
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
    End Sub

    <Fact>
    Public Sub Simsa_lists_the_batch_its_patients_and_a_patients_statement()
        Run(Sub(f)
                Dim chasu = Ctl(Of FpSpread)(f, "sprChasu").Sheets(0)
                ' There is exactly one batch row, for batch 1, of claim type 원청구.
                Assert.Equal(1, chasu.RowCount)
                Assert.Equal("1", chasu.Cells(0, chasu.Columns("차수").Index).Text)
                Assert.Equal("원청구", chasu.Cells(0, chasu.Columns("청구유형").Index).Text)

                Dim md = OpenBatch(f)
                Dim sh = md.ActiveSheet
                Assert.Equal("대기", sh.SheetName)
                ' Only the non-empty texts of column 1 are compared, so blank padding rows on the
                ' 대기 sheet do not count. Both charts must appear in insert order.
                Assert.Equal(Charts, Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, 1).Text).Where(Function(t) t <> "").ToArray())

                ' Double-clicking the list gives the patient's statements (visit days); double-clicking that row gives the statement's lines.
                Handler(f, "sprMyungdan_CellDoubleClick", md, Click(sh, 1, 1))
                ' sprMdsub lists the visit days, and row 0 is the only day, the 5th.
                Dim days = Ctl(Of FpSpread)(f, "sprMdsub")
                Handler(f, "sprMdsub_CellDoubleClick", days, Click(days.Sheets(0), 0, 1))
                ' List row 1 is Charts(1), so the header labels show its chart and the name 환자2.
                Assert.Equal(Charts(1), Ctl(Of Control)(f, "lblChart").Text)
                Assert.Equal("환자2", Ctl(Of Control)(f, "lblSuname").Text)
                ' The line spread is on the child form frmDetail2. Its row 1 holds the single
                ' AA154 line.
                Dim ys = Ctl(Of FpSpread)(Ctl(Of Form)(f, "frmDetail2"), "sprYs").Sheets(0)
                Assert.Equal("AA154", ys.Cells(1, ys.Columns("코드").Index).Text)
            End Sub)
    End Sub

    ''' <summary>A WithEvents item of the designer (menu buttons and the like) by name.</summary>
    Private Shared Function Item(f As Object, name As String) As Object
        ' WithEvents members are exposed as properties, so they are read by reflection. For an
        ' unknown name GetProperty returns Nothing, and GetValue then throws.
        Return f.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f)
    End Function

    Private Shared Function LockOf() As String
        ' This reads cl_lock of the batch row by the same keys ClearClaims uses.
        Return My_SELECT(myCon, $"SELECT cl_lock FROM chasulist WHERE cl_ym = '{Ym}' AND cl_saup = '01' AND cl_weibgu = '2' AND cl_gubun = 'b'", WSREC.DBDir).Rows(0)(0) & ""
    End Function

    <Fact>
    Public Sub Simsa_locks_and_unlocks_the_batch()
        Run(Sub(f)
                Dim chasu = Ctl(Of FpSpread)(f, "sprChasu")
                ' The lock applies to the active batch row, so row 0 is selected first.
                chasu.Sheets(0).ActiveRowIndex = 0
                ' The same handler serves both lock buttons, and the sender passed tells locking
                ' from cancelling. Locking stores "1" and ticks the check cell in column 0.
                Handler(f, "btnChungLock_Click", Item(f, "btnChungLock"), EventArgs.Empty)
                Assert.Equal("1", LockOf())
                Assert.Equal(True, chasu.Sheets(0).Cells(0, 0).Value)
                ' A locked batch opens with its editing buttons off.
                OpenBatch(f)
                Assert.False(Ctl(Of Control)(f, "cmdDelete").Enabled)
                chasu.Sheets(0).ActiveRowIndex = 0
                ' Passing the cancel button as sender sets cl_lock back to "0" and clears the
                ' check cell.
                Handler(f, "btnChungLock_Click", Item(f, "btnChungLockCancel"), EventArgs.Empty)
                Assert.Equal("0", LockOf())
                Assert.Equal(False, chasu.Sheets(0).Cells(0, 0).Value)
            End Sub)
    End Sub

    ''' <summary>Opens the row-th patient of the list and the first visit day.</summary>
    Private Shared Sub OpenPatient(f As frmSimsa, md As FpSpread, row As Integer)
        Handler(f, "sprMyungdan_CellDoubleClick", md, Click(md.ActiveSheet, row, 1))
        Dim days = Ctl(Of FpSpread)(f, "sprMdsub")
        ' The active day row is set before the double-click, so the handler finds a current row as
        ' well as the click position.
        days.Sheets(0).ActiveRowIndex = 0
        Handler(f, "sprMdsub_CellDoubleClick", days, Click(days.Sheets(0), 0, 1))
    End Sub

    <Fact>
    Public Sub Simsa_marks_a_statement_reviewed_and_cancels_it()
        Run(Sub(f)
                Dim md = OpenBatch(f)
                ' OpenPatient does not select the list row, so the caller sets it.
                md.ActiveSheet.ActiveRowIndex = 0
                OpenPatient(f, md, 0)
                ' Marking the open statement reviewed sets gi_okchk to "1" for that chart only;
                ' the other chart stays "0".
                f.cmdOk_Click(Nothing, EventArgs.Empty)
                Application.DoEvents()
                Assert.Equal("1", Gi(Charts(0), "gi_okchk"))
                Assert.Equal("0", Gi(Charts(1), "gi_okchk"))

                ' A reviewed statement is listed on the 완료 sheet, where Charts(0) is then row 0.
                md.ActiveSheetIndex = md.Sheets.IndexOf(md.Sheets("완료"))
                md.ActiveSheet.ActiveRowIndex = 0
                OpenPatient(f, md, 0)
                ' Cancelling the review returns gi_okchk to "0".
                Handler(f, "mnuDonCancel_Click", Nothing, EventArgs.Empty)
                Assert.Equal("0", Gi(Charts(0), "gi_okchk"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Simsa_deletes_a_statement()
        Run(Sub(f)
                Dim md = OpenBatch(f)
                ' Row 1 is Charts(1), the statement to delete.
                md.ActiveSheet.ActiveRowIndex = 1
                OpenPatient(f, md, 1)
                Handler(f, "cmdDelete_Click", Nothing, EventArgs.Empty)
                ' Its header and lines are gone, while the other chart's header remains. The 대기
                ' list is then left with Charts(0) only.
                Assert.Equal(0, My_SELECT(myCon, $"SELECT * FROM gi{GFile} WHERE gi_chart = '{Charts(1)}'", "gdisk01").Rows.Count)
                Assert.Equal(0, My_SELECT(myCon, $"SELECT * FROM gn{GFile} WHERE gn_chart = '{Charts(1)}'", "gdisk01").Rows.Count)
                Assert.Equal(1, My_SELECT(myCon, $"SELECT * FROM gi{GFile} WHERE gi_chart = '{Charts(0)}'", "gdisk01").Rows.Count)
                Dim sh = md.ActiveSheet
                Assert.Equal({Charts(0)}, Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, 1).Text).Where(Function(t) t <> "").ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub Simsa_rechecks_the_patient_from_the_treatment_records_and_keeps_the_period()
        ' Treatment record: 5 November, follow-up consultation 12000 won (co-payment 30%)
        My_EXECUTE(myCon, $"CALL make_month_tables('jinryo01', '{Ym}')", WSREC.DBDir)
        ' REPLACE INTO overwrites a row with the same unique key, so rerunning the test does not
        ' fail on this kibon row.
        My_EXECUTE(myCon, "REPLACE INTO kibon (ki_saup, ki_yh, ki_yuhyung, ki_symd, ki_no, ki_value) VALUES ('01', 'Y', '', '20000101', 8, 30)", WSREC.DBDir)
        Dim c = Charts(0)
        ' Treatment rows from an earlier run for this chart are removed first, so the re-check
        ' reads exactly one visit.
        For Each t In {"jr", "jy", "js"}
            My_EXECUTE(myCon, $"DELETE FROM {t}{Ym} WHERE {t}_chart = '{c}'", "jinryo01")
        Next
        My_EXECUTE(myCon, $"INSERT INTO jr{Ym} (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_jy, jr_chong, jr_bon, jr_chung, " &
                          $" jr_suname, jr_jumin, jr_sex, jr_age, jr_kwamok, jr_birthday, jr_jungno, jr_piboname) " &
                          $" VALUES ('01', '2', '{c}', '04', '01', '05', '{Ym}05', 'A', '1', 12000, 3600, 8400, '환자1', '8001011234560', '1', 46, '01', '19800101', '12345678900', '환자1')", "jinryo01")
        ' MAX(jr_auto) picks the id of the visit just inserted. The line row and the diagnosis row
        ' link to it through jy_jrauto and js_jrauto.
        Dim auto = My_SELECT(myCon, $"SELECT MAX(jr_auto) FROM jr{Ym}", "jinryo01").Rows(0)(0)
        My_EXECUTE(myCon, $"INSERT INTO jy{Ym} (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_hcode, jy_danga, jy_ilto, jy_haesu, jy_chongto) VALUES " &
                          $" ({auto}, '01', '2', '{c}', '04', '01', '05', '{Ym}05', '1', 'AA154', '재진진찰료', '01', '12000', '1', '1', '1')", "jinryo01")
        My_EXECUTE(myCon, $"INSERT INTO js{Ym} (js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_dockind, js_docmeonheo) VALUES " &
                          $" ({auto}, '01', '2', '{c}', '04', '01', '05', '{Ym}05', '1', 'J00', '01', '1', '12345')", "jinryo01")
        Try
            Run(Sub(f)
                    ' The statement's amounts differ from the treatment record.
                    My_EXECUTE(myCon, $"UPDATE gi{GFile} SET gi_chongkumak = 1, gi_bon = 1 WHERE gi_chart = '{c}'", "gdisk01")
                    Dim md = OpenBatch(f)
                    md.ActiveSheet.ActiveRowIndex = 0
                    OpenPatient(f, md, 0)
                    Ctl(Of TextBox)(f, "txtGigan").Text = "3"
                    ' The re-check recomputes the header from the treatment record. The total
                    ' becomes 12000 and the patient share 3600 (30% of 12000), which leaves the
                    ' claim at 8400. gi_kigan takes the 3 typed into txtGigan.
                    Handler(f, "cmdGumsaek_Click", Nothing, EventArgs.Empty)
                    Assert.Equal("12000|3600|3", String.Join("|", Gi(c, "gi_chongkumak"), Gi(c, "gi_bon"), Gi(c, "gi_kigan")))
                    Assert.Equal("12000|8400", String.Join("|", Gi(c, "gi_chong"), Gi(c, "gi_chung")))
                End Sub)
        Finally
            ' The treatment rows are deleted even when the test fails. The kibon row is kept.
            For Each t In {"jr", "jy", "js"}
                My_EXECUTE(myCon, $"DELETE FROM {t}{Ym} WHERE {t}_chart = '{c}'", "jinryo01")
            Next
        End Try
    End Sub

    <Fact>
    Public Sub Simsa_saves_the_statement_as_pdf()
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "simsa-statement.pdf")
        ' The saved file carries a page suffix, 001, after the given name. It is deleted first, so
        ' a file left by an earlier run cannot satisfy the size check.
        Dim page = IO.Path.Combine(IO.Path.GetTempPath(), "simsa-statement001.pdf")
        IO.File.Delete(page)
        Run(Sub(f)
                Dim md = OpenBatch(f)
                md.ActiveSheet.ActiveRowIndex = 0
                OpenPatient(f, md, 0)
                Dim method = Function(name As String) f.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                method("BohumPrint").Invoke(f, {"2", True, pdf})

                ' The statement sheet as the print fills it (the claim type's template, the print lists' tags
                ' copied from the detail screen) shows every amount of the detail screen under its tag.
                Dim printed = CType(method("PrintFormLoad").Invoke(f, Nothing), SheetView)
                ' DetailSet receives every String() field of the nested DetailHang type joined
                ' into one list. A field holding Nothing adds no tags.
                method("DetailSet").Invoke(f, {printed, f.GetType().GetNestedType("DetailHang", Reflection.BindingFlags.NonPublic).GetFields().SelectMany(Function(x) If(CType(x.GetValue(Nothing), String()), {})).ToList()})
                Dim detail = Ctl(Of FpSpread)(Ctl(Of Form)(f, "frmDetail_Yang"), "sprDetail").Sheets("보험")
                ' This collects every tagged cell of the detail screen whose value, with commas
                ' removed, is non-zero. Distinct drops a tag that appears in more than one cell
                ' with the same text.
                Dim filled = (From r In Enumerable.Range(0, detail.RowCount), c In Enumerable.Range(0, detail.ColumnCount)
                              Let tag = TryCast(detail.Cells(r, c).Tag, String) Where tag IsNot Nothing
                              Let text = detail.GetCellFromTag(Nothing, tag).Text Where Val(Replace(text, ",", "")) <> 0
                              Select tag, text).Distinct().ToList()
                ' Only these four tags carry amounts for the single 12000 statement, and they are
                ' listed in this order.
                Assert.Equal({"요양급여비용총액", "본인일부부담금", "청구액", "진료비총액"}, filled.Select(Function(x) x.tag).ToArray())
                For Each x In filled
                    ' The ?. yields Nothing for a tag the printed sheet lacks, so the failure
                    ' message shows the tag with an empty text.
                    Assert.Equal(x.tag & " " & x.text, x.tag & " " & printed.GetCellFromTag(Nothing, x.tag)?.Text)
                Next
            End Sub)
        ' The file is checked after Run has closed the screen. It must be larger than 1000 bytes.
        Assert.True(New IO.FileInfo(page).Length > 1000)
    End Sub

    <Fact>
    Public Sub Simsa_saves_the_layout_and_applies_it_when_next_shown()
        Run(Sub(f)
                Dim left = Ctl(Of Panel)(f, "pnlLeft")
                ' The changed width is saved with btnButton5. The second Run opens a new screen,
                ' which must apply the saved width when it is shown.
                left.Width = 411
                Handler(f, "btnButton5_Click", Nothing, EventArgs.Empty)
            End Sub)
        Run(Sub(f)
                Try
                    Assert.Equal(411, Ctl(Of Panel)(f, "pnlLeft").Width)
                Finally
                    ' btnButton6_Click runs in Finally, so it runs whether or not the width check
                    ' passes.
                    Handler(f, "btnButton6_Click", Nothing, EventArgs.Empty)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Simsa_statement_detail_adds_negative_amounts_and_splits_the_09_03_line()
        Run(Sub(f)
                ' Item 01/01 twice with no extra code (-5000, then 12000) and item 01/03 with extra code 09 (11000).
                For Each x In {(2, "01", "", -5000), (3, "01", "", 12000), (4, "03", "09", 11000)}
                    My_EXECUTE(myCon, $"INSERT INTO gn{GFile} (gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_hcode, gn_mcode, gn_ehcode, gn_yakgu, gn_haesu, gn_chongto, gn_kumak1) " &
                                      $" SELECT gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, {x.Item1}, '01', '{x.Item2}', '{x.Item3}', '1', 1, 1, {x.Item4} FROM gn{GFile} WHERE gn_chart = '{Charts(0)}' AND gn_dup = 1", "gdisk01")
                Next
                Dim md = OpenBatch(f)
                md.ActiveSheet.ActiveRowIndex = 0
                OpenPatient(f, md, 0)
                Dim detail = Ctl(Of FpSpread)(Ctl(Of Form)(f, "frmDetail_Yang"), "sprDetail").Sheets("보험")
                ' Rows 0, 1 and 2 hold items 01/01, 01/02 and 01/03; the 09/03 line puts its tax part (1/11) on the row above.
                Assert.Equal({"7,000", "1,000", "10,000"}, {detail.Cells(0, 4).Text, detail.Cells(1, 4).Text, detail.Cells(2, 4).Text})
            End Sub)
    End Sub
End Class
