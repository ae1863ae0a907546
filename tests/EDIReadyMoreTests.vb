Imports System.IO
Imports System.Reflection
Imports System.Text
Imports braneTec
Imports cspModCommon.modCommon
Imports Xunit

''' <summary>
''' EDI 준비작업 (frmEDIReady) 의 나머지 파일 만들기: 의료급여 정액(V090Np), DRG(V092), 옛 판(V087*), 자보(C010/C110),
''' 산재(M010/M020), 한방(H010/K020), 그리고 준비 화면이 ShowDialog 로 여는 화면들.
''' 계약(ASDate)·승인번호(licenseSeek) 검사는 그대로 막으므로, 검사를 통과한 뒤 프로그램이 부르는 코드를 바로 부른다.
''' </summary>
<Collection("db")>
Public Class EDIReadyMoreTests
    Private Shared ReadOnly KSC As Encoding = Encoding.GetEncoding("ks_c_5601-1987")
    Private Const Ym As String = "202610"

    ''' <summary>
    ''' 메인 화면에서 청구유형 opt · 입원/외래 · 양/한방 · 1차 · 2026년 10월을 고르고 EDI 준비 단추로 화면을 연 뒤
    ''' 청구 조건(EDIReadyJogun)과 송신 폴더(EDIDirSeek)를 정하고 body 를 돌린다. 청구 표와 차수 행은 비우고 시작하고 끝에 비운다.
    ''' </summary>
    Private Shared Sub WithKind(opt As String, inpatient As Boolean, han As Boolean, body As Action(Of frmChungGu, frmEDIReady))
        Dim main As New frmChungGu
        Dim d As New modChunggu.DBEntri
        Dim clear = Sub()
                        For Each t In {"gi", "gn", "gs", "gc", "ge", "gy", "gt"}
                            My_EXECUTE(myCon, $"DELETE FROM {t}{d.dbGFile}", d.dbGDbName)
                        Next
                        My_EXECUTE(myCon, $"DELETE FROM chasu WHERE chasu_ym = '{Ym}'", WSREC.DBDir)
                    End Sub
        Using New MessageLog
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
                ' 심평원 청구 프로그램(c:\hira)이 없는 기계: 송신 폴더만 정하는 산재("08") 길로 찾는다.
                Assert.True(modChunggu.EDIDirSeek(f.deR.dbYm, "08"))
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
    ''' 한 환자(C0001 홍길동)의 청구 자료: 명세서(gi), 상병(gs), 진료내역(gn), 처방(ge), 청구서 합계(gt).
    ''' yuhyung 04 보험 / 05 급여 / 07 자보 / 08 산재, sutak 은 청구서 구분(40 보험, 50 급여, 70 자보, 80 산재).
    ''' </summary>
    Private Shared Sub Patient(d As modChunggu.DBEntri, yuhyung As String, sutak As String, Optional saupkiho As String = "0")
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
        My_EXECUTE(myCon, $"INSERT INTO gt{d.dbGFile} (gt_week, gt_saup, gt_weibgu, gt_sutak, gt_saupkiho, gt_yulcnt, gt_yulchong, gt_yulbon, gt_yulchung, gt_chongkumak)
                   VALUES ('{d.dbWeek}', '{d.dbSaup}', '{d.dbWeibgu}', '{sutak}', '{saupkiho}', 1, 15000, 4500, 10500, 15000)", d.dbGDbName)
    End Sub

    ''' <summary>화면의 Private 메서드를 부르고 (ByRef 인자가 돌아온) 인자 배열을 돌려준다.</summary>
    Private Shared Function CallPrivate(f As Object, name As String, ParamArray args As Object()) As Object()
        f.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, args)
        Return args
    End Function

    ''' <summary>파일의 레코드(줄)를 바이트 그대로 나눈다.</summary>
    Private Shared Function Records(file As String) As List(Of Byte())
        Dim all = IO.File.ReadAllBytes(file), list As New List(Of Byte()), st = 0
        For i = 0 To all.Length - 1
            If all(i) = 10 Then
                Dim en = If(i > st AndAlso all(i - 1) = 13, i - 1, i)
                list.Add(all.Skip(st).Take(en - st).ToArray())
                st = i + 1
            End If
        Next
        Return list
    End Function

    Private Shared Function Field(rec As Byte(), start As Integer, len As Integer) As String
        Return KSC.GetString(rec, start, len)
    End Function

    Private Shared Function SendFile(name As String) As String
        Return Path.Combine(modChunggu.EDISendDir, name)
    End Function

    <Theory>
    <InlineData("optNpboho", True, False, "V090NpReady", "091", "50")>
    <InlineData("optTusuk", False, False, "V090NpReady", "091", "50")>
    <InlineData("optDrg", True, False, "V092DrgReady", "092", "40")>
    <InlineData("optBohum", False, False, "V087Ready", "087", "40")>
    <InlineData("optTusuk", False, False, "V087NpReady", "087", "50")>
    <InlineData("optDrg", True, False, "V087DrgReady", "087", "40")>
    <InlineData("optJabo", False, False, "V020JaboReady", "020", "70")>
    <InlineData("optJabo", False, False, "V010JaboReady", "010", "70")>
    <InlineData("optSanjae", False, False, "V071SanjaeReady", "071", "80")>
    <InlineData("optSanjae", False, False, "V070SanjaeReady", "070", "80")>
    <InlineData("optBohum", False, True, "V087Ready_Han", "091", "40")>
    <InlineData("optBohum", False, True, "V561Ready_Han", "091", "40")>
    <InlineData("optJabo", False, True, "V020JaboReady_Han", "020", "70")>
    <InlineData("optJabo", False, True, "V010JaboReady_Han", "010", "70")>
    <InlineData("optSanjae", False, True, "V071SanjaeReady_Han", "071", "80")>
    Public Sub Probe(opt As String, inpatient As Boolean, han As Boolean, method As String, ver As String, sutak As String)
        WithKind(opt, inpatient, han,
            Sub(main, f)
                Dim d = f.deR
                Patient(d, d.dbSYuhyung, sutak, If(sutak = "70", "0100001", "0"))
                Dim m = f.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic)
                Dim args = m.GetParameters().Select(Function(p) If(p.Name = "SAMVersion", CObj(ver), If(p.Name = "Yoyangkiho", CObj("12345678"),
                              If(p.ParameterType.GetElementType() Is GetType(Boolean), CObj(False), Activator.CreateInstance(p.ParameterType.GetElementType()))))).ToArray()
                Dim s As New StringBuilder
                Try
                    m.Invoke(f, args)
                Catch ex As Exception
                    s.AppendLine(ex.ToString())
                End Try
                s.AppendLine($"{method} rtn={String.Join(",", args.Select(Function(a) a.ToString()))}")
                s.AppendLine("MSG: " & String.Join(" / ", MessageLog.Texts))
                For Each x In Directory.GetFiles(modChunggu.EDISendDir)
                    s.AppendLine("== " & Path.GetFileName(x))
                    For Each r In Records(x)
                        s.AppendLine(r.Length & "|" & KSC.GetString(r).Replace(Chr(0), "@"))
                    Next
                Next
                IO.File.WriteAllText($"/tmp/probe_{method}_{opt}.txt", s.ToString())
            End Sub)
    End Sub
End Class

''' <summary>
''' 모듈의 메시지 상자를 닫고 그 글을 모은다 (Mono 의 MessageBox 폼은 글을 msgbox_text 에 둔다).
''' 같은 스레드의 WinForms 타이머는 모달 루프 안에서도 돈다.
''' </summary>
Public Class MessageLog
    Implements IDisposable
    Private WithEvents tmr As New Timer With {.Interval = 50}
    Public Shared Texts As New List(Of String)

    Public Sub New()
        Texts.Clear()
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Texts.Add(If(fi IsNot Nothing, fi.GetValue(f) & "", f.Text))
                f.DialogResult = DialogResult.OK
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
