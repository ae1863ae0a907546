Imports System.IO
Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' EDI send and receive (frmEDI): by the main window's EDI menu codes, moving to the send folder, reading received SAM files (KS C 5601, fixed width), result screens.
''' Received files are made as this month's receipts (the result screens open this month). Claim number yyyyMM8801, receipts 88000xx.
''' </summary>
<Collection("db")>
Public Class EDITests
    Private Shared ReadOnly KS As Text.Encoding = Text.Encoding.GetEncoding("ks_c_5601-1987")
    Private Shared ReadOnly Ym As String = Format(Today, "yyyyMM")
    Private Shared ReadOnly Ymd As String = Format(Today, "yyyyMMdd")
    Private Shared ReadOnly ChungguNo As String = Ym & "8801"
    Private Shared ReadOnly GFile As String = "eb1" & Ym

    ''' <summary>Folder of received files (setting EdiAcceptDir, under the program folder).</summary>
    Private Shared ReadOnly Property RecvDir As String
        Get
            Dim d = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HIRAEDI", "RECEIVE")
            Directory.CreateDirectory(d)
            Return d
        End Get
    End Property

    ''' <summary>Pads fixed-width fields to their KS C 5601 byte widths and joins them into one line (value, width, value, width ...).</summary>
    Private Shared Function Rec(ParamArray f() As Object) As String
        Dim sb As New Text.StringBuilder
        For i = 0 To f.Length - 1 Step 2
            Dim s = CStr(f(i))
            sb.Append(s).Append(" "c, CInt(f(i + 1)) - KS.GetByteCount(s))
        Next
        Return sb.ToString()
    End Function

    Private Shared Sub WriteSam(name As String, ParamArray lines() As String)
        File.WriteAllLines(Path.Combine(RecvDir, name), lines, KS)
    End Sub

    Private Shared Function Rows(sql As String) As DataTable
        Return My_SELECT(myCon, sql, WSREC.DBDir)
    End Function

    Private Shared Sub Cleanup()
        TableCreate(myCon, "", WSREC.DBDir, New String() {"chasu", "f0101", "f0102", "f0103", "f0201", "f0202", "f0203", "f0601", "f0602", "f0603", "f0604", "n0101", "n0102", "n0103"})
        My_EXECUTE(myCon, $"DELETE FROM chasu WHERE chasu_ym = '{Ym}' AND chasu_chungno IN (8801, 8802)", WSREC.DBDir)
        My_EXECUTE(myCon, "DELETE FROM f0101 WHERE f0101_chamgo LIKE '%EDITEST%'", WSREC.DBDir)
        My_EXECUTE(myCon, "DELETE FROM f0102 WHERE f0102_jupnum LIKE '88000%'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM f0103 WHERE f0103_chnum = '{ChungguNo}'", WSREC.DBDir)
        For Each t In {"f0201", "f0601"}
            My_EXECUTE(myCon, $"DELETE FROM {t} WHERE {t}_chamgo LIKE '%EDITEST%'", WSREC.DBDir)
        Next
        For Each t In {"f0202", "f0602", "f0203", "f0603", "f0604"}
            My_EXECUTE(myCon, $"DELETE FROM {t} WHERE {t}_jupnum LIKE '88000%'", WSREC.DBDir)
        Next
        My_EXECUTE(myCon, "DELETE FROM n0101 WHERE n0101_acnumber LIKE '88000%'", WSREC.DBDir)
        My_EXECUTE(myCon, "DELETE FROM n0102 WHERE n0102_acnumber LIKE '88000%'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM n0103 WHERE n0103_chungguno = '{ChungguNo}'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DROP TABLE IF EXISTS gi{GFile}", "gdisk01")
        For Each f In Directory.GetFiles(RecvDir)
            File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' One outpatient run (first batch) with a health-insurance claim (yyyyMM8801) and a medical-aid claim
    ''' (yyyyMM8802) in the same statement table, one statement each.
    ''' </summary>
    Private Shared Sub MakeClaim()
        Cleanup()
        My_EXECUTE(myCon, $"CALL make_claim_tables('gdisk01', '{GFile}')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO chasu (chasu_ym, chasu_chungno, chasu_saup, chasu_weibgu, chasu_gubun, chasu_sde, chasu_chasu, chasu_han, chasu_week)
            VALUES ('{Ym}', 8801, '01', '2', 'b', 'e', '1', 'N', '0')", WSREC.DBDir)
        My_EXECUTE(myCon, $"UPDATE chasu SET chasu_chamgo = '건강보험' WHERE chasu_ym = '{Ym}' AND chasu_chungno = 8801;
            INSERT INTO chasu (chasu_ym, chasu_chungno, chasu_saup, chasu_weibgu, chasu_gubun, chasu_sde, chasu_chasu, chasu_han, chasu_week, chasu_chamgo)
            VALUES ('{Ym}', 8802, '01', '2', 'b', 'e', '1', 'N', '0', '의료급여')", WSREC.DBDir)
        My_EXECUTE(myCon, $"INSERT INTO gi{GFile} (gi_saup, gi_weibgu, gi_week, gi_chart, gi_yuhyung, gi_ilyun) VALUES ('01', '2', '0', '00000888', '04', '00001'), ('01', '2', '0', '00000889', '05', '00001')", "gdisk01")
    End Sub

    ''' <summary>Opens the main window and picks the receiving agency (HIRA or car insurance).</summary>
    Private Shared Function OpenMain(Optional jabo As Boolean = False) As frmChungGu
        Dim f As New frmChungGu
        f.Show()
        Application.DoEvents()
        Ctl(Of CheckBox)(f, "optEDIHira").Checked = Not jabo
        Ctl(Of CheckBox)(f, "OptEDIJabo").Checked = jabo
        Return f
    End Function

    ''' <summary>Presses the EDI menu item of that code (the Click of the item the menu shows).</summary>
    Private Shared Sub EDIMenu(main As frmChungGu, code As Long)
        Dim btn = Ctl(Of DevComponents.DotNetBar.ButtonX)(main, If(code >= 9000, "btnEDISanjae", "btnEDI"))
        Dim it = btn.SubItems("mnu" & code)
        GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(it, Nothing)
        Application.DoEvents()
    End Sub

    Private Shared Function Opened(name As String) As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = name)
    End Function

    Private Shared Sub CloseAll(main As frmChungGu)
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
            f.Close()
        Next
        main.Close()
    End Sub

    ''' <summary>F010 receipt: header, receipts and return reasons into f0101..f0103, receipt numbers into the batches and their own claims' statements, shown on the receipt screen.</summary>
    <Fact>
    Public Sub Receipt_F010_is_read_into_f010_tables_and_the_claim_batch()
        MakeClaim()
        WriteSam("F010.1", Rec("061", 3, "1", 1, Ymd, 8, "F010", 4, "12345678", 8, "EDITEST 접수증", 100))
        WriteSam("F010.2", Rec("1", 1, Ymd, 8, "7AT", 3, "8800001", 7, "4", 1, ChungguNo, 12, "", 8, "1", 1, "000001", 6, "0000012345", 10),
                 Rec("1", 1, Ymd, 8, "7AT", 3, "8800004", 7, "5", 1, Ym & "8802", 12, "", 8, "1", 1, "000001", 6, "0000054321", 10))
        WriteSam("F010.3", Rec("1", 1, Ymd, 8, ChungguNo, 12, "1", 5, "주민번호 오류", 70, "비고", 35))
        Dim main = OpenMain()
        Using New MessageCloser
            EDIMenu(main, 3401)
            Dim f0102 = Rows("SELECT * FROM f0102 WHERE f0102_jupnum = '8800001'")
            Assert.Equal(1, f0102.Rows.Count)
            Assert.Equal(ChungguNo, f0102.Rows(0)("f0102_chnum"))
            Assert.Equal("12345678", f0102.Rows(0)("f0102_yoyangnum"))
            Assert.Equal(12345.0, CDbl(f0102.Rows(0)("f0102_chungkumak")))
            Assert.Equal("주민번호 오류", Rows($"SELECT f0103_bsayu FROM f0103 WHERE f0103_chnum = '{ChungguNo}'").Rows(0)(0))
            Dim ch = Rows($"SELECT chasu_acnumber, chasu_acddate FROM chasu WHERE chasu_ym = '{Ym}' AND chasu_chungno = 8801").Rows(0)
            Assert.Equal("8800001", ch("chasu_acnumber"))
            Assert.Equal(Ymd, ch("chasu_acddate"))
            ' Each claim's statements get that claim's receipt number.
            Dim gi = My_SELECT(myCon, $"SELECT gi_yuhyung, gi_jupsuno FROM gi{GFile} ORDER BY gi_yuhyung", "gdisk01")
            Assert.Equal({"8800001", "8800004"}, gi.Rows.Cast(Of DataRow).Select(Function(r) r("gi_jupsuno").ToString()))
            Assert.False(File.Exists(Path.Combine(RecvDir, "F010.2")))
            Dim acc = Opened("frmEDIAccept")
            Assert.NotNull(acc)
            Dim spr = Ctl(Of FpSpread)(acc, "sprF2").Sheets(0)
            Assert.Contains("8800001", Enumerable.Range(0, spr.RowCount).Select(Function(r) Enumerable.Range(0, spr.ColumnCount).Select(Function(c) spr.Cells(r, c).Text)).SelectMany(Function(x) x))
        End Using
        CloseAll(main)
        Cleanup()
    End Sub
    ''' <summary>n zero amounts (10 digits each).</summary>
    Private Shared Function Zeros(n As Integer) As String
        Return String.Concat(Enumerable.Repeat("0000000000", n))
    End Function

    ''' <summary>
    ''' Review notice (version 092): header (.1) into f0201/f0601, statements (.2) into f0202/f0602, shown on that code's review screen.
    ''' </summary>
    <Theory>
    <InlineData("F020", 3402, "frmEDIBohumSimsa")>
    <InlineData("F060", 3403, "frmEDIBohoSimsa")>
    Public Sub Review_result_is_read_and_shown_by_its_menu_code(seosik As String, code As Long, screen As String)
        MakeClaim()
        Dim t = "f0" & Mid(seosik, 3, 1) & "0"
        Dim key = Rec("2026A001", 8, "8800002", 7, "00001", 5, "001", 3, ChungguNo, 10, "00001", 5, "홍길동", 20)
        WriteSam(seosik & ".1", Rec("092", 3, "2026A001", 8, seosik, 4, Ymd, 8, "12345678", 8, "01", 2, "8800002", 7, "00001", 5, "001", 3,
                                    ChungguNo, 10, Ymd & Ymd, 16, If(seosik = "F020", "4", ""), If(seosik = "F020", 1, 0), "심사1팀", 35, "1조", 35, "김담당", 35, "0331234567", 20, "EDITEST", 20))
        If seosik = "F020" Then
            ' Site code(11) refunds..(8x10) care type(2) duty injury(1) card number(20) claimed amounts(22x10, third is the total) type(1) reviewed amounts(22x10) counts and days
            WriteSam("F020.2", key & Rec("12345678901", 11) & Zeros(8) & Rec("2", 2, "0", 1, "", 20) & Zeros(2) & "0000020000" & Zeros(19) & "1" & Zeros(22) &
                     Rec("01", 2, "00", 2, "00", 2, "00", 2, "001", 3, "000", 3, "000", 3, Ymd, 8, "01", 2, "", 4, "", 6, "비고", 10))
        Else
            ' Site code(8) householder(20) coverage(1) care type(2) resident number(13) duty injury(1) type(2) detail(35) copay type(4) claimed amounts(18x10, first is the total) type(1) reviewed amounts(29x10)
            WriteSam("F060.2", key & Rec("12345678", 8, "홍부모", 20, "1", 1, "2", 2, "", 13, "0", 1, "05", 2, "", 35, "M001", 4) & "0000020000" & Zeros(17) & "1" & Zeros(29) &
                     Rec("001", 3, "000", 3, "000", 3, "000", 3, Ymd, 8, "01", 2, "", 4, "", 6, "비고", 10))
            ' Statement amounts (.4): counts and amounts of 6/12 places; the adjusted amount follows its count (733).
            WriteSam("F060.4", Left(key, 33) & "1" & New String("0"c, 698) & "000001" & "000000012345" & New String("0"c, 50))
        End If
        ' Two adjustments (.3) of one line: numbered 1 and 2, the second does not replace the first.
        Dim adj = Function(sayu As String) Left(key, 38) & Rec("0001", 4, "1", 1, "", 9) & New String("0"c, 51) & Rec(sayu, 2, "", 4) & "0000001000" & Rec("", 2, "조정", 10)
        WriteSam(seosik & ".3", adj("A1"), adj("B2"))
        Dim main = OpenMain()
        Using New MessageCloser
            EDIMenu(main, code)
            Dim head = Rows($"SELECT * FROM {t}1 WHERE {t}1_schasu = '2026A001' AND {t}1_chamgo LIKE '%EDITEST%'")
            Assert.Equal(1, head.Rows.Count)
            Assert.Equal("8800002", head.Rows(0)($"{t}1_jupnum"))
            Assert.Equal(ChungguNo, head.Rows(0)($"{t}1_cnum"))
            Assert.Equal(Ymd, head.Rows(0)($"{t}1_tymd"))
            Dim det = Rows($"SELECT * FROM {t}2 WHERE {t}2_jupnum = '8800002'")
            Assert.Equal(1, det.Rows.Count)
            Assert.Equal("홍길동", det.Rows(0)($"{t}2_suname"))
            Assert.Equal(20000.0, CDbl(det.Rows(0)($"{t}2_cchongkumak")))
            Assert.Equal({1.0, 2.0}, Rows($"SELECT {t}3_dup FROM {t}3 WHERE {t}3_jupnum = '8800002' ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))))
            If seosik = "F060" Then Assert.Equal(12345.0, CDbl(Rows("SELECT f0604_jchongsogae FROM f0604 WHERE f0604_jupnum = '8800002'").Rows(0)(0)))
            Dim f = Opened(screen)
            Assert.NotNull(f)
            Dim spr = Ctl(Of FpSpread)(f, "sprF1").Sheets(0)
            Assert.Equal(1, spr.RowCount)
            Assert.Equal("8800002", spr.Cells(0, 0).Text)
        End Using
        CloseAll(main)
        Cleanup()
    End Sub
    ''' <summary>An F0606 cut record of a review of a version before 060: its 3-digit cut number stands apart from the count that follows.</summary>
    <Fact>
    Public Sub Old_review_cut_record_keeps_its_cut_number()
        TableCreate(myCon, "", WSREC.DBDir, New String() {"f0606"})
        WriteSam("F060.1", Rec("059", 3, "2026A002", 8, "F060", 4, Ymd, 8, "12345678", 8, "01", 2, "EDITEST", 20))
        ' Batch(8) receipt(7) index(5) serial(5) gubun(13) cut number(3) count(2) reason(10) remark
        WriteSam("F060.6", Rec("2026A002", 8, "8800003", 7, "00001", 5, "00001", 5, "", 13, "123", 3, "45", 2, "0000000100", 10, "비고", 10))
        Dim main = OpenMain()
        Try
            Using New MessageCloser
                EDIMenu(main, 3403)
                Dim cut = Rows("SELECT f0606_julnum, f0606_sayu FROM f0606 WHERE f0606_jupnum = '8800003'")
                Assert.Equal("123|45", String.Join("|", cut.Rows(0).ItemArray))
            End Using
        Finally
            CloseAll(main)
            My_EXECUTE(myCon, "DELETE FROM f0606 WHERE f0606_jupnum = '8800003'", WSREC.DBDir)
            Cleanup()
        End Try
    End Sub
    ''' <summary>Car-insurance N010 receipt (version 011): into n0101..n0103, receipt number into the batch, shown on the car-insurance receipt screen.</summary>
    <Fact>
    Public Sub Car_insurance_receipt_N010_is_read_into_n010_tables()
        MakeClaim()
        WriteSam("N010.1", Rec("011", 3, "1", 1, Ymd, 8, "N010", 4, "12345678", 8, "8800003", 7, ChungguNo, 12, "EDITEST", 20))
        WriteSam("N010.2", Rec("1", 1, Ymd, 8, "7AT", 3, "8800003", 7, "4", 1, ChungguNo, 12, "10", 2, "12345678", 8, "1", 1, "000001", 6, "000000054321", 12, Ym, 6, "0", 1))
        WriteSam("N010.3", Rec("1", 1, Ymd, 8, "8800003", 7, ChungguNo, 12, "00001", 5, "보험사 확인 필요", 70, "", 35))
        Dim main = OpenMain(jabo:=True)
        Using New MessageCloser
            EDIMenu(main, 5401)
            Dim n1 = Rows("SELECT * FROM n0101 WHERE n0101_acnumber = '8800003'")
            Assert.Equal(1, n1.Rows.Count)
            Assert.Equal("10", n1.Rows(0)("n0101_jabokiho"))
            Dim n2 = Rows("SELECT * FROM n0102 WHERE n0102_acnumber = '8800003'")
            Assert.Equal(1, n2.Rows.Count)
            Assert.Equal(54321.0, CDbl(n2.Rows(0)("n0102_chungkumak")))
            ' The site code comes from the header (n0101) and the insurer code from the receipt line, through the version lookups.
            Assert.Equal("12345678", n2.Rows(0)("n0102_yoyangkiho"))
            Dim n3 = Rows($"SELECT n0103_sayu, n0103_jabokiho FROM n0103 WHERE n0103_chungguno = '{ChungguNo}'").Rows(0)
            Assert.Equal("보험사 확인 필요", n3(0))
            Assert.Equal("10", n3(1))
            Assert.Equal("8800003", Rows($"SELECT chasu_acnumber FROM chasu WHERE chasu_ym = '{Ym}' AND chasu_chungno = 8801").Rows(0)(0))
            Dim f = Opened("frmEDICARAccept")
            Assert.NotNull(f)
            Dim spr = Ctl(Of FpSpread)(f, "sprN2").Sheets(0)
            Assert.Contains("8800003", Enumerable.Range(0, spr.RowCount).SelectMany(Function(r) Enumerable.Range(0, spr.ColumnCount).Select(Function(c) spr.Cells(r, c).Text)))
        End Using
        CloseAll(main)
        Cleanup()
    End Sub
    ''' <summary>Points the send folder setting (EdiSendDir) at a temporary VAN folder and makes two SAM files and one file that stays.</summary>
    Private Shared Function SendSetup(ByRef samDir As String, ByRef sendDir As String) As String
        samDir = Path.Combine(BasePath, "HIRAEDI", "SEND")
        Dim kt = Path.Combine(Path.GetTempPath(), "editest_kt")
        If Directory.Exists(kt) Then Directory.Delete(kt, True)
        sendDir = Path.Combine(kt, "TR", "GEN_IN")
        Directory.CreateDirectory(sendDir)
        Directory.CreateDirectory(samDir)
        File.WriteAllText(Path.Combine(sendDir, "old.txt"), "지난 송신")
        File.WriteAllText(Path.Combine(samDir, "H010EDITEST.1"), "H010", KS)
        File.WriteAllText(Path.Combine(samDir, "K020EDITEST.1"), "K020", KS)
        File.WriteAllText(Path.Combine(samDir, "keep.txt"), "keep")
        WSREC.EdiSendDir = kt & "\TR\GEN_IN\"
        Return kt
    End Function

    Private Shared Sub SendCleanup(samDir As String, kt As String)
        For Each f In Directory.GetFiles(samDir, "*EDITEST.1", SearchOption.AllDirectories).Concat({Path.Combine(samDir, "keep.txt")})
            File.Delete(f)
        Next
        Directory.Delete(kt, True)
    End Sub

    ''' <summary>
    ''' Conversion (3101, VAN): the SAM files move to the client's send folder (the last send is cleared), a copy stays
    ''' in backup\yyyyMM, and the client's converter (ui\bin\sndmap.exe, the stand-in) starts and lists them.
    ''' </summary>
    <Fact>
    Public Sub Convert_3101_moves_the_SAM_files_to_the_send_folder_and_starts_the_client()
        Dim samDir = "", sendDir = ""
        Dim saved = WSREC.EdiSendDir
        Dim kt = SendSetup(samDir, sendDir)
        Directory.CreateDirectory(Path.Combine(kt, "ui", "bin"))
        File.Copy(Path.Combine(BasePath, "KTEDI", "ui", "bin", "sndmap.exe"), Path.Combine(kt, "ui", "bin", "sndmap.exe"))
        Dim main = OpenMain()
        Try
            Using closer As New MessageCloser
                EDIMenu(main, 3101)
                Dim sent = Directory.GetFiles(sendDir).Select(Function(x) Path.GetFileName(x)).ToList()
                Assert.Contains("H010EDITEST.1", sent)
                Assert.Contains("K020EDITEST.1", sent)
                Assert.DoesNotContain("old.txt", sent)
                Assert.False(File.Exists(Path.Combine(samDir, "H010EDITEST.1")))
                Assert.True(File.Exists(Path.Combine(samDir, "keep.txt")))
                Assert.Equal(2, Directory.GetFiles(Path.Combine(samDir, "backup", Format(Today, "yyyyMM")), "*EDITEST.1").Length)
                Assert.Contains("K020EDITEST.1", WaitLog(Path.Combine(kt, "Log", "sndmap.log"), "K020EDITEST.1"))
                Assert.Equal(0, closer.Count)
            End Using
        Finally
            WSREC.EdiSendDir = saved
            CloseAll(main)
            SendCleanup(samDir, kt)
        End Try
    End Sub

    ''' <summary>
    ''' Car-insurance conversion (5101, the agency's program): the SAM files stay in HIRAEDI\SEND, which frmEDI names
    ''' as the program's send folder in c:\hira\ddmd\conf\ddmd.properties, a copy goes to backup\yyyyMM, and
    ''' exam.exe (the stand-in) starts and lists them.
    ''' </summary>
    <Fact>
    Public Sub Convert_5101_backs_up_the_SAM_files_and_starts_the_agency_program()
        Dim samDir = "", sendDir = ""
        Dim saved = WSREC.EdiSendDir
        Dim kt = SendSetup(samDir, sendDir)
        Dim main = OpenMain(jabo:=True)
        File.Delete(Path.Combine("c:", "hira", "ddmd", "Log", "exam.log"))
        Try
            Using closer As New MessageCloser
                EDIMenu(main, 5101)
                Assert.True(File.Exists(Path.Combine(samDir, "H010EDITEST.1")))
                Assert.Equal(2, Directory.GetFiles(Path.Combine(samDir, "backup", Format(Today, "yyyyMM")), "*EDITEST.1").Length)
                Assert.Contains("H010EDITEST.1", WaitLog(Path.Combine("c:", "hira", "ddmd", "Log", "exam.log"), "H010EDITEST.1"))
                Assert.Equal(0, closer.Count)
            End Using
        Finally
            WSREC.EdiSendDir = saved
            CloseAll(main)
            SendCleanup(samDir, kt)
        End Try
    End Sub

    ''' <summary>The stand-in's log once it names the file (it runs apart from the test).</summary>
    Private Shared Function WaitLog(log As String, name As String) As String
        Dim t0 = Now
        Do Until (Now - t0).TotalSeconds > 10
            If File.Exists(log) AndAlso File.ReadAllText(log).Contains(name) Then Return File.ReadAllText(log)
            Threading.Thread.Sleep(100)
        Loop
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    ''' <summary>Every result-screen code of the EDI menu opens its screen without error (after reading received files).</summary>
    <Theory>
    <InlineData(3301, "frmEDIJaeryo")>
    <InlineData(3405, "frmEDISutakSimsa")>
    <InlineData(3406, "frmEDISutakAddSimsa")>
    <InlineData(3601, "frmEDIBohumJungsan")>
    <InlineData(3602, "frmEDIBohoJungsan")>
    <InlineData(3603, "frmEDISutakJungsan")>
    <InlineData(3701, "frmEDIDecisionReport")>
    <InlineData(5301, "frmEDIJaeryo")>
    <InlineData(5303, "frmEDICostComputation")>
    <InlineData(5402, "frmEDICARResult")>
    <InlineData(5403, "frmEDICARDecision")>
    Public Sub Each_viewer_code_opens_its_screen(code As Long, screen As String)
        Dim errors As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main = OpenMain()
        Try
            Using New MessageCloser
                EDIMenu(main, code)
                Application.DoEvents()
                Assert.True(errors.Count = 0, String.Join(vbLf, errors))
                Dim f = Opened(screen)
                Assert.NotNull(f)
                Assert.True(f.Visible)
            End Using
        Finally
            RemoveHandler Application.ThreadException, onError
            CloseAll(main)
        End Try
    End Sub
    ''' <summary>The settlement screen (3601): a settlement row double-clicked shows its differential claim and, apart from it, the difference.</summary>
    <Fact>
    Public Sub Settlement_shows_the_differential_claim_and_the_difference()
        TableCreate(myCon, "", WSREC.DBDir, New String() {"f0402"})
        My_EXECUTE(myCon, $"INSERT INTO f0402 (f0402_jchasu, f0402_tymd, f0402_jupsuno, f0402_chilyun, f0402_yeonno, f0402_schachung, f0402_jchachung, f0402_chachaek) VALUES ('1', '{Ymd}', '8800004', '001', '00001', 3000, 2000, 1000)", WSREC.DBDir)
        Dim main = OpenMain()
        Try
            Using New MessageCloser
                EDIMenu(main, 3601)
                Dim f = Opened("frmEDIBohumJungsan")
                Dim list = Ctl(Of FpSpread)(f, "sprJungsanList")
                Dim row = Enumerable.Range(0, list.Sheets(0).RowCount).Single(Function(r) list.Sheets(0).Cells(r, 1).Text = "8800004")
                Handler(f, "sprJungsanList_CellDoubleClick", list, Click(list.Sheets(0), row, 1))
                Dim cha = Ctl(Of FpSpread)(f, "sprChadung").Sheets(0)
                Assert.Equal("2,000|1,000", cha.Cells(5, 3).Text & "|" & cha.Cells(6, 3).Text)
            End Using
        Finally
            CloseAll(main)
            My_EXECUTE(myCon, "DELETE FROM f0402 WHERE f0402_jupsuno = '8800004'", WSREC.DBDir)
        End Try
    End Sub
    ''' <summary>A result screen's print button opens its print screen.</summary>
    <Theory>
    <InlineData(3405, "frmEDISutakSimsa", "frmEDISutakSimsaPrint")>
    <InlineData(3406, "frmEDISutakAddSimsa", "frmEDISutakAddSimsaPrint")>
    <InlineData(3601, "frmEDIBohumJungsan", "frmEDIBohumJungsanPrint")>
    <InlineData(3602, "frmEDIBohoJungsan", "frmEDIBohoJungsanPrint")>
    <InlineData(3603, "frmEDISutakJungsan", "frmEDISutakJungsanPrint")>
    <InlineData(3701, "frmEDIDecisionReport", "frmEDIDecisionReportPrint")>
    Public Sub Each_viewer_opens_its_print_screen(code As Long, screen As String, print As String)
        Dim errors As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main = OpenMain()
        Try
            Using New MessageCloser
                EDIMenu(main, code)
                Press(Opened(screen), "btnPrint")
                Assert.True(errors.Count = 0, String.Join(vbLf, errors))
                Assert.NotNull(Opened(print))
            End Using
        Finally
            RemoveHandler Application.ThreadException, onError
            CloseAll(main)
        End Try
    End Sub
End Class
