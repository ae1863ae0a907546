Imports System.IO
Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' The rest of the EDI menu: materials notice (frmEDIJaeryo + frmSend), cost notice (frmEDICostComputation + frmSend),
''' the decision, car-insurance result and decision screens and their prints, the review screens' modal print, list
''' and search, and SamFileRead's other formats (F040/F050/F07x/F08x/F09x/F130, N020/N110/N130, I0xx).
''' Received files are this month's, receipt numbers 77000xx.
''' </summary>
<Collection("db")>
Public Class EDIMoreTests
    ''' <summary>
    ''' KS C 5601 gives Korean characters two bytes each, so byte widths, not character counts,
    ''' decide the padding in Rec and the file encoding in WriteSam.
    ''' </summary>
    Private Shared ReadOnly KS As Text.Encoding = Text.Encoding.GetEncoding("ks_c_5601-1987")
    ''' <summary>
    ''' Computed once when the class is first used; the received files and the expected values both
    ''' take today's month and date from these.
    ''' </summary>
    Private Shared ReadOnly Ym As String = Format(Today, "yyyyMM")
    Private Shared ReadOnly Ymd As String = Format(Today, "yyyyMMdd")

    Private Shared ReadOnly Property RecvDir As String
        Get
            ' The receive folder sits under the test run's base directory; CreateDirectory does
            ' nothing if it already exists, so each read of the property may call it.
            Dim d = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HIRAEDI", "RECEIVE")
            Directory.CreateDirectory(d)
            Return d
        End Get
    End Property

    ''' <summary>Fixed-width fields padded to their KS C 5601 byte widths (value, width, value, width ...).</summary>
    Private Shared Function Rec(ParamArray f() As Object) As String
        Dim sb As New Text.StringBuilder
        ' Arguments are read in pairs, so an odd count fails on f(i + 1); a value wider than its
        ' width gives a negative repeat count, which StringBuilder.Append rejects with an
        ' exception.
        For i = 0 To f.Length - 1 Step 2
            Dim s = CStr(f(i))
            ' Example: Rec("01", 2, "테스트의원", 50) gives "01" then the five Korean characters (10
            ' bytes) followed by 40 spaces, 52 bytes in all.
            sb.Append(s).Append(" "c, CInt(f(i + 1)) - KS.GetByteCount(s))
        Next
        Return sb.ToString()
    End Function

    Private Shared Sub WriteSam(name As String, ParamArray lines() As String)
        ' WriteAllLines ends each line with a line break and writes in KS C 5601, so byte offsets
        ' in the file match the widths built by Rec.
        File.WriteAllLines(Path.Combine(RecvDir, name), lines, KS)
    End Sub

    Private Shared Function Rows(sql As String, Optional db As String = "cs2002") As DataTable
        Return My_SELECT(myCon, sql, db)
    End Function

    Private Shared Sub Sql(text As String, Optional db As String = "cs2002")
        My_EXECUTE(myCon, text, db)
    End Sub

    ''' <summary>
    ''' All three EDI options are set on every open, so a test gets exactly the kind of EDI (review
    ''' agency, car insurance or workers' compensation) it asks for, whatever the form showed at
    ''' start.
    ''' </summary>
    Private Shared Function OpenMain(Optional hira As Boolean = True, Optional jabo As Boolean = False, Optional sanjae As Boolean = False) As frmChungGu
        Dim f As New frmChungGu
        f.Show()
        Application.DoEvents()
        Ctl(Of CheckBox)(f, "optEDIHira").Checked = hira
        Ctl(Of CheckBox)(f, "OptEDIJabo").Checked = jabo
        Ctl(Of CheckBox)(f, "OptEDISanjae").Checked = sanjae
        Return f
    End Function

    ''' <summary>Clicks the main window's EDI menu item of that code.</summary>
    Private Shared Sub EDIMenu(main As frmChungGu, code As Long)
        ' The menu item is found by its name "mnu" plus the menu code, e.g. 3301 gives "mnu3301".
        Dim it = Ctl(Of DevComponents.DotNetBar.ButtonX)(main, "btnEDI").SubItems("mnu" & code)
        ' RaiseClick is non-public on BaseItem, so it is reached by reflection; if the method were
        ' not found, GetMethod would return Nothing and Invoke would throw.
        GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(it, Nothing)
        Application.DoEvents()
    End Sub

    Private Shared Function Opened(name As String) As Form
        ' Matches by type name only and takes the first such open form; Nothing if none is open.
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = name)
    End Function

    Private Shared Sub CloseAll(main As Form)
        ' ToList copies the list first because closing a form removes it from
        ' Application.OpenForms while it is being walked; the main window is skipped here and
        ' closed last.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
            f.Close()
        Next
        main.Close()
    End Sub

    Private Shared Sub Click(f As Control, name As String)
        Ctl(Of Button)(f, name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Calls a form's private handler (grid events and the like).</summary>
    Private Shared Sub Handler(f As Object, name As String, e As EventArgs)
        ' The form itself is passed as the sender, so handlers that look at sender see the form,
        ' not the grid.
        f.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f, e})
        Application.DoEvents()
    End Sub

    Private Shared Function AllText(s As SheetView) As IEnumerable(Of String)
        ' Cell texts are returned row by row, left to right, for use with Contains when the exact
        ' cell does not matter.
        Return Enumerable.Range(0, s.RowCount).SelectMany(Function(r) Enumerable.Range(0, s.ColumnCount).Select(Function(c) s.Cells(r, c).Text))
    End Function

    ''' <summary>
    ''' A form shown with ShowDialog: a timer started before the call finds it in Application.OpenForms, runs act
    ''' and closes it (a WinForms timer on the same thread also ticks inside the modal loop).
    ''' </summary>
    Private Class ModalDriver
        Implements IDisposable
        ''' <summary>
        ''' A 100 ms interval lets the modal form appear before the first tick finds it; later ticks
        ''' keep polling until it does.
        ''' </summary>
        Private WithEvents tmr As New Timer With {.Interval = 100}
        Private ReadOnly name As String, act As Action(Of Form)
        Private ReadOnly shown As New List(Of Form)
        ''' <summary>
        ''' An exception from act is kept here instead of escaping the tick, so it reaches the test
        ''' when Dispose throws it after the modal loop has ended.
        ''' </summary>
        Public Failure As Exception
        Public Sub New(name As String, act As Action(Of Form))
            Me.name = name : Me.act = act
            ' The timer starts in the constructor, so the driver must be created before the click
            ' that calls ShowDialog, as every Using block here does.
            tmr.Start()
        End Sub
        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            ' Only modal forms count, so a non-modal form of the same type name is never taken.
            Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.GetType().Name = name)
            If f Is Nothing Then Exit Sub
            ' Stopping before act means each driver handles one form only, and a nested ShowDialog
            ' inside act does not make this timer tick again.
            tmr.Stop()
            shown.Add(f)
            Try
                act(f)
            Catch ex As Exception
                Failure = ex
            End Try
            ' act may already have closed and disposed the form (as the search dialog does), so
            ' Close is called only if it still exists.
            If Not f.IsDisposed Then f.Close()
        End Sub
        Public ReadOnly Property Seen As Integer
            Get
                Return shown.Count
            End Get
        End Property
        ''' <summary>A form closed after ShowDialog is not disposed by itself, so it is disposed here.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Stop() : tmr.Dispose()
            ' Disposal happens before the checks below so the forms are released even when Dispose
            ' then throws.
            shown.ForEach(Sub(f) f.Dispose())
            ' Seen = 0 means the expected form never appeared, so the test fails at End Using
            ' instead of passing silently.
            If Seen = 0 Then Throw New Exception("모달 폼이 뜨지 않았다: " & name)
            If Failure IsNot Nothing Then Throw New Exception("모달 폼 " & name, Failure)
        End Sub
    End Class

    Private Shared Sub DoctorRow(add As Boolean)
        ' The delete always runs, so the insert never makes a duplicate row and the row is gone
        ' after a run with add = False.
        Sql("DELETE FROM doctor WHERE doctor_code = 'EDIMORE'" & If(add, "; INSERT INTO doctor (doctor_saup, doctor_code, doctor_name) VALUES ('01', 'EDIMORE', '김의사')", ""))
    End Sub

    ''' <summary>
    ''' Materials notice (3301, H060): one item and 자료생성 save h0601/h0602, and frmSend writes the number's
    ''' H060.1 (header) and H060.2 (items) into the send folder.
    ''' </summary>
    <Fact>
    Public Sub Jaeryo_report_is_saved_and_frmSend_writes_the_H060_files()
        SimsaStatTests.KoreanCulture()
        DoctorRow(True)
        Dim main = OpenMain()
        Try
            Using closer As New MessageCloser
                EDIMenu(main, 3301)
                Dim f = Opened("frmEDIJaeryo")
                ' The materials notice screen opens on form number H060.
                Assert.Equal("H060", Ctl(Of Control)(f, "txtSeosikNO").Text)
                Dim sinNum = Ctl(Of Control)(f, "txtSinNO").Text
                ' The notice number starts with today's yyyyMMdd; its remainder is the sequence
                ' that frmSend shows in txtNum.
                Assert.Equal(Ymd, Left(sinNum, 8))
                Ctl(Of Control)(f, "txtDamdang").Text = "EDIMORE담당"
                Dim s = Ctl(Of FpSpread)(f, "sprLineList").Sheets(0)
                ' Values go into columns 0 to 12 of the first grid row in order; column 6 is the
                ' business number with dashes and column 12 the unit price 500.
                Dim vals As Object() = {"A 치료재료", "J5001", "J5001001", "일회용 주사기", "5ml", "EA", "123-45-67890", "한빛메디칼", "", Format(Today, "yyyy-MM-dd"), 10, 5000, 500}
                For c = 0 To vals.Length - 1
                    s.Cells(0, c).Value = vals(c)
                Next
                Dim lines1 As String = Nothing, lines2 As String = Nothing
                Using New ModalDriver("frmSend", Sub(snd)
                                                     ' frmSend takes the year from the first four
                                                     ' characters of the notice number and the number
                                                     ' from character 9 onward.
                                                     Assert.Equal(Left(sinNum, 4), Ctl(Of Control)(snd, "txtYear").Text)
                                                     Assert.Equal(Mid(sinNum, 9), Ctl(Of Control)(snd, "txtNum").Text)
                                                     Click(snd, "btnMake")
                                                     Dim dir = Path.Combine(BasePath, "HIRAEDI", "SEND")
                                                     ' The send files are read inside act while frmSend
                                                     ' is still open, straight after btnMake writes them.
                                                     lines1 = File.ReadAllText(Path.Combine(dir, "H060.1"), KS)
                                                     lines2 = File.ReadAllText(Path.Combine(dir, "H060.2"), KS)
                                                 End Sub)
                    Click(f, "btnDataCreate")
                End Using
                Dim h1 = Rows($"SELECT h0601_saup, h0601_snum, h0601_yoyangnum, h0601_chonggunsu FROM h0601 WHERE h0601_sinnum = '{sinNum}'")
                Assert.Equal(1, h1.Rows.Count)
                Assert.Equal("H060", h1.Rows(0)("h0601_snum"))
                Assert.Equal("12345678", h1.Rows(0)("h0601_yoyangnum"))
                Dim h2 = Rows($"SELECT h0602_julnum, h0602_singubun, h0602_saupnum, h0602_gdanga FROM h0602 WHERE h0602_sinnum = '{sinNum}'")
                Assert.Equal("001", h2.Rows(0)("h0602_julnum"))
                Assert.Equal("A", h2.Rows(0)("h0602_singubun"))
                ' The business number is stored without its dashes, "123-45-67890" becoming
                ' "1234567890".
                Assert.Equal("1234567890", h2.Rows(0)("h0602_saupnum"))
                Assert.Equal(500.0, CDbl(h2.Rows(0)("h0602_gdanga")))
                ' The header file starts with the notice number, the form number H060, the care
                ' institution number and the person-in-charge name.
                Assert.StartsWith(sinNum & "H06012345678EDIMORE담당", lines1)
                ' The items file starts each line with the notice number, the type letter A, line
                ' number 001, the item code and its name.
                Assert.StartsWith(sinNum & "A001J5001001일회용 주사기", lines2)
                ' The saved notice is listed, and the screen is cleared to the next number.
                Assert.Contains(sinNum, AllText(Ctl(Of FpSpread)(f, "sprJaeryoList").Sheets(0)))
                Assert.NotEqual(sinNum, Ctl(Of Control)(f, "txtSinNO").Text)
            End Using
        Finally
            CloseAll(main)
            ' Rows are found by the test's person-in-charge name, and the detail rows are deleted
            ' before their headers through the header's notice numbers.
            Sql("DELETE FROM h0602 WHERE h0602_sinnum IN (SELECT h0601_sinnum FROM h0601 WHERE h0601_damdangname = 'EDIMORE담당'); DELETE FROM h0601 WHERE h0601_damdangname = 'EDIMORE담당'")
            For Each n In {"H060.1", "H060.2", "H060.3", "medlog.enc"}
                File.Delete(Path.Combine(BasePath, "HIRAEDI", "SEND", n))
            Next
            DoctorRow(False)
        End Try
    End Sub

    ''' <summary>
    ''' Cost notice (5303, C100): one line and 자료생성 save c1001/c1002, list the notice, and frmSend writes
    ''' C100.1 (header) and C100.2 (lines) for its number into the send folder.
    ''' </summary>
    <Fact>
    Public Sub CostComputation_saves_the_C100_report()
        DoctorRow(True)
        Dim main = OpenMain()
        Try
            Using closer As New MessageCloser
                EDIMenu(main, 5303)
                Dim f = Opened("frmEDICostComputation")
                Dim sinNum = Ctl(Of Control)(f, "txtSinNO").Text
                Ctl(Of Control)(f, "txtDamdang").Text = "EDIMORE담당"
                Dim s = Ctl(Of FpSpread)(f, "sprLineList").Sheets(0)
                ' Values fill columns 0 to 8 of the first row; column 5 is the amount 12000,
                ' column 6 today's date and column 7 is left empty.
                Dim vals As Object() = {"A", "1", "J5001", "J5001001", "치료재료 산정", 12000, Format(Today, "yyyy-MM-dd"), "", "참고"}
                For c = 0 To vals.Length - 1
                    s.Cells(0, c).Value = vals(c)
                Next
                Dim head As String = Nothing, lines As String() = Nothing
                Using New ModalDriver("frmSend", Sub(snd)
                                                     Assert.Equal(Mid(sinNum, 9), Ctl(Of Control)(snd, "txtNum").Text)
                                                     Click(snd, "btnMake")
                                                     Dim dir = Path.Combine(BasePath, "HIRAEDI", "SEND")
                                                     head = File.ReadAllText(Path.Combine(dir, "C100.1"), KS)
                                                     lines = File.ReadAllLines(Path.Combine(dir, "C100.2"), KS)
                                                 End Sub)
                    Click(f, "btnDataCreate")
                End Using
                Dim c1 = Rows($"SELECT c1001_snum, c1001_yoyangnum, c1001_chonggunsu FROM c1001 WHERE c1001_sinnum = '{sinNum}'")
                Assert.Equal(1, c1.Rows.Count)
                Assert.Equal("C100", c1.Rows(0)("c1001_snum"))
                Dim c2 = Rows($"SELECT c1002_yscode, c1002_danga, c1002_ymd, c1002_attachfile FROM c1002 WHERE c1002_sinnum = '{sinNum}'")
                Assert.Equal(1, c2.Rows.Count)
                Assert.Equal(12000.0, CDbl(c2.Rows(0)("c1002_danga")))
                ' The date entered as yyyy-MM-dd is stored as yyyyMMdd.
                Assert.Equal(Ymd, c2.Rows(0)("c1002_ymd"))
                ' With the attachment column left empty the stored flag is "N".
                Assert.Equal("N", c2.Rows(0)("c1002_attachfile"))
                Assert.Contains(sinNum, AllText(Ctl(Of FpSpread)(f, "sprJaeryoList").Sheets(0)))
                ' The C100 header starts with "010" before the notice number, unlike the H060
                ' header.
                Assert.StartsWith("010" & sinNum & "C10012345678EDIMORE담당", head)
                Assert.Single(lines)
                ' Fields after the codes are fixed width: the name is padded to 140 bytes, the
                ' amount "12000" to 10 bytes ("12000" plus 5 spaces), then the 8-byte date, the
                ' 1-byte flag and the 1750-byte note.
                Assert.Equal(sinNum & "001A1J5001001" & Rec("치료재료 산정", 140, "12000", 10, Ymd, 8, "N", 1, "참고", 1750), lines(0))
            End Using
        Finally
            CloseAll(main)
            Sql("DELETE FROM c1002 WHERE c1002_sinnum IN (SELECT c1001_sinnum FROM c1001 WHERE c1001_damdangname = 'EDIMORE담당'); DELETE FROM c1001 WHERE c1001_damdangname = 'EDIMORE담당'")
            For Each n In {"C100.1", "C100.2", "medlog.enc"}
                File.Delete(Path.Combine(BasePath, "HIRAEDI", "SEND", n))
            Next
            DoctorRow(False)
        End Try
    End Sub

    ''' <summary>Empties the receive folder and deletes the result rows of receipt numbers 77000xx.</summary>
    Private Shared Sub ReceiveCleanup(ParamArray tables() As String)
        For Each t In tables
            ' Missing tables are created first so the column lookup and delete always have a table
            ' to work on.
            If Not TableExist(myCon, "", WSREC.DBDir, t) Then TableCreate(myCon, "", WSREC.DBDir, t)
            ' The receipt-number column is named differently per table, so the one of the three
            ' names that exists is looked up; if none exists nothing is deleted.
            Dim col = Rows($"SELECT column_name FROM information_schema.columns WHERE table_schema = 'cs2002' AND table_name = '{t}' AND column_name IN ('{t}_jupsuno', '{t}_jupnum', '{t}_acnumber')").Rows
            ' Only receipt numbers starting 77000 are deleted, so rows not written by these tests
            ' stay.
            If col.Count > 0 Then Sql($"DELETE FROM {t} WHERE {col(0)(0)} LIKE '77000%'")
        Next
        ' Every file in the receive folder is deleted, not only the ones these tests wrote.
        For Each f In Directory.GetFiles(RecvDir)
            File.Delete(f)
        Next
    End Sub

    ''' <summary>Reads the received files and opens the screen through the EDI menu code, then runs check. A screen error (ThreadException) fails.</summary>
    Private Shared Sub RunViewer(code As Long, screen As String, check As Action(Of Form), Optional hira As Boolean = True, Optional jabo As Boolean = False, Optional sanjae As Boolean = False)
        Dim errors As New List(Of Exception)
        ' Exceptions raised in the screens' event handlers reach Application.ThreadException;
        ' collecting them lets the assert below fail the test with their text.
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main = OpenMain(hira, jabo, sanjae)
        Try
            Using New MessageCloser
                EDIMenu(main, code)
                Dim f = Opened(screen)
                Assert.NotNull(f)
                check(f)
                Assert.True(errors.Count = 0, String.Join(vbLf, errors))
            End Using
        Finally
            ' The handler is removed in Finally so it does not keep collecting errors for later
            ' tests.
            RemoveHandler Application.ThreadException, onError
            CloseAll(main)
        End Try
    End Sub

    Private Shared Sub DoubleClick(f As Form, grid As String, method As String, row As Integer)
        Dim sh = Ctl(Of FpSpread)(f, grid).Sheets(0)
        ' The active row is set as well as passed in the event args, for handlers that read the
        ' sheet's active row.
        sh.ActiveRowIndex = row
        Handler(f, method, New CellClickEventArgs(sh, row, 0, 0, 0, MouseButtons.Left, False, False))
    End Sub

    Private Shared Function Zeros(n As Integer) As String
        ' Each unit is ten zeros, so Zeros(6) gives 60 "0" characters.
        Return String.Concat(Enumerable.Repeat("0000000000", n))
    End Function

    ''' <summary>
    ''' Decision notice F130 (version 085): header (.1), decisions (.2, its letter fields fill the header) and patients (.3)
    ''' go to f1301..f1303; 3701 lists this month's, a double-click shows the details, the print form the totals.
    ''' </summary>
    <Fact>
    Public Sub DecisionReport_F130_is_read_shown_and_listed_for_print()
        ReceiveCleanup("f1301", "f1302", "f1303")
        ' The key is 30 bytes (8 + 8 + 4 + 7 + 3): batch, today's date, form number, receipt
        ' number 7700001 and sequence 001.
        Dim key = Rec("2026B001", 8, Ymd, 8, "F130", 4, "7700001", 7, "001", 3)
        ' The header begins with version "085" ahead of the key; the decision file's letter fields
        ' are expected to fill its person-in-charge column.
        WriteSam("F130.1", Rec("085", 3) & key & Rec("12345678", 8, "테스트의원", 50, "01", 2, "S0000001", 8, Ym & "8801", 10, "4", 1, "김통보", 35, "EDIMORE", 350))
        WriteSam("F130.2", key & Rec("0000000001", 10, "심사-123", 60, Ymd, 8, "심사1부", 35, "이담당", 35, "0331234567", 20, "000000015000", 12, "과잉 청구", 350, "비고", 20))
        ' The sixty zeros stand for the amount fields between the patient amount and the note.
        WriteSam("F130.3", key & Rec("0000000001", 10, "00001", 5, "홍길동", 20, "0000015000", 10) & Zeros(6) & Rec("환자 비고", 20))
        RunViewer(3701, "frmEDIDecisionReport",
                  Sub(f)
                      Dim h = Rows("SELECT * FROM f1301 WHERE f1301_jupsuno = '7700001'").Rows
                      Assert.Equal(1, h.Count)
                      Assert.Equal("085", h(0)("f1301_version"))
                      Assert.Equal("테스트의원", h(0)("f1301_yoyangname"))
                      Assert.Equal("이담당", h(0)("f1301_damdangja"))
                      Assert.Equal("EDIMORE", h(0)("f1301_chamgo"))
                      Assert.Equal(15000.0, CDbl(Rows("SELECT f1302_kumak FROM f1302 WHERE f1302_jupsuno = '7700001'").Rows(0)(0)))
                      Assert.Equal(15000.0, CDbl(Rows("SELECT f1303_kumak FROM f1303 WHERE f1303_jupsuno = '7700001'").Rows(0)(0)))
                      Dim list = Ctl(Of FpSpread)(f, "sprJungsanList").Sheets(0)
                      ' Single fails unless exactly one list row has receipt number 7700001 in
                      ' column 1.
                      Dim r = Enumerable.Range(0, list.RowCount).Single(Function(i) list.Cells(i, 1).Text = "7700001")
                      DoubleClick(f, "sprJungsanList", "sprJungsanList_CellDoubleClick", r)
                      Assert.Equal("15,000", Ctl(Of Control)(f, "lblKumak").Text)
                      Assert.Equal("건강보험", Ctl(Of Control)(f, "lblBojongGubun").Text)
                      Assert.Equal("홍길동", Ctl(Of FpSpread)(f, "spr").Sheets(0).Cells(0, 1).Text)
                      Click(f, "btnPrint")
                      Dim p = Opened("frmEDIDecisionReportPrint")
                      ' btnStart fills the print grid, which must then include the receipt number.
                      Click(p, "btnStart")
                      Assert.Contains("7700001", AllText(Ctl(Of FpSpread)(p, "sprJungsan").Sheets(0)))
                  End Sub)
        ReceiveCleanup("f1301", "f1302", "f1303")
    End Sub

    ''' <summary>
    ''' Car-insurance review result N020 (version 020): header, statements, adjustments and summary go to n0201..n0204
    ''' (the insurer code carried from the header); 5402 shows list, statement, patient and adjusted lines, the print
    ''' form the summary and adjustments.
    ''' </summary>
    <Fact>
    Public Sub CarResult_N020_is_read_and_shown_down_to_the_adjusted_lines_and_printed()
        ReceiveCleanup("n0201", "n0202", "n0203", "n0204", "n0205", "n0206")
        ' The key is 33 bytes (8 + 7 + 5 + 3 + 10), matching the offsets stated in the comments
        ' below.
        Dim key = Rec("2026C001", 8, "7700010", 7, "00001", 5, "001", 3, Ym & "8801", 10)
        WriteSam("N020.1", Rec("020", 3, "10", 2, "2026C001", 8, "N020", 4, Ymd, 8, "12345678", 8, "7700010", 7, "00001", 5, "001", 3, Ym & "8801", 10,
                               Ymd & Ymd, 16, "1", 1, "한빛손보", 35, "보상부", 35, "김보상", 35, "0212345678", 20, "EDIMORE", 20))
        ' Statement: key(33) serial(5) receipt(30) name(20) ... insurer code(2) at 346
        WriteSam("N020.2", Rec(key & Rec("00001", 5, "A0001", 30, "홍길동", 20, "", 11, "01", 2) & Zeros(4) & "0000050000" & Zeros(6), 345) & Rec("10", 2, "", 17, "비고", 10))
        ' Adjustment: key(33) serial(5) line(4) code(9) amounts
        WriteSam("N020.3", key & Rec("00001", 5, "0001", 4, "AA154", 9) & Zeros(7) & Rec("조정 비고", 20))
        ' Summary: key(33) blank(1) count(6) amounts(12 x 4) ... insurer code(2) at 386
        WriteSam("N020.4", Rec(key & Rec("", 1, "000001", 6, "000000000000", 12, "000000050000", 12, "000000010000", 12, "000000040000", 12), 385) & "10")
        RunViewer(5402, "frmEDICARResult",
                  Sub(f)
                      For Each t In {"n0202", "n0203", "n0204"}
                          ' The table name is put on both sides so a failing assertion shows which
                          ' table lost the insurer code 10.
                          Assert.Equal(t & " 10", t & " " & Rows($"SELECT {t}_jabokiho FROM {t} WHERE {t}_acnumber = '7700010'").Rows(0)(0))
                      Next
                      Dim list = Ctl(Of FpSpread)(f, "sprSList").Sheets(0)
                      Dim r = Enumerable.Range(0, list.RowCount).Single(Function(i) list.Cells(i, 2).Text = "7700010")
                      ' The patient list fills only after a notice is picked by double-clicking
                      ' its list row.
                      Handler(f, "sprSList_CellDoubleClick", New CellClickEventArgs(list, r, 0, 0, 0, MouseButtons.Left, False, False))
                      Assert.Equal("N020", Ctl(Of Control)(f, "lblSeosik").Text)
                      Dim pat = Ctl(Of FpSpread)(f, "sprList").Sheets(0)
                      Assert.Equal(1, pat.RowCount)
                      Assert.Equal("00001", pat.Cells(0, 1).Text)
                      ' Double-clicking the patient row loads its adjustment lines, one here.
                      Handler(f, "sprList_CellDoubleClick", New CellClickEventArgs(pat, 0, 1, 0, 0, MouseButtons.Left, False, False))
                      Assert.Equal(1, Ctl(Of FpSpread)(f, "sprN0203").Sheets(0).RowCount)
                      Click(f, "btnPrint")
                      Dim p = Opened("frmEDICARResultPrint")
                      Assert.Equal("7700010", Ctl(Of Control)(p, "txtAcNumber").Text)
                      Click(p, "btnStart")
                      Assert.Contains("50,000", AllText(Ctl(Of FpSpread)(p, "sprList").Sheets(0)))
                  End Sub, hira:=False, jabo:=True)
        ReceiveCleanup("n0201", "n0202", "n0203", "n0204", "n0205", "n0206")
    End Sub

    ''' <summary>
    ''' Review result screens (3402 health insurance / 3403 medical aid), one notice picked: 명단 shows that receipt's
    ''' patients in the modal frmEDIReceiveList, and 출력 opens the modal print form on that notice. The search that
    ''' 찾기 opens there (frmEDIReceiveSeek) is driven by Review_result_search_picks_a_receipt_for_its_opener.
    ''' </summary>
    <Theory>
    <InlineData("F020", 3402, "frmEDIBohumSimsa", "frmEDIBohumSimsaPrint")>
    <InlineData("F060", 3403, "frmEDIBohoSimsa", "frmEDIBohoSimsaPrint")>
    Public Sub Review_result_opens_its_modal_list_and_print_screens(seosik As String, code As Long, screen As String, print As String)
        ' The table stem comes from the form number's third character: "F020" gives "f020" and
        ' "F060" gives "f060", so t & "1" is f0201 or f0601.
        Dim t = "f0" & Mid(seosik, 3, 1) & "0"
        ReceiveCleanup(t & "1", t & "2", "f0203", "f0209", "f0603", "f0607")
        Dim chungguNo = Ym & "8801"
        ' The key is 58 bytes: batch, receipt 7700020, serial, sequence, claim number, line serial
        ' and the patient name.
        Dim key = Rec("2026A077", 8, "7700020", 7, "00001", 5, "001", 3, chungguNo, 10, "00001", 5, "홍길동", 20)
        ' For F060 the extra one-byte field has width 0 and an empty value, so it adds nothing to
        ' the header.
        WriteSam(seosik & ".1", Rec("092", 3, "2026A077", 8, seosik, 4, Ymd, 8, "12345678", 8, "01", 2, "7700020", 7, "00001", 5, "001", 3,
                                    chungguNo, 10, Ymd & Ymd, 16, If(seosik = "F020", "4", ""), If(seosik = "F020", 1, 0), "심사1팀", 35, "1조", 35, "김담당", 35, "0331234567", 20, "EDIMORE", 20))
        ' The claim (run 7); its statement's last line (F020: 11, F060: 2) stands in two sections.
        Sql($"DELETE FROM chasu WHERE chasu_ym = '{Ym}' AND chasu_chungno = 8801; INSERT INTO chasu (chasu_ym, chasu_chungno, chasu_saup, chasu_weibgu, chasu_gubun, chasu_sde, chasu_chasu, chasu_han, chasu_week) VALUES ('{Ym}', 8801, '01', '2', 'b', 'e', '7', 'N', '0')")
        ' The gi and gn tables of this claim are dropped and cloned fresh from templates so each
        ' run starts from empty tables.
        Sql($"DROP TABLE IF EXISTS gieb7{Ym}, gneb7{Ym}", "gdisk01")
        Sql($"CALL clone_table('gdisk01', 'gieb7{Ym}', 'gi'); CALL clone_table('gdisk01', 'gneb7{Ym}', 'gn')")
        Dim yh = If(seosik = "F020", "04", "05"), last = If(seosik = "F020", 11, 2)
        Sql($"INSERT INTO gieb7{Ym} (gi_week, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_dup, gi_ilyun) VALUES ('0', '01', '2', '00000777', '{yh}', 1, '00001');" &
            $"INSERT INTO gneb7{Ym} (gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_gidup, gn_dup, gn_myung) VALUES " &
            $"('0', '1', '01', '2', '00000777', '{yh}', 1, {last}, '구간1'), ('0', '2', '01', '2', '00000777', '{yh}', 1, {last}, '구간2')", "gdisk01")
        If seosik = "F020" Then
            WriteSam("F020.2", key & Rec("12345678901", 11) & Zeros(8) & Rec("2", 2, "0", 1, "", 20) & Zeros(2) & "0000020000" & Zeros(19) & "1" & Zeros(22) &
                     Rec("01", 2, "00", 2, "00", 2, "00", 2, "001", 3, "000", 3, "000", 3, Ymd, 8, "01", 2, "", 4, "", 6, "비고", 10))
            ' Its reviewed lines 1, 10 and 11, each with its own note (비고).
            Sql("INSERT INTO f0203 (f0203_schasu, f0203_jupnum, f0203_mcnum, f0203_chilyun, f0203_cnum, f0203_milyun, f0203_julnum, f0203_bigo) VALUES " &
                String.Join(", ", {1, 10, 11}.Select(Function(n) $"('2026A077', '7700020', '00001', '001', '{chungguNo}', '00001', {n}, '줄{n} 조정')")))
            ' One error line (F0209).
            Sql($"INSERT INTO f0209 (f0209_schasu, f0209_jupnum, f0209_mcnum, f0209_chilyun, f0209_cnum, f0209_milyun, f0209_gyobu, f0209_julnum, f0209_bigo) VALUES ('2026A077', '7700020', '00001', '001', '{chungguNo}', '00001', '123', '1', '오류')")
        Else
            WriteSam("F060.2", key & Rec("12345678", 8, "홍부모", 20, "1", 1, "2", 2, "", 13, "0", 1, "05", 2, "", 35, "M001", 4) & "0000020000" & Zeros(17) & "1" & Zeros(29) &
                     Rec("001", 3, "000", 3, "000", 3, "000", 3, Ymd, 8, "01", 2, "", 4, "", 6, "비고", 10))
            ' Two claimed items and two adjusted lines of the claim.
            For Each tb In {"f0603", "f0607"}
                Sql($"INSERT INTO {tb} ({tb}_schasu, {tb}_jupnum, {tb}_mcnum, {tb}_chilyun, {tb}_cnum, {tb}_milyun, {tb}_julnum) VALUES " &
                    $"('2026A077', '7700020', '00001', '001', '{chungguNo}', '00001', 1), ('2026A077', '7700020', '00001', '001', '{chungguNo}', '00001', 2)")
            Next
        End If
        RunViewer(code, screen,
                  Sub(f)
                      Dim list = Ctl(Of FpSpread)(f, "sprF1").Sheets(0)
                      ' Single fails unless exactly one row of the notice list has receipt 7700020
                      ' in column 0.
                      Dim r = Enumerable.Range(0, list.RowCount).Single(Function(i) list.Cells(i, 0).Text = "7700020")
                      Handler(f, "sprF1_CellDoubleClick", New CellClickEventArgs(list, r, 0, 0, 0, MouseButtons.Left, False, False))
                      ' Picking the notice shows its review batch 2026A077 in lblSChasu.
                      Assert.Equal("2026A077", Ctl(Of Control)(f, "lblSChasu").Text)
                      Dim names As String() = Nothing
                      Using New ModalDriver("frmEDIReceiveList", Sub(l) names = AllText(Ctl(Of FpSpread)(l, "spr").Sheets(0)).ToArray())
                          Press(f, "cmdButton1")
                      End Using
                      ' The modal list must have shown the patient of the picked receipt.
                      Assert.Contains("홍길동", names)
                      Application.DoEvents()
                      ' After the driver closed and disposed it, the list form must no longer be
                      ' open.
                      Assert.Null(Opened("frmEDIReceiveList"))
                      If seosik = "F020" Then
                          ' The patient's detail lines each show their own note, and line 11 both its statement lines.
                          Handler(f, "sprList_CellDoubleClick", New CellClickEventArgs(Ctl(Of FpSpread)(f, "sprList").Sheets(0), 0, 1, 0, 0, MouseButtons.Left, False, False))
                          Dim lines = Ctl(Of FpSpread)(f, "sprF").Sheets(0)
                          Assert.Equal({"1 줄1 조정 ", "10 줄10 조정 ", "11 줄11 조정 구간1", "  구간2"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.Cells(i, 0).Text & " " & lines.Cells(i, 20).Text & " " & lines.Cells(i, 6).Text))
                          ' The error line shows on sheet 3.
                          Dim errs = Ctl(Of FpSpread)(f, "sprF").Sheets(3)
                          ' The error line shows the value 123 as "00000000-00123" in column 0,
                          ' line number 1 in column 1 and the note in column 5.
                          Assert.Equal({"00000000-00123 1 오류"}, Enumerable.Range(0, errs.RowCount).Select(Function(i) errs.Cells(i, 0).Text & " " & errs.Cells(i, 1).Text & " " & errs.Cells(i, 5).Text))
                      Else
                          ' Each claimed item (with its check box), each of item 2's statement lines and each adjusted line keeps its own row.
                          Handler(f, "sprList_CellDoubleClick", New CellClickEventArgs(Ctl(Of FpSpread)(f, "sprList").Sheets(0), 0, 1, 0, 0, MouseButtons.Left, False, False))
                          Dim sh = Ctl(Of FpSpread)(f, "sprF").Sheets
                          ' Item rows 1 and 2 carry a check box in column 21; the extra row for
                          ' item 2's second section has none.
                          Assert.Equal({"1 True ", "2 True 구간1", " False 구간2"}, Enumerable.Range(0, sh(0).RowCount).Select(Function(i) sh(0).Cells(i, 0).Text & " " & (TypeOf sh(0).Cells(i, 21).CellType Is CellType.CheckBoxCellType) & " " & sh(0).Cells(i, 6).Text))
                          Assert.Equal({"1 ", "2 구간1", " 구간2"}, Enumerable.Range(0, sh(1).RowCount).Select(Function(i) sh(1).Cells(i, 0).Text & " " & sh(1).Cells(i, 4).Text))
                      End If
                      Dim shown As String = Nothing
                      Using New ModalDriver(print, Sub(p) shown = Ctl(Of Control)(p, "lblJupsuNum").Text)
                          Press(f, "cmdButton5")
                      End Using
                      ' The print form opened on the picked notice's receipt number.
                      Assert.Equal("7700020", shown)
                  End Sub)
        ReceiveCleanup(t & "1", t & "2", "f0203", "f0209", "f0603", "f0607")
        ' The claim row and the cloned gi and gn tables are removed so they do not outlive the
        ' test.
        Sql($"DELETE FROM chasu WHERE chasu_ym = '{Ym}' AND chasu_chungno = 8801")
        Sql($"DROP TABLE IF EXISTS gieb7{Ym}, gneb7{Ym}", "gdisk01")
    End Sub

    ''' <summary>
    ''' The review-result search: from 3402's print form (출력) or patient list (명단), 찾기 opens frmEDIReceiveSeek
    ''' over the f0201/f0202 receipts; double-clicking the second of two returns (the dialog disposes itself on
    ''' close) and the opener takes its review batch, date and receipt number and its F0201 header.
    ''' </summary>
    <Theory>
    <InlineData("cmdButton5", "frmEDIBohumSimsaPrint", "lblSChasu lblTYmd lblJupsuNum lblSnum lblYoyangKiho")>
    <InlineData("cmdButton1", "frmEDIReceiveList", "txtSChasu TxtTymd TxtJupsuNum txtSnum TxtYoyangNum")>
    Public Sub Review_result_search_picks_a_receipt_for_its_opener(button As String, opener As String, fields As String)
        ReceiveCleanup("f0201", "f0202")
        ' Two receipts are inserted: 7700031 dated today and 7700032 dated 20260105; picking the
        ' second shows that the opener takes the picked row, not the first one.
        Sql("INSERT INTO f0201 (f0201_schasu, f0201_tymd, f0201_jupnum, f0201_snum, f0201_yoyangnum) VALUES " &
            $"('2026A079', '{Ymd}', '7700031', 'F020', '12345678'), ('2026A078', '20260105', '7700032', 'F020', '87654321');" &
            "INSERT INTO f0202 (f0202_schasu, f0202_jupnum, f0202_jinyuhyung, f0202_cnum, f0202_suname) VALUES " &
            $"('2026A079', '7700031', '2', '{Ym}8801', '홍길동'), ('2026A078', '7700032', '2', '{Ym}8802', '김철수')")
        Dim shown As String() = Nothing
        RunViewer(3402, "frmEDIBohumSimsa",
                  Sub(f)
                      ' The drivers are nested: the outer one drives the opener's modal form, and
                      ' inside its act the inner one drives the search dialog that btnSearch
                      ' opens, its timer ticking within that nested modal loop.
                      Using New ModalDriver(opener, Sub(p)
                                                        Using New ModalDriver("frmEDIReceiveSeek", Sub(q) Pick(q, "7700032"))
                                                            Click(p, "btnSearch")
                                                        End Using
                                                        ' The field texts are read after the search dialog
                                                        ' has closed, so they hold what the opener took from
                                                        ' the picked receipt.
                                                        shown = fields.Split(" "c).Select(Function(n) Ctl(Of Control)(p, n).Text).ToArray()
                                                    End Sub)
                          Press(f, button)
                      End Using
                  End Sub)
        ' The date 20260105 is shown formatted as 2026-01-05.
        Assert.Equal({"2026A078", "2026-01-05", "7700032", "F020", "87654321"}, shown)
        ReceiveCleanup("f0201", "f0202")
    End Sub

    ''' <summary>
    ''' Double-clicks the search row of that receipt number. No DoEvents after it: the dialog closes and disposes
    ''' itself, and Mono's modal loop ends only on the window messages that follow, which DoEvents would take.
    ''' </summary>
    Private Shared Sub Pick(q As Form, jupNum As String)
        Dim sh = Ctl(Of FpSpread)(q, "spr").Sheets(0)
        ' Column 2 holds the receipt number; Single fails unless exactly one row matches.
        sh.ActiveRowIndex = Enumerable.Range(0, sh.RowCount).Single(Function(i) sh.Cells(i, 2).Text = jupNum)
        ' The handler is invoked here directly instead of through Handler, which would call
        ' DoEvents afterward.
        q.GetType().GetMethod("spr_CellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(q, {q, New CellClickEventArgs(sh, sh.ActiveRowIndex, 2, 0, 0, MouseButtons.Left, False, False)})
    End Sub

    ''' <summary>
    ''' Car-insurance decisions N130 (5403) / N150 (5404) (version 020): header, decisions and patient adjustments go to
    ''' n1301..n1303 (insurer code from the header); the screen shows the picked notice's amounts and patients, the
    ''' print form its decisions.
    ''' </summary>
    <Theory>
    <InlineData("N130", 5403)>
    <InlineData("N150", 5404)>
    Public Sub CarDecision_is_read_shown_and_printed(seosik As String, code As Long)
        ReceiveCleanup("n1301", "n1302", "n1303")
        ' The key is 30 bytes: batch, today's date, form number, receipt 7700040 and sequence 001.
        Dim key = Rec("2026D001", 8, Ymd, 8, seosik, 4, "7700040", 7, "001", 3)
        ' The header writes the insurer code 10 in a 30-byte field, then only the key's first 20
        ' bytes (batch, date, form number) before the receipt number and sequence again.
        WriteSam(seosik & ".1", Rec("020", 3, "10", 30) & key.Substring(0, 20) & Rec("7700040", 7, "001", 3, "12345678", 8, "테스트의원", 50, "2026C001", 8, Ym & "8801", 10, "1", 1, "김통보", 35, "EDIMORE", 50))
        WriteSam(seosik & ".2", key & Rec("0000000001", 10, "보상-1", 60, Ymd, 8, "보상부", 35, "김보상", 35, "0212345678", 20, "000000030000", 12, "000000005000", 12, "000000001000", 12, "인정", 350, "비고", 10))
        ' The insurer code 10 follows the 1750-byte reason field at the end of the patient line.
        WriteSam(seosik & ".3", key & Rec("0000000001", 10, "00001", 5, "A0001", 30, "홍길동", 20, "0000030000", 10) & Zeros(4) & Rec("조정 사유", 1750, "10", 2))
        RunViewer(code, "frmEDICARDecision",
                  Sub(f)
                      Assert.Equal("10", Rows("SELECT n1302_jabokiho FROM n1302 WHERE n1302_acnumber = '7700040'").Rows(0)(0))
                      Assert.Equal("홍길동", Rows("SELECT n1303_suname FROM n1303 WHERE n1303_acnumber = '7700040'").Rows(0)(0))
                      Dim list = Ctl(Of FpSpread)(f, "sprJList").Sheets(0)
                      Dim r = Enumerable.Range(0, list.RowCount).Single(Function(i) list.Cells(i, 2).Text = "7700040")
                      Handler(f, "sprJList_CellDoubleClick", New CellClickEventArgs(list, r, 0, 0, 0, MouseButtons.Left, False, False))
                      ' Picking the notice shows its total amount 30000 as "30,000".
                      Assert.Equal("30,000", Ctl(Of Control)(f, "lblJChongKumak").Text)
                      Assert.Equal(1, Ctl(Of FpSpread)(f, "sprN1303").Sheets(0).RowCount)
                      Press(f, "btnPrint")
                      Dim p = Opened("frmEDICARDecisionPrint")
                      ' The print form gets the insurer's name as the list shows it.
                      Assert.Equal(list.Cells(r, 0).Text, Ctl(Of Control)(p, "lblJaboKiho").Text)
                      ' btnSearch fills the print grid, which must include the decision amount.
                      Press(p, "btnSearch")
                      Assert.Contains("30,000", AllText(Ctl(Of FpSpread)(p, "sprList").Sheets(0)))
                  End Sub, hira:=False, jabo:=True)
        ReceiveCleanup("n1301", "n1302", "n1303")
    End Sub

    ''' <summary>
    ''' SamFileRead, called by the receipt menu (3401), also reads the other notice headers (F040, F050, F070, F080,
    ''' F090) and the Comwel receipt (I010, version 070: the receipt number is the last 7 of 15 digits) into their tables.
    ''' </summary>
    <Theory>
    <InlineData("F040.1", "f0401")>
    <InlineData("F050.1", "f0501")>
    <InlineData("F070.1", "f0701")>
    <InlineData("F080.1", "f0801")>
    <InlineData("F090.1", "f0901")>
    <InlineData("I010", "i010")>
    Public Sub Accept_menu_reads_the_other_notice_heads_into_their_tables(file As String, table As String)
        ReceiveCleanup(table)
        Dim chungguNo = Ym & "8801"
        ' The layout is chosen by the first four characters, so "F040.1" is written with the
        ' common notice layout and "I010" with the receipt layout.
        Select Case Left(file, 4)
            Case "F090"
                WriteSam(file, Rec("070", 3, "S0000001", 8, Ymd, 8, "7700030", 7, "001", 3, "F090", 4, "12345678", 8, "01", 2, "00001", 5, chungguNo, 10, Left(Ym, 4), 4, "1", 1, "심사부", 35))
            Case "I010"
                ' The 15-byte receipt field is eight zeros followed by 7700030.
                WriteSam(file, Rec("070", 3, "1", 1, chungguNo, 10, "1", 1, "I010", 4, "1234567", 7, Ymd, 8, "00000000" & "7700030", 15, Ymd, 8, Ym, 6, "0", 1, "000001", 6, "0000012345", 10, "", 4, "EDIMORE", 20))
            Case Else
                ' The claim number is written in a 12-byte field, two bytes wider than its 10
                ' characters.
                WriteSam(file, Rec("070", 3, "2026E001", 8, Ymd, 8, "7700030", 7, "001", 3, Left(file, 4), 4, "12345678", 8, "01", 2, "S0000001", 8, chungguNo, 12, "00001", 5, "1", 1, "4", 1))
        End Select
        RunViewer(3401, "frmEDIAccept",
                  Sub(f)
                      Dim r = Rows($"SELECT {table}_chungguno FROM {table} WHERE {table}_jupsuno = '7700030'").Rows
                      Assert.Equal(1, r.Count)
                      ' Trim removes any padding kept in the stored claim number before comparing.
                      Assert.Equal(chungguNo, Trim(r(0)(0)))
                      ' After reading, the received file must no longer be in the receive folder.
                      Assert.False(IO.File.Exists(Path.Combine(RecvDir, file)))
                  End Sub, hira:=file.StartsWith("F"), sanjae:=file.StartsWith("I"))
        ReceiveCleanup(table)
    End Sub
End Class
