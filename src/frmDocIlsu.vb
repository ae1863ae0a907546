Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports cspVarSetup.modVarSetup

Imports cspModCommon.modCommon
Imports cspModCommon.modCommon.baFunction
Imports cspModCommon.csCombo
Imports cspModComSpread.modComSpread

''' <summary>
''' Maintains one record per business code, billing month, week unit, Jinchal code and licence
''' number in the docilsu table. The combos and date picker supply the key, and the three text boxes
''' hold the counts. The grid sprList lists the month's records, and sprCal shows a calendar for the
''' chosen month.
''' </summary>
Public Class frmDocIlsu
    ''' <summary>
    ''' Must be set before firstSetting. It is passed to the combo setup and to jinchalComboSetOne,
    ''' where True limits doctors to doctor_kwamok &gt;= '80' and False to doctor_kwamok &lt; '80'.
    ''' </summary>
    Public Hanbang As Boolean
    ''' <summary>
    ''' Stays False until the Load event runs; while it is False, cmbSaup_SelectedValueChanged skips
    ''' the calendar and list reload.
    ''' </summary>
    Dim FormLoad As Boolean = False

    ''' <summary>
    ''' Ym is expected as yyyyMM, for example "202403", which is shown as "2024-03". The doctor
    ''' combo is filled after the business and week combos, and the calendar is drawn before the
    ''' list is loaded.
    ''' </summary>
    Public Sub firstSetting(ByVal Ym As String, dbWeek As String)

        cspModComSpread.modComSpread.SpreadSetCursor(Me)

        dtpYm.Text = Format(Val(Ym), "0000-00")

        ComboSaupSet3(cmbSaup, False, Hanbang)
        weekComboSet()

        set_SelectedValue(cmbWeek, 0, dbWeek)

        jinchalComboSetOne(Ym & "31", cmbJinchal, Hanbang)


        '달력 만들기'
        CalSet()
        ListLoad()

    End Sub
    ''' <summary>
    ''' Fills cmbObj with "code name" items for doctors active on Ymd. A doctor is active when
    ''' doctor_ymd &lt;= Ymd and either doctor_jungji is blank or doctor_jungji &gt;= Ymd. The
    ''' results are sorted by code, then by doctor_ymd newest first, so the first row for each code
    ''' is its latest registration.
    ''' </summary>
    Public Sub jinchalComboSetOne(ByVal Ymd As String, cmbObj As Object, Optional ByVal Hanbang As Boolean = False)

        cmbObj.Items.Clear()

        Dim RecSet As DataTable
        Dim sql As String

        sql = " SELECT doctor_code, doctor_name, doctor_jungji FROM doctor "
        ' Dates are compared as yyyyMMdd text. Callers pass yyyyMM & "31", which sorts after every
        ' real day of that month, so "20240231" still covers 2024-02-29.
        sql = sql & " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
        sql = sql & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' )) "
        If Hanbang = True Then
            sql = sql & " AND doctor_kwamok >= '80' "
        Else
            sql = sql & " AND doctor_kwamok < '80' "
        End If
        sql = sql & " ORDER BY doctor_code ASC, doctor_ymd DESC "

        RecSet = My_SELECT(myCon, sql, WSREC.DBDir)

        If RecSet.Rows.Count > 0 Then

            Dim prevCode As String = Nothing
            For Each RecRow As DataRow In RecSet.Rows
                ' Skips later rows with the same code, leaving one item per code. Callers later
                ' read the code back with Strings.Left(text, 2).
                If Trim(RecRow("doctor_code") & "") = prevCode Then Continue For
                prevCode = Trim(RecRow("doctor_code") & "")
                cmbObj.Items.Add(Trim(RecRow("doctor_code") & "") & " " & Trim(RecRow("doctor_name") & ""))
            Next

            ' Runs only when at least one doctor matched. An empty result leaves the combo cleared
            ' with nothing selected.
            cmbObj.SelectedIndex = 0

        End If

        RecSet = Nothing

    End Sub
    ''' <summary>
    ''' Fills the seven week units: 0 means the whole month and 1 to 6 mean a week. Other methods
    ''' read only the leading digit of the item text, so that digit must stay first.
    ''' </summary>
    Private Sub weekComboSet()

        With cmbWeek

            .Items.Clear()

            ItemsAdd(cmbWeek, "0 월단위청구", {"0"})
            ItemsAdd(cmbWeek, "1 1주차청구", {"0"})
            ItemsAdd(cmbWeek, "2 2주차청구", {"0"})
            ItemsAdd(cmbWeek, "3 3주차청구", {"0"})
            ItemsAdd(cmbWeek, "4 4주차청구", {"0"})
            ItemsAdd(cmbWeek, "5 5주차청구", {"0"})
            ItemsAdd(cmbWeek, "6 6주차청구", {"0"})

            .SelectedIndex = 0

        End With

    End Sub
    ''' <summary>
    ''' Enter rebuilds the calendar, resets the counts and reloads the list. Down and Up move focus
    ''' forward or back by sending Tab or Shift+Tab.
    ''' </summary>
    Private Sub dtpYm_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYm.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter

                CalSet()
                Clear()
                ListLoad()

            Case Keys.Down
                SendKeys.Send("{TAB}")

            Case Keys.Up
                SendKeys.Send("+{TAB}")

        End Select

    End Sub

    ''' <summary>
    ''' During startup FormLoad is still False, so filling the combo does not reload anything.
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

    ''' <summary>
    ''' The list is refreshed only when the delete went ahead, which includes the user confirming
    ''' it.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        If dataDelete() Then
            ListLoad()
            Clear()
        End If

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' On success the list is reloaded, and Clear then resets the three count boxes to "0".
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        If dataSave() Then
            ListLoad()
            Clear()
        End If

    End Sub

    ''' <summary>
    ''' Returns the name of the latest active registration for Jinchal on Ymd, using the same active
    ''' rule as jinchalComboSetOne. It also returns doctor_meonheo and doctor_etc2 through the ByRef
    ''' arguments. When no row matches, the name and both ByRef values become "".
    ''' </summary>
    Private Function doctorNameSeekOne(ByVal Jinchal As String, ByVal Ymd As String, Optional ByRef doctorMeonheo As String = "", Optional ByRef doctorJumin As String = "") As String

        Dim RecDoctor As DataTable
        Dim sql As String

        sql = " SELECT doctor_name, doctor_meonheo, doctor_etc2  FROM doctor "
        sql = sql & " WHERE doctor_code = '" & Jinchal & "' "
        sql = sql & " AND (( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
        sql = sql & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' ))"
        sql = sql & " ORDER BY doctor_ymd DESC "

        RecDoctor = My_SELECT(myCon, sql, WSREC.DBDir)

        If RecDoctor.Rows.Count = 0 Then
            doctorMeonheo = ""
            doctorJumin = ""
            doctorNameSeekOne = ""
        Else
            doctorMeonheo = Trim(RecDoctor.Rows(0)("doctor_meonheo") & "")
            doctorJumin = Trim(RecDoctor.Rows(0)("doctor_etc2") & "")
            doctorNameSeekOne = Trim(RecDoctor.Rows(0)("doctor_Name") & "")
        End If

        RecDoctor = Nothing

    End Function
    ''' <summary>
    ''' Reads the current key from the controls and shows either the stored record or defaults. It
    ''' returns False without a message when the business code is not numeric (after a prompt), the
    ''' Jinchal code is blank, the licence is blank, or WeekCheck rejects the week.
    ''' </summary>
    Private Function dataLoad() As Boolean

        Dim diR As docIlsuRecord = New docIlsuRecord

        '검색조건'
        Dim SERR As docIlsuRecord = New docIlsuRecord

        diR.Initialize()

        ' Takes the business code from the first two characters of the combo text. dataSave and
        ' dataDelete use SelectedValue instead.
        diR.Saup = Strings.Left(cmbSaup.Text, 2)

        If IsNumeric(diR.Saup) = False Then
            Msg("사업자코드 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Return False
        End If


        diR.Ym = Format(dtpYm.Value, "yyyyMM")

        diR.Week = Strings.Left(cmbWeek.Text, 1)

        ' Any leading character other than 0 to 6 becomes "", so an empty or odd combo text yields
        ' a blank week.
        Select Case Trim(diR.Week)
            Case "0", "1", "2", "3", "4", "5", "6"
            Case Else
                diR.Week = ""
        End Select

        diR.Jinchal = Strings.Left(cmbJinchal.Text, 2)

        If Trim(diR.Jinchal) = "" Then
            Return False
        End If

        diR.doctorNO = Trim(txtDoctorNO.Text)

        If Trim(diR.doctorNO) = "" Then
            Return False
        End If

        diR.doctorJumin = Trim(txtDoctorJumin.Text)

        ' diR.Symd and diR.Eymd go to WeekCheck and are later used by doctorIlsuSeek as the date
        ' range for weeks 1 to 6.
        If Not WeekCheck(diR.Week, diR.Ym, diR.Symd, diR.Eymd) Then
            Return False
        End If

        ' Resets the count boxes before the lookup, so a key with no stored row never shows stale
        ' counts.
        Clear()

        '재조회'
        SERR.Initialize()

        ' When no stored row exists, defaults are built from the entered key. The doctor fields
        ' come from the doctor table, and jinIlsu is counted from the month's records.
        If diReadFromYm(SERR, "0", diR.Saup, diR.Ym, diR.Week, diR.Jinchal, diR.doctorNO, "2", "", "") = False Then

            SERR = diR

            ' SERR.doctorNO is passed ByRef, so the typed licence is replaced by the doctor
            ' table's value. If no doctor row matches, it becomes "".
            SERR.doctorName = doctorNameSeekOne(SERR.Jinchal, SERR.Ym & "31", SERR.doctorNO, SERR.doctorJumin)
            SERR.jinIlsu = doctorIlsuSeek(SERR.Saup, SERR.Jinchal, SERR.Ym, SERR.Week, SERR.Symd, SERR.Eymd)

        End If

        '화면표시'
        dataDisplay(SERR)


        Return True

    End Function

    ''' <summary>
    ''' Counts distinct jr_ymd days in the month table "jr" &amp; yyyyMM, found under WSREC.MisDir
    ''' &amp; Saup. Rows must match Saup and Jinchal, have jr_weibgu '2', and have jr_dc other than
    ''' '1'. Weeks 1 to 6 add the Symd to Eymd range, while week 0 or blank counts the whole month.
    ''' Any runtime error returns 0.
    ''' </summary>
    Function doctorIlsuSeek(ByVal Saup As String, ByVal Jinchal As String, ByVal Ym As String, Optional Week As String = "", Optional Symd As String = "", Optional Eymd As String = "") As Long

        Dim RecSet As DataTable, sql As String, cmpDir As String, YmTableName As String, Ymd As String = ""
        Dim MIdx As Integer = 0

        cmpDir = WSREC.MisDir & Saup
        YmTableName = "jr" & Strings.Left(Ym, 6)

        On Error GoTo Err_Renamed

        sql = " SELECT DISTINCT jr_ymd FROM " & YmTableName & " "

        sql = sql & " WHERE jr_saup = '" & Saup & "' "
        sql = sql & " AND jr_weibgu = '2' "
        sql = sql & " AND jr_jinchal = '" & Jinchal & "' "

        Select Case Trim(Week)
            Case "1", "2", "3", "4", "5", "6"
                sql = sql & " AND jr_ymd >= '" & Symd & "' "
                sql = sql & " AND jr_ymd <= '" & Eymd & "' "
        End Select

        sql = sql & " AND jr_dc <> '1' "
        sql = sql & " ORDER BY jr_ymd ASC "

        RecSet = My_SELECT(myCon, sql, cmpDir)

        If RecSet.Rows.Count > 0 Then
            For Each RecRow As DataRow In RecSet.Rows

                Ymd = Trim(RecRow("jr_ymd") & "")

                ' Values that do not form a valid date after "0000-00-00" formatting are not
                ' counted.
                If IsDate(Format(Val(Ymd), "0000-00-00")) Then
                    ' From 201512 onward, days that have a gh row and Saturdays are excluded. For
                    ' example, 20160104 (Monday) and 20160109 (Saturday) count as 1.
                    If Trim(Ym) >= "201512" Then
                        If gonghyuSeek(Ymd) = True Then
                            Continue For
                        End If

                        If Weekday(CDate(Format(Val(Ymd), "0000-00-00")), vbSunday) = 7 Then
                            Continue For
                        End If
                    End If

                    MIdx = MIdx + 1

                End If

            Next
        End If

        RecSet = Nothing

        doctorIlsuSeek = MIdx
        On Error GoTo 0
        Exit Function

Err_Renamed:
        On Error GoTo 0
        doctorIlsuSeek = 0

    End Function
    ''' <summary>
    ''' Returns True when gh has a row for business '00' on exactly Ymd. It serves as the shared day
    ''' list checked by doctorIlsuSeek.
    ''' </summary>
    Public Function gonghyuSeek(ByVal Ymd As String) As Boolean

        Dim RecSet As DataTable
        Dim sql As String

        sql = " SELECT *  FROM gh "
        sql = sql & " WHERE gh_saup = '00' "
        sql = sql & " AND gh_ymd = '" & Ymd & "' "

        RecSet = My_SELECT(myCon, sql, WSREC.DBDir)

        If RecSet.Rows.Count < 1 Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Writes a record back into the controls. The business combo is set by text "code 사업자" and the
    ''' week combo by value.
    ''' </summary>
    Private Sub dataDisplay(ByVal diR As docIlsuRecord)

        dtpYm.Value = Format(Val(diR.Ym), "0000-00")
        cmbSaup.Text = diR.Saup & " 사업자"
        set_SelectedValue(cmbWeek, 0, diR.Week)

        cmbJinchal.Text = diR.Jinchal & " " & diR.doctorName

        txtDoctorNO.Text = diR.doctorNO
        txtDoctorJumin.Text = diR.doctorJumin

        txtDoctor.Text = diR.doctorSu
        txtMoveSu.Text = diR.moveSu
        txtJinilsu.Text = diR.jinIlsu


    End Sub
    ''' <summary>
    ''' Validates the key and the counts, then passes the record to diTableInsert. Each failed check
    ''' shows a message and returns False.
    ''' </summary>
    Private Function dataSave() As Boolean

        Dim diR As docIlsuRecord = New docIlsuRecord

        diR.Initialize()

        diR.Index = "0"

        diR.Saup = cmbSaup.SelectedValue

        If IsNumeric(diR.Saup) = False Then
            Msg("사업자코드 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Return False
        End If

        diR.Ym = Format(dtpYm.Value, "yyyyMM")

        diR.Week = Strings.Left(cmbWeek.Text, 1)

        Select Case Trim(diR.Week)
            Case "0", "1", "2", "3", "4", "5", "6"
            Case Else
                diR.Week = ""
        End Select

        diR.Jinchal = Strings.Left(cmbJinchal.Text, 2)

        If Trim(diR.Jinchal) = "" Then
            Msg("진료실을 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' The doctor name is the combo text after the "NN " prefix: "01 name" gives "name".
        diR.doctorName = Trim(Mid(cmbJinchal.Text, 4))
        diR.doctorNO = Trim(txtDoctorNO.Text)

        If Trim(diR.doctorNO) = "" Then
            Msg("면허번호를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        diR.doctorJumin = Trim(txtDoctorJumin.Text)

        If Trim(diR.doctorJumin) = "" Then
            Dim CK1 As String = ""
            ' CK1 receives the licence, so the licence the user typed is left as is. Only a blank
            ' birth field is filled from doctor_etc2.
            doctorNameSeekOne(diR.Jinchal, diR.Ym & "31", CK1, diR.doctorJumin)
        End If

        If Trim(diR.doctorJumin) = "" Then
            Msg("의사등록에서 생년월일을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' Val turns blank or non-numeric text into 0. Only jinIlsu must be at least 1; the other
        ' two counts may be 0.
        diR.doctorSu = Val(txtDoctor.Text)
        diR.moveSu = Val(txtMoveSu.Text)
        diR.jinIlsu = Val(txtJinilsu.Text)

        If diR.jinIlsu < 1 Then
            Msg("진료일수를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False

        End If

        ' Empty strings are passed for the range, so here WeekCheck serves only to accept or
        ' reject the week and month.
        If Not WeekCheck(diR.Week, diR.Ym, "", "") Then Return False

        diTableInsert(diR)

        Return True

    End Function
    ''' <summary>
    ''' Deletes the docilsu row with di_index '0' matching the current key after a Yes/No prompt
    ''' where No is the default. It returns True once the DELETE is sent, even if no row matched.
    ''' </summary>
    Private Function dataDelete() As Boolean

        Dim diR As docIlsuRecord = New docIlsuRecord

        Dim sql As String

        diR.Initialize()

        diR.Index = "0"

        diR.Saup = cmbSaup.SelectedValue

        If IsNumeric(diR.Saup) = False Then
            Msg("사업자코드 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Return False
        End If

        diR.Ym = Format(dtpYm.Value, "yyyyMM")

        diR.Week = Strings.Left(cmbWeek.Text, 1)

        Select Case Trim(diR.Week)
            Case "0", "1", "2", "3", "4", "5", "6"
            Case Else
                diR.Week = ""
        End Select

        diR.Jinchal = Strings.Left(cmbJinchal.Text, 2)

        If Trim(diR.Jinchal) = "" Then
            Msg("진료실을 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        diR.doctorNO = Trim(txtDoctorNO.Text)

        If Trim(diR.doctorNO) = "" Then
            Msg("면허번호를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If MsgBox(Strings.Left(diR.Ym, 4) & "년 " & Mid(diR.Ym, 5, 2) & "월 차등지수관련등록 내용을 삭제하시겠습니까?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "가 온 시 스 템 (주)") = MsgBoxResult.No Then
            Return False
        End If

        sql = " DELETE FROM docilsu "
        sql = sql & vbCrLf & " WHERE di_index = '0' "
        sql = sql & vbCrLf & " AND di_saup = '" & diR.Saup & "' "
        sql = sql & vbCrLf & " AND di_ym = '" & diR.Ym & "' "
        sql = sql & vbCrLf & " AND di_week = '" & diR.Week & "' "
        ' Jinchal and doctorNO pass through MySqlHelper.EscapeString before being quoted.
        sql = sql & vbCrLf & " AND di_jinchal = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(diR.Jinchal) & "' "
        sql = sql & vbCrLf & " AND di_doctorno = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(diR.doctorNO) & "' "

        My_EXECUTE(myCon, sql, "")

        Return True

    End Function
    Private Sub frmDocIlsu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FormLoad = True

    End Sub

    ''' <summary>
    ''' Loads the record behind a double-clicked row using the key copies in "년월", "사" and "단위".
    ''' Those columns are filled on every row, unlike "청구월" and "사업". The licence may be blank, but
    ''' the other four key parts may not.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellDoubleClick

        If e.RowHeader Then Exit Sub

        Dim diR As docIlsuRecord = New docIlsuRecord

        Dim Ym As String
        Dim saup As String
        Dim DanwiID As String
        Dim Jinchal As String
        Dim doctorNO As String

        Clear()

        With sprList.Sheets(0)

            ' The grid shows months as "2024-03", so the hyphen is removed to get the yyyyMM key
            ' "202403".
            Ym = Replace(Trim(.Cells(e.Row, .Columns("년월").Index).Text), "-", "")
            saup = Trim(.Cells(e.Row, .Columns("사").Index).Text)
            DanwiID = Trim(.Cells(e.Row, .Columns("단위").Index).Text)
            Jinchal = Strings.Left(.Cells(e.Row, .Columns("진료실").Index).Text, 2)
            doctorNO = Trim(.Cells(e.Row, .Columns("면허번호").Index).Text)

        End With

        If Trim(Ym) = "" Or Trim(saup) = "" Or Trim(DanwiID) = "" Or Trim(Jinchal) = "" Then Exit Sub

        '재조회'
        If diReadFromYm(diR, "0", saup, Ym, DanwiID, Jinchal, doctorNO, "2", "", "") Then
            dataDisplay(diR)
        End If

    End Sub
    ''' <summary>
    ''' Empties sprList and refills it with the chosen business and month's docilsu rows. Nothing is
    ''' loaded when the business code's value is below 1, as with "00" or non-numeric text.
    ''' </summary>
    Private Sub ListLoad()

        Dim RecSet As DataTable
        Dim sql As String

        Dim Ym As String = ""

        Dim prevYm As String = ""
        Dim prevSaup As String = ""

        Dim Saup As String = ""

        Dim MaxRow As Integer

        Dim diR As docIlsuRecord

        With sprList.Sheets(0)

            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)

            .RowCount = 0

        End With

        Saup = Strings.Left(cmbSaup.Text, 2)

        If Val(Saup) < 1 Then Exit Sub

        Ym = Format(dtpYm.Value, "yyyyMM")

        sql = " SELECT * FROM docilsu "
        sql = sql & " WHERE di_index = '0' "
        sql = sql & " AND di_saup = '" & Saup & "' "
        sql = sql & " AND di_ym = '" & Ym & "' "
        sql = sql & " ORDER BY di_ym DESC, di_saup ASC, di_week ASC, di_jinchal ASC "

        RecSet = My_SELECT(myCon, sql, "")

        If RecSet.Rows.Count = 0 Then
            RecSet = Nothing
            Exit Sub
        End If

        ' Starts at -1 so the first record lands on row 0.
        MaxRow = -1

        With sprList.Sheets(0)

            .RowCount = RecSet.Rows.Count


            For Each RecRow As DataRow In RecSet.Rows

                diR = diReadFromDr(RecRow)

                MaxRow = MaxRow + 1

                ' The month and business are written only when they differ from the previous row.
                ' prevSaup is reset on a month change so the business shows again. Because the
                ' query fixes one month and one business, only row 0 gets them.
                If Trim(prevYm) <> Trim(diR.Ym) Then
                    .Cells(MaxRow, .Columns("청구월").Index).Text = Format(Val(diR.Ym), "0000-00")
                    prevYm = Trim(diR.Ym)
                    prevSaup = ""
                End If


                If Trim(prevSaup) <> Trim(diR.Saup) Then
                    .Cells(MaxRow, .Columns("사업").Index).Text = Trim(diR.Saup)
                    prevSaup = Trim(diR.Saup)
                End If

                .Cells(MaxRow, .Columns("청구단위").Index).Text = diR.Week & " " & weekNameSeek(diR.Week)
                .Cells(MaxRow, .Columns("진료실").Index).Text = diR.Jinchal & " " & diR.doctorName
                .Cells(MaxRow, .Columns("면허번호").Index).Text = diR.doctorNO
                .Cells(MaxRow, .Columns("의사수").Index).Text = diR.doctorSu
                .Cells(MaxRow, .Columns("변동일수").Index).Text = diR.moveSu
                .Cells(MaxRow, .Columns("진료일수").Index).Text = diR.jinIlsu
                .Cells(MaxRow, .Columns("년월").Index).Text = Format(Val(diR.Ym), "0000-00")
                .Cells(MaxRow, .Columns("사").Index).Text = Trim(diR.Saup)
                .Cells(MaxRow, .Columns("단위").Index).Text = Trim(diR.Week)

            Next

        End With

        RecSet = Nothing

    End Sub
    ''' <summary>
    ''' Resets only the three count boxes; the key controls keep their values.
    ''' </summary>
    Private Sub Clear()

        txtDoctor.Text = "0"
        txtMoveSu.Text = "0"
        txtJinilsu.Text = "0"

    End Sub
    ''' <summary>
    ''' Reads gh_doctor for Saup on Ymd. It writes the date into txtDoctor and gh_doctor into
    ''' txtMoveSu as "##0.0", so 2.5 gives "2.5". A non-numeric gh_doctor becomes "0.0", and a
    ''' missing row returns False without touching the boxes.
    ''' </summary>
    Private Function InwonLoad(ByVal Saup As String, ByVal Ymd As String) As Boolean

        Dim RecSet As DataTable
        Dim sql As String

        sql = " SELECT gh_doctor FROM gh "
        sql = sql & vbCrLf & " WHERE gh_saup = '" & Saup & "' "
        sql = sql & vbCrLf & " AND gh_ymd = " & Ymd & " "

        RecSet = My_SELECT(myCon, sql, "")

        If RecSet.Rows.Count = 0 Then
            RecSet = Nothing
            Return False
        End If

        Dim GD As Single = 0

        If IsNumeric(Trim(RecSet.Rows(0)("gh_doctor") & "")) Then
            GD = Trim(RecSet.Rows(0)("gh_doctor") & "")
        End If

        txtDoctor.Text = Format(Val(Ymd), "0000-00-00")
        txtMoveSu.Text = Format(GD, "##0.0")

        RecSet = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Turns red every calendar cell whose day matches a gh row for business '00' in the chosen
    ''' month. Rows whose day part is "99" are skipped.
    ''' </summary>
    Private Sub CalDisplay()

        Dim Ym As String
        Dim RecSet As DataTable
        Dim sql As String


        Dim I As Integer
        Dim K As Integer

        Dim Ymd As String

        Ym = Format(dtpYm.Value, "yyyyMM")

        sql = " SELECT * FROM gh "
        sql = sql & " WHERE LEFT(gh_ymd, 6) = '" & Ym & "' "
        sql = sql & " AND gh_saup = '00' "
        sql = sql & " AND MID(gh_ymd, 7, 2) <> '99' "
        sql = sql & " ORDER BY gh_ymd ASC "

        RecSet = My_SELECT(myCon, sql, "")

        If RecSet.Rows.Count > 0 Then

            With sprCal.Sheets(0)

                For Each RecRow As DataRow In RecSet.Rows

                    Ymd = Mid(RecRow("gh_ymd"), 7, 2)

                    For I = 0 To 5
                        For K = 0 To 6
                            ' Val of an empty cell is 0, so blank cells never match a real day.
                            ' "07" compares equal to a cell showing 7.
                            If Val(.Cells(I, K).Text) = Ymd Then
                                .Cells(I, K).ForeColor = Color.Red
                                ' Exit For leaves only the column loop; the row loop keeps
                                ' scanning.
                                Exit For
                            End If
                        Next
                    Next


                Next

            End With

        End If

        RecSet = Nothing

    End Sub

    ''' <summary>
    ''' Returns False and focuses cmbSaup when SelectedValue sorts below "01" as text. Otherwise it
    ''' rebuilds the grid first, then overlays the gh days, because Makecal clears the old colours.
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
    ''' Places day numbers into a 6 by 7 grid, with columns Sunday to Saturday. It starts at the
    ''' weekday of dtpYm.Value and wraps to the next row after Saturday. For example, with wNum 4,
    ''' day 1 goes in column 3, day 4 goes in column 6 (blue), and day 5 goes in row 1, column 0
    ''' (red). A 31-day month starting on Saturday ends in row 5, so six rows always suffice.
    ''' </summary>
    Public Sub Makecal()

        Dim Ym As String

        Ym = dtpYm.Text
        Ym = Replace(Ym, "-", "")

        Dim I, j As Integer
        Dim wNum As Integer

        With sprCal.Sheets(0)
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With

        wNum = Weekday(dtpYm.Value, FirstDayOfWeek.Sunday)

        Dim NalsuAll As Integer = NalsuGaesan2(dtpYm.Value.Year, dtpYm.Value.Month)

        j = 0
        For I = 0 To NalsuAll - 1

            With sprCal.Sheets(0)

                .Cells(j, wNum - 1).Text = I + 1

                Select Case wNum
                    Case 1
                        .Cells(j, wNum - 1).ForeColor = Color.Red
                    Case 7
                        .Cells(j, wNum - 1).ForeColor = Color.Blue
                    Case Else
                        .Cells(j, wNum - 1).ForeColor = Color.Black
                End Select

            End With

            wNum = wNum + 1
            If wNum > 7 Then
                wNum = 1
                j = j + 1
            End If

        Next I

    End Sub

    ''' <summary>
    ''' Changing the month redraws the calendar, resets the counts and reloads the list, just as
    ''' Enter does.
    ''' </summary>
    Private Sub dtpYm_ValueChanged(sender As Object, e As EventArgs) Handles dtpYm.ValueChanged

        CalSet()
        Clear()
        ListLoad()

    End Sub
    Private Sub cmbSaup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSaup.SelectedIndexChanged
        ListLoad()
        dataLoad()

    End Sub

    Private Sub cmbWeek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWeek.SelectedIndexChanged

        dataLoad()

    End Sub

    ''' <summary>
    ''' The licence and birth boxes are filled before dataLoad, because dataLoad returns False while
    ''' the licence is blank.
    ''' </summary>
    Private Sub cmbJinchal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJinchal.SelectedIndexChanged

        jinchalSetting()
        dataLoad()

    End Sub

    ''' <summary>
    ''' Looks up the doctor active at the end of the chosen month for the selected Jinchal code. It
    ''' fills the licence and birth boxes, which become empty when no doctor matches.
    ''' </summary>
    Private Sub jinchalSetting()

        Dim Jinchal As String = ""
        Dim Ymd As String = ""
        Dim StrMeonheo As String = ""
        Dim StrJumin As String = ""

        Jinchal = Strings.Left(cmbJinchal.Text, 2)
        Ymd = Format(dtpYm.Value, "yyyyMM") & "31"

        doctorNameSeekOne(Jinchal, Ymd, StrMeonheo, StrJumin)

        txtDoctorNO.Text = StrMeonheo
        txtDoctorJumin.Text = StrJumin


    End Sub

End Class
