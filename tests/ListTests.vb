Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>Roster, archive print, cover sheet, veterans list, order data move, additional claims: each opened by its button on the main window.</summary>
<Collection("db")>
Public Class ListTests

    ''' <summary>Opens the main window on November 2026, site 01, health insurance, batch 1 (ib: inpatient).</summary>
    Private Shared Function OpenMain(Optional ib As Boolean = False, Optional month As Integer = 11) As frmChungGu
        ' cUsrR is a shared value from cspModCommon.modCommon. It is assigned before the form is
        ' constructed, so it is already in place when the form's own load code runs, and every
        ' test starts from the same user.
        cUsrR = UserLoad("tester")  ' The user the host hands on
        Dim f As New frmChungGu
        ' The form is shown and its queued messages are pumped first. The values set below then
        ' overwrite whatever the form's load code put into those controls, instead of being
        ' replaced by it.
        f.Show()
        Application.DoEvents()
        ' The choices go in a fixed order: site, month, outpatient or inpatient, insurance kind,
        ' claim type and batch number. Tests that need another claim type change cmbYuhyung after
        ' this returns.
        Ctl(Of ComboBox)(f, "cmbSaup").SelectedValue = "01"
        ' The month defaults to 11, giving November 2026. The additional-claim tests pass
        ' month:=10 so that the main window's choices match the October 2026 run that MakeRun
        ' builds.
        Ctl(Of DateTimePicker)(f, "dtpMonth").Value = New Date(2026, month, 1)
        ' ib picks which of the two patient-class boxes is checked: optIb when True, otherwise
        ' optWe.
        Ctl(Of CheckBox)(f, If(ib, "optIb", "optWe")).Checked = True
        Ctl(Of CheckBox)(f, "optBohum").Checked = True
        Ctl(Of ComboBox)(f, "cmbYuhyung").SelectedValue = "04"
        Ctl(Of TextBox)(f, "txtChasu").Text = "1"
        Return f
    End Function

    ''' <summary>The screen that the main window's button opens.</summary>
    Private Shared Function OpenScreen(Of T As Form)(main As frmChungGu, button As String) As T
        ' Single throws when no form of type T is open or when more than one is. A screen of the
        ' same type left open by an earlier step therefore fails the test here instead of being
        ' silently reused.
        Ctl(Of Button)(main, button).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' Clicks a named button and then pumps messages, so that any work the click handler posts to
    ''' the message queue has run before the caller asserts.
    ''' </summary>
    Private Shared Sub Click(f As Control, button As String)
        Ctl(Of Button)(f, button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Goes to the cs2002 database unless another is named. Month and claim tables are always
    ''' passed "jinryo01" or "gdisk01" explicitly.
    ''' </summary>
    Private Shared Sub Sql(text As String, Optional db As String = "cs2002")
        My_EXECUTE(myCon, text, db)
    End Sub

    ''' <summary>Calls a form's private handler (grid events and the like).</summary>
    Private Shared Sub Handler(f As Object, name As String, e As EventArgs)
        ' Looks the handler up by name on the runtime type, public or not, and calls it with the
        ' form itself as sender. GetMethod returns Nothing for a wrong name, so the Invoke then
        ' throws instead of skipping the step. The handler runs synchronously on the test thread,
        ' and any modal form it opens blocks here until something closes it.
        f.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(f, {f, e})
        Application.DoEvents()
    End Sub

    ''' <summary>When T shows as a modal form, looks at it with look and closes it.</summary>
    Private Class DialogWatcher(Of T As Form)
        Implements IDisposable
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, and only while messages are pumped. A
        ''' modal form's own message loop pumps them, so ticks fire while the code that opened that
        ''' form is still blocked.
        ''' </summary>
        Private WithEvents tmr As New Timer With {.Interval = 100}
        Private ReadOnly look As Action(Of T)
        Public Sub New(look As Action(Of T))
            Me.look = look
            ' Starts polling at once, so the watcher must be created before the action that opens
            ' the modal form. That action must run inside its Using block.
            tmr.Start()
        End Sub
        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            ' The open forms are copied with ToList first, because closing a form removes it from
            ' Application.OpenForms while the loop is still running.
            For Each f In Application.OpenForms.OfType(Of T)().ToList()
                ' Only modal forms of type T are touched. look runs first, while the form's
                ' controls still hold their contents. Close is then skipped if look already
                ' disposed the form. The timer keeps running, so every later modal T is handled
                ' the same way until Dispose.
                If f.Modal Then look(f) : If Not f.IsDisposed Then f.Close()
            Next
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the timer ends the watching. A modal form of type T that opens after the
            ' Using block is left alone.
            tmr.Stop() : tmr.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub ChungMyungdan_lists_the_outpatient_days_of_each_chart()
        ' The stored procedure is called before any statement touches jr202611, which is a
        ' month-suffixed table.
        Sql("CALL make_month_tables('jinryo01', '202611')")
        ' Leftover rows from an earlier failed run are removed before inserting, so the row counts
        ' asserted below depend only on this test's data.
        Sql("DELETE FROM jr202611 WHERE jr_chart IN ('7001', '7002')", "jinryo01")
        Sql("DELETE FROM wj WHERE wj_chart IN ('7001', '7002')")
        Sql("INSERT INTO wj (wj_chart, wj_csuname) VALUES ('7001', '김하나'), ('7002', '이둘')")
        ' Chart 7001 has two outpatient visits of type 04, on the 3rd and the 10th; the second has
        ' jr_simsa '0'. Chart 7002 has one type 04 outpatient visit on the 5th, one type 05 visit
        ' on the 6th and one inpatient visit on the 7th. With outpatient and type 04 chosen, each
        ' chart gives one row, which makes two rows.
        Sql("INSERT INTO jr202611 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_dd, jr_ymd, jr_chojae, jr_dc, jr_etc20, jr_simsa) VALUES
             ('01', '2', '7001', '04', '03', '20261103', '1', '0', '1', '1'),
             ('01', '2', '7001', '04', '10', '20261110', '2', '0', '1', '0'),
             ('01', '2', '7002', '04', '05', '20261105', '1', '0', '1', '1'),
             ('01', '2', '7002', '05', '06', '20261106', '1', '0', '1', '1'),
             ('01', '1', '7002', '04', '07', '20261107', '1', '0', '1', '1')", "jinryo01")
        Dim main = OpenMain()
        Using New MessageCloser
            ' Outpatient, health insurance: 7002's medical aid (05) and inpatient visits are left out.
            Dim f = OpenScreen(Of frmChungMyungdan)(main, "btnChungMyungdan")
            Assert.True(f.Visible)
            Click(f, "btnMyungDanSearch")
            Dim sh = f.sprMyungdan.Sheets(0)
            Assert.Equal(2, sh.RowCount)
            ' The chart number inserted as '7001' is shown padded with zeros to eight digits:
            ' "00007001".
            Assert.Equal("00007001", sh.Cells(0, sh.Columns("차트번호").Index).Text)
            ' Day columns start with the 1st in the 6th column: marks on the 3rd and the 10th
            Assert.NotNull(sh.Cells(0, 3 + 5).Value)
            Assert.NotNull(sh.Cells(0, 10 + 5).Value)
            Assert.Null(sh.Cells(0, 5 + 5).Value)
            Assert.Equal("건강보험", sh.Cells(0, sh.Columns("유형").Index).Text)
            ' 7001's second day is not reviewed: 검 keeps Ok, 심 turns nonOk; each mark is drawn and its own.
            Dim px = Function(col As Integer) Enumerable.Range(0, 256).Select(Function(i) CType(sh.Cells(0, col).Value, Drawing.Bitmap).GetPixel(i Mod 16, i \ 16).ToArgb()).ToArray()
            Dim marks = {px(sh.Columns("검").Index), px(sh.Columns("심").Index), px(3 + 5)}
            ' Each mark must have at least one pixel whose ARGB value is not zero, which rules out
            ' an empty, fully transparent image.
            Assert.All(marks, Sub(m) Assert.Contains(m, Function(p) p <> 0))
            ' Joining each pixel array into text lets Distinct compare the images by content. A
            ' count of three means the 검, 심 and day-3 marks are three different pictures.
            Assert.Equal(3, marks.Select(Function(m) String.Join(",", m)).Distinct().Count())
            ' Row 1 is chart 7002, and its name comes from the wj row inserted for it.
            Assert.Equal("이둘", sh.Cells(1, sh.Columns("수진자명").Index).Text)
            f.Close()
        End Using
        main.Close()
        ' Cleanup runs only when every assertion above has passed.
        Sql("DELETE FROM jr202611 WHERE jr_chart IN ('7001', '7002')", "jinryo01")
        Sql("DELETE FROM wj WHERE wj_chart IN ('7001', '7002')")
    End Sub

    <Fact>
    Public Sub ChungMyungdan_checks_each_inpatient_stay_against_the_eligibility_service()
        ' The four settings are saved before being overwritten for this test and are written back
        ' at its end.
        Dim keep = {WSREC.Setup62, WSREC.Setup63, WSREC.Setup159, WSREC.Setup160}
        WSREC.Setup62 = "H1" : WSREC.Setup63 = "pw" : WSREC.Setup159 = "127.0.0.1" : WSREC.Setup160 = "8001011234567"
        Sql("CALL make_month_tables('jinryo01', '202611')")
        ' The multi-table DELETE removes each admission row together with the ich rows that point
        ' at it through ch_itauto. This matches how the rows are linked when they are inserted
        ' below.
        Sql("DELETE a, b FROM it a JOIN ich b ON b.ch_itauto = a.it_auto WHERE a.it_chart IN ('7101', '7102')")
        Sql("DELETE FROM wj WHERE wj_chart IN ('7101', '7102')")
        Sql("DELETE FROM bh WHERE bh_chart = '7101'")
        ' The table is created only if missing. Its primary key is (cs_jumin, cs_symd), so two
        ' eligibility records for the same person must have different start dates, as the two rows
        ' below do.
        Sql("CREATE TABLE IF NOT EXISTS caresupply (cs_jumin VARCHAR(20) NOT NULL, cs_symd VARCHAR(8) NOT NULL, cs_eymd VARCHAR(8) DEFAULT '', cs_yuhyung VARCHAR(2) DEFAULT '', cs_jongbl VARCHAR(2) DEFAULT '', cs_saupkiho VARCHAR(20) DEFAULT '', cs_gongsang VARCHAR(2) DEFAULT '', cs_chymd VARCHAR(8) DEFAULT '', cs_resymd VARCHAR(8) DEFAULT '', cs_resgubun VARCHAR(2) DEFAULT '', cs_disregprson TEXT, PRIMARY KEY (cs_jumin, cs_symd))")
        Sql("DELETE FROM caresupply WHERE cs_jumin = '5001011234567'")
        ' 7102 has no eligibility data, so its lookup fails.
        Sql("INSERT INTO it (it_chart, it_jumin, it_fymd, it_ibymd, it_jinchal, it_gongsang) VALUES
             ('7101', '5001011234567', '20261020', '20261020', '01', '0'), ('7102', '6001011234567', '20261021', '20261021', '01', '0')")
        ' INSERT ... SELECT copies each admission's it_auto into ch_itauto, tying the stay to its
        ' admission row. Both stays run from 1 to 15 November with type 05.
        Sql("INSERT INTO ich (ch_itauto, ch_chart, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_kwamok, ch_gubun, ch_etc2)
             SELECT it_auto, it_chart, '01', '05', '20261101', '20261115', '01', '2', '1' FROM it WHERE it_chart IN ('7101', '7102')")
        Sql("INSERT INTO wj (wj_chart, wj_csuname) VALUES ('7101', '박입원'), ('7102', '조회불가')")
        ' Only 7101 gets a bh row. 7102 has neither bh nor caresupply data.
        Sql("INSERT INTO bh (bh_chart, bh_yuhyung, bh_chymd, bh_saupkiho) VALUES ('7101', '05', '20260101', '31100')")
        ' Eligibility: medical aid class 1 with a benefit restriction on the first day, health insurance without one on the last
        Sql("INSERT INTO caresupply VALUES ('5001011234567', '20260101', '20261109', '05', '1', '31100', '', '20260101', '20261105', '1', '희귀,중증'),
                                           ('5001011234567', '20261110', '', '04', '1', '31100', '', '20261110', '', '', '')")
        Dim main = OpenMain(ib:=True)
        ' OpenMain chose type 04. Switching to 05 after it returns makes the inpatient list match
        ' the ich rows' type.
        Ctl(Of ComboBox)(main, "cmbYuhyung").SelectedValue = "05"
        Using New MessageCloser
            Dim f = OpenScreen(Of frmChungMyungdan)(main, "btnChungMyungdan")
            Click(f, "btnJaguk")
            ' The eligibility results are on sheet index 1, not on the sheet the search button
            ' fills.
            Dim sh = f.sprMyungdan.Sheets(1)
            Assert.Equal(2, sh.RowCount)
            ' Rows are found by name because the two rows' order is not asserted. Single throws if
            ' a name appears on any number of rows other than one.
            Dim row = Function(name As String) Enumerable.Range(0, 2).Single(Function(r) sh.Cells(r, sh.Columns("수진자명").Index).Text = name)
            Dim cell = Function(name As String, col As String) sh.Cells(row(name), sh.Columns(col).Index).Text
            ' 7101's first-day record gives 05 and its last-day record gives 04. Because the two
            ' differ, 변경 is "1".
            Assert.Equal({"05", "04", "1"}, {cell("박입원", "유형2"), cell("박입원", "유형3"), cell("박입원", "변경")})
            ' 7102 has no eligibility data, so its first-day type stays empty while 변경 is still
            ' "1".
            Assert.Equal({"", "1"}, {cell("조회불가", "유형2"), cell("조회불가", "변경")})
            ' The restriction date '20261105' is shown as 2026-11-05. The class cells are trimmed
            ' before comparing. The second record has no restriction, so both of its cells are
            ' empty.
            Assert.Equal({"2026-11-05", "1", "", ""}, {cell("박입원", "급여제한일2"), Trim(cell("박입원", "급여제한구분2")),
                                                      cell("박입원", "급여제한일3"), Trim(cell("박입원", "급여제한구분3"))})
            ' The detail button shows the eligibility records of both days.
            Dim lines As New List(Of String)
            ' The cell click opens the detail form modally. The watcher's timer fires inside that
            ' form's message loop, copies lstStart's items and closes the form, and only then does
            ' the Handler call return. Cast(Of String) throws if any item is not a string.
            Using New DialogWatcher(Of frmChungQualifyInfo)(Sub(q) lines.AddRange(Ctl(Of ListBox)(q, "lstStart").Items.Cast(Of String)))
                Handler(f, "sprMyungdan_CellClick", New CellClickEventArgs(sh, row("박입원"), sh.Columns("세부내역").Index, 0, 0, MouseButtons.Left, False, False))
            End Using
            ' The stored restriction text '희귀,중증' shows as two list lines, one per comma-separated
            ' part.
            Assert.Equal({"희귀", "중증"}, lines)
            f.Close()
        End Using
        main.Close()
        Sql("DELETE a, b FROM it a JOIN ich b ON b.ch_itauto = a.it_auto WHERE a.it_chart IN ('7101', '7102')")
        Sql("DELETE FROM wj WHERE wj_chart IN ('7101', '7102')")
        Sql("DELETE FROM bh WHERE bh_chart = '7101'")
        Sql("DELETE FROM caresupply WHERE cs_jumin = '5001011234567'")
        WSREC.Setup62 = keep(0) : WSREC.Setup63 = keep(1) : WSREC.Setup159 = keep(2) : WSREC.Setup160 = keep(3)
    End Sub

    <Fact>
    Public Sub EDIBohun_lists_the_veterans_of_a_claim_run_and_saves_it_to_Excel()
        ' The claim tables are named by prefix plus suffix, as in ClearRun. 'eb1202611' gives
        ' gieb1202611, the table this test fills.
        Sql("CALL make_claim_tables('gdisk01', 'eb1202611')")
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7201', '7202', '7203')", "gdisk01")
        Dim main = OpenMain()
        Using New MessageCloser
            Dim f = OpenScreen(Of frmEDIBohun)(main, "btnEDIBohun")
            Ctl(Of DateTimePicker)(f, "dtpMonth").Value = New Date(2026, 11, 1)
            Ctl(Of CheckBox)(f, "optWe").Checked = True
            Ctl(Of CheckBox)(f, "optBohum").Checked = True
            Ctl(Of TextBox)(f, "txtChasu").Text = "1"
            ' The week is read after month, class, kind and batch are set on this screen, so the
            ' rows inserted next carry the week value that cmdSearch looks for. Appending "" turns
            ' a Nothing SelectedValue into an empty string.
            Dim week = Ctl(Of ComboBox)(f, "cmbWeek").SelectedValue & ""
            ' Of the two veterans' reductions (gi_etc6), the state-paid one (gi_etc21 '1') is not on sheet 1; the one without is left out.
            Sql($"INSERT INTO gieb1202611 (gi_week, gi_saup, gi_weibgu, gi_yuhyung, gi_chart, gi_suname, gi_jumin, gi_inymd, gi_dup, gi_etc6, gi_etc7, gi_etc21, gi_etc8, gi_ilsu, gi_chong, gi_bon, gi_chung) VALUES
                 ('{week}', '01', '2', '04', '7201', '최보훈', '5001011234567', '20261103', 1, '1', 'B-77', '0', '3000', 2, 40000, 12000, 28000),
                 ('{week}', '01', '2', '04', '7202', '국비', '5001011234568', '20261104', 1, '1', 'B-78', '1', '0', 1, 10000, 3000, 7000),
                 ('{week}', '01', '2', '04', '7203', '일반', '5001011234569', '20261105', 1, '', '', '0', '0', 1, 10000, 3000, 7000)", "gdisk01")
            Click(f, "cmdSearch")
            ' A clinic whose care number does not start with 3 shows on the second sheet.
            Dim sh = CType(f.Controls.Find("sprList", True).Single(), FpSpread).ActiveSheet
            ' The expected sheet name ends with a space, and the comparison is exact.
            Assert.Equal("보훈감면리스트 ", sh.SheetName)
            Assert.Equal(1, sh.RowCount)
            Assert.Equal("최보훈", sh.Cells(0, sh.Columns("수진자명").Index).Text)
            Assert.Equal("무공수훈자", sh.Cells(0, sh.Columns("대상구분").Index).Text)
            ' 7201's total of 40000 is shown with a thousands separator. 보훈병원청구액 shows gi_etc8
            ' '3000', not gi_bon or gi_chung.
            Assert.Equal("40,000", sh.Cells(0, sh.Columns("총진료비").Index).Text)
            Assert.Equal("3,000", sh.Cells(0, sh.Columns("보훈병원청구액").Index).Text)
            ' 설정: the printer chosen in the dialog is the one the list prints to.
            Using New DialogWatcher(Of Form)(Sub(d) If d.Text = "Print" Then d.AcceptButton.PerformClick())
                Click(f, "cmdPrinter")
            End Using
            ' The expected name is whatever printer the dialog has selected when it is accepted on
            ' the machine running the test.
            Assert.Equal("PDF", sh.PrintInfo.Printer)

            ' The path is built from BasePath, the month folder and the site's Yoyangno, and an
            ' existing file is deleted first. The Exists check after cmdExcel therefore proves
            ' that this click wrote the file.
            Dim file = BasePath & "\bohunlist\202611\보훈감면환자리스트" & WKSREC("01").Yoyangno & "0121.xls"
            If IO.File.Exists(file) Then IO.File.Delete(file)
            Click(f, "cmdExcel")
            Assert.True(IO.File.Exists(file))
            ' The file is read as text, so the patient name must appear in it as readable
            ' characters.
            Assert.Contains("최보훈", IO.File.ReadAllText(file))
            f.Close()
        End Using
        main.Close()
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7201', '7202', '7203')", "gdisk01")
    End Sub

    <Fact>
    Public Sub ChungboPrint_lists_the_claims_of_the_run_with_a_subtotal()
        Sql("CALL make_claim_tables('gdisk01', 'eb1202611')")
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7301', '7302', '7303')", "gdisk01")
        Sql("DELETE FROM gseb1202611 WHERE gs_chart IN ('7301', '7302', '7303')", "gdisk01")
        Dim main = OpenMain()
        Using New MessageCloser
            ' The screen is chosen on the main window before the week is read. This keeps the
            ' inserted rows in step with what btnChungboPrint opens with.
            Ctl(Of CheckBox)(main, "optBoBoho").Checked = True
            Dim week = Ctl(Of ComboBox)(main, "cmbWeek").SelectedValue & ""
            ' Two medical-aid claims (gi_sutak 50) and one insurance claim (gi_sutak 40)
            Sql($"INSERT INTO gieb1202611 (gi_week, gi_saup, gi_weibgu, gi_yuhyung, gi_chart, gi_suname, gi_inymd, gi_dup, gi_sutak, gi_jongbl, gi_yulaek, gi_ilsu, gi_chong, gi_bon, gi_chung) VALUES
                 ('{week}', '01', '2', '05', '7302', '둘째', '20261104', 1, '50', '2', '9', 1, 20000, 3000, 17000),
                 ('{week}', '01', '2', '05', '7301', '첫째', '20261103', 1, '50', '1', '0', 2, 30000, 0, 30000),
                 ('{week}', '01', '2', '04', '7303', '보험', '20261105', 1, '40', '', '0', 1, 10000, 3000, 7000)", "gdisk01")
            ' Only 7301 gets a gseb row. That row supplies the diagnosis J00 and the number 12345
            ' checked on grid row 0.
            Sql($"INSERT INTO gseb1202611 (gs_week, gs_saup, gs_weibgu, gs_yuhyung, gs_chart, gs_inymd, gs_gidup, gs_dup, gs_sutak, gs_yulaek, gs_skcode, gs_etc1, gs_etc2) VALUES
                 ('{week}', '01', '2', '05', '7301', '20261103', 1, 1, '50', '0', 'J00', '1', '12345')", "gdisk01")
            Dim f = OpenScreen(Of frmChungboPrint)(main, "btnChungboPrint")
            Click(f, "btnOk")
            Dim sh = Ctl(Of FpSpread)(f, "sprPrint").Sheets(0)
            ' The two gi_sutak '50' claims and their subtotal make three rows. The '40' claim 7303
            ' does not appear.
            Assert.Equal(3, sh.RowCount)
            ' Row 0 is 7301. gi_jongbl '1' is shown as "1종", and gi_yulaek '0' is shown as 정액.
            Assert.Equal({"7301", "1종", "첫째", "30,000", "J00", "12345", "정액"},
                         {sh.Cells(0, 0).Text, sh.Cells(0, 1).Text, sh.Cells(0, 2).Text, sh.Cells(0, 8).Text, sh.Cells(0, 19).Text,
                          sh.Cells(0, sh.Columns("면허번호").Index).Text, sh.Cells(0, sh.Columns("정율/정액").Index).Text})
            ' 7302 has gi_yulaek '9' and is shown as 정율.
            Assert.Equal("정율", sh.Cells(1, sh.Columns("정율/정액").Index).Text)
            ' The subtotal row has count 2, total 30000 + 20000 = 50,000, patient share 0 + 3000 =
            ' 3,000 and claim 30000 + 17000 = 47,000.
            Assert.Equal({"2", "50,000", "3,000", "47,000"}, {sh.Cells(2, 3).Text, sh.Cells(2, 8).Text, sh.Cells(2, 9).Text, sh.Cells(2, 10).Text})
            ' 출력 goes to the default printer (cups-pdf); CUPS prints asynchronously, so wait for the page under ~/PDF.
            Dim pdfDir = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
            ' PDFs already present are recorded so that only a file created by this print counts.
            Dim before = If(IO.Directory.Exists(pdfDir), IO.Directory.GetFiles(pdfDir), {})
            Click(f, "btnPrint")
            Dim page = ""
            ' Polls up to 60 times at 500 ms, about 30 seconds. A file still being written is read
            ' again on the next pass until its trimmed text ends with %%EOF.
            For i = 1 To 60
                Threading.Thread.Sleep(500)
                Dim pdf = If(IO.Directory.Exists(pdfDir), IO.Directory.GetFiles(pdfDir, "*.pdf").Except(before).FirstOrDefault(), Nothing)
                ' Reading as ASCII mangles the binary parts but keeps the %PDF and %%EOF markers
                ' intact, and they are all that is checked.
                If pdf IsNot Nothing Then page = IO.File.ReadAllText(pdf, Text.Encoding.ASCII).TrimEnd()
                If page.EndsWith("%%EOF") Then Exit For
            Next
            Assert.StartsWith("%PDF", page)
            Assert.EndsWith("%%EOF", page)
            ' An amount past single precision (2^24) is listed to the won.
            Sql("UPDATE gieb1202611 SET gi_chung = 20000001 WHERE gi_chart = '7301'", "gdisk01")
            Click(f, "btnOk")
            ' Column 10 is the claim amount, the same column that held 47,000 on the subtotal row.
            Assert.Equal("20,000,001", sh.Cells(0, 10).Text)
            f.Close()
        End Using
        main.Close()
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7301', '7302', '7303')", "gdisk01")
        Sql("DELETE FROM gseb1202611 WHERE gs_chart IN ('7301', '7302', '7303')", "gdisk01")
    End Sub

    <Fact>
    Public Sub ChungboPrint_groups_the_claims_by_benefit_number()
        Sql("CALL make_claim_tables('gdisk01', 'eb1202611')")
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7311', '7312', '7313')", "gdisk01")
        Dim main = OpenMain()
        Using New MessageCloser
            ' optBo is the main window's choice for this screen here, in place of optBoBoho in the
            ' previous test.
            Ctl(Of CheckBox)(main, "optBo").Checked = True
            Dim week = Ctl(Of ComboBox)(main, "cmbWeek").SelectedValue & ""
            ' Benefit numbers B, A, B in chart order: the two B claims share one subtotal.
            Sql($"INSERT INTO gieb1202611 (gi_week, gi_saup, gi_weibgu, gi_yuhyung, gi_chart, gi_inymd, gi_dup, gi_sutak, gi_chong, gi_jungno) VALUES
                 ('{week}', '01', '2', '05', '7311', '20261103', 1, '50', 30000, 'B'),
                 ('{week}', '01', '2', '05', '7312', '20261104', 1, '50', 20000, 'A'),
                 ('{week}', '01', '2', '05', '7313', '20261105', 1, '50', 10000, 'B')", "gdisk01")
            Dim f = OpenScreen(Of frmChungboPrint)(main, "btnChungboPrint")
            Click(f, "btnOk")
            Dim sh = Ctl(Of FpSpread)(f, "sprPrint").Sheets(0)
            ' Group A (7312) comes first, then its subtotal. Next come the two B claims in chart
            ' order (7311, 7313) and their subtotal, and a sixth row with an empty chart cell ends
            ' the list.
            Assert.Equal({"7312", "", "7311", "7313", "", ""}, Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, 0).Text))
            ' Row 4, the B subtotal, holds 30000 + 10000 = 40,000.
            Assert.Equal("40,000", sh.Cells(4, 8).Text)
            ' Each group's benefit number is its label in column 5; gi_bon (0) keeps column 9, on the subtotal too.
            Assert.Equal({"A", "", "B", "", "B", ""}, Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, 5).Text))
            ' "0" is expected, not an empty cell, on claim row 2 and on subtotal row 4.
            Assert.Equal({"0", "0"}, {sh.Cells(2, 9).Text, sh.Cells(4, 9).Text})
            f.Close()
        End Using
        main.Close()
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7311', '7312', '7313')", "gdisk01")
    End Sub

    <Fact>
    Public Sub ChungHyunHyang_fills_the_claim_cover_sheet_from_the_run()
        Sql("CALL make_claim_tables('gdisk01', 'eb1202611')")
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7401', '7402', '7403')", "gdisk01")
        Dim main = OpenMain()
        Using New MessageCloser
            Dim week = Ctl(Of ComboBox)(main, "cmbWeek").SelectedValue & ""
            ' Only this site's November rows are removed. The chasulist row inserted next supplies
            ' receipt number 2611-0042.
            Sql("DELETE FROM chasulist WHERE cl_ym = '202611' AND cl_saup = '01'")
            Sql($"INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_dc, cl_jupsuno)
                  VALUES ('0', '01', '202611', '2', 'e', 'b', '1', '04', '{week}', '0', '2611-0042')")
            ' Two health insurance (40) and one medical aid (50) claims: only health insurance counts.
            Sql($"INSERT INTO gieb1202611 (gi_week, gi_saup, gi_weibgu, gi_yuhyung, gi_chart, gi_inymd, gi_dup, gi_sutak, gi_chong, gi_bon, gi_chung) VALUES
                 ('{week}', '01', '2', '04', '7401', '20261103', 1, '40', 30000, 9000, 21000),
                 ('{week}', '01', '2', '04', '7402', '20261104', 1, '40', 15000, 4500, 10500),
                 ('{week}', '01', '2', '05', '7403', '20261105', 1, '50', 10000, 0, 10000)", "gdisk01")
            Dim f = OpenScreen(Of frmChungHyunHyang)(main, "btnChungHyunHyang")
            Click(f, "btnSearch")
            Dim sh = Ctl(Of FpSpread)(f, "sprGT").Sheets(0)
            ' Year and month come from the chosen month. The text at (1, 6) is not inserted by
            ' this test.
            Assert.Equal({"2026", "11", "12345678"}, {sh.Cells(0, 10).Text, sh.Cells(0, 15).Text, sh.Cells(1, 6).Text})
            ' Row 6 has count 2, total 30000 + 15000 = 45,000, patient share 9000 + 4500 = 13,500
            ' and claim 21000 + 10500 = 31,500. Column 8's 22,500 equals 45,000 over the 2 claims.
            Assert.Equal({"보험", "외래", "2", "22,500", "45,000", "13,500", "31,500"},
                         {sh.Cells(6, 0).Text, sh.Cells(6, 3).Text, sh.Cells(6, 6).Text, sh.Cells(6, 8).Text, sh.Cells(6, 11).Text, sh.Cells(6, 15).Text, sh.Cells(6, 25).Text})
            ' The gi_sutak '50' claim 7403 adds no line under the insurance line.
            Assert.Equal("", sh.Cells(7, 0).Text)
            ' The receipt number comes from the chasulist row, not from the claim rows.
            Assert.Equal("2611-0042", sh.Cells(1, 44).Text)
            f.Close()
        End Using
        main.Close()
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7401', '7402', '7403')", "gdisk01")
        Sql("DELETE FROM chasulist WHERE cl_ym = '202611' AND cl_saup = '01'")
    End Sub

    <Fact>
    Public Sub ChungHyunHyangDetail_lists_each_run_of_the_month_with_subtotals()
        Sql("CALL make_claim_tables('gdisk01', 'eb1202611')")
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7501', '7502', '7503')", "gdisk01")
        Dim main = OpenMain()
        Using New MessageCloser
            Dim week = Ctl(Of ComboBox)(main, "cmbWeek").SelectedValue & ""
            ' Every site's November chasulist rows are deleted, not only site 01's, so only the
            ' three rows below can appear as batches.
            Sql("DELETE FROM chasulist WHERE cl_ym = '202611'")
            ' The third row has cl_dc '1'. Only two batch rows are expected, so that third row is
            ' left out of the list.
            Sql($"INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_dc, cl_chunggu, cl_jupsuno) VALUES
                  ('0', '01', '202611', '2', 'e', 'b', '1', '04', '{week}', '0', '0', '2611-0042'),
                  ('0', '01', '202611', '2', 'e', 'b', '1', '05', '{week}', '0', '0', '2611-0043'),
                  ('0', '01', '202611', '2', 'e', 'b', '1', '04', '{week}', '1', '0', '삭제된 차수')")
            Sql($"INSERT INTO gieb1202611 (gi_week, gi_saup, gi_weibgu, gi_yuhyung, gi_chart, gi_inymd, gi_dup, gi_sutak, gi_chong, gi_bon, gi_chung) VALUES
                 ('{week}', '01', '2', '04', '7501', '20261103', 1, '40', 30000, 9000, 21000),
                 ('{week}', '01', '2', '04', '7502', '20261104', 1, '40', 15000, 4500, 10500),
                 ('{week}', '01', '2', '05', '7503', '20261105', 1, '50', 10000, 0, 10000)", "gdisk01")
            Dim f = OpenScreen(Of frmChungHyunHyangDetail)(main, "btnChungHyunHyangDetail")
            Click(f, "btnSearch")
            Dim sh = Ctl(Of FpSpread)(f, "sprList").Sheets(0)
            ' Two batches, subtotals by type, outpatient, site and western medicine, and the total
            Assert.Equal(7, sh.RowCount)
            Dim col = Function(r As Integer, c As String) sh.Cells(r, sh.Columns(c).Index).Text
            Assert.Equal({"2611-0042", "2", "45,000"}, {col(0, "접수증"), col(0, "건수"), col(0, "요양급여비용총액")})
            ' The type 05 batch has only 7503: 1 claim and a claim amount of 10,000.
            Assert.Equal({"2611-0043", "1", "10,000"}, {col(1, "접수증"), col(1, "건수"), col(1, "청구액")})
            ' The total row holds 3 claims, 45000 + 10000 = 55,000, and 21000 + 10500 + 10000 =
            ' 41,500.
            Assert.Equal({"3", "55,000", "41,500"}, {col(6, "건수"), col(6, "요양급여비용총액"), col(6, "청구액")})
            f.Close()
        End Using
        main.Close()
        Sql("DELETE FROM gieb1202611 WHERE gi_chart IN ('7501', '7502', '7503')", "gdisk01")
        Sql("DELETE FROM chasulist WHERE cl_ym = '202611'")
    End Sub

    <Fact>
    Public Sub DataMove_copies_the_checked_patients_orders_into_the_claim_copies()
        ' The main window's period is read as date text (yyyy-MM-dd): Korean culture, as on the EMR's PCs
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ko-KR")
        Sql("CALL make_month_tables('jinryo01', '202611')")
        ' del clears both the source tables (jr, jy) and the copies (cjr, cjy). It runs before
        ' inserting, so old copies cannot satisfy the assertions, and again at the end.
        Dim del = Sub()
                      For Each t In {"jr", "cjr"}
                          Sql($"DELETE FROM {t}202611 WHERE jr_chart IN ('00007601', '00007602')", "jinryo01")
                      Next
                      For Each t In {"jy", "cjy"}
                          Sql($"DELETE FROM {t}202611 WHERE jy_chart IN ('00007601', '00007602')", "jinryo01")
                      Next
                  End Sub
        del()
        ' Chart numbers are stored already padded to eight digits, so the LIKE '000076%' queries
        ' below match exactly these rows.
        Sql("INSERT INTO jr202611 (jr_saup, jr_weibgu, jr_chart, jr_suname, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_dc, jr_chong) VALUES
             ('01', '2', '00007601', '한이동', '04', '01', '03', '20261103', '1', '0', 15000),
             ('01', '2', '00007601', '한이동', '04', '01', '10', '20261110', '2', '0', 9000),
             ('01', '2', '00007602', '안이동', '05', '01', '05', '20261105', '1', '0', 12000)", "jinryo01")
        Sql("INSERT INTO jy202611 (jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dup, jy_yscode, jy_dc) VALUES
             ('01', '2', '00007601', '04', '01', '20261103', '1', 'AA154', '0'),
             ('01', '2', '00007601', '04', '01', '20261103', '2', '643301', '0'),
             ('01', '2', '00007602', '05', '01', '20261105', '1', 'AA154', '0')", "jinryo01")
        ' The EMR fills the orders' quantity and amount columns with numbers.
        Sql("UPDATE jy202611 SET jy_mcauto = 0, jy_danga = 1500, jy_jumsu = 0, jy_ilto = 1, jy_haesu = 1, jy_chongto = 1, jy_htoyak = 0, jy_gyobu = 0,
             jy_kumak = 1500, jy_rilto = 0, jy_milto = 0, jy_lilto = 0, jy_dilto = 0, jy_bilto = 0, jy_orderchongto = 1, jy_oilto = 1, jy_ohaesu = 1,
             jy_ochongto = 1 WHERE jy_chart IN ('00007601', '00007602')", "jinryo01")
        ' A user name with an apostrophe is copied as it is.
        Sql("UPDATE jy202611 SET jy_username = 'O''Neil' WHERE jy_chart = '00007601' AND jy_dup = 2", "jinryo01")
        Dim main = OpenMain()
        ' The main window's all-types choice (전체, its last entry): 04 and 05 are both listed.
        Dim yuh = Ctl(Of ComboBox)(main, "cmbYuhyung") : yuh.SelectedIndex = yuh.Items.Count - 1
        Ctl(Of DateTimePicker)(main, "dtpSymd").Value = New Date(2026, 11, 1)
        Ctl(Of DateTimePicker)(main, "dtpEymd").Value = New Date(2026, 11, 30)
        Using New MessageCloser
            Dim f = OpenScreen(Of frmDataMove)(main, "btnDataMove")
            ' The patient list is on sheet index 1.
            Dim sh = Ctl(Of FpSpread)(f, "sprDataMove").Sheets(1)
            Dim charts = Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, sh.Columns("차트번호").Index).Text).ToList()
            ' Other charts in the month may be listed too. Only those starting with 000076 are
            ' compared, and they must appear in the order 7601, 7602.
            Assert.Equal({"00007601", "00007602"}, charts.Where(Function(c) c.StartsWith("000076")))
            Assert.Equal("건강보험", sh.Cells(charts.IndexOf("00007601"), sh.Columns("유형").Index).Text)
            Assert.Equal("의료급여", sh.Cells(charts.IndexOf("00007602"), sh.Columns("유형").Index).Text)
            ' Only 한이동 is picked and moved.
            sh.Cells(charts.IndexOf("00007601"), sh.Columns("C").Index).Value = True
            Click(f, "btnOk")
            Dim moved = My_SELECT(myCon, "SELECT jr_chart, jr_ymd, jr_chong FROM cjr202611 WHERE jr_chart LIKE '000076%' ORDER BY jr_ymd", "jinryo01")
            ' Both of 7601's visit days are copied, in jr_ymd order. 7602's visit on the 5th must
            ' not be there.
            Assert.Equal({"20261103", "20261110"}, moved.Rows.Cast(Of DataRow).Select(Function(r) r("jr_ymd").ToString()))
            ' The first day's jr_chong of 15000 is copied as is.
            Assert.Equal(15000L, CLng(moved.Rows(0)("jr_chong")))
            Dim codes = My_SELECT(myCon, "SELECT jy_yscode, jy_username FROM cjy202611 WHERE jy_chart LIKE '000076%' ORDER BY jy_dup", "jinryo01")
            Assert.Equal({"AA154", "643301"}, codes.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            Assert.Equal("O'Neil", codes.Rows(1)("jy_username").ToString())
            f.Close()
            ' An end date picked by hand keeps its time of day: the list is the same.
            Ctl(Of DateTimePicker)(main, "dtpEymd").Value = New Date(2026, 11, 30, 15, 30, 0)
            f = OpenScreen(Of frmDataMove)(main, "btnDataMove")
            sh = Ctl(Of FpSpread)(f, "sprDataMove").Sheets(1)
            Assert.Contains("00007602", Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, sh.Columns("차트번호").Index).Text))
            f.Close()
        End Using
        main.Close()
        del()
    End Sub

    ''' <summary>October 2026 outpatient health insurance batch 1: one chasulist row, two patients' statements (one consultation line, one diagnosis).</summary>
    Private Shared Sub MakeRun(week As String)
        ' Batch 1 and additional batch A of October get their tables. The additional-claim tests
        ' read and write both.
        Sql("CALL make_claim_tables('gdisk01', 'eb1202610')")
        Sql("CALL make_claim_tables('gdisk01', 'ebA202610')")
        ' The run is cleared first, so rows from an earlier failed test cannot add to it.
        ClearRun()
        ' A single batch-1 chasulist row for site 01 covers 20261001 to 20261031, using the week
        ' the caller passes in.
        Sql($"INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_chunggu, cl_symd, cl_eymd, cl_etc3, cl_lock, cl_dc)
              VALUES ('0', '01', '202610', '2', 'e', 'b', '1', '04', '{week}', '0', '20261001', '20261031', '0', '0', '0')")
        ' Each chart gets a statement (gi), one line AA154 of 12000 (gn) and one diagnosis J00
        ' (gs). In the statement, 12000 = patient share 3600 + claim 8400.
        For Each c In {"7801", "7802"}
            Sql($"INSERT INTO gieb1202610 (gi_week, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gi_suname, gi_jumin, gi_ilsu, gi_naewonil, gi_chong, gi_bon, gi_chung, gi_ilyun, gi_chymd, gi_teymd, gi_yulaek)
                  VALUES ('{week}', '01', '2', '{c}', '04', '0', '20261005', 1, '추가{c}', '8001011234567', 1, '05', 12000, 3600, 8400, '{c}', '20261005', '20261005', '0')", "gdisk01")
            Sql($"INSERT INTO gneb1202610 (gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_symd, gn_haesu)
                  VALUES ('{week}', '01', '2', '{c}', '04', '0', '20261005', 1, 1, 'AA154', '재진진찰료', '01', 'AA154', 12000, 1, 1, 12000, '20261005', '20261005', 1)", "gdisk01")
            Sql($"INSERT INTO gseb1202610 (gs_week, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup, gs_skcode, gs_ymd, gs_kwamok, gs_result, gs_etc1, gs_etc2)
                  VALUES ('{week}', '01', '2', '{c}', '04', '0', '20261005', 1, 1, 'J00', '20261005', '01', '1', '1', '12345')", "gdisk01")
        Next
    End Sub

    ''' <summary>
    ''' Every row of the seven claim tables is deleted for both October suffixes, not only the test
    ''' charts. Only chasulist is limited to 202610 and site 01.
    ''' </summary>
    Private Shared Sub ClearRun()
        Sql("DELETE FROM chasulist WHERE cl_ym = '202610' AND cl_saup = '01'")
        For Each f In {"eb1202610", "ebA202610"}
            For Each t In {"gi", "gn", "gs", "gc", "ge", "gy", "gt"}
                Sql($"DELETE FROM {t}{f}", "gdisk01")
            Next
        Next
    End Sub

    ''' <summary>Opens the screen review and, from the first batch row, the additional claims (frmSimsaAdd).</summary>
    Private Shared Function OpenSimsaAdd(main As frmChungGu) As frmSimsaAdd
        ' deR.dbWeek is read after Jogun, so the run MakeRun builds uses the week that the main
        ' window's current choices give. The test stops here if Jogun returns False.
        Dim deR As New modChunggu.DBEntri
        Assert.True(main.Jogun(deR))
        MakeRun(deR.dbWeek)
        Ctl(Of Button)(main, "btnSimsa").PerformClick()
        Application.DoEvents()
        Dim simsa = Application.OpenForms.OfType(Of frmSimsa)().Single()
        ' The first batch row is made active before the menu handler runs, so the additional-claim
        ' screen opens for that batch.
        Ctl(Of FpSpread)(simsa, "sprChasu").Sheets(0).ActiveRowIndex = 0
        ' The menu handler is called directly. No menu is shown or clicked.
        Handler(simsa, "mnuAddChunggu_Click", EventArgs.Empty)
        Return Application.OpenForms.OfType(Of frmSimsaAdd)().Single()
    End Function

    Private Shared Sub CloseSimsa(main As frmChungGu)
        ' Every open form whose name starts with frmSimsa is closed, including the review and
        ' additional-claim forms. ToList is taken first because closing changes OpenForms.
        For Each s In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.Name.StartsWith("frmSimsa")).ToList()
            s.Close()
        Next
        main.Close()
        ' Clearing the run after closing the forms leaves the October tables empty for the next
        ' test.
        ClearRun()
    End Sub

    <Fact>
    Public Sub SimsaAdd_saves_a_patients_statement_into_the_additional_claim_run()
        Dim main = OpenMain(month:=10)
        Using New MessageCloser
            Dim f = OpenSimsaAdd(main)
            Dim base = Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0)
            ' The base list shows MakeRun's two statements in chart order.
            Assert.Equal({"7801", "7802"}, Enumerable.Range(0, base.RowCount).Select(Function(r) base.Cells(r, base.Columns("차트번호").Index).Text))
            ' Loads the second patient, checks the treatment, enters serial and receipt numbers and saves the additional claim (the base statement's total is stale).
            Sql("UPDATE gieb1202610 SET gi_chong = 1", "gdisk01")
            ' Row index 1 is chart 7802.
            Handler(f, "sprListOfBase_CellDoubleClick", New CellClickEventArgs(base, 1, 1, 0, 0, MouseButtons.Left, False, False))
            Dim code = Ctl(Of FpSpread)(f, "sprCode").Sheets(0)
            Assert.Equal("AA154", code.Cells(0, code.Columns("코드").Index).Text.Trim())
            Ctl(Of Control)(f, "txtIlyun").Text = "7802"
            Ctl(Of Control)(f, "txtJupsuno").Text = "2610001"
            Click(f, "cmdCheck")
            Dim gi = My_SELECT(myCon, "SELECT gi_chart, gi_okchk, gi_etc3, gi_chong, gi_bon + gi_chung FROM giebA202610", "gdisk01")
            Assert.Equal(1, gi.Rows.Count)
            ' The saved statement has gi_okchk "1", the receipt number in gi_etc3, and a total of
            ' 12000 that equals patient share plus claim.
            Assert.Equal({"7802", "1", "2610001", "12000", "12000"}, {gi.Rows(0)("gi_chart") & "", gi.Rows(0)("gi_okchk") & "", gi.Rows(0)("gi_etc3") & "", gi.Rows(0)("gi_chong") & "", gi.Rows(0)(4) & ""})
            Assert.Equal("AA154", My_SELECT(myCon, "SELECT gn_yscode FROM gnebA202610", "gdisk01").Rows(0)(0) & "")
            ' Saving adds exactly one batch-A chasulist row for October whose cl_dc is not '1'.
            Assert.Equal(1, CInt(My_SELECT(myCon, "SELECT COUNT(*) FROM chasulist WHERE cl_ym = '202610' AND cl_chasu = 'A' AND cl_dc <> '1'").Rows(0)(0)))
            ' The saved statement shows in the additional claim list.
            Dim added = Ctl(Of FpSpread)(f, "sprListOfAdd").Sheets(0)
            Assert.Equal("7802", added.Cells(0, added.Columns("차트번호").Index).Text)
        End Using
        CloseSimsa(main)
    End Sub

    <Fact>
    Public Sub SimsaAdd_recalculated_drug_line_keeps_its_upper_limit_margin()
        Dim main = OpenMain(month:=10)
        Using New MessageCloser
            Dim f = OpenSimsaAdd(main)
            ' A drug bought at 500 under its upper-limit price 600, 3 days: the margin is (600 - 500) x 3 = 300.
            Sql($"INSERT INTO gneb1202610 (gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_yakgu, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_mdanga, gn_drugmargin, gn_ymd, gn_symd, gn_haesu)
                  SELECT gi_week, '01', '2', gi_chart, '04', '0', '20261005', 1, 2, 'T643301', '약', '03', 'T643301', '3', 500, 1, 3, 1500, 600, 300, '20261005', '20261005', 1 FROM gieb1202610 WHERE gi_chart = '7802'", "gdisk01")
            Dim base = Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0)
            Handler(f, "sprListOfBase_CellDoubleClick", New CellClickEventArgs(base, 1, 1, 0, 0, MouseButtons.Left, False, False))
            Dim code = Ctl(Of FpSpread)(f, "sprCode").Sheets(0)
            ' First throws if the drug line did not load.
            Dim r = Enumerable.Range(0, code.RowCount).First(Function(i) code.Cells(i, code.Columns("코드").Index).Text.Trim() = "T643301")
            ' Leaving the 일투 cell recalculates the line.
            Handler(f, "sprCode_LeaveCell", New LeaveCellEventArgs(code, r, code.Columns("일투").Index, r, code.Columns("D").Index))
            Ctl(Of Control)(f, "txtIlyun").Text = "7802"
            Ctl(Of Control)(f, "txtJupsuno").Text = "2610001"
            Click(f, "cmdCheck")
            ' After recalculation, the margin saved in batch A is still (600 - 500) x 3 = 300.
            Assert.Equal(300.0, CDbl(My_SELECT(myCon, "SELECT gn_drugmargin FROM gnebA202610 WHERE gn_yscode = 'T643301'", "gdisk01").Rows(0)(0)))
        End Using
        CloseSimsa(main)
    End Sub

    <Fact>
    Public Sub SimsaAdd_saves_all_drug_management_patients_with_the_AL010_fee()
        Dim codes = "('AL010', 'T643301')"
        ' The master rows are replaced, so stale copies of these codes cannot change prices or
        ' flags.
        Sql($"DELETE FROM ys WHERE ys_code IN {codes}")
        Sql($"DELETE FROM jk WHERE jk_code IN {codes}")
        Sql("INSERT INTO ys (ys_code, ys_yakgu, ys_hmcode, ys_etc2) VALUES ('AL010', '0', '0102', ''), ('T643301', '3', '0301', '1')")
        Sql("INSERT INTO jk (jk_code, jk_ymd, jk_ycode, jk_kormyung, jk_bodanga, jk_bogu) VALUES ('AL010', '20260101', 'AL010', '마약류관리료', '3000', '0')")
        Dim main = OpenMain(month:=10)
        Using New MessageCloser
            Dim f = OpenSimsaAdd(main)
            ' Both patients got a managed narcotic (ys_etc2 1) for 7 and 3 days.
            Sql($"INSERT INTO gneb1202610 (gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_yakgu, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_symd, gn_haesu)
                  SELECT gi_week, '01', '2', gi_chart, '04', '0', '20261005', 1, 2, 'T643301', '마약', '03', 'T643301', '3', 100, 1, IF(gi_chart = '7801', 7, 3), 700, '20261005', '20261005', 1 FROM gieb1202610", "gdisk01")
            ' Checking the box narrows the base list to drug-management patients. Both qualify
            ' here.
            Ctl(Of CheckBox)(f, "chkDrugMangement").Checked = True
            Dim base = Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0)
            Assert.Equal(2, base.RowCount)
            Click(f, "cmdCheckAll")
            ' cmdCheckAll saves both patients into batch A.
            Assert.Equal("7801,7802", My_SELECT(myCon, "SELECT GROUP_CONCAT(gi_chart ORDER BY gi_chart) FROM giebA202610", "gdisk01").Rows(0)(0) & "")
            ' Two lines (execution and administration fees); total days are the drug's longest
            Dim al = My_SELECT(myCon, "SELECT gn_chart, gn_chongto, gn_kumak FROM gnebA202610 WHERE gn_yscode = 'AL010' ORDER BY gn_chart", "gdisk01")
            ' Each chart gets two AL010 lines, so ordering by chart gives each chart twice.
            Assert.Equal({"7801", "7801", "7802", "7802"}, al.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            ' Only the first line of each chart is checked: 7 days x 3000 = 21000 for 7801 and 3
            ' days x 3000 = 9000 for 7802.
            Assert.Equal({7.0, 21000.0, 3.0, 9000.0}, {CDbl(al.Rows(0)(1)), CDbl(al.Rows(0)(2)), CDbl(al.Rows(2)(1)), CDbl(al.Rows(2)(2))})
        End Using
        CloseSimsa(main)
        Sql($"DELETE FROM ys WHERE ys_code IN {codes}")
        Sql($"DELETE FROM jk WHERE jk_code IN {codes}")
    End Sub

    <Fact>
    Public Sub SimsaAdd_deletes_a_statement_of_the_additional_claim_run()
        Dim main = OpenMain(month:=10)
        Using New MessageCloser
            Dim f = OpenSimsaAdd(main)
            ' Two statements already saved in additional batch A
            For Each t In {"gi", "gn", "gs"}
                ' SELECT * needs batch 1 and batch A tables with the same column layout. Both of
                ' MakeRun's statements are copied with all their lines and diagnoses.
                Sql($"INSERT INTO {t}ebA202610 SELECT * FROM {t}eb1202610", "gdisk01")
            Next
            ' Refreshing reloads the additional list from the tables just filled.
            Click(f, "cmdRefresh")
            Dim added = Ctl(Of FpSpread)(f, "sprListOfAdd").Sheets(0)
            Assert.Equal(2, added.RowCount)
            ' Row 0 of the additional list is 7801. Loading it makes it the statement that
            ' cmdDelete removes.
            Handler(f, "sprListOfAdd_CellDoubleClick", New CellClickEventArgs(added, 0, 1, 0, 0, MouseButtons.Left, False, False))
            Click(f, "cmdDelete")
            For Each t In {"gi", "gn", "gs"}
                ' In each of the three tables only 7802 is left, so the deletion reaches the
                ' statement, its lines and its diagnoses.
                Assert.Equal("7802", My_SELECT(myCon, $"SELECT GROUP_CONCAT({t}_chart) FROM {t}ebA202610", "gdisk01").Rows(0)(0) & "")
            Next
            ' The grid drops the deleted row without another refresh.
            Assert.Equal(1, added.RowCount)
        End Using
        CloseSimsa(main)
    End Sub

    <Fact>
    Public Sub SimsaAdd_batch_saves_the_checked_patients_with_the_entered_code()
        Dim codes = "('AL010', 'AL020')"
        Sql($"DELETE FROM ys WHERE ys_code IN {codes}")
        Sql($"DELETE FROM jk WHERE jk_code IN {codes}")
        Sql("DELETE FROM br WHERE br_code = '07JX999'")
        Sql("DELETE FROM dp WHERE dp_code = 'T01'")
        Sql("INSERT INTO ys (ys_code, ys_yakgu, ys_hmcode) VALUES ('AL010', '0', '0102'), ('AL020', '0', '0102')")
        Sql("INSERT INTO jk (jk_code, jk_ymd, jk_ycode, jk_kormyung, jk_bodanga, jk_bogu) VALUES ('AL010', '20260101', 'AL010', '관리료1', '3000', '0'), ('AL020', '20260101', 'AL020', '관리료2', '2000', '0')")
        Sql("INSERT INTO br (br_code, br_myung) VALUES ('07JX999', '줄 참고')")
        Sql("INSERT INTO dp (dp_gubun, dp_code, dp_yoyangkiho, dp_myung, dp_chamgo) VALUES ('04', 'T01', '87654321', '수탁기관', '00')")
        ' Acts on the first modal form that which picks, once
        Dim onModal = Sub(which As Func(Of Form, Boolean), act As Action(Of Form))
                          Dim t As New Timer With {.Interval = 100}
                          AddHandler t.Tick, Sub()
                                                 ' which sees every open form, and only the first
                                                 ' modal one it accepts is used. Ticks keep coming
                                                 ' until such a form appears.
                                                 Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso which(x))
                                                 If d Is Nothing Then Return
                                                 t.Stop() : t.Dispose() : act(d)
                                             End Sub
                          t.Start()
                      End Sub
        Dim main = OpenMain(month:=10)
        Using New MessageCloser
            Dim f = OpenSimsaAdd(main)
            ' A second line (2) on each statement
            Sql("INSERT INTO gneb1202610 (gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_yakgu, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_symd, gn_haesu)
                 SELECT gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, 2, 'AA222', '처치', '01', 'AA222', '1', 500, 1, 1, 500, gn_ymd, gn_symd, 1 FROM gneb1202610", "gdisk01")
            Dim base = Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0)
            For r = 0 To 1
                ' Both base rows are checked, so the batch save covers both patients.
                base.Cells(r, base.Columns("C").Index).Value = True
            Next
            ' Two codes entered in the batch entry window, the first deleted again through its menu; the second
            ' consigned (위탁 T, the code chosen in the code search) and given a line remark, then confirmed.
            Dim sutak = ""
            ' The watcher is set up before cmdCheckBatch opens the batch window modally. act then
            ' runs inside that window's message loop.
            onModal(Function(x) TypeOf x Is frmSimsaAddBatch,
                Sub(b)
                    Dim sh = Ctl(Of FpSpread)(b, "sprCode").Sheets(0)
                    For r = 0 To 1
                        ' Each code is typed into column 1. Return, sent through the grid's
                        ' DialogKey handler, looks it up as a user's Enter would.
                        sh.Cells(r, 1).Text = If(r = 0, "AL010", "AL020")
                        sh.SetActiveCell(r, 1)
                        Handler(b, "sprCode_DialogKey", New DialogKeyEventArgs(Keys.Return))
                    Next
                    ' Deleting row 0 removes AL010, so AL020 moves up to row 0. Every later menu
                    ' pick and read on row 0 acts on AL020.
                    PickMenu(b, 0, "mnuDelete")
                    ' The code search window opened by mnuDp04 is modal. This second watcher sends
                    ' it Enter through OnKeyDown to take its current entry.
                    onModal(Function(x) x.Text = "기준코드 조회",
                            Sub(d) d.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d, {New KeyEventArgs(Keys.Enter)}))
                    PickMenu(b, 0, "mnuDp04")
                    ' The consignment cells are read while the batch window is still open and are
                    ' asserted only after it closes.
                    sutak = sh.Cells(0, sh.Columns("위탁구분").Index).Text & " " & sh.Cells(0, sh.Columns("위탁기관").Index).Text
                    PickMenu(b, 0, "mnuChamgo")
                    Dim c = Application.OpenForms.OfType(Of frmSimsaChamgo)().Single()
                    ' FindString matches the first item whose text begins with "JX999" and returns
                    ' -1 if there is none.
                    c.cmbChamgo.SelectedIndex = c.cmbChamgo.FindString("JX999")
                    Ctl(Of Control)(c, "txtChamgo").Text = "AL020 참고"
                    Click(c, "cmdAdd")
                    Ctl(Of Button)(b, "btnOk").PerformClick()
                End Sub)
            Click(f, "cmdCheckBatch")
            ' 위탁구분 T and the dp row's number 87654321 were written into the batch window's grid.
            Assert.Equal("T 87654321", sutak)
            Dim al = My_SELECT(myCon, "SELECT gn_chart, gn_yscode, gn_kumak FROM gnebA202610 WHERE gn_yscode LIKE 'AL0%' ORDER BY gn_chart", "gdisk01")
            ' Only AL020 at 2000 is saved, for both charts. AL010, deleted in the batch window,
            ' must not appear.
            Assert.Equal({"7801 AL020 2000", "7802 AL020 2000"}, al.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
            Assert.Equal("7801,7802", My_SELECT(myCon, "SELECT GROUP_CONCAT(gi_chart ORDER BY gi_chart) FROM giebA202610", "gdisk01").Rows(0)(0) & "")
            ' Each patient's remark is on its AL020 line
            Dim remarks = My_SELECT(myCon, "SELECT CONCAT(gc_chart, ' ', gc_gndup = gn_dup) FROM gcebA202610, gnebA202610 WHERE gc_spcode = 'JX999' AND gn_chart = gc_chart AND gn_yscode = 'AL020' ORDER BY gc_chart", "gdisk01")
            Assert.Equal({"7801 1", "7802 1"}, remarks.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        End Using
        CloseSimsa(main)
        Sql($"DELETE FROM ys WHERE ys_code IN {codes}")
        Sql($"DELETE FROM jk WHERE jk_code IN {codes}")
        Sql("DELETE FROM br WHERE br_code = '07JX999'")
        Sql("DELETE FROM dp WHERE dp_code = 'T01'")
    End Sub

    ''' <summary>Right-clicks row of the form's sprCode and picks the menu item named item, as a user does.</summary>
    Private Shared Sub PickMenu(f As Form, row As Integer, item As String)
        Dim spr = Ctl(Of FpSpread)(f, "sprCode")
        ' The right-click handler runs first, so it can set up the menu for that row as a real
        ' right-click would, before the menu is shown.
        Handler(f, "sprCode_CellClick", New CellClickEventArgs(spr.Sheets(0), row, 1, 0, 0, MouseButtons.Right, False, False))
        spr.ContextMenuStrip.Show(spr, Point.Empty)
        ' Find searches nested items too. Indexing (0) throws if no item has that name.
        spr.ContextMenuStrip.Items.Find(item, True)(0).PerformClick()
        spr.ContextMenuStrip.Close()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SimsaAdd_menu_offers_the_license_change_for_a_36_item_and_deletes_the_line()
        Dim main = OpenMain(month:=10)
        Using New MessageCloser
            Dim f = OpenSimsaAdd(main)
            Handler(f, "sprListOfBase_CellDoubleClick", New CellClickEventArgs(Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0), 1, 1, 0, 0, MouseButtons.Left, False, False))
            Dim code = Ctl(Of FpSpread)(f, "sprCode").Sheets(0)
            ' mnuMeonheo is read as a non-public property, and its Visible is read late-bound
            ' below.
            Dim meonheo = f.GetType().GetProperty("mnuMeonheo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
            ' A 01/99 item has no license change; a 01/36 item treated on 2026-10-05 has
            code.Cells(0, code.Columns("약수가항코드").Index).Text = "01"
            code.Cells(0, code.Columns("약수가목코드").Index).Text = "99"
            Handler(f, "sprCode_CellClick", New CellClickEventArgs(code, 0, 1, 0, 0, MouseButtons.Right, False, False))
            Assert.False(meonheo.Visible)
            code.Cells(0, code.Columns("약수가목코드").Index).Text = "36"
            ' The active cell sits on the blank line 2: the right-clicked line 1 is the one deleted
            code.SetActiveCell(1, 1)
            PickMenu(f, 0, "mnuDelete")
            ' After right-clicking the 01/36 line, the license-change item is offered.
            Assert.True(meonheo.Visible)
            Assert.Equal("", code.Cells(0, code.Columns("코드").Index).Text.Trim())
            ' The batch entry window (treatment date 2026-10-01) offers it by the same rule
            Dim base = Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0)
            For r = 0 To 1
                base.Cells(r, base.Columns("C").Index).Value = True
            Next
            Dim shown As New List(Of Boolean)
            Using New DialogWatcher(Of frmSimsaAddBatch)(
                Sub(b)
                    Dim sh = Ctl(Of FpSpread)(b, "sprCode").Sheets(0)
                    sh.Cells(0, sh.Columns("코드").Index).Text = "AA154"
                    ' The batch window gets its own treatment date, 2026-10-01, and the same 01
                    ' item, so the rule is checked there too.
                    sh.Cells(0, sh.Columns("진료일자").Index).Text = "2026-10-01"
                    sh.Cells(0, sh.Columns("약수가항코드").Index).Text = "01"
                    For Each m In {"99", "36"}
                        sh.Cells(0, sh.Columns("약수가목코드").Index).Text = m
                        Handler(b, "sprCode_CellClick", New CellClickEventArgs(sh, 0, 1, 0, 0, MouseButtons.Right, False, False))
                        ' Visibility is recorded after each right-click, giving one entry for 99
                        ' and one for 36.
                        shown.Add(b.GetType().GetProperty("mnuMeonheo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(b).Visible)
                    Next
                End Sub)
                Click(f, "cmdCheckBatch")
            End Using
            ' The batch window hides the item for 99 and shows it for 36, like the main statement
            ' grid.
            Assert.Equal({False, True}, shown)
        End Using
        CloseSimsa(main)
    End Sub

    <Fact>
    Public Sub SimsaAdd_saves_a_remark_on_a_new_line_with_that_lines_number()
        Dim codes = "('AL010', 'AL020')"
        Sql($"DELETE FROM ys WHERE ys_code IN {codes}")
        Sql($"DELETE FROM jk WHERE jk_code IN {codes}")
        Sql("DELETE FROM br WHERE br_code = '07JX999'")
        ' Here both codes have ys_yakgu '1', unlike the '0' used in the batch test.
        Sql("INSERT INTO ys (ys_code, ys_yakgu, ys_hmcode) VALUES ('AL010', '1', '0102'), ('AL020', '1', '0102')")
        Sql("INSERT INTO jk (jk_code, jk_ymd, jk_ycode, jk_kormyung, jk_bodanga, jk_bogu) VALUES ('AL010', '20260101', 'AL010', '관리료1', '3000', '0'), ('AL020', '20260101', 'AL020', '관리료2', '2000', '0')")
        Sql("INSERT INTO br (br_code, br_myung) VALUES ('07JX999', '줄 참고')")
        Dim main = OpenMain(month:=10)
        Using New MessageCloser
            Dim f = OpenSimsaAdd(main)
            ' The statement has 11 lines: past line 9 the line numbers must not sort as text (1, 10, 11, 2 ...)
            For d = 2 To 11
                Sql($"INSERT INTO gneb1202610 (gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_symd, gn_haesu)
                      SELECT gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, {d}, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_symd, gn_haesu FROM gneb1202610 WHERE gn_chart = '7802' AND gn_dup = 1", "gdisk01")
            Next
            Handler(f, "sprListOfBase_CellDoubleClick", New CellClickEventArgs(Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0), 1, 1, 0, 0, MouseButtons.Left, False, False))
            ' The first treatment date is chosen, so the typed lines get a date.
            Ctl(Of ComboBox)(f, "cmbYmd").SelectedIndex = 0
            ' Two new lines typed under the loaded lines, then a remark on the first of them (line 12) through its menu
            Dim code = Ctl(Of FpSpread)(f, "sprCode").Sheets(0)
            For r = 11 To 12
                code.Cells(r, 1).Text = If(r = 11, "AL010", "AL020")
                code.SetActiveCell(r, 1)
                Handler(f, "sprCode_DialogKey", New DialogKeyEventArgs(Keys.Return))
            Next
            ' The remark is attached through the menu of grid row 11, the AL010 line.
            PickMenu(f, 11, "mnuChamgo")
            Dim c = Application.OpenForms.OfType(Of frmSimsaChamgo)().Single()
            c.cmbChamgo.SelectedIndex = c.cmbChamgo.FindString("JX999")
            Ctl(Of Control)(c, "txtChamgo").Text = "AL010 참고"
            Click(c, "cmdAdd")
            Ctl(Of Control)(f, "txtIlyun").Text = "7802"
            Ctl(Of Control)(f, "txtJupsuno").Text = "2610001"
            Click(f, "cmdCheck")
            Dim lines = My_SELECT(myCon, "SELECT gn_dup FROM gnebA202610 WHERE gn_yscode = 'AL010'", "gdisk01")
            Dim remark = My_SELECT(myCon, "SELECT gc_gndup FROM gcebA202610 WHERE gc_spcode = 'JX999'", "gdisk01")
            Assert.Equal({1, 1}, {lines.Rows.Count, remark.Rows.Count})
            ' The remark's gc_gndup must equal the saved AL010 line's gn_dup.
            Assert.Equal(CInt(lines.Rows(0)(0)), CInt(remark.Rows(0)(0)))
        End Using
        CloseSimsa(main)
        Sql($"DELETE FROM ys WHERE ys_code IN {codes}")
        Sql($"DELETE FROM jk WHERE jk_code IN {codes}")
        Sql("DELETE FROM br WHERE br_code = '07JX999'")
    End Sub

    <Fact>
    Public Sub SimsaInputCode_adds_the_chosen_code_to_the_statement()
        Sql("DELETE FROM ys WHERE ys_code = 'AL010'")
        Sql("DELETE FROM jk WHERE jk_code = 'AL010'")
        Sql("INSERT INTO ys (ys_code, ys_yakgu, ys_hmcode) VALUES ('AL010', '3', '0102')")
        Sql("INSERT INTO jk (jk_code, jk_ymd, jk_ycode, jk_kormyung, jk_bodanga, jk_bogu) VALUES ('AL010', '20260101', 'AL010', '마약류관리료', '3000', '0')")
        Dim main = OpenMain(month:=10)
        Dim deR As New modChunggu.DBEntri
        Assert.True(main.Jogun(deR))
        MakeRun(deR.dbWeek)
        ' The record is filled by hand to stand for the statement open in the review screen. Only
        ' the key fields that frmSimsaInputCode is given are set.
        Dim scR As New cspCalculateStructure.clsCalculateStructure.simsaCheckRecord
        ' The statement open in the screen review
        scR.giR.Initialize()
        With scR.giR
            .Week = deR.dbWeek : .Saup = "01" : .Weibgu = "2" : .Chart = "7801" : .Yuhyung = "04" : .ackGubun = "0"
            .Inymd = "20261005" : .Chymd = "20261005" : .Dup = 1
        End With
        Using New MessageCloser
            ' deR and scR are set by the object initializer, so they are in place before Show runs
            ' the form's load code.
            Dim f As New frmSimsaInputCode With {.deR = deR, .scR = scR}
            f.Show()
            Application.DoEvents()
            ' The code chosen in the code search (code, name, type, tab-separated)
            f.YakCodeString = "AL010" & vbTab & "마약류관리료" & vbTab & "0"
            f.Read_YakCode()
            ' The menu's 삭제 takes the line off the list; choosing the code again puts it back.
            Handler(Ctl(Of frmSimsaInputSpread)(f, "frmSimsaInputSpread"), "mnuDelete_Click", EventArgs.Empty)
            Assert.Equal(0, Ctl(Of FpSpread)(f, "sprCode").Sheets(0).NonEmptyRowCount)
            ' Reading the same code again puts the line back after the delete emptied the grid.
            f.Read_YakCode()
            ' This form writes into batch 1's gneb1202610, not into batch A.
            Click(f, "cmdAdd")
            Assert.True(f.codeAdded)
            Dim gn = My_SELECT(myCon, "SELECT gn_dup, gn_kumak FROM gneb1202610 WHERE gn_chart = '7801' AND gn_yscode = 'AL010'", "gdisk01")
            Assert.Equal(1, gn.Rows.Count)
            Assert.Equal({2.0, 3000.0}, {CDbl(gn.Rows(0)(0)), CDbl(gn.Rows(0)(1))})
        End Using
        main.Close()
        ClearRun()
        Sql("DELETE FROM ys WHERE ys_code = 'AL010'")
        Sql("DELETE FROM jk WHERE jk_code = 'AL010'")
    End Sub

    <Fact>
    Public Sub SimsaChamgo_adds_a_remark_that_the_additional_claim_saves()
        Sql("DELETE FROM br WHERE br_code = '07MX999'")
        Sql("DELETE FROM so WHERE so_code = 'T9001'")
        Sql("INSERT INTO br (br_code, br_myung) VALUES ('07MX999', '기타내역')")
        Sql("INSERT INTO so (so_code, so_myung, so_gubun) VALUES ('T9001', '누락분 추가청구', '5')")
        Dim main = OpenMain(month:=10)
        Using New MessageCloser
            Dim f = OpenSimsaAdd(main)
            Dim base = Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0)
            ' Row 0 is 7801, the statement the remark is saved with.
            Handler(f, "sprListOfBase_CellDoubleClick", New CellClickEventArgs(base, 0, 1, 0, 0, MouseButtons.Left, False, False))
            Click(f, "cmdChamgo")
            Dim c = Application.OpenForms.OfType(Of frmSimsaChamgo)().Single()
            Dim cmb = Ctl(Of ComboBox)(c, "cmbChamgo")
            ' The combo item is picked by the text it begins with, "MX999".
            cmb.SelectedIndex = cmb.FindString("MX999")
            ' Double-clicks a frequent remark and adds it.
            Dim phrases = Ctl(Of FpSpread)(c, "sprCode").ActiveSheet
            ' First throws if the phrase T9001 is missing from the list.
            Dim row = Enumerable.Range(0, phrases.RowCount).First(Function(r) phrases.Cells(r, phrases.Columns("코드").Index).Text = "T9001")
            ' Double-clicking the phrase takes its text, which is what gc_chamgo holds below.
            Handler(c, "sprCode_CellDoubleClick", New CellClickEventArgs(phrases, row, 1, 0, 0, MouseButtons.Left, False, False))
            Click(c, "cmdAdd")
            Ctl(Of Control)(f, "txtIlyun").Text = "7801"
            Ctl(Of Control)(f, "txtJupsuno").Text = "2610001"
            Click(f, "cmdCheck")
            Dim gc = My_SELECT(myCon, "SELECT gc_spgubun, gc_spcode, gc_chamgo FROM gcebA202610 WHERE gc_chart = '7801' AND gc_spcode = 'MX999'", "gdisk01")
            Assert.Equal(1, gc.Rows.Count)
            ' The saved remark has gc_spgubun "1", and its text is the so row's so_myung.
            Assert.Equal({"1", "누락분 추가청구"}, {gc.Rows(0)(0) & "", gc.Rows(0)(2) & ""})
        End Using
        CloseSimsa(main)
        Sql("DELETE FROM br WHERE br_code = '07MX999'")
        Sql("DELETE FROM so WHERE so_code = 'T9001'")
    End Sub

    <Fact>
    Public Sub SimsaChamgo_period_of_a_short_visit_flag_string_ends_on_its_last_visit()
        ' A statement's visit flags, one character a day and here ten days long: visits on the 3rd and the 5th.
        Dim seek = GetType(frmSimsaChamgo).Assembly.GetType("braneTec.modSimsa").GetMethod("naewonilToDate")
        ' Character 1 of the flags stands for day 1. The '1's at positions 3 and 5 give the 3rd,
        ' and False returns the first visit, 20261103.
        Assert.Equal("20261103", seek.Invoke(Nothing, {"202611", "0010100000", False}))
        ' With True, the last '1' is used, at the 5th: 20261105.
        Assert.Equal("20261105", seek.Invoke(Nothing, {"202611", "0010100000", True}))
    End Sub


    <Fact>
    Public Sub SimsaAdd_saves_the_only_drug_management_patient_of_the_list()
        Dim codes = "('AL010', 'T643301')"
        Sql($"DELETE FROM ys WHERE ys_code IN {codes}")
        Sql($"DELETE FROM jk WHERE jk_code IN {codes}")
        Sql("INSERT INTO ys (ys_code, ys_yakgu, ys_hmcode, ys_etc2) VALUES ('AL010', '0', '0102', ''), ('T643301', '3', '0301', '1')")
        Sql("INSERT INTO jk (jk_code, jk_ymd, jk_ycode, jk_kormyung, jk_bodanga, jk_bogu) VALUES ('AL010', '20260101', 'AL010', '마약류관리료', '3000', '0')")
        Dim main = OpenMain(month:=10)
        ' CloseSimsa runs in Finally, so a failed assertion still closes the forms and clears the
        ' October run for the next test.
        Try
            Using New MessageCloser
                Dim f = OpenSimsaAdd(main)
                ' Only the second patient got a managed narcotic (ys_etc2 1), for 3 days: the list holds one row.
                Sql($"INSERT INTO gneb1202610 (gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_yakgu, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_symd, gn_haesu)
                      SELECT gi_week, '01', '2', gi_chart, '04', '0', '20261005', 1, 2, 'T643301', '마약', '03', 'T643301', '3', 100, 1, 3, 300, '20261005', '20261005', 1 FROM gieb1202610 WHERE gi_chart = '7802'", "gdisk01")
                Ctl(Of CheckBox)(f, "chkDrugMangement").Checked = True
                Dim base = Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0)
                ' With the box checked, the list holds only 7802.
                Assert.Equal(1, base.RowCount)
                Click(f, "cmdCheckAll")
                Assert.Equal("7802", My_SELECT(myCon, "SELECT GROUP_CONCAT(gi_chart) FROM giebA202610", "gdisk01").Rows(0)(0) & "")
                ' 7802 alone still gets two AL010 lines, as each patient did in the two-patient
                ' test.
                Assert.Equal(2, CInt(My_SELECT(myCon, "SELECT COUNT(*) FROM gnebA202610 WHERE gn_yscode = 'AL010'", "gdisk01").Rows(0)(0)))
            End Using
        Finally
            CloseSimsa(main)
        End Try
        Sql($"DELETE FROM ys WHERE ys_code IN {codes}")
        Sql($"DELETE FROM jk WHERE jk_code IN {codes}")
    End Sub


    <Fact>
    Public Sub SimsaAdd_does_not_save_a_statement_without_a_diagnosis()
        Dim main = OpenMain(month:=10)
        Try
            Using New MessageCloser
                Dim f = OpenSimsaAdd(main)
                Dim base = Ctl(Of FpSpread)(f, "sprListOfBase").Sheets(0)
                Handler(f, "sprListOfBase_CellDoubleClick", New CellClickEventArgs(base, 1, 1, 0, 0, MouseButtons.Left, False, False))
                ' The loaded diagnosis J00 is taken off: no line of the diagnosis list has a code.
                Dim sk = Ctl(Of FpSpread)(f, "sprSk").Sheets(0)
                ' Row 0 of the diagnosis grid holds J00, loaded from the gs row that MakeRun
                ' wrote.
                Assert.Equal("J00", sk.Cells(0, sk.Columns("상병코드").Index).Text.Trim())
                ' Clearing the only code leaves no diagnosis line with a code.
                sk.Cells(0, sk.Columns("상병코드").Index).Text = ""
                Ctl(Of Control)(f, "txtIlyun").Text = "7802"
                Ctl(Of Control)(f, "txtJupsuno").Text = "2610001"
                Click(f, "cmdCheck")
                ' Nothing reaches batch A's statement table.
                Assert.Equal(0, CInt(My_SELECT(myCon, "SELECT COUNT(*) FROM giebA202610", "gdisk01").Rows(0)(0)))
            End Using
        Finally
            CloseSimsa(main)
        End Try
    End Sub

End Class
