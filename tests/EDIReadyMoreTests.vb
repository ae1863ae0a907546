Imports System.IO
Imports System.Reflection
Imports System.Text
Imports braneTec
Imports cspModCommon.modCommon
Imports Xunit

''' <summary>
''' The remaining files of EDI preparation (frmEDIReady): medical-aid flat rate (V090Np), DRG (V092), old versions (V087*),
''' car insurance (C010/C110), Comwel (M010/M020), oriental (H010/K020), and the screens the preparation opens with ShowDialog.
''' The contract (ASDate) and approval number (licenseSeek) checks still refuse, so the code the program calls after them is called directly.
''' </summary>
<Collection("db")>
Public Class EDIReadyMoreTests
    Private Shared ReadOnly KSC As Encoding = Encoding.GetEncoding("ks_c_5601-1987")
    Private Const Ym As String = "202610"

    ''' <summary>
    ''' Picks claim type opt, inpatient/outpatient, western/oriental, batch 1 and October 2026 on the main window, opens the
    ''' screen with the EDI preparation button, sets the claim conditions (EDIReadyJogun) and the send folder (EDIDirSeek), runs body. Claim tables and batch rows are emptied before and after.
    ''' </summary>
    Private Shared Sub WithKind(opt As String, inpatient As Boolean, han As Boolean, body As Action(Of frmChungGu, frmEDIReady))
        Dim main As New frmChungGu
        Dim d As New modChunggu.DBEntri
        Dim clear = Sub()
                        For Each t In {"gi", "gn", "gs", "gc", "ge", "gy", "gt"}
                            My_EXECUTE(myCon, $"DELETE FROM {t}{d.dbGFile}", d.dbGDbName)
                        Next
                        My_EXECUTE(myCon, $"DELETE FROM chasu WHERE chasu_ym = '{Ym}'", WSREC.DBDir)
                        My_EXECUTE(myCon, $"DELETE FROM gh WHERE gh_ymd LIKE '{Ym}%'", WSREC.DBDir)
                        My_EXECUTE(myCon, "DELETE FROM sk WHERE sk_etc1 = 'edimore'", WSREC.DBDir)
                    End Sub
        Using New MessageCloser
            Try
                main.Show()
                Application.DoEvents()
                Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
                Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 10, 1)
                Ctl(Of CheckBox)(main, If(inpatient, "optIb", "optWe")).Checked = True
                Ctl(Of CheckBox)(main, opt).Checked = True
                Ctl(Of CheckBox)(main, "chkHan").Checked = han
                Ctl(Of CheckBox)(main, "chkYang").Checked = Not han
                Ctl(Of TextBox)(main, "txtChasu").Text = "1"
                Ctl(Of TextBox)(main, "txtTitle").Text = "10월 청구"
                Ctl(Of TextBox)(main, "txtChungguNo").Text = ""
                Assert.True(main.Jogun(d))
                My_EXECUTE(myCon, $"CALL make_claim_tables('{d.dbGDbName}', '{d.dbGFile}')", WSREC.DBDir)
                TableExist(myCon, "", WSREC.DBDir, "chasu", True)
                clear()
                Ctl(Of Button)(main, "btnEDIReady").PerformClick()
                Application.DoEvents()
                Ctl(Of TextBox)(main, "txtSiteID").Text = "10100001"
                Dim f = Application.OpenForms.OfType(Of frmEDIReady)().Single()
                Assert.True(main.EDIReadyJogun(f.deR, True, False))
                ' The agency's claim program (its stand-in, placed by scripts/place-standins.sh) is found at c:\hira and gets the send folder.
                Assert.True(modChunggu.EDIDirSeek(f.deR.dbYm))
                For Each x In Directory.GetFiles(modChunggu.EDISendDir)
                    File.Delete(x)
                Next
                body(main, f)
            Finally
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
                    f.Close()
                Next
                main.Close()
                If d.dbGFile IsNot Nothing Then clear()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' One patient's claim (C0001 홍길동): statement (gi), diagnosis (gs), treatment lines (gn), prescriptions (ge), claim totals (gt).
    ''' yuhyung 04 insurance / 05 medical aid / 07 car insurance / 08 Comwel; sutak is the claim form kind (40, 50, 70, 80 likewise).
    ''' </summary>
    Private Shared Sub Patient(d As modChunggu.DBEntri, yuhyung As String, sutak As String, Optional saupkiho As String = "0", Optional ver As String = "",
                               Optional doctorDays As Boolean = True)
        Dim k = $"'{d.dbWeek}', '0', '{d.dbSaup}', '{d.dbWeibgu}', 'C0001', '{yuhyung}', '{If(d.dbWeibgu = "1", "2", "1")}', '20261005'"
        My_EXECUTE(myCon, $"INSERT INTO gi{d.dbGFile} (gi_week, gi_section, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,
                    gi_jy, gi_yulaek, gi_sutak, gi_saupkiho, gi_jungno, gi_piboname, gi_suname, gi_jumin, gi_ilsu, gi_kigan, gi_chymd, gi_ibymd,
                    gi_naewonil, gi_chong, gi_bon, gi_chung, gi_chongkumak, gi_jabokiho, gi_acceptno)
                   VALUES ({k}, 1, '9', '0', '{sutak}', '{saupkiho}', '12345678901', '김보험', '홍길동', '8001011234567', 1, 1, '20261005', '20261005',
                    '0000100000000000000000000000000', 15000, 4500, 10500, 15000, '{saupkiho}', 'A123456789')", d.dbGDbName)
        My_EXECUTE(myCon, $"INSERT INTO gs{d.dbGFile} (gs_week, gs_section, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup,
                    gs_skgubun, gs_skcode, gs_kwamok, gs_ymd)
                   VALUES ({k}, 1, 1, '1', 'J00.0', '01', '20261005')", d.dbGDbName)
        My_EXECUTE(myCon, $"INSERT INTO gn{d.dbGFile} (gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup,
                    gn_hcode, gn_mcode, gn_ehcode, gn_emcode, gn_yakgu, gn_ycode, gn_yscode, gn_myung, gn_danga, gn_ilto, gn_haesu, gn_toyak, gn_chongto, gn_kumak, gn_ymd, gn_saupkiho)
                   VALUES ({k}, 1, 1, '01', '01', '01', '01', '1', 'AA154', 'AA154', '초진진찰료', 15000, 1, 1, 1, 1, 15000, '20261005', '{saupkiho}')", d.dbGDbName)
        My_EXECUTE(myCon, $"INSERT INTO gt{d.dbGFile} (gt_week, gt_saup, gt_weibgu, gt_sutak, gt_saupkiho, gt_yulcnt, gt_yulchong, gt_yulbon, gt_yulchung, gt_chongkumak, gt_version)
                   VALUES ('{d.dbWeek}', '{d.dbSaup}', '{d.dbWeibgu}', '{sutak}', '{saupkiho}', 1, 15000, 4500, 10500, 15000, '{ver}')", d.dbGDbName)
        ' diagnosis name (written in Comwel M020.2)
        My_EXECUTE(myCon, "INSERT INTO sk (sk_kormyung, sk_code, sk_ymd, sk_chcode, sk_etc1) VALUES ('급성 비인두염', 'J00.0', '20200101', 'J000', 'edimore')", WSREC.DBDir)
        ' oriental doctor's Saturday/holiday work (gh_movesu 5) and the car-insurance doctor's working day (8)
        If doctorDays Then My_EXECUTE(myCon, $"INSERT INTO gh (gh_saup, gh_ymd, gh_doctor, gh_movesu) VALUES ('{d.dbSaup}', '{Ym}03', '1', '5'), ('{d.dbSaup}', '{Ym}05', '1', '8')", WSREC.DBDir)
    End Sub

    Private Shared Function SendFile(name As String) As String
        Return Path.Combine(modChunggu.EDISendDir, name)
    End Function

    ''' <summary>
    ''' Calls the file builder (arguments: SAMVersion, care number 12345678, ediEnding, chasuRecord for Comwel) and returns whether it reached the end (ediEnding).
    ''' </summary>
    Private Shared Function Build(f As frmEDIReady, method As String, ver As String) As Boolean
        Dim m = GetType(frmEDIReady).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim args = m.GetParameters().Select(Function(p) If(p.Name = "SAMVersion", CObj(ver), If(p.Name = "Yoyangkiho", CObj("12345678"),
                      If(p.ParameterType.GetElementType() Is GetType(Boolean), CObj(False), Activator.CreateInstance(p.ParameterType.GetElementType()))))).ToArray()
        m.Invoke(f, args)
        Return CBool(args(Array.FindIndex(m.GetParameters(), Function(p) p.Name = "ediEnding")))
    End Function

    ''' <summary>
    ''' Builds the files for one patient and checks by bytes the header record (claim no, form, care number) and the name and resident number of the patient record.
    ''' </summary>
    Private Shared Sub BuildOne(opt As String, inpatient As Boolean, han As Boolean, method As String, ver As String, sutak As String,
                                headFile As String, head As String, patFile As String, patRec As Integer, nameAt As Integer, juminAt As Integer)
        WithKind(opt, inpatient, han,
            Sub(main, f)
                Patient(f.deR, f.deR.dbSYuhyung, sutak, If(sutak = "70", "0100001", "0"), ver)
                Assert.True(Build(f, method, ver), String.Join(" / ", MessageCloser.Texts))
                Assert.Equal(head, Field(Records(SendFile(headFile))(0), 0, KSC.GetByteCount(head)))
                Dim a = Records(SendFile(patFile))(patRec)
                Assert.Equal("홍길동" & Space(14), Field(a, nameAt, 20))
                Assert.Equal("8001011234567", Field(a, juminAt, 13))
                ' The claim number stays in the batch table.
                Assert.Equal("1", My_SELECT(myCon, $"SELECT chasu_chungno FROM chasu WHERE chasu_ym = '{Ym}'", WSREC.DBDir).Rows(0)(0).ToString())
            End Sub)
    End Sub

    ''' <summary>Medical-aid flat rate (psychiatry, dialysis), DRG, and old-version (V087) health insurance: H010 header and detail files.</summary>
    <Theory>
    <InlineData("optNpboho", True, "V090NpReady", "091", "50", "H010", "0910912026100001H011123456781", "H040.1", 0, 108, 128)>
    <InlineData("optTusuk", False, "V090NpReady", "091", "50", "H010", "0910912026100001H011123456781  05 H", "H040.1", 0, 108, 128)>
    <InlineData("optDrg", True, "V092DrgReady", "092", "40", "H010", "092092202610D001H010123456781", "D020.1", 0, 113, 133)>
    <InlineData("optBohum", False, "V087Ready", "087", "40", "2026100001.ghp", "0910912026100001H010123456781", "2026100001.ghp", 1, 105, 125)>
    <InlineData("optTusuk", False, "V087NpReady", "087", "50", "H010", "0870872026100001H011123456781", "H040.1", 0, 108, 128)>
    <InlineData("optDrg", True, "V087DrgReady", "087", "40", "H010", "087087202610D001H010123456781", "D020.1", 0, 95, 115)>
    Public Sub Medical_aid_DRG_and_V087_files_carry_the_claim_and_the_patient(opt As String, inpatient As Boolean, method As String, ver As String, sutak As String,
                                                                            headFile As String, head As String, patFile As String, patRec As Integer, nameAt As Integer, juminAt As Integer)
        BuildOne(opt, inpatient, False, method, ver, sutak, headFile, head, patFile, patRec, nameAt, juminAt)
    End Sub

    ''' <summary>Car insurance: C010 header and C110 (western: one .car file, oriental: C110.1~4).</summary>
    <Theory>
    <InlineData(False, "V020JaboReady", "020", "202610000199.car", "020020  2026100001C01012345678", "202610000199.car", 1, 99, 119)>
    <InlineData(False, "V010JaboReady", "010", "20261000010100001.car", "010010012026100001C01012345678", "20261000010100001.car", 1, 99, 119)>
    <InlineData(True, "V020JaboReady_Han", "020", "C010", "020020  2026100001C01012345678", "C110.1", 0, 97, 117)>
    <InlineData(True, "V010JaboReady_Han", "010", "C010", "010010012026100001C01012345678", "C110.1", 0, 97, 117)>
    Public Sub Car_insurance_files_carry_the_claim_and_the_patient(han As Boolean, method As String, ver As String,
                                                                 headFile As String, head As String, patFile As String, patRec As Integer, nameAt As Integer, juminAt As Integer)
        BuildOne("optJabo", False, han, method, ver, "70", headFile, head, patFile, patRec, nameAt, juminAt)
    End Sub

    ''' <summary>
    ''' Oriental car insurance, additional claim (추가청구): C110.1 keeps its 2-place reason field, so the name stays at 97, and the
    ''' batch list shows the claim date, the insurance kind and the insurer under their headers (9 청구일자, 10 보험유형, 11 자보기호).
    ''' </summary>
    <Fact>
    Public Sub Car_insurance_additional_claim_keeps_its_layout_and_lists_the_insurer()
        WithKind("optJabo", False, True,
            Sub(main, f)
                Patient(f.deR, f.deR.dbSYuhyung, "70", "0100001", "010")
                f.deR.dbChunggu = 2
                Assert.True(Build(f, "V010JaboReady_Han", "010"), String.Join(" / ", MessageCloser.Texts))
                Assert.Equal("홍길동" & Space(14), Field(Records(SendFile("C110.1"))(0), 97, 20))
                Assert.True(f.EDIChasuLoad(Ym))
                Dim s = Ctl(Of FarPoint.Win.Spread.FpSpread)(f, "sprChasuList").Sheets(0)
                Assert.Equal(Format(Val(f.deR.dbCymd), "0000-00-00") & " 자보 " & modChunggu.brNameSeek("090100001"),
                             s.Cells(0, 9).Text & " " & s.Cells(0, 10).Text & " " & s.Cells(0, 11).Text)
            End Sub)
    End Sub

    ''' <summary>Oriental health insurance: H010 header and K020 details (made only with an oriental doctor's Saturday/holiday work).</summary>
    <Theory>
    <InlineData("V087Ready_Han", "0910912026100001H010123456781")>
    <InlineData("V561Ready_Han", "5615612026100001H010123456781")>
    Public Sub Hanbang_files_carry_the_claim_and_the_patient(method As String, head As String)
        BuildOne("optBohum", False, True, method, "091", "40", "H010", head, "K020.1", 0, 104, 124)
    End Sub

    ''' <summary>Oriental K020.3 of a claim totalled before version 087: a negative amount is right-aligned in its 10 places ("     -1500").</summary>
    <Fact>
    Public Sub Hanbang_old_version_line_with_a_negative_amount_keeps_all_its_digits()
        WithKind("optBohum", False, True,
            Sub(main, f)
                Patient(f.deR, "04", "40", ver:="086")
                My_EXECUTE(myCon, $"UPDATE gn{f.deR.dbGFile} SET gn_kumak = -1500", f.deR.dbGDbName)
                Assert.True(Build(f, "V087Ready_Han", "091"), String.Join(" / ", MessageCloser.Texts))
                Assert.Contains("     -1500", KSC.GetString(Records(SendFile("K020.3"))(0)))
            End Sub)
    End Sub

    ''' <summary>
    ''' Comwel M010/M020 (western) and M010/M021 (oriental). Outpatient counts and amounts are right-aligned like the other fields (field 2),
    ''' the treatment lines' (M020.3) calculation kind takes one place even when empty. Oriental looks the diagnosis name up in sk.
    ''' </summary>
    <Theory>
    <InlineData(False, "M020.1")>
    <InlineData(True, "M021.1")>
    Public Sub Industrial_accident_files_carry_the_claim_and_the_patient(han As Boolean, patFile As String)
        BuildOne("optSanjae", False, han, If(han, "V071SanjaeReady_Han", "V071SanjaeReady"), "071", "80", "M010.1",
                 "0720722026100001M1101234567210", patFile, 0, 52, 112)
        If han Then Return
        WithKind("optSanjae", False, False,
            Sub(main, f)
                Patient(f.deR, "08", "80")
                Assert.True(Build(f, "V071SanjaeReady", "071"))
                Dim h = Records(SendFile("M010.1"))(0)
                Assert.Equal("1     0           0" & "2     1       10500", Field(h, 44, 38))
                Assert.Equal("000001500000", Field(Records(SendFile("M020.3"))(0), 120, 12))
            End Sub)
    End Sub

    ''' <summary>
    ''' A screen opened with ShowDialog: sets a timer before calling open, finds the opened T, does act and closes it.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(act As Action(Of T), open As Action)
        Dim found = False, err As Exception = Nothing
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                     If f Is Nothing Then Return
                                     tmr.Stop()
                                     found = True
                                     Try
                                         act(f)
                                     Catch ex As Exception
                                         err = ex
                                     Finally
                                         f.Close()
                                     End Try
                                 End Sub
            tmr.Start()
            open()
        End Using
        Assert.True(found, GetType(T).Name & " 이 열리지 않았습니다.")
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>
    ''' Comwel inpatient: nursing beds and staff written per month through the preparation screen's nursing button (cmdCareIlsu) show in Comwel M010.2.
    ''' </summary>
    <Fact>
    Public Sub Care_beds_entered_on_the_care_screen_go_into_M010_2()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' Korean date format as in the host (the nursing screen saves dates as strings)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ko-KR")
        Try
            WithKind("optSanjae", True, False,
                Sub(main, f)
                    My_EXECUTE(myCon, $"DELETE FROM careilsu WHERE ci_key = '{Ym}'", WSREC.DBDir)
                    Dim btn = Ctl(Of Button)(f, "cmdCareIlsu")
                    Assert.True(btn.Visible)
                    OnDialog(Of frmEDICareIlsu)(
                        Sub(c)
                            Ctl(Of DateTimePicker)(c, "dtpSymd").Value = New Date(2026, 10, 1)
                            Ctl(Of DateTimePicker)(c, "dtpEymd").Value = New Date(2026, 10, 31)
                            Ctl(Of ComboBox)(c, "cmbNurseGrade").SelectedIndex = 0
                            Ctl(Of ComboBox)(c, "cmbCarePercent").SelectedIndex = 0
                            Ctl(Of Control)(c, "txtBedCount").Text = "10"
                            Ctl(Of Control)(c, "txtPersons").Text = "2"
                            Ctl(Of Button)(c, "btnSave").PerformClick()
                        End Sub, AddressOf btn.PerformClick)
                    Try
                        Patient(f.deR, "08", "80")
                        Assert.True(Build(f, "V071SanjaeReady", "071"), String.Join(" / ", MessageCloser.Texts))
                        Dim r = Records(SendFile("M010.2"))(0)
                        Assert.Equal("2026100001" & "2026100120261031" & "1" & "1" & "0010" & "0002", Field(r, 0, 36))
                    Finally
                        My_EXECUTE(myCon, $"DELETE FROM careilsu WHERE ci_key = '{Ym}'", WSREC.DBDir)
                    End Try
                End Sub)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>
    ''' Oriental outpatient: an oriental doctor written as working on Saturday in the screen that the doctor-work button (cmdGh, 5) opens
    ''' makes the oriental file (V087Ready_Han) with that work.
    ''' </summary>
    <Fact>
    Public Sub Doctor_saturday_work_from_the_PT_screen_lets_the_hanbang_file_build()
        WithKind("optBohum", False, True,
            Sub(main, f)
                My_EXECUTE(myCon, "INSERT INTO doctor (doctor_saup, doctor_code, doctor_name, doctor_jungji, doctor_ymd, doctor_kwamok) VALUES ('01', 'EDIM', '한의사', '', '20200101', '80')", WSREC.DBDir)
                Try
                    Dim btn = Ctl(Of Button)(f, "cmdGh")
                    Assert.Equal("5", btn.Tag.ToString())
                    btn.PerformClick()
                    Application.DoEvents()
                    Dim pt = Application.OpenForms.OfType(Of frmPT)().Single()
                    Ctl(Of Control)(pt, "txtYmd").Text = "2026-10-03"
                    Ctl(Of Control)(pt, "txtInwon").Text = "1"
                    Ctl(Of Button)(pt, "cmdSave").PerformClick()
                    pt.Close()
                    Assert.Equal("1 5", String.Join(" ", My_SELECT(myCon, $"SELECT gh_doctor, gh_movesu FROM gh WHERE gh_ymd = '{Ym}03'", WSREC.DBDir).Rows(0).ItemArray))

                    Patient(f.deR, "04", "40", doctorDays:=False)
                    Assert.True(Build(f, "V087Ready_Han", "091"), String.Join(" / ", MessageCloser.Texts))
                    Assert.True(File.Exists(SendFile("K020.1")))
                Finally
                    My_EXECUTE(myCon, "DELETE FROM doctor WHERE doctor_code = 'EDIM'", WSREC.DBDir)
                End Try
            End Sub)
    End Sub
End Class
