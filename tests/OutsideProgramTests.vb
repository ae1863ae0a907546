Imports System.IO
Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' Outside programs that menu items start, found where the settings point (stand-ins placed by
''' scripts/place-standins.sh): the Comwel (산재) VAN client, the base folder's PrjSuchong.exe and the claim pre-check.
''' </summary>
<Collection("db")>
Public Class OutsideProgramTests
    ''' <summary>
    ''' Ym is the claim month and Ymd the visit day inside it. Prefixing GFile with a table prefix
    ''' names one of the month's claim tables in gdisk01; for example, "gi" &amp; GFile is the
    ''' statement table. C and C2 are the two charts the pre-check test builds, and they are the
    ''' only charts ClearRows removes from the jr, jy and js tables.
    ''' </summary>
    Private Const Ym As String = "202607"
    Private Const Ymd As String = Ym & "06"
    Private Const GFile As String = "eb3" & Ym
    Private Const C As String = "T13P001"
    Private Const C2 As String = "T13P002"

    ''' <summary>
    ''' Codes of 9000 and up are found under the btnEDISanjae button and lower codes under btnEDI.
    ''' The sub-item is named "mnu" plus the code, so 9103 resolves to btnEDISanjae's mnu9103 and
    ''' 3404 to btnEDI's mnu3404.
    ''' </summary>
    Private Shared Sub Menu(main As frmChungGu, code As Long)
        Press(Ctl(Of DevComponents.DotNetBar.ButtonX)(main, If(code >= 9000, "btnEDISanjae", "btnEDI")).SubItems("mnu" & code))
    End Sub

    ''' <summary>
    ''' RaiseClick is non-public on BaseItem, so it is reached through reflection to run the item's
    ''' click handlers as a user click would. DoEvents then lets the messages queued by the handlers
    ''' run before the test goes on.
    ''' </summary>
    Private Shared Sub Press(it As DevComponents.DotNetBar.BaseItem)
        GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(it, Nothing)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Polls every 100 ms and pumps messages between polls so the UI thread keeps working, and
    ''' gives up once more than 15 seconds have passed. The condition is checked once more after the
    ''' loop, so a condition that turned true during the last sleep still passes.
    ''' </summary>
    Private Shared Function WaitFor(check As Func(Of Boolean)) As Boolean
        Dim t0 = Now
        Do Until check() OrElse (Now - t0).TotalSeconds > 15
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop
        Return check()
    End Function

    ''' <summary>
    ''' Every test here runs against a fresh main window. The Finally closes all other open forms
    ''' before the main one, even when the body or the assertion throws.
    ''' </summary>
    Private Shared Sub WithMain(body As Action(Of frmChungGu))
        Dim main As New frmChungGu
        main.Show()
        Application.DoEvents()
        Try
            Using closer As New MessageCloser
                body(main)
                ' This sits inside the Using, so Count is read while the closer is still alive.
                ' The test fails if the closer counted anything while the body ran.
                Assert.Equal(0, closer.Count)
            End Using
        Finally
            ' ToList takes a snapshot first, because closing a form removes it from
            ' Application.OpenForms while it is being enumerated.
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
                f.Close()
            Next
            main.Close()
        End Try
    End Sub

    ''' <summary>Comwel send result (9103, 산재 송신결과, VAN): the client's sendui.exe 1 takes the files of its send folder to TR\SENT.</summary>
    <Fact>
    Public Sub Sanjae_9103_starts_the_VAN_client_that_sends_the_files()
        ' The client root comes from removing "TR\GEN_IN\" from the send folder. If EdiSendDir is
        ' X\TR\GEN_IN\, then kt is X\ and the file is written to X\TR\GEN_IN\S13TEST.1.
        Dim kt = Replace(WSREC.EdiSendDir, "TR\GEN_IN\", "")
        Dim file = Path.Combine(kt, "TR", "GEN_IN", "S13TEST.1")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' TR\SENT is removed first so that a file the wait finds there was moved by this run, not
        ' left behind by an earlier one.
        If Directory.Exists(Path.Combine(kt, "TR", "SENT")) Then Directory.Delete(Path.Combine(kt, "TR", "SENT"), True)
        IO.File.WriteAllText(file, "S13")
        WithMain(Sub(main)
                     Menu(main, 9103)
                     ' Passes only if the file turns up anywhere under TR\SENT, subfolders
                     ' included, within the wait. The next line also requires it gone from GEN_IN,
                     ' so it must have been moved and not copied.
                     Assert.True(WaitFor(Function() Directory.Exists(Path.Combine(kt, "TR", "SENT")) AndAlso
                                                    Directory.GetFiles(Path.Combine(kt, "TR", "SENT"), "S13TEST.1", SearchOption.AllDirectories).Length > 0))
                     Assert.False(IO.File.Exists(file))
                 End Sub)
    End Sub

    ''' <summary>Review summary (3404, 심사총괄): BasePath\PrjSuchong.exe starts with the user's ID.</summary>
    <Fact>
    Public Sub Review_summary_3404_starts_PrjSuchong_with_the_user()
        ' The log is deleted before the start, so a log found by the wait was written by this
        ' start. The "PrjSuchong T13" text ties that start to the user loaded below.
        Dim log = Path.Combine(BasePath, "Log", "PrjSuchong.log")
        If IO.File.Exists(log) Then IO.File.Delete(log)
        ' The user is loaded before the main window opens, so the menu's start uses T13's ID.
        modChunggu.cUsrR = UserLoad("T13")
        WithMain(Sub(main)
                     Menu(main, 3404)
                     Assert.True(WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains("PrjSuchong T13")))
                 End Sub)
    End Sub

    ''' <summary>
    ''' Pre-check (screen review, site 2) of the whole claim and of the open patient, on the claim that the claim check built
    ''' from two patients' treatment records: the program computes its findings from each statement and they show when the
    ''' patient is opened again.
    ''' </summary>
    <Fact>
    Public Sub Precheck_of_the_batch_and_of_the_patient_shows_findings_computed_from_the_claim()
        ' Both settings are saved so the Finally can put them back; for the length of the test the
        ' pre-check is on with site "2".
        Dim using0 = WSREC.preCheckUsing, site0 = WSREC.preCheckSite
        WSREC.preCheckUsing = True
        WSREC.preCheckSite = "2"
        ' The treatment rows must exist before the claim check reads them, so they are made before
        ' the main window opens.
        MakeTreatment()
        Dim main As New frmChungGu
        Try
            Using New MessageCloser
                main.Show()
                Application.DoEvents()
                ' These choices name the batch: business 01, July 2026 and chasu 3. ClearRows
                ' deletes the chasulist row with this month, business '01' and chasu '3'.
                Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
                Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 7, 1)
                Ctl(Of CheckBox)(main, "optWe").Checked = True
                Ctl(Of CheckBox)(main, "optBohum").Checked = True
                Ctl(Of TextBox)(main, "txtChasu").Text = "3"
                ' The claim check builds the two patients' statements.
                Ctl(Of Button)(main, "btnCheck").PerformClick()
                Application.DoEvents()
                ' Single fails the test unless exactly one check window opened.
                Dim chk = Application.OpenForms.OfType(Of frmCheck)().Single()
                Dim sheet = Ctl(Of FpSpread)(chk, "sprChart").ActiveSheet
                For r = 0 To sheet.RowCount - 1
                    ' Ticks the C column for rows whose chart is C or C2 and unticks every other
                    ' row. cmdStart therefore builds statements only for the two test patients.
                    sheet.Cells(r, sheet.Columns("C").Index).Value = {C, C2}.Contains(sheet.Cells(r, sheet.Columns("차트번호").Index).Text)
                Next
                Ctl(Of Button)(chk, "cmdStart").PerformClick()
                Application.DoEvents()
                chk.Close()
                ' seq reads a chart's gi_nextilyun and passes it through Val and CStr, so a stored
                ' "00001" becomes "1", and a null becomes "0". found counts the pcheckrslt rows
                ' under claim number Ym & "0000" with that serial.
                Dim seq = Function(chart As String) CStr(Val(My_SELECT(myCon, $"SELECT gi_nextilyun FROM gi{GFile} WHERE gi_chart = '{chart}'", "gdisk01").Rows(0)(0) & ""))
                Dim found = Function(chart As String) CInt(My_SELECT(myCon, $"SELECT COUNT(*) FROM pcheckrslt WHERE cl_no = '{Ym}0000' AND dtl_seq = '{seq(chart)}'", WSREC.DBDir).Rows(0)(0))

                Ctl(Of Button)(main, "btnSimsa").PerformClick()
                Application.DoEvents()
                Dim f = Application.OpenForms.OfType(Of frmSimsa)().Single()
                ' The first pass checks the whole batch and the second checks only the open
                ' patient. Each pass first clears the month's results, so found counts only that
                ' pass's findings.
                For Each batch In {True, False}
                    My_EXECUTE(myCon, $"DELETE FROM pcheckrslt WHERE cl_no = '{Ym}0000'", WSREC.DBDir)
                    OpenPatient(f)
                    ' btnButton3 for the batch and btnButton2 for the patient are read through
                    ' reflection as non-public instance properties of the review form.
                    Press(f.GetType().GetProperty(If(batch, "btnButton3", "btnButton2"), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
                    ' The batch's check takes both statements, the patient's only C's.
                    Assert.True(WaitFor(Function() found(C) = 1 AndAlso (Not batch OrElse found(C2) = 1)))
                    Assert.Equal(If(batch, 1, 0), found(C2))
                    ' Opening the patient again reloads the detail window, so its sprSmartCheck
                    ' grid shows the stored results.
                    OpenPatient(f)
                    Dim sh = Ctl(Of FpSpread)(Ctl(Of Form)(f, "frmDetail2"), "sprSmartCheck").Sheets(0)
                    ' The grid must hold exactly one row, and its error code must be "P0000".
                    Assert.Equal({"P0000"}, Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, sh.Columns("오류코드").Index).Text))
                Next
            End Using
        Finally
            ' The Finally restores both settings and closes the other windows before main, even on
            ' failure. ClearRows then removes everything the test made.
            WSREC.preCheckUsing = using0
            WSREC.preCheckSite = site0
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
                f.Close()
            Next
            main.Close()
            ClearRows()
        End Try
    End Sub

    ''' <summary>Treatment records of C and C2: an outpatient health-insurance consultation (12,000) on 6 July, diagnosis J00.</summary>
    Private Shared Sub MakeTreatment()
        ' The month's treatment tables are made first, so ClearRows and the inserts below find
        ' them. REPLACE lets the kibon row be written again on every run without a duplicate.
        My_EXECUTE(myCon, $"CALL make_month_tables('jinryo01', '{Ym}')", WSREC.DBDir)
        My_EXECUTE(myCon, "REPLACE INTO kibon (ki_saup, ki_yh, ki_yuhyung, ki_symd, ki_no, ki_value) VALUES ('01', 'Y', '', '20000101', 8, 30)", WSREC.DBDir)
        ClearRows()
        For Each chart In {C, C2}
            ' Each chart gets one visit row. The last character of the chart is appended to the
            ' resident number, so C gets ...1 and C2 gets ...2.
            My_EXECUTE(myCon, $"INSERT INTO jr{Ym} (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_jy, " &
                              " jr_suname, jr_jumin, jr_sex, jr_age, jr_kwamok, jr_birthday, jr_jungno, jr_piboname) " &
                              $" VALUES ('01', '2', '{chart}', '04', '01', '06', '{Ymd}', 'A', '1', '점검환자', '800101123456{Right(chart, 1)}', '1', 46, '01', '19800101', '12345678901', '점검환자')", "jinryo01")
            ' The consultation line and the diagnosis line are linked to the visit through this
            ' jr_auto, read back as the highest value just after the visit's insert.
            Dim auto = My_SELECT(myCon, $"SELECT MAX(jr_auto) FROM jr{Ym}", "jinryo01").Rows(0)(0)
            My_EXECUTE(myCon, $"INSERT INTO jy{Ym} (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_hcode, jy_danga, jy_ilto, jy_haesu, jy_chongto) VALUES " &
                              $" ({auto}, '01', '2', '{chart}', '04', '01', '06', '{Ymd}', '1', 'AA154', '재진진찰료', '01', 12000, 1, 1, 1)", "jinryo01")
            My_EXECUTE(myCon, $"INSERT INTO js{Ym} (js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_dockind, js_docmeonheo) VALUES " &
                              $" ({auto}, '01', '2', '{chart}', '04', '01', '06', '{Ymd}', '1', 'J00', '01', '1', '12345')", "jinryo01")
        Next
    End Sub

    ''' <summary>
    ''' pcheckrslt and chasulist go through TableExist with True before their deletes. The gdisk01
    ''' claim tables are deleted from only when TableExist with False returns True, so a month with
    ''' no claim tables is skipped.
    ''' </summary>
    Private Shared Sub ClearRows()
        TableExist(myCon, "", WSREC.DBDir, "pcheckrslt", True)
        My_EXECUTE(myCon, $"DELETE FROM pcheckrslt WHERE cl_no = '{Ym}0000'", WSREC.DBDir)
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
        My_EXECUTE(myCon, $"DELETE FROM chasulist WHERE cl_ym = '{Ym}' AND cl_saup = '01' AND cl_weibgu = '2' AND cl_gubun = 'b' AND cl_chasu = '3'", WSREC.DBDir)
        For Each t In {"jr", "jy", "js"}
            My_EXECUTE(myCon, $"DELETE FROM {t}{Ym} WHERE {t}_chart IN ('{C}', '{C2}')", "jinryo01")
        Next
        For Each t In {"gi", "gn", "gs", "gc", "ge", "gy", "gt"}
            ' This removes every business-01 row of the month's claim tables, not only the rows of
            ' C and C2.
            If TableExist(myCon, "", "gdisk01", t & GFile, False) Then My_EXECUTE(myCon, $"DELETE FROM {t}{GFile} WHERE {t}_saup = '01'", "gdisk01")
        Next
    End Sub

    ''' <summary>Opens the claim batch, the patient and the day, as a user double-clicks them.</summary>
    Private Shared Sub OpenPatient(f As frmSimsa)
        ' Row 0 of each grid is made active and its private double-click handler is invoked with a
        ' left click on row 0, column 1. The grids are taken in order: batch, then patient, then
        ' day, as a user would go.
        For Each g In {"sprChasu", "sprMyungdan", "sprMdsub"}
            Dim spr = Ctl(Of FpSpread)(f, g)
            spr.ActiveSheet.ActiveRowIndex = 0
            f.GetType().GetMethod(g & "_CellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {spr, New CellClickEventArgs(spr.Sheets(0), 0, 1, 0, 0, MouseButtons.Left, False, False)})
            Application.DoEvents()
        Next
        ' The patient opened must be C, so C has to be the first row of the patient list.
        Assert.Equal(C, Ctl(Of Control)(f, "lblChart").Text)
    End Sub
End Class
