' EMR 공용 모듈 (화면): 메시지, 오류 기록, 진행 창, 한글 입력, 콤보, 폼 찾기, DLL 불러오기.
Imports System.IO
Imports System.Reflection

Namespace cspModCommon

    Public Enum MsgIcon
        Information = 0
        Question = 1
        Exclamation = 2
        Critical = 3
    End Enum

    Partial Public Module modCommon

        ''' <summary>ComboItem 콤보 (항목마다 값 여러 개). modCommon 안에 두어 cspModCommon.csCombo 로도 부른다.</summary>
        Public NotInheritable Class csCombo
            Public Shared Sub ItemsAdd(ByVal cmb As ComboBox, ByVal text As String, ParamArray ByVal values() As Object)
                If values.Length = 1 AndAlso TypeOf values(0) Is Array Then values = CType(values(0), Array).Cast(Of Object).ToArray()
                cmb.Items.Add(New ComboItem With {.Text = text, .Values = values})
            End Sub

            ''' <summary>고른 항목의 index 번째 값 ("" 이면 없음).</summary>
            Public Shared Function SelectedValue(ByVal cmb As ComboBox, Optional ByVal index As Integer = 0) As Object
                Dim it = TryCast(cmb.SelectedItem, ComboItem)
                If it Is Nothing OrElse index >= it.Values.Length Then Return ""
                Return it.Values(index)
            End Function

            ''' <summary>index 번째 값이 value 인 항목을 고른다 (없으면 선택 없음).</summary>
            Public Shared Sub set_SelectedValue(ByVal cmb As ComboBox, ByVal index As Integer, ByVal value As Object)
                For i = 0 To cmb.Items.Count - 1
                    Dim it = TryCast(cmb.Items(i), ComboItem)
                    If it IsNot Nothing AndAlso index < it.Values.Length AndAlso CStr(it.Values(index) & "") = CStr(value & "") Then
                        cmb.SelectedIndex = i
                        Return
                    End If
                Next
                cmb.SelectedIndex = -1
            End Sub
        End Class

        Public Function Msg(ByVal text As String, Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK,
                            Optional ByVal icon As MsgIcon = MsgIcon.Information, Optional ByVal title As String = "") As DialogResult
            Dim ic = {MessageBoxIcon.Information, MessageBoxIcon.Question, MessageBoxIcon.Exclamation, MessageBoxIcon.Error}
            Return MessageBox.Show(text, If(title = "", WSREC.HosName & "", title), buttons, ic(Math.Min(Math.Max(CInt(icon), 0), 3)))
        End Function

        ''' <summary>오류를 BasePath\Log\ErrLog_yyyyMMdd.txt 에 덧붙이고, show 면 알린다.</summary>
        Public Sub ErrLog2(ByVal text As String, Optional ByVal show As Boolean = False)
            Try
                Dim dir = Path.Combine(If(BasePath = "", AppDomain.CurrentDomain.BaseDirectory, BasePath), "Log")
                Directory.CreateDirectory(dir)
                File.AppendAllText(Path.Combine(dir, "ErrLog_" & Format(Now, "yyyyMMdd") & ".txt"),
                                   Format(Now, "HH:mm:ss") & " [" & COMNAME & "] " & text & vbCrLf)
            Catch ex As IOException
            End Try
            If show Then Msg(text, MessageBoxButtons.OK, MsgIcon.Exclamation)
        End Sub

        ' ── 진행 창 ──
        Private barForm As Form, bar As ProgressBar, barLabel As Label

        Public Sub BarShow(ByVal owner As Control, ByVal text As String)
            BarDispose()
            barForm = New Form With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False, .ControlBox = False,
                .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(360, 90), .TopMost = True,
                .Text = If(text = "", "진행 중...", text)}
            barLabel = New Label With {.Dock = DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleCenter, .Text = text}
            bar = New ProgressBar With {.Dock = DockStyle.Fill}
            barForm.Controls.Add(bar)
            barForm.Controls.Add(barLabel)
            Dim top = If(owner IsNot Nothing, owner.FindForm(), Nothing)
            If top IsNot Nothing AndAlso top.Visible Then barForm.Show(top) Else barForm.Show()
            Application.DoEvents()
        End Sub

        Public Sub BarValue(ByVal value As Integer, ByVal max As Integer, ByVal text As String)
            If barForm Is Nothing Then Return
            bar.Maximum = Math.Max(max, 1)
            bar.Value = Math.Min(Math.Max(value, 0), bar.Maximum)
            barLabel.Text = If(text = "", $"{value} / {max}", text)
            Application.DoEvents()
        End Sub

        Public Sub BarDispose()
            If barForm Is Nothing Then Return
            barForm.Close()
            barForm.Dispose()
            barForm = Nothing
        End Sub

        ''' <summary>영문 입력으로.</summary>
        Public Sub HanOff(ByVal ctl As Control)
            ctl.ImeMode = ImeMode.Alpha
        End Sub

        ''' <summary>한글 입력으로.</summary>
        Public Sub HanOn(ByVal ctl As Control)
            ctl.ImeMode = ImeMode.Hangul
        End Sub

        ''' <summary>들어갈 때 글자를 모두 고른다.</summary>
        Public Sub TxtSelectALL(ParamArray ByVal boxes() As Control)
            For Each b In boxes
                AddHandler b.Enter, Sub(s, e) CType(s, Control).BeginInvoke(New Action(Sub() If TypeOf s Is TextBoxBase Then CType(s, TextBoxBase).SelectAll()))
            Next
        End Sub

        ''' <summary>이름이 formName 인 폼이 열려 있으면 True (activate 면 앞으로).</summary>
        Public Function FormActing(ByVal formName As String, Optional ByVal activate As Boolean = False) As Boolean
            For Each f As Form In Application.OpenForms
                If String.Equals(f.Name, formName, StringComparison.OrdinalIgnoreCase) Then
                    If activate Then f.Activate()
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>파일을 연결된 프로그램으로 연다. wait 면 끝날 때까지 기다린다.</summary>
        Public Sub ProcessStart(ByVal fileName As String, Optional ByVal wait As Boolean = False)
            Dim p = Process.Start(New ProcessStartInfo(fileName) With {.UseShellExecute = True})
            If wait AndAlso p IsNot Nothing Then p.WaitForExit()
        End Sub

        ''' <summary>컴퓨터 이름을 다시 읽는다.</summary>
        Public Sub ComNameSeek()
            COMNAME = Environment.MachineName
        End Sub

        ''' <summary>
        ''' 프로그램 폴더의 어셈블리 fileName 을 불러 className 이름의 형식을 만들어 돌려준다 (늦은 바인딩용).
        ''' </summary>
        Public Function DllReflection(ByVal fileName As String, ByVal className As String) As Object
            Dim asm = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fileName))
            Dim t = asm.GetTypes().FirstOrDefault(Function(x) String.Equals(x.Name, className, StringComparison.OrdinalIgnoreCase))
            If t Is Nothing Then Throw New TypeLoadException(fileName & " 에 " & className & " 형식이 없습니다.")
            Return Activator.CreateInstance(t)
        End Function

        ''' <summary>사업장 콤보: "01 상호" (값 "01"), 설정된 사업장만.</summary>
        Public Sub ComboSaupSet(ByVal cmb As ComboBox)
            Dim dt As New DataTable
            dt.Columns.Add("name") : dt.Columns.Add("code")
            For i = 1 To UBound(WKSREC)
                If WKSREC(i).Saup <> "" Then dt.Rows.Add(WKSREC(i).Saup & " " & WKSREC(i).SangHo, WKSREC(i).Saup)
            Next
            cmb.DataSource = Nothing
            cmb.DisplayMember = "name" : cmb.ValueMember = "code"
            cmb.DataSource = dt
        End Sub

        ''' <summary>청구 주차 콤보: "0 월단위청구", "1 1주차청구" ... weeks 까지 (값 "0".."n").</summary>
        Public Sub ComboBaseListSet(ByVal weeks As Integer, ByVal cmb As ComboBox)
            Dim dt As New DataTable
            dt.Columns.Add("name") : dt.Columns.Add("code")
            For i = 0 To weeks
                dt.Rows.Add(If(i = 0, "0 월단위청구", $"{i} {i}주차청구"), CStr(i))
            Next
            cmb.DataSource = Nothing
            cmb.DisplayMember = "name" : cmb.ValueMember = "code"
            cmb.DataSource = dt
        End Sub

        ''' <summary>그리드 열 머리 찾기: 찾을 글자를 묻고, 그 열에서 다음에 맞는 행으로 옮긴다.</summary>
        Public Sub SprSearchShow(ByVal spr As Object, ByVal sheetIndex As Integer, ByVal col As Integer, ByVal header As String)
            Dim find = InputBox("찾을 내용 (" & header & ")", "찾기")
            If Trim(find) = "" Then Return
            Dim sh = spr.Sheets(sheetIndex)
            Dim start As Integer = If(sh.ActiveRowIndex >= 0, sh.ActiveRowIndex + 1, 0)
            For k = 0 To sh.RowCount - 1
                Dim r = (start + k) Mod Math.Max(sh.RowCount, 1)
                If InStr(CStr(sh.Cells(r, col).Text & ""), Trim(find), CompareMethod.Text) > 0 Then
                    sh.SetActiveCell(r, col)
                    Return
                End If
            Next
            Msg("찾는 내용이 없습니다.", MessageBoxButtons.OK, MsgIcon.Information)
        End Sub

        ''' <summary>오래 걸리는 일이 도는 동안 호스트(EMR) 의 자동 로그아웃이 보여 줄 안내 (일이 시작할 때 넣고 끝나면 뺀다).</summary>
        Public LogoutTimerMessageList As New List(Of String)

        ''' <summary>창 메시지를 처리하며 ms 밀리초 동안 양보한다 (그 사이 취소 단추 등이 돈다).</summary>
        Public Sub DoEvents(Optional ByVal ms As Integer = 0)
            Dim sw = Stopwatch.StartNew()
            Do
                Application.DoEvents()
                If sw.ElapsedMilliseconds >= ms Then Exit Do
                Threading.Thread.Sleep(1)
            Loop
        End Sub

        ''' <summary>그림 파일 바이트(BMP, PNG ...) 를 Image 로.</summary>
        Public Function ImgLoad(ByVal bytes As Byte()) As Image
            Using ms As New MemoryStream(bytes)
                Using img = Image.FromStream(ms)
                    Return New Bitmap(img)
                End Using
            End Using
        End Function

        ''' <summary>ctrl 과 그 안의 이름 있는 컨트롤 크기를 "이름|너비|높이" 로 새 목록 col 에 담는다.</summary>
        Public Sub ControlsSize_MakeCollection(ByVal ctrl As Control, ByRef col As Specialized.StringCollection)
            Dim list As New Specialized.StringCollection
            Dim add As Action(Of Control) = Nothing
            add = Sub(c)
                      If c.Name <> "" Then list.Add(c.Name & "|" & c.Width & "|" & c.Height)
                      For Each ch As Control In c.Controls
                          add(ch)
                      Next
                  End Sub
            add(ctrl)
            col = list
        End Sub

        ''' <summary>ControlsSize_MakeCollection 으로 담은 크기를 form 과 같은 이름의 컨트롤에 되돌린다 (col 이 없으면 그대로).</summary>
        Public Sub ControlsSize_Load(ByVal form As Control, ByVal col As Specialized.StringCollection)
            If col Is Nothing Then Return
            For Each item In col
                Dim p = item.Split("|"c)
                If p.Length < 3 Then Continue For
                Dim found = If(p(0) = form.Name, {form}, form.Controls.Find(p(0), True))
                If found.Length > 0 Then found(0).Size = New Size(CInt(Val(p(1))), CInt(Val(p(2))))
            Next
        End Sub
    End Module

    ''' <summary>
    ''' Stand-in: 의무기록(EMR 차트) 열람기는 호스트 EMR 에 딸린 것이라 여기에는 없다. 권한은 사용자의 출력 권한
    ''' (users.us_aprint "1") 으로 보고, 열람기를 부르면 EMR 에서 열라고 알린다.
    ''' </summary>
    Public Class cls열람
        Public Enum Auth
            출력
        End Enum

        ''' <summary>사용자 userID 가 menu 의 auth 권한을 가졌는지 (출력: us_aprint "1").</summary>
        Public Shared Function AuthCheck(ByVal userID As String, ByVal menu As String, ByVal auth As Auth) As Boolean
            Dim dt = modCommon.My_SELECT(modCommon.myCon, "SELECT us_aprint FROM users WHERE us_id = @id", modCommon.WSREC.DBDir,
                                         New With {.id = userID & ""})
            Return dt.Rows.Count > 0 AndAlso Trim(dt.Rows(0)(0) & "") = "1"
        End Function

        ''' <summary>차트 열람기: 이 환경에는 없으므로 사용자가 열 때에만 알린다 (차트를 읽을 때 따라 부르는 호출은 할 일이 없다).</summary>
        Public Shared Sub EMRViewerLoad(ByVal usr As cspVarSetup.clsVarSetup.userRecord, ByVal chart As String, ByVal gubun As String,
                                        ByVal isChartLoading As Boolean, ByVal symd As String, ByVal eymd As String)
            If isChartLoading Then Return
            modCommon.Msg("의무기록 열람기는 EMR 에 딸린 것이라 이 청구 프로그램에서는 열 수 없습니다." & vbCrLf &
                          "EMR 에서 차트 " & chart & " 를 여십시오.", MessageBoxButtons.OK, MsgIcon.Information)
        End Sub
    End Class

End Namespace
