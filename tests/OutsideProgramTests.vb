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
    Private Const Ym As String = "202607"
    Private Const Ymd As String = Ym & "06"
    Private Const GFile As String = "eb3" & Ym
    Private Const C As String = "T13P001"

    Private Shared Sub Menu(main As frmChungGu, code As Long)
        Press(Ctl(Of DevComponents.DotNetBar.ButtonX)(main, If(code >= 9000, "btnEDISanjae", "btnEDI")).SubItems("mnu" & code))
    End Sub

    Private Shared Sub Press(it As DevComponents.DotNetBar.BaseItem)
        GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(it, Nothing)
        Application.DoEvents()
    End Sub

    Private Shared Function WaitFor(check As Func(Of Boolean)) As Boolean
        Dim t0 = Now
        Do Until check() OrElse (Now - t0).TotalSeconds > 15
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop
        Return check()
    End Function

    Private Shared Sub WithMain(body As Action(Of frmChungGu))
        Dim main As New frmChungGu
        main.Show()
        Application.DoEvents()
        Try
            Using closer As New MessageCloser
                body(main)
                Assert.Equal(0, closer.Count)
            End Using
        Finally
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
                f.Close()
            Next
            main.Close()
        End Try
    End Sub

    ''' <summary>Comwel send result (9103, 산재 송신결과, VAN): the client's sendui.exe 1 takes the files of its send folder to TR\SENT.</summary>
    <Fact>
    Public Sub Sanjae_9103_starts_the_VAN_client_that_sends_the_files()
        Dim kt = Replace(WSREC.EdiSendDir, "TR\GEN_IN\", "")
        Dim file = Path.Combine(kt, "TR", "GEN_IN", "S13TEST.1")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        If Directory.Exists(Path.Combine(kt, "TR", "SENT")) Then Directory.Delete(Path.Combine(kt, "TR", "SENT"), True)
        IO.File.WriteAllText(file, "S13")
        WithMain(Sub(main)
                     Menu(main, 9103)
                     Assert.True(WaitFor(Function() Directory.Exists(Path.Combine(kt, "TR", "SENT")) AndAlso
                                                    Directory.GetFiles(Path.Combine(kt, "TR", "SENT"), "S13TEST.1", SearchOption.AllDirectories).Length > 0))
                     Assert.False(IO.File.Exists(file))
                 End Sub)
    End Sub

    ''' <summary>Review summary (3404, 심사총괄): BasePath\PrjSuchong.exe starts with the user's ID.</summary>
    <Fact>
    Public Sub Review_summary_3404_starts_PrjSuchong_with_the_user()
        Dim log = Path.Combine(BasePath, "Log", "PrjSuchong.log")
        If IO.File.Exists(log) Then IO.File.Delete(log)
        modChunggu.cUsrR = UserLoad("T13")
        WithMain(Sub(main)
                     Menu(main, 3404)
                     Assert.True(WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains("PrjSuchong T13")))
                 End Sub)
    End Sub

    ''' <summary>
    ''' Pre-check (screen review, site 2) of the open patient and of the whole claim: the program computes its findings
    ''' from the statement (total 15,000 against lines of 12,000; no diagnosis) and they show when the patient is opened again.
    ''' </summary>
    <Fact>
    Public Sub Precheck_of_the_patient_and_of_the_batch_shows_findings_computed_from_the_claim()
        Dim using0 = WSREC.preCheckUsing, site0 = WSREC.preCheckSite
        WSREC.preCheckUsing = True
        WSREC.preCheckSite = "2"
        Dim main As New frmChungGu
        Try
            Using New MessageCloser
                main.Show()
                Application.DoEvents()
                Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
                Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 7, 1)
                Ctl(Of CheckBox)(main, "optWe").Checked = True
                Ctl(Of CheckBox)(main, "optBohum").Checked = True
                Ctl(Of TextBox)(main, "txtChasu").Text = "3"
                Dim deR As New modChunggu.DBEntri
                Assert.True(main.Jogun(deR))
                MakeClaim(deR.dbWeek)
                Ctl(Of Button)(main, "btnSimsa").PerformClick()
                Application.DoEvents()
                Dim f = Application.OpenForms.OfType(Of frmSimsa)().Single()
                For Each batch In {False, True}
                    My_EXECUTE(myCon, $"DELETE FROM pcheckrslt WHERE cl_no = '{Ym}0000'", WSREC.DBDir)
                    OpenPatient(f)
                    Press(f.GetType().GetProperty(If(batch, "btnButton3", "btnButton2"), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
                    Assert.True(WaitFor(Function() CInt(My_SELECT(myCon, $"SELECT COUNT(*) FROM pcheckrslt WHERE cl_no = '{Ym}0000' AND dtl_seq = '13'", WSREC.DBDir).Rows(0)(0)) = 2))
                    OpenPatient(f)
                    Dim sh = Ctl(Of FpSpread)(Ctl(Of Form)(f, "frmDetail2"), "sprSmartCheck").Sheets(0)
                    Assert.Equal({"P0101", "P0401"}, Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, sh.Columns("오류코드").Index).Text).OrderBy(Function(x) x))
                Next
            End Using
        Finally
            WSREC.preCheckUsing = using0
            WSREC.preCheckSite = site0
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
                f.Close()
            Next
            main.Close()
            My_EXECUTE(myCon, $"DELETE FROM pcheckrslt WHERE cl_no = '{Ym}0000'", WSREC.DBDir)
            My_EXECUTE(myCon, $"DELETE FROM chasulist WHERE cl_ym = '{Ym}' AND cl_saup = '01' AND cl_weibgu = '2' AND cl_gubun = 'b' AND cl_chasu = '3'", WSREC.DBDir)
            For Each t In {"gi", "gn"}
                My_EXECUTE(myCon, $"DELETE FROM {t}{GFile} WHERE {t}_chart = '{C}'", "gdisk01")
            Next
        End Try
    End Sub

    ''' <summary>One outpatient statement with a link serial (13): total 15,000, one line of 12,000, no diagnosis.</summary>
    Private Shared Sub MakeClaim(week As String)
        My_EXECUTE(myCon, $"CALL make_claim_tables('gdisk01', '{GFile}')", WSREC.DBDir)
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)
        My_EXECUTE(myCon, "INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_chunggu, cl_symd, cl_eymd, cl_etc3, cl_lock, cl_dc, cl_inuser, cl_indate) " &
                          $" VALUES ('0', '01', '{Ym}', '2', 'e', 'b', '3', '04', '{week}', '0', '{Ym}01', '{Ym}31', '0', '0', '0', 'tester', NOW())", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO gi{GFile} (gi_week, gi_section, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gi_suname, gi_piboname, gi_jungno, gi_jumin, " &
                          " gi_ilsu, gi_naewonil, gi_chong, gi_bon, gi_chung, gi_chongkumak, gi_ilyun, gi_okchk, gi_chymd, gi_teymd, gi_jy, gi_yulaek, gi_sutak, gi_nextilyun) " &
                          $" VALUES ('{week}', '', '01', '2', '{C}', '04', '000', '{Ymd}', 1, '점검환자', '점검환자', '12345678901', '8001011234561', " &
                          $" 1, '06', 15000, 4500, 10500, 15000, '00001', '0', '{Ymd}', '{Ymd}', '1', '9', '40', '13')", "gdisk01")
        My_EXECUTE(myCon, $"INSERT INTO gn{GFile} (gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_yscode, gn_myung, gn_hcode, gn_ycode, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_haesu, gn_yakgu, gn_kumak1, gn_kumak2) " &
                          $" VALUES ('{week}', '', '01', '2', '{C}', '04', '000', '{Ymd}', 1, 1, 'AA154', '재진진찰료', '01', 'AA154', 12000, 1, 1, 12000, '{Ymd}', 1, '1', 12000, 0)", "gdisk01")
    End Sub

    ''' <summary>Opens the claim batch, the patient and the day, as a user double-clicks them.</summary>
    Private Shared Sub OpenPatient(f As frmSimsa)
        For Each g In {"sprChasu", "sprMyungdan", "sprMdsub"}
            Dim spr = Ctl(Of FpSpread)(f, g)
            spr.ActiveSheet.ActiveRowIndex = 0
            f.GetType().GetMethod(g & "_CellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {spr, New CellClickEventArgs(spr.Sheets(0), 0, 1, 0, 0, MouseButtons.Left, False, False)})
            Application.DoEvents()
        Next
        Assert.Equal(C, Ctl(Of Control)(f, "lblChart").Text)
    End Sub
End Class
