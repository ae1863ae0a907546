Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>Sub-screens of the screen review (frmSimsa): result tabs, adding a diagnosis, payment list, code history, remarks, review results, pre-check, advance payment.</summary>
<Collection("db")>
Public Class SimsaMoreTests

    ''' <summary>
    ''' Ymd is 5 July. GFile, with a table prefix such as gi, gn or gs, names one of the month's
    ''' claim tables in gdisk01. C is the only chart the claim rows use.
    ''' </summary>
    Private Const Ym As String = "202607"
    Private Const Ymd As String = Ym & "05"
    Private Const GFile As String = "eb2" & Ym
    Private Const C As String = "T930001"

    ''' <summary>One outpatient health-insurance batch 2 row and one statement (one consultation line, main diagnosis T93J00: licence 1-12345).</summary>
    Private Shared Sub MakeClaims(week As String)
        ' The claim tables are made before ClearClaims so its deletes have tables to run on. The
        ' leftovers of an earlier run are then removed before the new rows go in.
        My_EXECUTE(myCon, $"CALL make_claim_tables('gdisk01', '{GFile}')", WSREC.DBDir)
        ClearClaims()
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
        ' The batch row (gubun 'b', chasu '2') carries the week the main window computed, so the
        ' review screen lists this batch for the chosen conditions.
        My_EXECUTE(myCon, "INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_chunggu, cl_symd, cl_eymd, cl_etc3, cl_lock, cl_dc, cl_inuser, cl_indate) " &
                          $" VALUES ('0', '01', '{Ym}', '2', 'e', 'b', '2', '04', '{week}', '0', '{Ym}01', '{Ym}31', '0', '0', '0', 'tester', NOW())", WSREC.DBDir)
        ' The statement header holds a total of 12000, split into a co-payment of 3600 and a claim
        ' of 8400 (3600 + 8400 = 12000). Several tests below read gi_bon back from this row.
        My_EXECUTE(myCon, $"INSERT INTO gi{GFile} (gi_week, gi_section, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gi_suname, gi_piboname, gi_jungno, gi_jumin, " &
                          " gi_ilsu, gi_naewonil, gi_chong, gi_bon, gi_chung, gi_chongkumak, gi_ilyun, gi_okchk, gi_chymd, gi_teymd, gi_jy, gi_yulaek, gi_sutak) " &
                          $" VALUES ('{week}', '', '01', '2', '{C}', '04', '000', '{Ymd}', 1, '환자1', '환자1', '12345678901', '8001011234561', " &
                          $" 1, '05', 12000, 3600, 8400, 12000, '00001', '0', '{Ymd}', '{Ymd}', '1', '9', '40')", "gdisk01")
        My_EXECUTE(myCon, $"INSERT INTO gn{GFile} (gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_haesu, gn_yakgu, gn_kumak1, gn_kumak2) " &
                          $" VALUES ('{week}', '', '01', '2', '{C}', '04', '000', '{Ymd}', 1, 1, 'AA154', '재진진찰료', '01', 'AA154', 12000, 1, 1, 12000, '{Ymd}', 1, '1', 12000, 0)", "gdisk01")
        My_EXECUTE(myCon, $"INSERT INTO gs{GFile} (gs_week, gs_section, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup, gs_skcode, gs_kwamok, gs_ymd, gs_skgubun, gs_etc1, gs_etc2) " &
                          $" VALUES ('{week}', '', '01', '2', '{C}', '04', '000', '{Ymd}', 1, 1, 'T93J00', '01', '{Ymd}', '1', '1', '12345')", "gdisk01")
    End Sub

    ''' <summary>
    ''' Deletes the batch row and chart C's rows from the six claim tables. OpenSimsa calls it
    ''' through MakeClaims before inserting, and Run calls it after every test.
    ''' </summary>
    Private Shared Sub ClearClaims()
        My_EXECUTE(myCon, $"DELETE FROM chasulist WHERE cl_ym = '{Ym}' AND cl_saup = '01' AND cl_weibgu = '2' AND cl_gubun = 'b' AND cl_chasu = '2'", WSREC.DBDir)
        For Each t In {"gi", "gn", "gs", "gc", "ge", "gy"}
            My_EXECUTE(myCon, $"DELETE FROM {t}{GFile} WHERE {t}_chart = '{C}'", "gdisk01")
        Next
    End Sub

    ''' <summary>On the main screen picks outpatient, health insurance, batch 2, July 2026, opens the screen review and the patient's statement.</summary>
    Private Shared Function OpenSimsa(main As frmChungGu, prepare As Action) As frmSimsa
        ' The order is needed. The conditions are set before Jogun reads them, and MakeClaims runs
        ' after it because it needs deR.dbWeek. prepare runs once the rows exist but before the
        ' review screen opens, so the screen loads its changes.
        main.Show()
        Application.DoEvents()
        Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
        Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 7, 1)
        Ctl(Of CheckBox)(main, "optWe").Checked = True
        Ctl(Of CheckBox)(main, "optBohum").Checked = True
        Ctl(Of TextBox)(main, "txtChasu").Text = "2"
        Dim deR As New modChunggu.DBEntri
        Assert.True(main.Jogun(deR))
        MakeClaims(deR.dbWeek)
        ' prepare is optional; when it is Nothing, this step is skipped.
        prepare?.Invoke()
        Ctl(Of Button)(main, "btnSimsa").PerformClick()
        Application.DoEvents()
        Dim f = Application.OpenForms.OfType(Of frmSimsa)().Single()
        Dim chasu = Ctl(Of FpSpread)(f, "sprChasu")
        ' Row 0 of the batch, patient and day grids is opened in turn by invoking each grid's
        ' double-click handler. The opened patient must be C.
        Handler(f, "sprChasu_CellDoubleClick", chasu, Click(chasu.Sheets(0), 0, 1))
        Dim md = Ctl(Of FpSpread)(f, "sprMyungdan")
        md.ActiveSheet.ActiveRowIndex = 0
        Handler(f, "sprMyungdan_CellDoubleClick", md, Click(md.ActiveSheet, 0, 1))
        Dim days = Ctl(Of FpSpread)(f, "sprMdsub")
        days.Sheets(0).ActiveRowIndex = 0
        Handler(f, "sprMdsub_CellDoubleClick", days, Click(days.Sheets(0), 0, 1))
        Assert.Equal(C, Ctl(Of Control)(f, "lblChart").Text)
        Return f
    End Function

    ''' <summary>A WithEvents item of the designer (menu buttons and the like) by name.</summary>
    Private Shared Function Item(f As Object, name As String) As Object
        Return f.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f)
    End Function

    ''' <summary>
    ''' Returns the text of column col for every row, top to bottom. An empty sheet gives an empty
    ''' array.
    ''' </summary>
    Private Shared Function Column(sheet As SheetView, col As Integer) As String()
        Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, col).Text).ToArray()
    End Function

    ''' <summary>
    ''' Timer for modal windows (ShowDialog): when a window named formName shows, runs act once (act closes the window).
    ''' A WinForms timer on the same thread runs inside the modal loop too.
    ''' </summary>
    Private Class DialogDriver
        Implements IDisposable
        ''' <summary>
        ''' ShowDialog runs a nested message loop on the same thread, so this timer still ticks
        ''' while the handler that opened the dialog is blocked. That is how act gets to drive the
        ''' modal window.
        ''' </summary>
        Private WithEvents tmr As New Timer With {.Interval = 100}
        Private ReadOnly formName As String
        Private ReadOnly act As Action(Of Form)
        Private dialog As Form
        ''' <summary>
        ''' Done is set before act runs and the timer is stopped at the same time, so act runs at
        ''' most once even if it pumps messages. Callers check Done to learn whether the window ever
        ''' showed.
        ''' </summary>
        Public Done As Boolean
        ''' <summary>
        ''' An exception thrown in a tick would go to Application.ThreadException instead of
        ''' reaching the test, so it is kept here and callers assert it is Nothing.
        ''' </summary>
        Public Failure As Exception

        Public Sub New(formName As String, act As Action(Of Form))
            Me.formName = formName
            Me.act = act
            tmr.Start()
        End Sub

        ''' <summary>
        ''' Each tick looks for the first visible open form whose type name equals formName. If
        ''' there is none, it does nothing and waits for the next tick.
        ''' </summary>
        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            If Done Then Return
            Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = formName AndAlso x.Visible)
            If f Is Nothing Then Return
            Done = True
            tmr.Stop()
            dialog = f
            Try
                act(f)
            Catch ex As Exception
                Failure = ex
            Finally
                ' If act left the window open, it is closed here, so ShowDialog returns and the
                ' blocked caller can go on.
                If f.Visible Then f.Close()
            End Try
        End Sub

        ''' <summary>A closed modal window is not disposed, so it is disposed here (disposing it in a finalizer hangs Mono).</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' The timer is stopped before disposal, and the dialog is disposed only if one was
            ' found.
            tmr.Stop()
            tmr.Dispose()
            dialog?.Dispose()
        End Sub
    End Class

    ''' <summary>Makes the rows (prepare may change the statement), opens the screen, runs body, then closes and deletes. No exception may come through ThreadException.</summary>
    Private Shared Sub Run(body As Action(Of frmSimsa), Optional prepare As Action = Nothing)
        ' Exceptions raised through Application.ThreadException while the screen is in use are
        ' gathered here and reported after the cleanup.
        Dim errors As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main As New frmChungGu
        Try
            Using New MessageCloser
                body(OpenSimsa(main, prepare))
            End Using
        Finally
            ' Every review window is closed before the main window. ClearClaims runs even if the
            ' body threw.
            For Each f In Application.OpenForms.OfType(Of frmSimsa)().ToList()
                f.Close()
            Next
            RemoveHandler Application.ThreadException, onError
            main.Close()
            ClearClaims()
        End Try
        ' The check sits after the Finally, so it runs only when the body itself did not throw. It
        ' lists every collected exception in the failure message.
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
    End Sub

#Region "Result tabs"
    ''' <summary>The patient's lab, radiology and physiotherapy orders and results, readings, nursing notes, vital signs, nursing tasks, PRN, medication, diet.</summary>
    Private Shared Sub MakeResults()
        ' Earlier leftovers are removed before the insert. The month's ch table is made through
        ' TableCreate and the treatment month tables through make_month_tables, because the
        ' inserts below need them.
        ClearResults()
        TableCreate(myCon, "support", WSREC.DBDir, "ch" & Ym)
        My_EXECUTE(myCon, $"CALL make_month_tables('jinryo01', '{Ym}')", WSREC.DBDir)
        ' Three order kinds (03, 04, 05) each get an order row in gd plus a ch result row. The two
        ' are linked by ch_gdauto = gd_auto; for example, gd03 930003 goes with result code C3800.
        For Each g In {New With {.Gubun = "03", .Auto = 930003, .Code = "C3800"}, New With {.Gubun = "04", .Auto = 930004, .Code = "MM010"}, New With {.Gubun = "05", .Auto = 930005, .Code = "G2101"}}
            My_EXECUTE(myCon, $"INSERT INTO gd{g.Gubun} (gd_auto, gd_jrauto, gd_saup, gd_chart, gd_gubun, gd_ymd, gd_dc, gd_weibgu, gd_yuhyung, gd_sebugubun) VALUES ({g.Auto}, 1, '01', '{C}', '{g.Gubun}', '{Ymd}', '', '2', '04', '1')", WSREC.DBDir)
            My_EXECUTE(myCon, $"INSERT INTO ch{Ym} (ch_gdauto, ch_jrauto, ch_chart, ch_ymd, ch_gubun, ch_sebugubun, ch_mcodegubun, ch_dc, ch_dup1, ch_yscode, ch_myung, ch_chk, ch_gumymd, ch_ilto, ch_chongto) " &
                              $" VALUES ({g.Auto}, 1, '{C}', '{Ymd}', '{g.Gubun}', '1', 'J', '', '1', '{g.Code}', '결과{g.Gubun}', '1', '{Ymd}', 1, 1)", WSREC.DBDir)
        Next
        ' A reading order (gd09) and its reading report (breport) on the same day feed the reading
        ' tab, whose expected text is "이상 없음".
        My_EXECUTE(myCon, $"INSERT INTO gd09 (gd_auto, gd_jrauto, gd_saup, gd_chart, gd_gubun, gd_ymd, gd_dc, gd_weibgu) VALUES (930009, 1, '01', '{C}', '09', '{Ymd}', '', '2')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO breport (bre_saup, bre_chart, bre_ymd, bre_dc, bre_num, bre_weibgu, bre_balhangymd, bre_yscode, bre_myung, bre_result, bre_docname) VALUES ('01', '{C}', '{Ymd}', '', '1', '2', '{Ymd}', 'HA471', '흉부', '이상 없음', '판독의')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO ns (ns_chart, ns_ymd, ns_time, ns_focus, ns_content, ns_nurse, ns_dc) VALUES ('{C}', '{Ymd}', '0900', '통증', '진통제 투여', '간호사1', '')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO vital (vs_chart, vs_ymd, vs_time, vs_sbp, vs_dbp, vs_pulse, vs_resp, vs_temp, vs_spo2, vs_nurse, vs_dc) VALUES ('{C}', '{Ymd}', '0900', '120', '80', '72', '18', '36.5', '98', '간호사1', '')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO ntpr (ntpr_chart, ntpr_ymd, ntpr_time, ntpr_yscode, ntpr_myung, ntpr_qty, ntpr_reason, ntpr_result, ntpr_nurse, ntpr_dc) VALUES ('{C}', '{Ymd}', '1300', 'T93PRN', '타이레놀', '1', '발열', '호전', '간호사1', '')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO foodhistory (fh_chart, fh_ymd, fh_meal, fh_code, fh_myung, fh_gubun, fh_chamgo, fh_dc) VALUES ('{C}', '{Ymd}', '1', 'F01', '일반식', '', '', '')", WSREC.DBDir)
        My_EXECUTE(myCon, "INSERT INTO ntpcode (ntpc_section, ntpc_sectionname, ntpc_dup, ntpc_code, ntpc_myung, ntpc_count) VALUES ('T93', '체위', 1, 'T93A', '체위변경', 1)", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO ntp (ntp_auto, ntp_ymd, ntp_shift, ntp_nurse, ntp_chart) VALUES (930001, '{Ymd}', 'D', '간호사1', '{C}')", WSREC.DBDir)
        My_EXECUTE(myCon, "INSERT INTO ntps (ntps_ntpauto, ntps_shift, ntps_dup, ntps_check, ntps_time) VALUES (930001, 'D', 1, '1', '0900')", WSREC.DBDir)
        ' The medication line uses weibgu '1', unlike the statement's '2', and its code 643900010
        ' is what the tab-10 case expects to find.
        My_EXECUTE(myCon, $"INSERT INTO jy{Ym} (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_gu, jy_hcode, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_bilto, jy_dc) " &
                          $" VALUES (1, '01', '1', '{C}', '04', '{Ymd}', 1, '643900010', '타이레놀정', '', '02', 1, 3, 1, 0, 0, '')", "jinryo01")
    End Sub

    ''' <summary>
    ''' Removes everything MakeResults inserts, keyed by chart C or by the fixed test keys 930001
    ''' and 'T93'.
    ''' </summary>
    Private Shared Sub ClearResults()
        For Each t In {"gd03", "gd04", "gd05", "gd09"}
            My_EXECUTE(myCon, $"DELETE FROM {t} WHERE gd_chart = '{C}'", WSREC.DBDir)
        Next
        ' The ch and jy deletes run only when the month table exists, because ClearResults runs at
        ' the start of MakeResults, before those tables are made.
        If TableExist(myCon, "", WSREC.DBDir, "ch" & Ym) Then My_EXECUTE(myCon, $"DELETE FROM ch{Ym} WHERE ch_chart = '{C}'", WSREC.DBDir)
        ' Each entry is "table|column prefix". For example, "vital|vs" becomes DELETE FROM vital
        ' WHERE vs_chart = C.
        For Each t In {"breport|bre", "ns|ns", "vital|vs", "ntpr|ntpr", "foodhistory|fh", "ntp|ntp"}
            Dim p = t.Split("|"c)
            My_EXECUTE(myCon, $"DELETE FROM {p(0)} WHERE {p(1)}_chart = '{C}'", WSREC.DBDir)
        Next
        My_EXECUTE(myCon, "DELETE FROM ntps WHERE ntps_ntpauto = 930001", WSREC.DBDir)
        My_EXECUTE(myCon, "DELETE FROM ntpcode WHERE ntpc_section = 'T93'", WSREC.DBDir)
        If TableExist(myCon, "", "jinryo01", "jy" & Ym) Then My_EXECUTE(myCon, $"DELETE FROM jy{Ym} WHERE jy_chart = '{C}'", "jinryo01")
    End Sub

    ''' <summary>Choosing a treatment tab shows that tab's result screen with this patient's rows for the period.</summary>
    <Theory>
    <InlineData(1, "sprLabResult1", 2, "C3800")>
    <InlineData(2, "sprXrayResult", 5, "G2101")>
    <InlineData(3, "sprPandokResult", 6, "이상 없음")>
    <InlineData(4, "sprPtResult", 3, "MM010")>
    <InlineData(6, "sprWardNs", 3, "진통제 투여")>
    <InlineData(7, "sprWardVital", 2, "120/80")>
    <InlineData(8, "sprWardNtp", 1, "간호사1")>
    <InlineData(9, "sprWardNtpr", 3, "타이레놀")>
    <InlineData(10, "sprWardActing", 1, "643900010")>
    <InlineData(11, "sprFoodHistory", 3, "일반식")>
    Public Sub Simsa_result_tab_shows_the_patients_rows(tab As Integer, grid As String, col As Integer, expected As String)
        ' Each case gives a tab index, a grid, a column index and the text that must appear in
        ' that column. In case 7, "120/80" is built from vs_sbp 120 and vs_dbp 80. ClearResults
        ' runs even when the case fails.
        MakeResults()
        Try
            Run(Sub(f)
                    ' Choosing the tab is what loads its grid, and DoEvents lets that load finish
                    ' before the grid is read.
                    Ctl(Of DevComponents.DotNetBar.SuperTabControl)(f, "sTabNaeyok").SelectedTabIndex = tab
                    Application.DoEvents()
                    Dim sheet = Ctl(Of FpSpread)(f, grid).ActiveSheet
                    Assert.Contains(expected, Column(sheet, col))
                End Sub)
        Finally
            ClearResults()
        End Try
    End Sub

    ''' <summary>An outpatient and an inpatient reading order on the same day show that day's reading once.</summary>
    <Fact>
    Public Sub Simsa_reading_tab_shows_a_days_reading_once()
        MakeResults()
        ' A second reading order is added on the same day with weibgu '1', while MakeResults'
        ' order uses '2'. There is still only one breport row.
        My_EXECUTE(myCon, $"INSERT INTO gd09 (gd_auto, gd_jrauto, gd_saup, gd_chart, gd_gubun, gd_ymd, gd_dc, gd_weibgu) VALUES (930019, 1, '01', '{C}', '09', '{Ymd}', '', '1')", WSREC.DBDir)
        Try
            Run(Sub(f)
                    Ctl(Of DevComponents.DotNetBar.SuperTabControl)(f, "sTabNaeyok").SelectedTabIndex = 3
                    Application.DoEvents()
                    ' Comparing with a one-element array requires exactly one row, so the day's
                    ' reading must not be listed twice.
                    Assert.Equal({"이상 없음"}, Column(Ctl(Of FpSpread)(f, "sprPandokResult").ActiveSheet, 6))
                End Sub)
        Finally
            ClearResults()
        End Try
    End Sub
#End Region

#Region "Adding a diagnosis"
    ''' <summary>Treatment record: 5 July follow-up consultation 12000 won, diagnosis T93J00 (main, licence 12345). Diagnosis master T93J00, T93J20.</summary>
    Private Shared Sub MakeTreatment()
        ' Unlike MakeClaims, this builds the treatment record (jr, jy, js) that the re-check and
        ' the history edits work on. The visit totals of 12000, 3600 and 8400 match the claim
        ' header.
        My_EXECUTE(myCon, $"CALL make_month_tables('jinryo01', '{Ym}')", WSREC.DBDir)
        My_EXECUTE(myCon, "REPLACE INTO kibon (ki_saup, ki_yh, ki_yuhyung, ki_symd, ki_no, ki_value) VALUES ('01', 'Y', '', '20000101', 8, 30)", WSREC.DBDir)
        ClearTreatment()
        ' The diagnosis master gives both codes names, so the add window can look up T93J20's name
        ' when Enter is pressed.
        My_EXECUTE(myCon, "INSERT INTO sk (sk_code, sk_kormyung, sk_kwamok, sk_ymd) VALUES ('T93J00', '급성 비인두염', '01', '20000101'), ('T93J20', '급성 기관지염', '01', '20000101')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO jr{Ym} (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_jy, jr_chong, jr_bon, jr_chung, " &
                          " jr_suname, jr_jumin, jr_sex, jr_age, jr_kwamok, jr_birthday, jr_jungno, jr_piboname) " &
                          $" VALUES ('01', '2', '{C}', '04', '01', '05', '{Ymd}', 'A', '1', 12000, 3600, 8400, '환자1', '8001011234561', '1', 46, '01', '19800101', '12345678901', '환자1')", "jinryo01")
        ' The consultation and diagnosis lines are linked to the visit through the highest
        ' jr_auto, read just after the visit's insert.
        Dim auto = My_SELECT(myCon, $"SELECT MAX(jr_auto) FROM jr{Ym}", "jinryo01").Rows(0)(0)
        My_EXECUTE(myCon, $"INSERT INTO jy{Ym} (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_hcode, jy_danga, jy_ilto, jy_haesu, jy_chongto) VALUES " &
                          $" ({auto}, '01', '2', '{C}', '04', '01', '05', '{Ymd}', '1', 'AA154', '재진진찰료', '01', '12000', '1', '1', '1')", "jinryo01")
        My_EXECUTE(myCon, $"INSERT INTO js{Ym} (js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_dockind, js_docmeonheo, js_etc1) VALUES " &
                          $" ({auto}, '01', '2', '{C}', '04', '01', '05', '{Ymd}', '1', 'T93J00', '01', '1', '12345', '1')", "jinryo01")
    End Sub

    ''' <summary>
    ''' Removes C's treatment rows and day records (dd), and every master diagnosis whose code
    ''' starts with T93.
    ''' </summary>
    Private Shared Sub ClearTreatment()
        For Each t In {"jr", "jy", "js"}
            My_EXECUTE(myCon, $"DELETE FROM {t}{Ym} WHERE {t}_chart = '{C}'", "jinryo01")
        Next
        My_EXECUTE(myCon, $"DELETE FROM dd WHERE dd_chart = '{C}'", WSREC.DBDir)
        My_EXECUTE(myCon, "DELETE FROM sk WHERE sk_code LIKE 'T93%'", WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Returns the first column of each row as text, in query order. A null becomes "".
    ''' </summary>
    Private Shared Function Codes(sql As String, db As String) As String()
        Dim dt = My_SELECT(myCon, sql, db)
        Return Enumerable.Range(0, dt.Rows.Count).Select(Function(i) CStr(dt.Rows(i)(0) & "")).ToArray()
    End Function

    ''' <summary>Double-clicking the diagnosis cell, adding a diagnosis in the add window and saving puts it in the treatment record and the (re-checked) statement.</summary>
    <Fact>
    Public Sub Simsa_adds_a_diagnosis_and_rechecks()
        ' The treatment record is made before Run, because the re-check builds the statement from
        ' it.
        MakeTreatment()
        Try
            Run(Sub(f)
                    Dim sk = Ctl(Of FpSpread)(f, "sprSk")
                    ' The driver must exist before the double-click, because the handler opens
                    ' frmSkAdd modally and does not return until the window closes.
                    Using d As New DialogDriver("frmSkAdd",
                                                Sub(dlg)
                                                    Dim add = Ctl(Of FpSpread)(dlg, "sprSKAdd")
                                                    Dim sh = add.Sheets(0)
                                                    Assert.Equal("T93J00", sh.Cells(0, sh.Columns("상병코드").Index).Text)
                                                    ' Row 0 already holds the statement's T93J00, and
                                                    ' the new code goes into row 1.
                                                    sh.Cells(1, sh.Columns("상병코드").Index).Text = "T93J20"
                                                    sh.SetActiveCell(1, 0)
                                                    ' Enter is sent through the grid's DialogKey handler
                                                    ' with row 1 active. It must fill that row's name,
                                                    ' 급성 기관지염, from the master.
                                                    Handler(dlg, "sprSKAdd_DialogKey", add, New DialogKeyEventArgs(Keys.Enter))
                                                    Assert.Equal("급성 기관지염", sh.Cells(1, sh.Columns("상병명칭").Index).Text)
                                                    Handler(dlg, "btnSave_Click", Nothing, EventArgs.Empty)
                                                End Sub)
                        Handler(f, "sprSk_CellDoubleClick", sk, Click(sk.Sheets(0), 0, 1))
                        Assert.True(d.Done)
                        Assert.Null(d.Failure)
                    End Using
                    ' After the save, both the treatment record (js) and the re-checked statement
                    ' (gs) must hold the two codes in dup order.
                    Assert.Equal({"T93J00", "T93J20"}, Codes($"SELECT js_skcode FROM js{Ym} WHERE js_chart = '{C}' ORDER BY js_dup", "jinryo01"))
                    Assert.Equal({"T93J00", "T93J20"}, Codes($"SELECT gs_skcode FROM gs{GFile} WHERE gs_chart = '{C}' ORDER BY gs_dup", "gdisk01"))
                End Sub)
        Finally
            ClearTreatment()
        End Try
    End Sub
#End Region

#Region "Exchange, code history, remarks"
    Private Shared Function Detail(f As frmSimsa) As Form
        Return Ctl(Of Form)(f, "frmDetail2")
    End Function

    ''' <summary>
    ''' Reads one column of C's statement header as text, with null as "". It expects exactly one
    ''' header row for C.
    ''' </summary>
    Private Shared Function Gi(col As String) As String
        Return My_SELECT(myCon, $"SELECT {col} FROM gi{GFile} WHERE gi_chart = '{C}'", "gdisk01").Rows(0)(0) & ""
    End Function

    ''' <summary>Payment list: entering the amount paid makes it the statement's co-payment; a negative amount changes nothing.</summary>
    <Fact>
    Public Sub Simsa_exchange_sets_the_paid_share()
        ' A paid amount of -1000 must leave the co-payment at 3600. A paid amount of 3000 must
        ' then replace it with 3000.
        Run(Sub(f)
                Using d As New DialogDriver("frmChungExchange",
                                            Sub(dlg)
                                                ' The negative amount goes through the same OK
                                                ' handler as a valid one, so the check that follows
                                                ' proves it changed nothing.
                                                Ctl(Of Control)(dlg, "txtSunap").Text = "-1000"
                                                Handler(dlg, "btnOk_Click", Nothing, EventArgs.Empty)
                                            End Sub)
                    Handler(f, "mnuExchange_Click", Nothing, EventArgs.Empty)
                    Assert.True(d.Done)
                End Using
                Assert.Equal("3600", Gi("gi_bon"))
                Using d As New DialogDriver("frmChungExchange",
                                            Sub(dlg)
                                                ' The window shows the current co-payment with a
                                                ' thousands separator, so 3600 appears as "3,600".
                                                Assert.Equal("3,600", Ctl(Of Control)(dlg, "txtBon").Text)
                                                Ctl(Of Control)(dlg, "txtSunap").Text = "3000"
                                                Handler(dlg, "btnOk_Click", Nothing, EventArgs.Empty)
                                            End Sub)
                    Handler(f, "mnuExchange_Click", Nothing, EventArgs.Empty)
                    Assert.True(d.Done)
                    Assert.Null(d.Failure)
                End Using
                Assert.Equal("3000", Gi("gi_bon"))
            End Sub)
    End Sub

    ''' <summary>Double-clicking a code line shows its history by date (gy); changing the daily dose and saving changes the treatment record (jy).</summary>
    <Fact>
    Public Sub Simsa_code_history_edits_the_treatment_record()
        MakeTreatment()
        Try
            Run(Sub(f)
                    ' The history line is tied to the treatment line through gy_etc1 = jy_auto.
                    ' INSERT ... SELECT copies gi_week and gi_yulaek from the statement, so the
                    ' line matches its header.
                    Dim jyAuto = My_SELECT(myCon, $"SELECT jy_auto FROM jy{Ym} WHERE jy_chart = '{C}'", "jinryo01").Rows(0)(0)
                    My_EXECUTE(myCon, $"INSERT INTO gy{GFile} (gy_week, gy_saup, gy_weibgu, gy_chart, gy_yuhyung, gy_ackgubun, gy_inymd, gy_gidup, gy_ymd, gy_jinchal, gy_dup, gy_yscode, gy_ycode, gy_ilto, gy_haesu, gy_chongto, gy_yulaek, gy_etc1) " &
                                      $" SELECT gi_week, '01', '2', '{C}', '04', '000', '{Ymd}', 1, '{Ymd}', '01', 1, 'AA154', 'AA154', 1, 1, 1, gi_yulaek, '{jyAuto}' FROM gi{GFile} WHERE gi_chart = '{C}'", "gdisk01")
                    Dim ys = Ctl(Of FpSpread)(Detail(f), "sprYs")
                    Using d As New DialogDriver("frmYsHis",
                                                Sub(dlg)
                                                    Dim sh = Ctl(Of FpSpread)(dlg, "sprYsHis").Sheets(0)
                                                    Assert.Equal(1, sh.RowCount)
                                                    sh.Cells(0, sh.Columns("일투").Index).Text = "2"
                                                    Handler(dlg, "btnSave_Click", Nothing, EventArgs.Empty)
                                                End Sub)
                        ' Row 1 of the code grid is double-clicked, and the history window must
                        ' list exactly one date row.
                        Handler(Detail(f), "sprYs_CellDoubleClick", ys, Click(ys.Sheets(0), 1, 1))
                        Assert.True(d.Done)
                        Assert.Null(d.Failure)
                    End Using
                    ' A daily dose of 2 typed into the history window must reach jy_ilto of the
                    ' treatment line.
                    Assert.Equal(2.0, CDbl(My_SELECT(myCon, $"SELECT jy_ilto FROM jy{Ym} WHERE jy_chart = '{C}'", "jinryo01").Rows(0)(0)))
                End Sub)
        Finally
            ClearTreatment()
        End Try
    End Sub

    ''' <summary>Remark entry: a remark kind and text, added, go into the treatment record's remarks (jc).</summary>
    <Fact>
    Public Sub Simsa_adds_a_remark_to_the_treatment_record()
        MakeTreatment()
        ' REPLACE writes the remark kind 07T9301, which the combo later shows as an item starting
        ' "T9301".
        My_EXECUTE(myCon, "REPLACE INTO br (br_code, br_myung) VALUES ('07T9301', '시험 참고')", WSREC.DBDir)
        Try
            Run(Sub(f)
                    Handler(Detail(f), "mnuChamgo_Click", Nothing, EventArgs.Empty)
                    Dim ci = Application.OpenForms.OfType(Of frmChamgoInsert)().Single()
                    Try
                        Dim cmb = Ctl(Of ComboBox)(ci, "cmbChamgo")
                        ' The remark kind is picked by the text its combo item starts with. The
                        ' window is closed in the Finally even if adding fails.
                        cmb.SelectedIndex = cmb.Items.Cast(Of Object)().ToList().FindIndex(Function(x) CStr(x).StartsWith("T9301"))
                        ' The typed text holds an underscore, and the check below expects it
                        ' stored with a space in its place.
                        Ctl(Of Control)(ci, "txtChamgo").Text = "타 병원_검사 결과 참고"
                        Handler(ci, "cmdAdd_Click", Nothing, EventArgs.Empty)
                    Finally
                        ci.Close()
                    End Try
                    Dim jc = My_SELECT(myCon, $"SELECT jc_spcode, jc_chamgo, jc_spgubun FROM jc{Ym} WHERE jc_chart = '{C}'", "jinryo01")
                    Assert.Equal(1, jc.Rows.Count)
                    ' One jc row must hold the kind T9301, the text with the space and jc_spgubun
                    ' 1.
                    Assert.Equal("T9301|타 병원 검사 결과 참고|1", String.Join("|", jc.Rows(0).ItemArray))
                End Sub)
        Finally
            My_EXECUTE(myCon, $"DELETE FROM jc{Ym} WHERE jc_chart = '{C}'", "jinryo01")
            My_EXECUTE(myCon, "DELETE FROM br WHERE br_code = '07T9301'", WSREC.DBDir)
            ClearTreatment()
        End Try
    End Sub

    ''' <summary>Changing a remark on the statement's remark line (GC): the new text goes into the statement's remarks (gc).</summary>
    <Fact>
    Public Sub Simsa_changes_a_claim_remark()
        Run(Sub(f)
                ' The remark line is inserted after the screen is open. The day is then
                ' double-clicked again so the detail grid reloads and shows a GC row.
                My_EXECUTE(myCon, $"INSERT INTO gc{GFile} (gc_week, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_chamgo) " &
                                  $" SELECT gi_week, '01', '2', '{C}', '04', '000', '{Ymd}', 1, 1, '1', 'MT001', '원래 내용' FROM gi{GFile} WHERE gi_chart = '{C}'", "gdisk01")
                Dim days = Ctl(Of FpSpread)(f, "sprMdsub")
                Handler(f, "sprMdsub_CellDoubleClick", days, Click(days.Sheets(0), 0, 1))
                Dim sh = Ctl(Of FpSpread)(Detail(f), "sprYs").Sheets(0)
                ' Single requires exactly one row whose 구분 column is GC. That row is made active
                ' for the change menu.
                Dim row = Enumerable.Range(0, sh.RowCount).Single(Function(r) sh.Cells(r, sh.Columns("구분").Index).Text = "GC")
                sh.ActiveRowIndex = row
                ' The window must show the stored text "원래 내용". The new text must then reach both
                ' gc_chamgo and the detail grid's 준용코드 column.
                Using d As New DialogDriver("frmChungChamgoChange",
                                            Sub(dlg)
                                                Assert.Equal("원래 내용", Ctl(Of Control)(dlg, "txtChamgo").Text)
                                                Ctl(Of Control)(dlg, "txtChamgo").Text = "바뀐 내용"
                                                Handler(dlg, "btnOk_Click", Nothing, EventArgs.Empty)
                                            End Sub)
                    Handler(Detail(f), "mnuChamgoChang_Click", Nothing, EventArgs.Empty)
                    Assert.True(d.Done)
                    Assert.Null(d.Failure)
                End Using
                Assert.Equal("바뀐 내용", My_SELECT(myCon, $"SELECT gc_chamgo FROM gc{GFile} WHERE gc_chart = '{C}'", "gdisk01").Rows(0)(0))
                Assert.Equal("바뀐 내용", sh.Cells(row, sh.Columns("준용코드").Index).Text)
            End Sub)
    End Sub
#End Region

#Region "Review result, pre-check, advance payment"
    ''' <summary>Opening a statement with a receipt number shows the review result (f0102 claim number -> f0202 adjusted amounts, f0203 adjustment lines).</summary>
    <Fact>
    Public Sub Simsa_shows_the_review_result_of_the_statement()
        Const Jup As String = "T93J0001"
        Const Cnum As String = "T930000001"
        ' The receipt number leads through f0102 to claim number Cnum. Cnum leads to the adjusted
        ' amounts in f0202 and the adjustment lines in f0203.
        TableCreate(myCon, "", WSREC.DBDir, {"f0102", "f0202", "f0203"})
        Dim clear = Sub()
                        My_EXECUTE(myCon, $"DELETE FROM f0102 WHERE f0102_jupnum = '{Jup}'", WSREC.DBDir)
                        My_EXECUTE(myCon, $"DELETE FROM f0202 WHERE f0202_jupnum = '{Jup}'", WSREC.DBDir)
                        My_EXECUTE(myCon, $"DELETE FROM f0203 WHERE f0203_jupnum = '{Jup}'", WSREC.DBDir)
                    End Sub
        clear()
        ' The same rows are deleted before the insert and again in the Finally, through the clear
        ' lambda, so runs do not pile up.
        My_EXECUTE(myCon, $"INSERT INTO f0102 (f0102_jupnum, f0102_ym, f0102_chnum) VALUES ('{Jup}', '{Ym}', '{Cnum}')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO f0202 (f0202_cnum, f0202_jupnum, f0202_milyun, f0202_schasu, f0202_mcnum, f0202_chilyun, f0202_bonhwankumak, f0202_bigo) VALUES ('{Cnum}', '{Jup}', '00001', '1', 'M1', '00001', 1200, '재진 산정 조정')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO f0203 (f0203_schasu, f0203_jupnum, f0203_mcnum, f0203_chilyun, f0203_cnum, f0203_milyun, f0203_julnum, f0203_ycode, f0203_jokumak, f0203_ilto, f0203_chongto, f0203_htoyak) VALUES ('1', '{Jup}', 'M1', '00001', '{Cnum}', '00001', '0001', 'AA154', 4000, 1, 1, '0')", WSREC.DBDir)
        Try
            ' prepare sets the statement's gi_jupsuno to Jup before the screen opens, and that is
            ' how the statement finds its review result.
            Run(Sub(f)
                    ' f0202_bonhwankumak 1200 is shown with a separator as "1,200", and f0202_bigo
                    ' becomes the result remark.
                    Assert.Equal("1,200", Ctl(Of Control)(f, "lblBonMinus").Text)
                    Assert.Equal("재진 산정 조정", Ctl(Of Control)(f, "txtResultChamgo").Text)
                    Dim sh = Ctl(Of FpSpread)(f, "sprResultList").Sheets(0)
                    ' Row 0 of the result list must show code AA154 in column 5 and the adjusted
                    ' 4000 as "4,000" in column 7.
                    Assert.Equal("AA154|4,000", sh.Cells(0, 5).Text & "|" & sh.Cells(0, 7).Text)
                End Sub, Sub() My_EXECUTE(myCon, $"UPDATE gi{GFile} SET gi_jupsuno = '{Jup}' WHERE gi_chart = '{C}'", "gdisk01"))
        Finally
            clear()
        End Try
    End Sub

    ''' <summary>
    ''' Pre-check (error check, site 2): once the re-check has rebuilt the statement from the treatment record, opening it shows
    ''' the check results of its link serial; a double-click on a line shows its content through cspPreCheck.
    ''' </summary>
    <Fact>
    Public Sub Simsa_shows_the_precheck_results_and_their_detail()
        ' The pre-check settings are saved, switched on with site "2" and restored in the Finally,
        ' together with a cleanup of the month's results.
        Dim using0 = WSREC.preCheckUsing, site0 = WSREC.preCheckSite
        WSREC.preCheckUsing = True
        WSREC.preCheckSite = "2"
        TableCreate(myCon, "", WSREC.DBDir, "pcheckrslt")
        My_EXECUTE(myCon, $"DELETE FROM pcheckrslt WHERE cl_no = '{Ym}0000'", WSREC.DBDir)
        MakeTreatment()
        Try
            Run(Sub(f)
                    ' Searching first runs the re-check that rebuilds the statement from the
                    ' treatment record. The result row is inserted only after that, with dtl_seq
                    ' set to the statement's gi_nextilyun as it stands then.
                    Handler(f, "cmdGumsaek_Click", Nothing, EventArgs.Empty)
                    My_EXECUTE(myCon, "INSERT INTO pcheckrslt (cl_no, dtl_seq, dtl_cls, ord_no, line_no, ck_id, msg_numb, msg_desc, msg_lvl) " &
                                      $" VALUES ('{Ym}0000', '{Gi("gi_nextilyun")}', '3', '1', '1', 'T93R1', 'T93M1', '같은 날 재진료 중복', '1')", WSREC.DBDir)
                    Dim md = Ctl(Of FpSpread)(f, "sprMyungdan")
                    ' The patient and day are opened again so the detail window reloads and reads
                    ' the newly inserted result.
                    Handler(f, "sprMyungdan_CellDoubleClick", md, Click(md.ActiveSheet, 0, 1))
                    Dim days = Ctl(Of FpSpread)(f, "sprMdsub")
                    Handler(f, "sprMdsub_CellDoubleClick", days, Click(days.Sheets(0), 0, 1))
                    Dim spr = Ctl(Of FpSpread)(Detail(f), "sprSmartCheck")
                    Dim sh = spr.Sheets(0)
                    Assert.Equal(1, sh.RowCount)
                    Assert.Equal("T93M1|같은 날 재진료 중복", sh.Cells(0, sh.Columns("오류코드").Index).Text & "|" & sh.Cells(0, sh.Columns("오류메세지").Index).Text)
                    Dim shown As Integer = -1
                    ' The window is matched by the plain type name "Form", and it must hold
                    ' exactly one DataGridView. shown stays -1 if the window never appears.
                    Using d As New DialogDriver("Form", Sub(dlg) shown = dlg.Controls.OfType(Of DataGridView)().Single().RowCount)
                        Handler(Detail(f), "sprSmartCheck_CellDoubleClick", spr, Click(sh, 0, 1))
                        Assert.True(d.Done)
                        Assert.Null(d.Failure)
                    End Using
                    ' The detail window for the one result must list exactly one row.
                    Assert.Equal(1, shown)
                End Sub)
        Finally
            WSREC.preCheckUsing = using0
            WSREC.preCheckSite = site0
            My_EXECUTE(myCon, $"DELETE FROM pcheckrslt WHERE cl_no = '{Ym}0000'", WSREC.DBDir)
            ClearTreatment()
        End Try
    End Sub

    ''' <summary>Advance payment: taken from the co-payment and moved to the claim (the total stays).</summary>
    <Fact>
    Public Sub Simsa_advance_payment_moves_the_amount_from_the_patient_share_to_the_claim()
        Run(Sub(f)
                ' DaeBulSave is private and is called through reflection with an advance of 1000.
                f.GetType().GetMethod("DaeBulSave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {1000.0})
                ' The co-payment goes from 3600 to 2600 and the claim from 8400 to 9400, while the
                ' total stays 12000 (2600 + 9400).
                Assert.Equal("1000|2600|9400|12000", String.Join("|", Gi("gi_daebulkum"), Gi("gi_bon"), Gi("gi_chung"), Gi("gi_chong")))
            End Sub)
    End Sub
#End Region

    ''' <summary>Remark entry also writes a history line (dd) that carries the visit's first/revisit code (jr_chojae) read by jrAutoSeek.</summary>
    <Fact>
    Public Sub Simsa_remark_history_line_keeps_the_visit_chojae()
        MakeTreatment()
        My_EXECUTE(myCon, "REPLACE INTO br (br_code, br_myung) VALUES ('07T9301', '시험 참고')", WSREC.DBDir)
        Try
            Run(Sub(f)
                    Handler(Detail(f), "mnuChamgo_Click", Nothing, EventArgs.Empty)
                    Dim ci = Application.OpenForms.OfType(Of frmChamgoInsert)().Single()
                    Try
                        Dim cmb = Ctl(Of ComboBox)(ci, "cmbChamgo")
                        cmb.SelectedIndex = cmb.Items.Cast(Of Object)().ToList().FindIndex(Function(x) CStr(x).StartsWith("T9301"))
                        Ctl(Of Control)(ci, "txtChamgo").Text = "타 병원 검사 결과 참고"
                        Handler(ci, "cmdAdd_Click", Nothing, EventArgs.Empty)
                    Finally
                        ci.Close()
                    End Try
                    ' Exactly one dd row of kind 'A' must exist for C, and its dd_chojae must
                    ' equal the visit's jr_chojae, 'A' in MakeTreatment.
                    Dim dd = My_SELECT(myCon, $"SELECT dd_chojae FROM dd WHERE dd_chart = '{C}' AND dd_gubun = 'A'", WSREC.DBDir)
                    Assert.Equal(1, dd.Rows.Count)
                    Assert.Equal("A", dd.Rows(0)(0) & "")
                End Sub)
        Finally
            My_EXECUTE(myCon, $"DELETE FROM jc{Ym} WHERE jc_chart = '{C}'", "jinryo01")
            My_EXECUTE(myCon, "DELETE FROM br WHERE br_code = '07T9301'", WSREC.DBDir)
            ClearTreatment()
        End Try
    End Sub

    ''' <summary>
    ''' Review result of a statement with two visit days (5 and 12 July), each with a line 1: the adjustment of line 1
    ''' (f0203, found in the claim tables through the claim number's chasu row) lists both days' lines, one row each;
    ''' all eleven rehabilitation lines (f0209) show.
    ''' </summary>
    <Fact>
    Public Sub Simsa_review_result_shows_every_adjustment_line()
        Const Jup As String = "T93J0002"
        ' The claim number is Ym followed by 930002, the chasu_chungno of the chasu row made in
        ' prepare.
        Const Cnum As String = "202607930002"
        TableCreate(myCon, "", WSREC.DBDir, {"f0102", "f0202", "f0203", "f0209", "chasu"})
        Dim clear = Sub()
                        For Each t In {"f0102", "f0202", "f0203", "f0209"}
                            My_EXECUTE(myCon, $"DELETE FROM {t} WHERE {t}_jupnum = '{Jup}'", WSREC.DBDir)
                        Next
                        My_EXECUTE(myCon, $"DELETE FROM chasu WHERE chasu_ym = '{Ym}' AND chasu_chungno = 930002", WSREC.DBDir)
                    End Sub
        clear()
        My_EXECUTE(myCon, $"INSERT INTO f0102 (f0102_jupnum, f0102_ym, f0102_chnum) VALUES ('{Jup}', '{Ym}', '{Cnum}')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO f0202 (f0202_cnum, f0202_jupnum, f0202_milyun, f0202_schasu, f0202_mcnum, f0202_chilyun, f0202_bonhwankumak, f0202_bigo) VALUES ('{Cnum}', '{Jup}', '00001', '1', 'M1', '00001', 1200, '재진 산정 조정')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO f0203 (f0203_schasu, f0203_jupnum, f0203_mcnum, f0203_chilyun, f0203_cnum, f0203_milyun, f0203_julnum, f0203_ycode, f0203_jokumak, f0203_ilto, f0203_chongto, f0203_htoyak) VALUES ('1', '{Jup}', 'M1', '00001', '{Cnum}', '00001', '0001', 'AA154', 4000, 1, 1, '0')", WSREC.DBDir)
        ' Eleven f0209 lines are made with line numbers 1 to 11, and the final check expects every
        ' one of them back.
        For i = 1 To 11
            My_EXECUTE(myCon, $"INSERT INTO f0209 (f0209_schasu, f0209_jupnum, f0209_mcnum, f0209_chilyun, f0209_cnum, f0209_milyun, f0209_gyobu, f0209_julnum, f0209_dup, f0209_sayu, f0209_haesu, f0209_bigo) VALUES ('1', '{Jup}', 'M1', '00001', '{Cnum}', '00001', '1', '{i}', 1, '', 1, '')", WSREC.DBDir)
        Next
        Try
            Run(Sub(f)
                    Dim sheets = Ctl(Of FpSpread)(f, "sprResultList").Sheets
                    ' Sheet 0 must hold one adjustment row per visit day, AA154 for the 5th and
                    ' AA254 for the 12th. They are sorted before comparing because the display
                    ' order is not fixed here.
                    Assert.Equal({"AA154", "AA254"}, Column(sheets(0), 5).OrderBy(Function(x) x).ToArray())
                    Assert.Equal(Enumerable.Range(1, 11).ToArray(), Column(sheets(3), 1).Select(Function(x) CInt(x)).OrderBy(Function(x) x).ToArray())
                End Sub,
                Sub()
                    ' A second header for the 12th copies its week from the 5th's header. The gn
                    ' line below is tied to it through gi_inymd = Ym & "12".
                    My_EXECUTE(myCon, $"INSERT INTO gi{GFile} (gi_week, gi_section, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gi_suname, gi_piboname, gi_jungno, gi_jumin, " &
                                      " gi_ilsu, gi_naewonil, gi_chong, gi_bon, gi_chung, gi_chongkumak, gi_ilyun, gi_okchk, gi_chymd, gi_teymd, gi_jy, gi_yulaek, gi_sutak) " &
                                      $" SELECT gi_week, '', '01', '2', '{C}', '04', '000', '{Ym}12', 1, '환자1', '환자1', '12345678901', '8001011234561', " &
                                      $" 1, '12', 12000, 3600, 8400, 12000, '00001', '0', '{Ym}12', '{Ym}12', '1', '9', '40' FROM gi{GFile} WHERE gi_chart = '{C}'", "gdisk01")
                    My_EXECUTE(myCon, $"INSERT INTO gn{GFile} (gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_haesu) " &
                                      $" SELECT gi_week, '', '01', '2', '{C}', '04', '000', '{Ym}12', 1, 1, 'AA254', '재진진찰료', '01', 'AA254', 12000, 1, 1, 12000, '{Ym}12', 1 FROM gi{GFile} WHERE gi_chart = '{C}' AND gi_inymd = '{Ym}12'", "gdisk01")
                    ' Both headers of C get the receipt number, so both days are read as one
                    ' statement's review result.
                    My_EXECUTE(myCon, $"UPDATE gi{GFile} SET gi_jupsuno = '{Jup}' WHERE gi_chart = '{C}'", "gdisk01")
                    ' The chasu row is inserted from the main database but reads gdisk01.gi...
                    ' with the database named, taking the week of the 5th's header only.
                    My_EXECUTE(myCon, "INSERT INTO chasu (chasu_ym, chasu_chungno, chasu_saup, chasu_weibgu, chasu_sde, chasu_gubun, chasu_chasu, chasu_week, chasu_han) " &
                                      $" SELECT '{Ym}', 930002, '01', '2', 'e', 'b', 2, gi_week, '' FROM gdisk01.gi{GFile} WHERE gi_chart = '{C}' AND gi_inymd = '{Ymd}'", WSREC.DBDir)
                End Sub)
        Finally
            clear()
        End Try
    End Sub

    ''' <summary>Saving a diagnosis added in the add window writes its start month and day to the day record (dd): 202607 and 05.</summary>
    <Fact>
    Public Sub Simsa_added_diagnosis_keeps_its_start_day_in_the_day_record()
        MakeTreatment()
        Try
            Run(Sub(f)
                    Dim sk = Ctl(Of FpSpread)(f, "sprSk")
                    Using d As New DialogDriver("frmSkAdd",
                                                Sub(dlg)
                                                    Dim sh = Ctl(Of FpSpread)(dlg, "sprSKAdd").Sheets(0)
                                                    sh.Cells(1, sh.Columns("상병코드").Index).Text = "T93J20"
                                                    sh.SetActiveCell(1, 0)
                                                    Handler(dlg, "sprSKAdd_DialogKey", Ctl(Of FpSpread)(dlg, "sprSKAdd"), New DialogKeyEventArgs(Keys.Enter))
                                                    Handler(dlg, "btnSave_Click", Nothing, EventArgs.Empty)
                                                End Sub)
                        Handler(f, "sprSk_CellDoubleClick", sk, Click(sk.Sheets(0), 0, 1))
                        Assert.True(d.Done)
                        Assert.Null(d.Failure)
                    End Using
                    ' The added diagnosis leaves one dd row of kind 'C' with code T93J20. Its
                    ' start month is stored in dd_ilto and its start day in dd_haesu.
                    Dim dd = My_SELECT(myCon, $"SELECT dd_ilto, dd_haesu FROM dd WHERE dd_chart = '{C}' AND dd_gubun = 'C' AND dd_code = 'T93J20'", WSREC.DBDir)
                    Assert.Equal(1, dd.Rows.Count)
                    ' The expected values are 202607 and 05, the month and day of the visit the
                    ' diagnosis was added on.
                    Assert.Equal({Ym, "05"}, {dd.Rows(0)(0) & "", dd.Rows(0)(1) & ""})
                End Sub)
        Finally
            ClearTreatment()
        End Try
    End Sub


    ''' <summary>Code history: 3 a day taken in 3 doses over 1 day stores a per-dose amount of 1 (daily dose / times a day).</summary>
    <Fact>
    Public Sub Simsa_code_history_stores_the_per_dose_amount()
        MakeTreatment()
        Try
            Run(Sub(f)
                    Dim jyAuto = My_SELECT(myCon, $"SELECT jy_auto FROM jy{Ym} WHERE jy_chart = '{C}'", "jinryo01").Rows(0)(0)
                    My_EXECUTE(myCon, $"INSERT INTO gy{GFile} (gy_week, gy_saup, gy_weibgu, gy_chart, gy_yuhyung, gy_ackgubun, gy_inymd, gy_gidup, gy_ymd, gy_jinchal, gy_dup, gy_yscode, gy_ycode, gy_ilto, gy_haesu, gy_chongto, gy_yulaek, gy_etc1) " &
                                      $" SELECT gi_week, '01', '2', '{C}', '04', '000', '{Ymd}', 1, '{Ymd}', '01', 1, 'AA154', 'AA154', 1, 1, 1, gi_yulaek, '{jyAuto}' FROM gi{GFile} WHERE gi_chart = '{C}'", "gdisk01")
                    Dim ys = Ctl(Of FpSpread)(Detail(f), "sprYs")
                    Using d As New DialogDriver("frmYsHis",
                                                Sub(dlg)
                                                    Dim sh = Ctl(Of FpSpread)(dlg, "sprYsHis").Sheets(0)
                                                    ' With a daily dose of 3 given 3 times, the per-dose
                                                    ' amount is 3 / 3 = 1, stored in jy_htoyak next to
                                                    ' jy_ilto 3 and jy_haesu 3.
                                                    sh.Cells(0, sh.Columns("일투").Index).Text = "3"
                                                    sh.Cells(0, sh.Columns("횟수").Index).Text = "3"
                                                    Handler(dlg, "btnSave_Click", Nothing, EventArgs.Empty)
                                                End Sub)
                        Handler(Detail(f), "sprYs_CellDoubleClick", ys, Click(ys.Sheets(0), 1, 1))
                        Assert.True(d.Done)
                        Assert.Null(d.Failure)
                    End Using
                    Dim jy = My_SELECT(myCon, $"SELECT jy_ilto, jy_haesu, jy_htoyak FROM jy{Ym} WHERE jy_chart = '{C}'", "jinryo01")
                    Assert.Equal({3.0, 3.0, 1.0}, {CDbl(jy.Rows(0)(0)), CDbl(jy.Rows(0)(1)), CDbl(jy.Rows(0)(2))})
                End Sub)
        Finally
            ClearTreatment()
        End Try
    End Sub

    ''' <summary>Remark entry: double-clicking a saved remark in the list selects its kind in the combo ("code name" items) and shows its text.</summary>
    <Fact>
    Public Sub Simsa_remark_list_double_click_selects_the_saved_kind()
        MakeTreatment()
        ' Two remark kinds are written, so the combo offers more than one item and the
        ' double-click must pick the right one.
        My_EXECUTE(myCon, "REPLACE INTO br (br_code, br_myung) VALUES ('07T9301', '시험 참고'), ('07T9302', '시험 참고2')", WSREC.DBDir)
        Try
            Run(Sub(f)
                    Handler(Detail(f), "mnuChamgo_Click", Nothing, EventArgs.Empty)
                    Dim ci = Application.OpenForms.OfType(Of frmChamgoInsert)().Single()
                    Try
                        Dim cmb = Ctl(Of ComboBox)(ci, "cmbChamgo")
                        cmb.SelectedIndex = cmb.Items.Cast(Of Object)().ToList().FindIndex(Function(x) CStr(x).StartsWith("T9301"))
                        Ctl(Of Control)(ci, "txtChamgo").Text = "타 병원 검사 결과 참고"
                        Handler(ci, "cmdAdd_Click", Nothing, EventArgs.Empty)
                    Finally
                        ci.Close()
                    End Try
                    ' The remark window is opened a second time, and its list must now hold
                    ' exactly the one saved remark.
                    Handler(Detail(f), "mnuChamgo_Click", Nothing, EventArgs.Empty)
                    ci = Application.OpenForms.OfType(Of frmChamgoInsert)().Single()
                    Try
                        Dim spr = Ctl(Of FpSpread)(ci, "sprChamgo")
                        Assert.Equal(1, spr.ActiveSheet.RowCount)
                        Handler(ci, "sprChamgo_CellDoubleClick", spr, Click(spr.ActiveSheet, 0, 1))
                        ' The combo item text is the code without its leading 07, then a space and
                        ' the name, as in "T9301 시험 참고".
                        Assert.Equal("T9301 시험 참고", Ctl(Of ComboBox)(ci, "cmbChamgo").Text)
                        Assert.Equal("타 병원 검사 결과 참고", Ctl(Of Control)(ci, "txtChamgo").Text)
                    Finally
                        ci.Close()
                    End Try
                End Sub)
        Finally
            My_EXECUTE(myCon, $"DELETE FROM jc{Ym} WHERE jc_chart = '{C}'", "jinryo01")
            My_EXECUTE(myCon, "DELETE FROM br WHERE br_code IN ('07T9301', '07T9302')", WSREC.DBDir)
            ClearTreatment()
        End Try
    End Sub

End Class
