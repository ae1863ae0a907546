Imports System.Reflection
Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' 청구검색(frmCheck)의 하위 화면: 오류목록 · 제외목록 · 검색이력 · 누락청구 · 보완청구 · 개문시각 · 의사근무일수 ·
''' 통원기간 · 선택사항, 그리고 한방 차등지수. 메인 화면에서 청구검색을 열고 검색을 돌린 뒤 그 화면의 단추로 연다.
''' </summary>
<Collection("db")>
Public Class CheckScreensTests

    Private Const Ym As String = "202609"
    Private Const Chart As String = "90000057"

    ''' <summary>외래 건강보험 환자 한 명의 진료 (진찰료 + 약, 상병 하나)를 날짜마다 넣는다 (db: 한방은 mis01).</summary>
    Private Shared Sub MakeOutpatient(db As String, ParamArray days() As String)
        My_EXECUTE(myCon, $"CALL make_month_tables('{db}', '{Ym}')", WSREC.DBDir)
        ClearPatient()
        My_EXECUTE(myCon, "REPLACE INTO kibon (ki_saup, ki_yh, ki_yuhyung, ki_symd, ki_no, ki_value) VALUES ('01', 'Y', '', '20000101', 8, 30), ('01', 'H', '', '20000101', 8, 30)", WSREC.DBDir)
        For Each d In days
            Dim ymd = Ym & d
            My_EXECUTE(myCon, $"INSERT INTO jr{Ym} (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_jy, jr_chong, jr_bon, jr_chung, " &
                              $" jr_suname, jr_jumin, jr_sex, jr_age, jr_kwamok, jr_birthday, jr_jungno, jr_piboname) " &
                              $" VALUES ('01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', 'A', '1', 14000, 4200, 9800, '홍길동', '8001011234567', '1', 46, '01', '19800101', '12345678901', '홍길동')", db)
            Dim auto = My_SELECT(myCon, $"SELECT MAX(jr_auto) FROM jr{Ym}", db).Rows(0)(0)
            My_EXECUTE(myCon, $"INSERT INTO jy{Ym} (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_hcode, jy_danga, jy_ilto, jy_haesu, jy_chongto) VALUES " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '1', 'AA154', '재진진찰료', '01', '12000', '1', '1', '1'), " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '2', '643504130', '약', '03', '100', '2', '3', '10')", db)
            My_EXECUTE(myCon, $"INSERT INTO js{Ym} (js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_dockind, js_docmeonheo) VALUES " &
                              $" ({auto}, '01', '2', '{Chart}', '04', '01', '{d}', '{ymd}', '1', 'J00', '01', '1', '12345')", db)
        Next
    End Sub

    Private Shared Sub ClearPatient()
        For Each db In {"jinryo01", "mis01"}
            For Each t In {"jr", "jy", "js", "jc"}
                If TableExist(myCon, "", db, $"{t}{Ym}", False) Then My_EXECUTE(myCon, $"DELETE FROM {t}{Ym} WHERE {t}_chart = '{Chart}'", db)
            Next
        Next
        My_EXECUTE(myCon, "DELETE FROM kibon WHERE ki_saup = '01' AND ki_symd = '20000101'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DELETE FROM exerrorlist WHERE eel_chart = '{Chart}'", WSREC.DBDir)
        For Each db In {"gdisk01", "hgdisk01"}
            For Each t In {"gi", "gn", "gs", "gc", "ge", "gy"}
                If TableExist(myCon, "", db, $"{t}eb1{Ym}", False) Then My_EXECUTE(myCon, $"DELETE FROM {t}eb1{Ym} WHERE {t}_chart = '{Chart}'", db)
            Next
            If TableExist(myCon, "", db, $"gteb1{Ym}", False) Then My_EXECUTE(myCon, $"DELETE FROM gteb1{Ym} WHERE gt_saup = '01'", db)
        Next
    End Sub

    ''' <summary>
    ''' 메인 화면에서 외래 · 건강보험 · 1차 · 2026년 9월로 청구검색을 열고, 이 환자의 줄만 골라 검색을 돌린 뒤 body 를 부른다.
    ''' 끝나면 연 화면을 모두 닫는다.
    ''' </summary>
    Private Shared Sub WithCheck(body As Action(Of frmChungGu, frmCheck), Optional han As Boolean = False, Optional runCheck As Boolean = True)
        cUsrR = UserLoad("tester")
        Dim errors As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main As New frmChungGu
        Try
            Using New MessageCloser
                main.Show()
                Application.DoEvents()
                Ctl(Of ComboBox)(main, "cmbSaup").SelectedValue = "01"
                Ctl(Of DateTimePicker)(main, "dtpMonth").Value = New Date(2026, 9, 1)
                Ctl(Of CheckBox)(main, "optWe").Checked = True
                Ctl(Of CheckBox)(main, "chkHan").Checked = han
                Ctl(Of CheckBox)(main, "chkYang").Checked = Not han
                Ctl(Of CheckBox)(main, "optBohum").Checked = True
                Ctl(Of TextBox)(main, "txtChasu").Text = "1"
                Ctl(Of Button)(main, "btnCheck").PerformClick()
                Application.DoEvents()
                Dim chk = Application.OpenForms.OfType(Of frmCheck)().Single()
                If runCheck Then
                    Dim sheet = Ctl(Of FpSpread)(chk, "sprChart").ActiveSheet
                    For r = 0 To sheet.RowCount - 1
                        sheet.Cells(r, sheet.Columns("C").Index).Value = sheet.Cells(r, sheet.Columns("차트번호").Index).Text = Chart
                    Next
                    Ctl(Of Button)(chk, "cmdStart").PerformClick()
                    Application.DoEvents()
                End If
                body(main, chk)
            End Using
        Finally
            RemoveHandler Application.ThreadException, onError
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).ToList()
                f.Close()
            Next
            main.Close()
        End Try
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
    End Sub

    ''' <summary>화면의 (Private) 메서드를 부른다.</summary>
    Private Shared Function Invoke(f As Object, name As String, ParamArray args As Object()) As Object
        Dim r = f.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, args)
        Application.DoEvents()
        Return r
    End Function

    ''' <summary>디자이너의 (Friend) 필드.</summary>
    Private Shared Function Field(Of T)(f As Object, name As String) As T
        Dim fi = If(f.GetType().GetField("_" & name, BindingFlags.Instance Or BindingFlags.NonPublic), f.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic))
        Return CType(fi.GetValue(f), T)
    End Function

    Private Shared Function Click(sheet As SheetView, row As Integer, col As Integer) As CellClickEventArgs
        Return New CellClickEventArgs(sheet, row, col, 0, 0, MouseButtons.Left, False, False)
    End Function

    ''' <summary>
    ''' open 이 모달로 띄우는 화면(which)을 기다려 act 를 부르고 닫는다 (같은 스레드의 WinForms 타이머는 모달 루프 안에서도 돈다).
    ''' </summary>
    Private Shared Sub OnDialog(which As Func(Of Form, Boolean), act As Action(Of Form), open As Action)
        Dim err As Exception = Nothing, seen = False
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso which(x))
                                 If f Is Nothing Then Return
                                 tmr.Stop()
                                 seen = True
                                 Try
                                     act(f)
                                 Catch ex As Exception
                                     err = ex
                                 End Try
                                 If Not f.IsDisposed Then f.Close()
                             End Sub
        tmr.Start()
        Try
            open()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        If err IsNot Nothing Then Throw New Exception("dialog", err)
        Assert.True(seen, "the dialog was not shown")
    End Sub

    Private Shared Function Lines(db As String, cols As String, rest As String) As String()
        Return My_SELECT(myCon, $"SELECT CONCAT_WS('|', {cols}) AS x {rest}", db).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray()
    End Function

    Private Shared Function ErrorTable() As String
        Return $"012eb1{Ym}{Replace(COMNAME, "-", "_")}"
    End Function

    <Fact>
    Public Sub Error_list_shows_the_errors_excludes_them_and_rechecks_a_patient()
        MakeOutpatient("jinryo01", "05")
        My_EXECUTE(myCon, $"UPDATE js{Ym} SET js_docmeonheo = '' WHERE js_chart = '{Chart}'", "jinryo01")
        Try
            WithCheck(Sub(main, chk)
                          Invoke(chk, "cmdError_Click", chk, EventArgs.Empty)
                          Dim f = Application.OpenForms.OfType(Of frmCheckErrorList)().Single()
                          Dim sh = Ctl(Of FpSpread)(f, "sprError").ActiveSheet
                          Dim row = Enumerable.Range(0, sh.RowCount).Single(Function(r) sh.Cells(r, 0).Text = Chart)
                          Assert.Equal("120", sh.Cells(row, sh.Columns("에러코드").Index).Text)
                          Assert.Equal("2026-09-05", sh.Cells(row, sh.Columns("진료일자").Index).Text)
                          ' 제외 / 제외취소 (오른쪽 메뉴: 같은 오류코드의 줄 모두)
                          sh.ActiveRowIndex = row
                          Dim menu = Field(Of ContextMenuStrip)(f, "ctmsMenu")
                          Invoke(f, "mnuException_Click", menu.Items("mnuException"), EventArgs.Empty)
                          Assert.Equal({"120|0"}, Lines(WSREC.DBDir, "eel_errorcode, eel_dc", $"FROM exerrorlist WHERE eel_chart = '{Chart}'"))
                          Invoke(f, "mnuException_Click", menu.Items("mnuExceptionCancel"), EventArgs.Empty)
                          Assert.Equal({"120|1"}, Lines(WSREC.DBDir, "eel_errorcode, eel_dc", $"FROM exerrorlist WHERE eel_chart = '{Chart}'"))
                          Invoke(f, "mnuException_Click", menu.Items("mnuException"), EventArgs.Empty)
                          Assert.Equal({"120|0", "120|1"}, Lines(WSREC.DBDir, "eel_errorcode, eel_dc", $"FROM exerrorlist WHERE eel_chart = '{Chart}' ORDER BY eel_dc"))
                          ' 면허번호를 고치고 줄을 두 번 누르면 그 환자만 다시 검색한다
                          My_EXECUTE(myCon, $"UPDATE js{Ym} SET js_docmeonheo = '12345' WHERE js_chart = '{Chart}'", "jinryo01")
                          Invoke(f, "sprError_CellDoubleClick", f, Click(sh, row, 0))
                          Assert.Empty(Lines("test", "err_errorcode", $"FROM {ErrorTable()} WHERE err_chart = '{Chart}'"))
                          Assert.Equal({"20260905|18000"}, Lines("gdisk01", "gi_inymd, gi_chongkumak", $"FROM gieb1{Ym} WHERE gi_chart = '{Chart}'"))
                          Assert.False(Enumerable.Range(0, sh.RowCount).Any(Function(r) sh.Cells(r, 0).Text = Chart))
                      End Sub)
        Finally
            ClearPatient()
        End Try
    End Sub
End Class
