Imports System.IO
Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' EDI 메뉴의 나머지 화면: 재료대 신고(frmEDIJaeryo + frmSend), 자보 진료비산정(frmEDICostComputation),
''' 받은 결정서·자보 심사결과·자보 결정서 화면과 그 출력, 심사결과 화면의 모달 출력·수신목록·줄내역,
''' 그리고 SamFileRead 의 나머지 서식(F040/F050/F07x/F08x/F09x/F130, N020/N110/N130, I0xx).
''' 받은 파일은 이 달 접수분, 접수번호 77000xx.
''' </summary>
<Collection("db")>
Public Class EDIMoreTests
    Private Shared ReadOnly KS As Text.Encoding = Text.Encoding.GetEncoding("ks_c_5601-1987")
    Private Shared ReadOnly Ym As String = Format(Today, "yyyyMM")
    Private Shared ReadOnly Ymd As String = Format(Today, "yyyyMMdd")

    Private Shared ReadOnly Property RecvDir As String
        Get
            Dim d = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HIRAEDI", "RECEIVE")
            Directory.CreateDirectory(d)
            Return d
        End Get
    End Property

    ''' <summary>고정폭 필드들을 KS C 5601 바이트 폭으로 채워 붙인다 (값, 폭, 값, 폭 ...).</summary>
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

    Private Shared Function Rows(sql As String, Optional db As String = "cs2002") As DataTable
        Return My_SELECT(myCon, sql, db)
    End Function

    Private Shared Sub Sql(text As String, Optional db As String = "cs2002")
        My_EXECUTE(myCon, text, db)
    End Sub

    Private Shared Function OpenMain(Optional hira As Boolean = True, Optional jabo As Boolean = False, Optional sanjae As Boolean = False) As frmChungGu
        Dim f As New frmChungGu
        f.Show()
        Application.DoEvents()
        Ctl(Of CheckBox)(f, "optEDIHira").Checked = hira
        Ctl(Of CheckBox)(f, "OptEDIJabo").Checked = jabo
        Ctl(Of CheckBox)(f, "OptEDISanjae").Checked = sanjae
        Return f
    End Function

    ''' <summary>메인 화면 EDI 메뉴의 그 코드 항목을 누른다.</summary>
    Private Shared Sub EDIMenu(main As frmChungGu, code As Long)
        Dim it = Ctl(Of DevComponents.DotNetBar.ButtonX)(main, "btnEDI").SubItems("mnu" & code)
        GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(it, Nothing)
        Application.DoEvents()
    End Sub

    Private Shared Function Opened(name As String) As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = name)
    End Function

    Private Shared Sub CloseAll(main As Form)
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
            f.Close()
        Next
        main.Close()
    End Sub

    Private Shared Sub Click(f As Control, name As String)
        Ctl(Of Button)(f, name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>폼의 비공개 처리기(격자 이벤트 등)를 부른다.</summary>
    Private Shared Sub Handler(f As Object, name As String, e As EventArgs)
        f.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f, e})
        Application.DoEvents()
    End Sub

    Private Shared Function AllText(s As SheetView) As IEnumerable(Of String)
        Return Enumerable.Range(0, s.RowCount).SelectMany(Function(r) Enumerable.Range(0, s.ColumnCount).Select(Function(c) s.Cells(r, c).Text))
    End Function

    ''' <summary>
    ''' ShowDialog 로 뜨는 폼: 호출 전에 시작한 타이머가 Application.OpenForms 에서 그 폼을 찾아 act 를 하고 닫는다
    ''' (같은 스레드의 WinForms 타이머는 모달 루프 안에서도 돈다).
    ''' </summary>
    Private Class ModalDriver
        Implements IDisposable
        Private WithEvents tmr As New Timer With {.Interval = 100}
        Private ReadOnly name As String, act As Action(Of Form)
        Public Seen As Integer
        Public Failure As Exception
        Public Sub New(name As String, act As Action(Of Form))
            Me.name = name : Me.act = act
            tmr.Start()
        End Sub
        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.GetType().Name = name)
            If f Is Nothing Then Exit Sub
            tmr.Stop()
            Seen += 1
            Try
                act(f)
            Catch ex As Exception
                Failure = ex
            End Try
            If Not f.IsDisposed Then f.Close()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Stop() : tmr.Dispose()
            If Failure IsNot Nothing Then Throw New Exception("모달 폼 " & name, Failure)
        End Sub
    End Class

    Private Shared Sub DoctorRow(add As Boolean)
        Sql("DELETE FROM doctor WHERE doctor_code = 'EDIMORE'" & If(add, "; INSERT INTO doctor (doctor_saup, doctor_code, doctor_name) VALUES ('01', 'EDIMORE', '김의사')", ""))
    End Sub

    ''' <summary>
    ''' 재료대 신고(3301, H060): 품목 한 줄을 넣고 자료생성 하면 h0601/h0602 에 저장하고 frmSend 가 신청번호의
    ''' H060.1(머리)·H060.2(품목) 파일을 송신 폴더에 쓴다.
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
                Assert.Equal("H060", Ctl(Of Control)(f, "txtSeosikNO").Text)
                Dim sinNum = Ctl(Of Control)(f, "txtSinNO").Text
                Assert.Equal(Ymd, Left(sinNum, 8))
                Ctl(Of Control)(f, "txtDamdang").Text = "EDIMORE담당"
                Dim s = Ctl(Of FpSpread)(f, "sprLineList").Sheets(0)
                Dim vals As Object() = {"A 치료재료", "J5001", "J5001001", "일회용 주사기", "5ml", "EA", "123-45-67890", "한빛메디칼", "", Format(Today, "yyyy-MM-dd"), 10, 5000, 500}
                For c = 0 To vals.Length - 1
                    s.Cells(0, c).Value = vals(c)
                Next
                Dim lines1 As String = Nothing, lines2 As String = Nothing
                Using New ModalDriver("frmSend", Sub(snd)
                                                     Assert.Equal(Left(sinNum, 4), Ctl(Of Control)(snd, "txtYear").Text)
                                                     Assert.Equal(Mid(sinNum, 9), Ctl(Of Control)(snd, "txtNum").Text)
                                                     Click(snd, "btnMake")
                                                     Dim dir = Path.Combine(BasePath, "HIRAEDI", "SEND")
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
                Assert.Equal("1234567890", h2.Rows(0)("h0602_saupnum"))
                Assert.Equal(500.0, CDbl(h2.Rows(0)("h0602_gdanga")))
                Assert.StartsWith(sinNum & "H06012345678EDIMORE담당", lines1)
                Assert.StartsWith(sinNum & "A001J5001001일회용 주사기", lines2)
                ' 저장한 신고는 목록에 보이고, 화면은 다음 신청번호로 비워진다.
                Assert.Contains(sinNum, AllText(Ctl(Of FpSpread)(f, "sprJaeryoList").Sheets(0)))
                Assert.NotEqual(sinNum, Ctl(Of Control)(f, "txtSinNO").Text)
            End Using
        Finally
            CloseAll(main)
            Sql("DELETE FROM h0602 WHERE h0602_sinnum IN (SELECT h0601_sinnum FROM h0601 WHERE h0601_damdangname = 'EDIMORE담당'); DELETE FROM h0601 WHERE h0601_damdangname = 'EDIMORE담당'")
            DoctorRow(False)
        End Try
    End Sub

    ''' <summary>자보 진료비산정(5303, C100): 한 줄을 넣고 자료생성 하면 c1001/c1002 에 저장하고 목록에 보인다.</summary>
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
                Dim vals As Object() = {"A", "1", "J5001", "J5001001", "치료재료 산정", 12000, Format(Today, "yyyy-MM-dd"), "", "참고"}
                For c = 0 To vals.Length - 1
                    s.Cells(0, c).Value = vals(c)
                Next
                Click(f, "btnDataCreate")
                Assert.Equal(0, closer.Count)
                Dim c1 = Rows($"SELECT c1001_snum, c1001_yoyangnum, c1001_chonggunsu FROM c1001 WHERE c1001_sinnum = '{sinNum}'")
                Assert.Equal(1, c1.Rows.Count)
                Assert.Equal("C100", c1.Rows(0)("c1001_snum"))
                Dim c2 = Rows($"SELECT c1002_yscode, c1002_danga, c1002_ymd, c1002_attachfile FROM c1002 WHERE c1002_sinnum = '{sinNum}'")
                Assert.Equal(1, c2.Rows.Count)
                Assert.Equal(12000.0, CDbl(c2.Rows(0)("c1002_danga")))
                Assert.Equal(Ymd, c2.Rows(0)("c1002_ymd"))
                Assert.Equal("N", c2.Rows(0)("c1002_attachfile"))
                Assert.Contains(sinNum, AllText(Ctl(Of FpSpread)(f, "sprJaeryoList").Sheets(0)))
            End Using
        Finally
            CloseAll(main)
            Sql("DELETE FROM c1002 WHERE c1002_sinnum IN (SELECT c1001_sinnum FROM c1001 WHERE c1001_damdangname = 'EDIMORE담당'); DELETE FROM c1001 WHERE c1001_damdangname = 'EDIMORE담당'")
            DoctorRow(False)
        End Try
    End Sub
End Class
