' Shared EMR module (screens): messages, error log, progress window, Korean input, combos, form
' lookup, DLL loading.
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

        ''' <summary>
        ''' ComboItem combo (several values per item). Kept in modCommon so it is also
        ''' cspModCommon.csCombo.
        ''' </summary>
        Public NotInheritable Class csCombo
            Public Shared Sub ItemsAdd(ByVal cmb As ComboBox, ByVal text As String, ParamArray ByVal values() As Object)
                If values.Length = 1 AndAlso TypeOf values(0) Is Array Then values = CType(values(0), Array).Cast(Of Object).ToArray()
                cmb.Items.Add(New ComboItem With {.Text = text, .Values = values})
            End Sub

            ''' <summary>Value number index of the chosen item ("" when none).</summary>
            Public Shared Function SelectedValue(ByVal cmb As ComboBox, Optional ByVal index As Integer = 0) As Object
                Dim it = TryCast(cmb.SelectedItem, ComboItem)
                If it Is Nothing OrElse index >= it.Values.Length Then Return ""
                Return it.Values(index)
            End Function

            ''' <summary>
            ''' Chooses the item whose value number index is value (no selection when none).
            ''' </summary>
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

        ''' <summary>
        ''' Appends the error to BasePath\Log\ErrLog_yyyyMMdd.txt and shows it when show.
        ''' </summary>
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

        ' -- Progress window --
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

        ''' <summary>Switches to English input.</summary>
        Public Sub HanOff(ByVal ctl As Control)
            ctl.ImeMode = ImeMode.Alpha
        End Sub

        ''' <summary>Switches to Korean input.</summary>
        Public Sub HanOn(ByVal ctl As Control)
            ctl.ImeMode = ImeMode.Hangul
        End Sub

        ''' <summary>Selects all the text on entry.</summary>
        Public Sub TxtSelectALL(ParamArray ByVal boxes() As Control)
            For Each b In boxes
                AddHandler b.Enter, Sub(s, e) CType(s, Control).BeginInvoke(New Action(Sub() If TypeOf s Is TextBoxBase Then CType(s, TextBoxBase).SelectAll()))
            Next
        End Sub

        ''' <summary>
        ''' True when a form named formName is open (activate brings it to the front).
        ''' </summary>
        Public Function FormActing(ByVal formName As String, Optional ByVal activate As Boolean = False) As Boolean
            For Each f As Form In Application.OpenForms
                If String.Equals(f.Name, formName, StringComparison.OrdinalIgnoreCase) Then
                    If activate Then f.Activate()
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>Opens the file with its associated program; wait waits until it ends.</summary>
        Public Sub ProcessStart(ByVal fileName As String, Optional ByVal wait As Boolean = False)
            Dim p = Process.Start(New ProcessStartInfo(fileName) With {.UseShellExecute = True})
            If wait AndAlso p IsNot Nothing Then p.WaitForExit()
        End Sub

        ''' <summary>Reads the computer name again.</summary>
        Public Sub ComNameSeek()
            COMNAME = Environment.MachineName
        End Sub

        ''' <summary>
        ''' Loads the assembly fileName from the program folder and returns a new instance of type
        ''' className (for late binding).
        ''' </summary>
        Public Function DllReflection(ByVal fileName As String, ByVal className As String) As Object
            Dim asm = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fileName))
            Dim t = asm.GetTypes().FirstOrDefault(Function(x) String.Equals(x.Name, className, StringComparison.OrdinalIgnoreCase))
            If t Is Nothing Then Throw New TypeLoadException(fileName & " 에 " & className & " 형식이 없습니다.")
            Return Activator.CreateInstance(t)
        End Function

        ''' <summary>Site combo: "01 name" (value "01"), set-up sites only.</summary>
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

        ''' <summary>
        ''' Claim week combo: "0 월단위청구", "1 1주차청구" ... up to weeks (values "0".."n").
        ''' </summary>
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

        ''' <summary>
        ''' Grid column header search: asks for the text and moves to the next matching row in that
        ''' column.
        ''' </summary>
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

        ''' <summary>
        ''' Notice the host's (EMR) auto logout shows while a long task runs (set when the task
        ''' starts, cleared when it ends).
        ''' </summary>
        Public LogoutTimerMessageList As New List(Of String)

        ''' <summary>
        ''' Yields for ms milliseconds while handling window messages (a cancel button and the like
        ''' can run meanwhile).
        ''' </summary>
        Public Sub DoEvents(Optional ByVal ms As Integer = 0)
            Dim sw = Stopwatch.StartNew()
            Do
                Application.DoEvents()
                If sw.ElapsedMilliseconds >= ms Then Exit Do
                Threading.Thread.Sleep(1)
            Loop
        End Sub

        ''' <summary>Picture file bytes (BMP, PNG ...) to an Image.</summary>
        Public Function ImgLoad(ByVal bytes As Byte()) As Image
            Using ms As New MemoryStream(bytes)
                Using img = Image.FromStream(ms)
                    Return New Bitmap(img)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Puts the sizes of ctrl and its named controls as "name|width|height" into a new list
        ''' col.
        ''' </summary>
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

        ''' <summary>
        ''' Restores the sizes kept by ControlsSize_MakeCollection to the same-named controls of
        ''' form (nothing when col is missing).
        ''' </summary>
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
    ''' Stand-in: the medical record (EMR chart) viewer belongs to the host EMR and is not here.
    ''' Rights are the user's print right (users.us_aprint "1"); opening the viewer tells the user
    ''' to open it in the EMR.
    ''' </summary>
    Public Class cls열람
        Public Enum Auth
            출력
        End Enum

        ''' <summary>Whether user userID holds right auth for menu (print: us_aprint "1").</summary>
        Public Shared Function AuthCheck(ByVal userID As String, ByVal menu As String, ByVal auth As Auth) As Boolean
            Dim dt = modCommon.My_SELECT(modCommon.myCon, "SELECT us_aprint FROM users WHERE us_id = @id", modCommon.WSREC.DBDir,
                                         New With {.id = userID & ""})
            Return dt.Rows.Count > 0 AndAlso Trim(dt.Rows(0)(0) & "") = "1"
        End Function

        ''' <summary>
        ''' Chart viewer: missing here, so it tells the user only when they open it (calls made
        ''' while reading a chart have nothing to do).
        ''' </summary>
        Public Shared Sub EMRViewerLoad(ByVal usr As cspVarSetup.clsVarSetup.userRecord, ByVal chart As String, ByVal gubun As String,
                                        ByVal isChartLoading As Boolean, ByVal symd As String, ByVal eymd As String)
            If isChartLoading Then Return
            modCommon.Msg("의무기록 열람기는 EMR 에 딸린 것이라 이 청구 프로그램에서는 열 수 없습니다." & vbCrLf &
                          "EMR 에서 차트 " & chart & " 를 여십시오.", MessageBoxButtons.OK, MsgIcon.Information)
        End Sub
    End Class

End Namespace
