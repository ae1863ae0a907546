' Records, for each business code and day, how many physical therapists or oriental doctors work
' on holidays (or Saturdays). Each entry is one row of the gh table, and the form's mode ghType is
' stored in gh_movesu. A month calendar in sprCal colours Sundays red and Saturdays blue, and also
' turns red any day registered under business '00'. Double-clicking an allowed day loads that
' day's count for editing, while sprList lists the month's saved rows for the selected business.
' ComboSetSaup is called only from firstSetting, so firstSetting has to fill the combo before Load
' runs ListLoad. Once Load sets FormLoad, changing the month or the business redraws the calendar,
' clears the inputs and reloads the list.
Imports cspModCommon.modCommon
Imports cspModels
Imports cspControls
Imports cspModComSpread
Imports cspModComRecord

Public Class frmPT
    ''' <summary>
    ''' Mode code: "2" for physical therapists, "5" for Saturday/holiday oriental doctors, "8" for
    ''' holiday oriental doctors. It picks the titles, the doctor filter, which calendar colours are
    ''' accepted, and the gh_movesu value that is written and queried.
    ''' </summary>
    Public ghType As String
    ''' <summary>
    ''' 공휴일에 근무하는 물리치료사 및 한의사 인원수를 설정함
    ''' </summary>
    Private FormLoad As Boolean = False
    ''' <summary>
    ''' Text assigned to dtpYm in firstSetting, so it must be in a form the date picker accepts.
    ''' </summary>
    Public Month As String
    ''' <summary>
    ''' Only its dbSaup is read, to preselect the business in mode 5.
    ''' </summary>
    Public deR As modChunggu.DBEntri

    ''' <summary>
    ''' Fills cmbSaup with the distinct business codes of doctors active on Ymd. A doctor counts as
    ''' active if doctor_jungji is empty, or if doctor_ymd is on or before Ymd and doctor_jungji is
    ''' after it. Codes are compared as yyyyMMdd text.
    ''' </summary>
    Private Sub ComboSetSaup(ByVal Ymd As String)
        Dim item As New Dictionary(Of String, String)

        Dim strSQL As String = $"
		SELECT doctor_saup FROM doctor 
		WHERE ( doctor_jungji = '' 
				OR ( doctor_ymd <= '{Ymd}' 
					 AND doctor_jungji > '{Ymd}' 
			       )
		      ) "
        ' String comparison on doctor_kwamok: subjects from '80' upward go to the oriental-doctor
        ' modes, and everything below goes to the therapist mode.
        Select Case Trim(ghType)
            Case "5", "8"                   ' 토.공휴일 한의사, 공휴일 한의사
                strSQL = strSQL & vbCrLf & "		AND doctor_kwamok >= '80' "
            Case Else
                strSQL = strSQL & " " & vbCrLf & "		AND doctor_kwamok < '80' "
        End Select
        strSQL = strSQL & vbCrLf & "		GROUP BY doctor_saup " &
            vbCrLf & "		ORDER BY doctor_saup"

        Dim dt = My_SELECT(myCon, strSQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            For Each drRow As DataRow In dt.Rows
                Dim key = Trim(drRow("doctor_saup") & "")
                ' Display text is the code followed by " 사업자". ListLoad later takes the first two
                ' characters of this text as the business code.
                item.Add(key, $"{key} 사업자")
            Next
        End If
        dt.Dispose()

        cmbSaup.DisplayMember = "value"
        cmbSaup.ValueMember = "key"
        ' Binding the dictionary raises SelectedValueChanged. The FormLoad guard keeps this from
        ' reloading the screen before Load has finished.
        cmbSaup.DataSource = New BindingSource(item, Nothing)

        Return
    End Sub

    ''' <summary>
    ''' Public setup step for the caller: sets the titles for the mode, fills the business combo
    ''' with doctors active today, and sets the month.
    ''' </summary>
    Public Sub firstSetting()
        Select Case Trim(ghType)
            Case "2"
                Me.Text = "물리치료사 공휴일 근무현황등록"
                lblTitle.Text = "물리치료사 공휴일 근무현황"
            Case "5"
                Me.Text = "한의사 토.공휴일 근무현황등록"
                lblTitle.Text = "한의사 토.공휴일 근무현황"
            Case "8"
                Me.Text = "한의사 공휴일 근무현황등록"
                lblTitle.Text = "한의사 공휴일 근무현황"
            Case Else
        End Select

        ComboSetSaup(Date.Now.ToString("yyyyMMdd"))

        '해당검진이 토.공휴일 검진이면
        If ghType = 5 Then
            cmbSaup.SelectedValue = deR.dbSaup
        End If

        ' If this changes the picker's value, dtpYm_ValueChanged fires and reloads the calendar
        ' and list.
        dtpYm.Text = Month

    End Sub
    ''' <summary>
    ''' Enter reloads the screen for the typed month. Up and Down move focus backwards and forwards
    ''' like Shift+Tab and Tab.
    ''' </summary>
    Private Sub dtpYm_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYm.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                CalSet()
                Clear()
                ListLoad()

            Case Keys.Down : System.Windows.Forms.SendKeys.Send("{TAB}")
            Case Keys.Up : System.Windows.Forms.SendKeys.Send("+{TAB}")
        End Select
    End Sub

    ''' <summary>
    ''' FormLoad is false until frmPT_Load ends, so selection changes caused by filling the combo
    ''' don't trigger CalSet or ListLoad early.
    ''' </summary>
    Private Sub cmbSaup_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbSaup.SelectedValueChanged
        If FormLoad Then
            CalSet()
            Clear()
            ListLoad()
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Clear()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        DataDelete()
        ListLoad()
        Clear()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The list is reloaded and the inputs cleared only after a successful save, so on a validation
    ''' failure the user's entries stay on screen.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If DataSave() Then
            ListLoad()
            Clear()
        End If
    End Sub

    ''' <summary>
    ''' Validates the business, the date and the count, then writes one gh row. MySQL REPLACE INTO
    ''' removes any existing row that clashes on a unique key before inserting, so re-saving a day
    ''' overwrites it. Returns False after showing a message on the first failed check.
    ''' </summary>
    Private Function DataSave() As Boolean
        Dim strSaup = CStr(cmbSaup.SelectedValue)
        If Not IsNumeric(strSaup) Then
            Msg("사업자코드 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Return False
        End If

        ' Dashes are stripped and the value is padded to eight digits: "2-03" style input becomes
        ' digits, then "00000203", which fails the IsDate check below.
        Dim Ymd As String = Format(Val(Replace(txtYmd.Text, "-", "")), "00000000")
        If Not IsDate(Format(Val(Ymd), "0000-00-00")) Then
            Msg("근무일자 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' Non-numeric text leaves Inwon at 0 and is rejected along with an explicit 0. Fractions
        ' such as 0.5 are accepted, as the hint in txtInwon_Enter describes.
        Dim Inwon As Single = 0
        If IsNumeric(txtInwon.Text) Then Inwon = CSng(txtInwon.Text)
        If Inwon = 0 Then
            Msg("근무인원수를 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            txtInwon.Focus()
            Return False
        End If

        Dim strSQL As String
        ' Values map as follows: gh_doctor gets the count, gh_movesu the mode, gh_jinsu an empty
        ' string, and gh_username the current user's ID.
        strSQL = " REPLACE INTO gh "
        strSQL = strSQL & vbCrLf & " ( gh_saup, gh_ymd, gh_doctor, gh_movesu, gh_jinsu, gh_username ) "
        strSQL = strSQL & vbCrLf & " VALUES ( " &
                                " '" & strSaup & "', " &
                                "'" & Ymd & "', " &
                                "'" & Inwon & "', " &
                                "'" & ghType & "', " &
                                "''," &
                                "'" & cUsrR.ID & "' ) "

        My_EXECUTE(myCon, strSQL, "")

        Return True

    End Function

    ''' <summary>
    ''' Deletes the selected business's rows for the entered date after a Yes/No confirmation. It
    ''' returns False on a bad input or a No answer, but cmdDelete_Click reloads and clears either
    ''' way.
    ''' </summary>
    Private Function DataDelete() As Boolean
        Dim strSaup = CStr(cmbSaup.SelectedValue)
        If Not IsNumeric(strSaup) Then
            Msg("사업자코드 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Return False
        End If

        Dim Ymd = Format(Val(Replace(txtYmd.Text, "-", "")), "00000000")
        If Not IsDate(Format(Val(Ymd), "0000-00-00")) Then
            Msg("근무일자 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If Msg(Format(Val(Ymd), "0000년 00월 00일") & " 물료치료사 공휴일 근무인원수를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Return False

        Dim strSQL = " DELETE FROM gh "
        strSQL = strSQL & vbCrLf & " WHERE gh_saup = '" & strSaup & "' "
        strSQL = strSQL & vbCrLf & " AND gh_ymd = '" & Ymd & "' "

        ' Modes 5 and 8 delete only their own rows. Any other mode deletes every row whose
        ' gh_movesu sorts below '5' as text, which includes mode "2".
        Select Case Trim(Me.ghType)
            Case "5", "8"
                strSQL = strSQL & vbCrLf & $" AND gh_movesu = '{ghType}' "
            Case Else
                strSQL = strSQL & vbCrLf & " AND gh_movesu < '5' "
        End Select

        My_EXECUTE(myCon, strSQL, "")

        Return True
    End Function

    ''' <summary>
    ''' ListLoad runs before CalSet here, and both depend on the combo already filled by
    ''' firstSetting.
    ''' </summary>
    Private Sub frmPT_Load(sender As Object, e As EventArgs) Handles Me.Load
        SpreadSetCursor(Me)
        ListLoad()
        CalSet()

        FormLoad = True
    End Sub

    ''' <summary>
    ''' Opens a calendar day for entry. Only days whose colour the mode allows can be picked: red
    ''' for modes 2 and 8, red or blue for mode 5.
    ''' </summary>
    Private Sub sprCal_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCal.CellDoubleClick
        If e.RowHeader Then Exit Sub

        '자료를 지우고
        Clear()

        With sprCal.Sheets(0)
            '화면의 자료를 확인하고
            Dim Fcolor As System.Drawing.Color = .Cells(e.Row, e.Column).ForeColor
            Select Case ghType
                Case "2", "8"           ' 물리치료사, 공휴일 한의사
                    If Fcolor <> System.Drawing.Color.Red Then
                        Msg("공휴일인 경우만 등록할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If
                Case "5"                ' 토.공휴일 한의사
                    If Fcolor <> System.Drawing.Color.Red And Fcolor <> System.Drawing.Color.Blue Then
                        Msg("토요일이나 공휴일인 경우만 등록할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If
            End Select

            Dim str날자 As String
            Dim str일자 As String
            Dim str사업자 As String

            If IsNumeric(.Cells(e.Row, e.Column).Text) Then
                str일자 = Format(Val(.Cells(e.Row, e.Column).Text), "00")
            Else
                Exit Sub
            End If

            ' dtpYm.Text is expected to read as year-month, so removing the dash gives yyyyMM.
            ' Appending the two-digit day then gives yyyyMMdd; for example, cell "3" becomes "03".
            str날자 = Replace(dtpYm.Text, "-", "") & str일자

            If Not IsDate(Format(Val(str날자), "0000-00-00")) Then
                Msg("날짜형식이 맞지 않습니다.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            str사업자 = CStr(cmbSaup.SelectedValue)
            If Not IsNumeric(str사업자) Then
                Msg("사업자코드 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                cmbSaup.Focus()
                Exit Sub
            End If

            Select Case Trim(ghType)
                Case "5"
                    ' Text comparison of yyyyMMdd strings: mode 5 rejects any day earlier than the
                    ' cutoff written here.
                    If Trim(str날자) < "20160701" Then
                        Msg("2016년 7월 1일 이후로만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If
                Case Else
            End Select

            txtYmd.Text = Format(Val(str날자), "0000-00-00")
            '입력된 자료가 있으면 DISPLAY
            InwonLoad(str사업자, str날자)
            '근무 인원수

            txtInwon.Focus()

        End With

    End Sub

    ''' <summary>
    ''' Copies a listed row back into the inputs for editing or deletion. Column 4 always holds the
    ''' business code, whereas column 1 is blank on repeated rows.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick

        If e.RowHeader Then Exit Sub

        '자료를 지우고
        Clear()

        With sprList.Sheets(0)

            Dim str날자 As String = Replace(.Cells(e.Row, 2).Text, "-", "")
            Dim Inwon As Single = 0.0F

            If IsNumeric(.Cells(e.Row, 3).Text) Then
                Inwon = CSng(.Cells(e.Row, 3).Text)
            End If
            Dim strSaup As String = Trim(.Cells(e.Row, 4).Text)

            If Trim(str날자) = "" Or Trim(strSaup) = "" Then Exit Sub

            Dim nRow As Integer = 0
            ' FindString returns -1 when no item starts with the code, which leaves the combo with
            ' no selection. If the selection changes, SelectedValueChanged runs Clear and
            ' ListLoad, so the text boxes must be filled after this step, not before.
            nRow = cmbSaup.FindString(strSaup)
            cmbSaup.SelectedIndex = nRow

            txtYmd.Text = Format(Val(str날자), "0000-00-00")
            txtInwon.Text = Format(Inwon, "##0.0")
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds sprList with the selected business's rows for the picker's month and the current
    ''' mode. Rows with day '99' are skipped.
    ''' </summary>
    Private Sub ListLoad()

        Dim dt As DataTable
        Dim strCheong As String = ""
        Dim strSaup As String = ""
        Dim strSaup1 As String
        Dim strYmd As String
        Dim Inwon As Single
        Dim strTime As String

        strSaup1 = Strings.Left(cmbSaup.Text, 2)
        If Val(strSaup1) < 1 Then
            Msg("사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        strTime = dtpYm.Value.ToString("yyyyMM")

        With sprList.Sheets(0)
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        Dim strSQL As String

        strSQL = " SELECT * FROM gh "
        strSQL = strSQL & " WHERE gh_saup = '" & strSaup1 & "' "
        strSQL = strSQL & " AND LEFT(gh_ymd, 6) = '" & strTime & "' "
        strSQL = strSQL & " AND MID(gh_ymd, 7, 2) <> '99' "
        strSQL = strSQL & " AND gh_movesu = '" & ghType & "' "
        strSQL = strSQL & " ORDER BY LEFT(gh_ymd, 6) DESC, gh_saup ASC, gh_ymd ASC "

        dt = My_SELECT(myCon, strSQL, "")
        If dt.Rows.Count = 0 Then Exit Sub

        Dim nCount As Long = 0

        With sprList.Sheets(0)
            .RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows
                strSaup1 = Trim(dr("gh_saup") & "")
                strYmd = Trim(dr("gh_ymd") & "")
                strTime = Strings.Left(strYmd, 6)
                Inwon = 0
                If IsNumeric(Trim(dr("gh_doctor") & "")) Then
                    Inwon = Trim(dr("gh_doctor") & "")
                End If

                ' The month is written only on the first row of each month, and the business
                ' column only when the code changes within that month. Resetting strSaup makes a
                ' new month show its business again.
                If Trim(strCheong) <> Trim(strTime) Then
                    .Cells(nCount, 0).Text = Format(Val(strTime), "0000-00")
                    strCheong = Trim(strTime)
                    strSaup = ""
                End If

                If Trim(strSaup) <> Trim(strSaup1) Then
                    .Cells(nCount, 1).Text = Trim(strSaup1)
                    strSaup = Trim(strSaup1)
                End If

                .Cells(nCount, 2).Text = Format(Val(strYmd), "0000-00-00")
                .Cells(nCount, 3).Text = Format(Inwon, "##0.0")
                .Cells(nCount, 4).Text = Trim(strSaup1)

                nCount += 1
            Next

        End With
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Empties the date and resets the count to "0". Save and delete read both fields.
    ''' </summary>
    Private Sub Clear()
        txtYmd.Text = ""
        txtInwon.Text = "0"
    End Sub
    ''' <summary>
    ''' 해당사업자의 공휴일 근무인원수를 가져와서 화면에 입력한다.
    ''' </summary>
    Private Function InwonLoad(ByVal Saup As String, ByVal Ymd As String) As Boolean
        Dim dt As DataTable
        Dim strSql As String

        strSql = $"
		SELECT gh_doctor FROM gh 
		WHERE gh_saup = '{Saup}' 
		AND gh_ymd = '{Ymd}'
		AND gh_movesu = '{ghType}'"

        dt = My_SELECT(myCon, strSql, "")
        If dt.Rows.Count = 0 Then Return False

        Dim Inwon As Single = 0
        If IsNumeric(Trim(dt.Rows(0)("gh_doctor") & "")) Then
            Inwon = Trim(dt.Rows(0)("gh_doctor") & "")
        End If
        txtYmd.Text = Format(Val(Ymd), "0000-00-00")
        txtInwon.Text = Format(Inwon, "##0.0")

        dt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' 기존 등록된 공휴일 자료를 달력에 표시해준다.
    ''' </summary>
    Private Sub CalDisplay()
        Dim dt As DataTable
        Dim strYmd As String
        Dim strSQL As String

        strSQL = $"
		SELECT * FROM gh 
		WHERE LEFT(gh_ymd, 6) = '{dtpYm.Value:yyyyMM}' 
		AND gh_saup = '00' 
		AND MID(gh_ymd, 7, 2) <> '99' 
		ORDER BY gh_ymd ASC "

        dt = My_SELECT(myCon, strSQL, "")

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                strYmd = Mid(CStr(dr("gh_ymd")), 7, 2)

                For i = 0 To 5
                    For j = 0 To 6
                        With sprCal.Sheets(0)
                            If Val(.Cells(i, j).Text) = strYmd Then
                                .Cells(i, j).ForeColor = System.Drawing.Color.Red
                                Exit For
                            End If
                        End With
                    Next
                Next
            Next
        End If
        dt = Nothing
    End Sub
    ''' <summary>
    ''' Draws the calendar only when the combo's value is "01" or higher as text. An empty selection
    ''' trims to "" and sorts lower, so focus goes to the combo instead.
    ''' </summary>
    Private Function CalSet() As Boolean
        If Trim(cmbSaup.SelectedValue) < "01" Then
            cmbSaup.Focus()
            Return False
        End If

        Makecal()
        CalDisplay()
        Return True
    End Function


    ''' <summary>
    ''' Lays out the month in a grid of six rows and seven columns, Sunday first. Each day's column
    ''' is its weekday number (1 to 7) minus one, and the row advances after Saturday.
    ''' </summary>
    Sub Makecal()
        Dim strYmd As String
        Dim i As Integer
        Dim nWkDay As Integer
        Dim nDayCount As Integer
        Dim nRow As Integer

        strYmd = Replace(dtpYm.Text, "-", "")

        With sprCal.Sheets(0)

            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With

        ' For example, if the first of the month is a Wednesday, nWkDay is 4 and day 1 goes in
        ' column 3. Day 4 lands in column 6 (Saturday, blue); day 5 wraps to row 1, column 0
        ' (Sunday, red).
        nWkDay = Weekday(New Date(dtpYm.Value.Year, dtpYm.Value.Month, 1), FirstDayOfWeek.Sunday)
        ' nDayCount is used as the number of cells to fill, starting from day 1.
        nDayCount = NalsuGaesan2(dtpYm.Value.Year, dtpYm.Value.Month)

        nRow = 0
        For i = 0 To nDayCount - 1
            With sprCal.Sheets(0)
                .Cells(nRow, nWkDay - 1).Text = i + 1

                Select Case nWkDay
                    Case 1
                        .Cells(nRow, nWkDay - 1).ForeColor = Color.Red
                    Case 7
                        .Cells(nRow, nWkDay - 1).ForeColor = Color.Blue
                    Case Else
                        .Cells(nRow, nWkDay - 1).ForeColor = Color.Black
                End Select
            End With

            nWkDay = nWkDay + 1
            If nWkDay > 7 Then
                nWkDay = 1
                nRow = nRow + 1
            End If
        Next


    End Sub

    ''' <summary>
    ''' Selects all existing text so typing replaces it. The hint says part-time or alternate-day
    ''' staff working at least three days and twenty hours a week count as 0.5.
    ''' </summary>
    Private Sub txtInwon_Enter(sender As Object, e As EventArgs) Handles txtInwon.Enter
        txtInwon.SelectionStart = 0
        txtInwon.SelectionLength = txtInwon.Text.Length
        Select Case Trim(ghType)
            Case "2"
                lblInfo.Text = "☞ 공휴일 물리치료사 근무인원수를 입력하세요!!" & vbCrLf &
                    " 시간제,격일제근무자는 주3일이상 이면서 주 20시간 이상인경우 0.5인으로 산정!!!"
            Case "5"
                lblInfo.Text = "☞ 토.공휴일 한의사 근무인원수를 입력하세요!!" & vbCrLf &
                    " 시간제,격일제근무자는 주3일이상 이면서 주 20시간 이상인경우 0.5인으로 산정!!!"
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Enter, Down and Up move focus the same way as in dtpYm_KeyDown, but Enter here does not
    ''' save.
    ''' </summary>
    Private Sub txtInwon_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInwon.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter : System.Windows.Forms.SendKeys.Send("{TAB}")
            Case Keys.Down : System.Windows.Forms.SendKeys.Send("{TAB}")
            Case Keys.Up : System.Windows.Forms.SendKeys.Send("+{TAB}")
        End Select
    End Sub


    ''' <summary>
    ''' Any change of month redraws the calendar, clears the inputs and reloads the list. This
    ''' handler has no FormLoad guard.
    ''' </summary>
    Private Sub dtpYm_ValueChanged(sender As Object, e As EventArgs) Handles dtpYm.ValueChanged
        CalSet()
        Clear()
        ListLoad()
    End Sub
End Class
