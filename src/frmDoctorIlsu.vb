' Records, for one billing month, business unit, billing unit and practitioner, how many days that
' practitioner worked, and keeps these counts in the docilsu table. diIndex picks the mode: "1"
' lists herbal-medicine doctors and offers an outpatient/inpatient choice with a date range, and
' "2" lists home-care nurses from the employee table with outpatient only. firstSetting fills the
' combos, then calls doctorSetting, dataLoad and ListLoad. dataLoad shows a stored record, or else
' counts distinct treatment dates in the monthly jr tables. Event handlers do nothing until the
' Load event sets FormLoad, so control changes made during setup don't trigger reloads.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Public Class frmDoctorIlsu
    ''' <summary>
    ''' Mode selector, set before firstSetting runs; only "1" and "2" get combo setup, titles and
    ''' day counting, and any other value skips all three.
    ''' </summary>
    Public diIndex As String
    ''' <summary>
    ''' Stays False until frmDoctorIlsu_Load runs; every change handler exits early while it is
    ''' False.
    ''' </summary>
    Private FormLoad As Boolean = False

    ''' <summary>
    ''' Ym is yyyyMM; Weibgu "1" (inpatient) only takes effect in mode 1. Returns False, after a
    ''' message, when the mode has no eligible practitioner for the month.
    ''' </summary>
    Public Function firstSetting(Ym As String, Week As String, Optional Weibgu As String = "2", Optional Symd As String = "", Optional Eymd As String = "") As Boolean
        SpreadSetCursor(Me)

        ' Val then the mask turns "202403" into "2024-03".
        dtpYm.Text = Format(Val(Ym), "0000-00")
        weekComboSet()

        Select Case Trim(diIndex)
            Case "1"
                ComboSaupSet3(cmbSaup, False, True)
                If jinchalComboSetOne(Ym, cmbJinchal, True) = False Then
                    MsgBox("한방추나요법실시 가능 한의사가 없습니다.!!" + vbCrLf + "의사등록에서 확인하세요.!!", MsgBoxStyle.Information, "샘 플 시 스 템 (주)")
                    Return False
                End If

                pnlSelect.Visible = True
                If Trim(Weibgu) = "1" Then
                    optIb.Checked = True
                    pnlTerm.Visible = True
                    If Trim(Symd) = "" Then Symd = Ym + "01"
                    ' The end date defaults to Ym followed by what NalsuGaesan2 returns for that
                    ' year and month, the same rule Clear uses.
                    If Trim(Eymd) = "" Then Eymd = Ym & NalsuGaesan2(Val(Strings.Left(Ym, 4)), Val(Mid(Ym, 5, 2)))
                    ' Inpatient rows carry no billing unit, so the week code is blanked and its
                    ' combo locked.
                    Week = ""
                    cmbWeek.Enabled = False
                    dtpSymd.Value = Format(Val(Symd), "0000-00-00")
                    dtpEymd.Value = Format(Val(Eymd), "0000-00-00")
                Else
                    optWe.Checked = True
                End If
            Case "2"
                optWe.Checked = True
                ComboSaupSet3(cmbSaup, False, False)

                If employeeComboSetOne(Ym, cmbJinchal) = False Then
                    MsgBox("등록된 가정전문간호사가 없습니다.!!" + vbCrLf + "처리자등록에서 확인하세요.!!", MsgBoxStyle.Information, "샘 플 시 스 템 (주)")
                    Return False
                End If

                Me.Text = "가정전문간호사별 근무일수 등록"
                lblTitle.Text = " 가정전문간호사별 근무일수"
                lblJinchal.Text = "가정간호사"
                lblName.Text = "간호사이름"

        End Select

        cmbWeek.Text = Week & " " & weekNameSeek(Week)

        ' Order matters: doctorSetting must fill txtDoctorNO first, because diRecordSetting,
        ' called inside dataLoad, returns False when the license box is empty.
        doctorSetting()
        dataLoad()
        ListLoad()

        Return True
    End Function

    ''' <summary>
    ''' A doctor qualifies when their start month is on or before Ym and either they have no stop
    ''' date or their stop month is on or after Ym. Each item is the code padded to 20, a space, the
    ''' license padded or cut to 7, then the name, the layout that doctorSetting and diRecordSetting
    ''' parse by position.
    ''' </summary>
    Public Function jinchalComboSetOne(Ym As String, cmbObj As Object, Optional Hanbang As Boolean = False) As Boolean
        Dim dt As DataTable, SQL As String, medicalNO As String = ""

        cmbObj.Items.Clear()

        SQL = " SELECT DISTINCT doctor_code, doctor_meonheo, doctor_name FROM doctor "

        SQL = SQL + " WHERE (( doctor_jungji = '' AND LEFT(doctor_ymd, 6) <= '" + SqlEscape(Ym) + "' ) "
        SQL = SQL + " OR ( doctor_jungji <> '' AND LEFT(doctor_ymd, 6) <= '" + SqlEscape(Ym) + "' AND LEFT(doctor_jungji, 6) >= '" + SqlEscape(Ym) + "' )) "
        If Hanbang = True Then
            ' doctor_kwamok is compared as text, so '80' splits the codes in string order.
            SQL = SQL & " AND doctor_kwamok >= '80' "       '한방관리과목 진료자만
        Else
            SQL = SQL & " AND doctor_kwamok < '80' "
        End If
        SQL = SQL & " AND doctor_etc9 = '1' "
        SQL = SQL & " ORDER BY doctor_code ASC, doctor_ymd DESC "

        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        With dt
            If .Rows.Count < 1 Then
                dt = Nothing
                Return False
            End If

            ' DISTINCT covers code, license and name together, so a code whose history rows differ
            ' in license or name appears more than once.
            For Each dr As DataRow In .Rows
                medicalNO = Trim(dr("doctor_meonheo") & "")
                cmbObj.Items.Add(LSet(Trim(dr("doctor_code") & ""), 20) & " " & LSet(medicalNO, 7) & Trim(dr("doctor_name") & ""))
            Next

            ' Selecting the first item raises cmbJinchal_SelectedIndexChanged, which only acts
            ' after FormLoad is True.
            cmbObj.SelectedIndex = 0
        End With

        dt = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Lists staff with emp_bcode '30' whose employment months span Ym, using the same 20/7 item
    ''' layout as the doctor combo.
    ''' </summary>
    Private Function employeeComboSetOne(Ym As String, cmbObj As Object, Optional Hanbang As Boolean = False) As Boolean
        Dim dt As DataTable, SQL As String, medicalNO As String = ""

        cmbObj.Items.Clear()

        SQL = " SELECT DISTINCT emp_code, emp_meonheo, emp_name FROM employee "
        SQL = SQL & " WHERE emp_bcode = '30' "
        SQL = SQL & " AND LEFT(emp_ymd, 6) <= '" & SqlEscape(Ym) & "' "
        SQL = SQL & " AND LEFT(emp_eymd, 6) >= '" & SqlEscape(Ym) & "' "
        SQL = SQL & " ORDER BY emp_code ASC, emp_ymd DESC "
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        With dt
            If .Rows.Count < 1 Then
                dt = Nothing
                Return False
            End If

            For Each dr As DataRow In .Rows
                medicalNO = Trim(dr("emp_meonheo") & "")
                cmbObj.Items.Add(LSet(Trim(dr("emp_code") & ""), 20) & " " & LSet(medicalNO, 7) & Trim(dr("emp_name") & ""))
            Next

            cmbObj.SelectedIndex = 0
        End With

        dt = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Each item starts with its one-digit week code, which diRecordSetting reads back with
    ''' Left(text, 1); "0" means the whole month.
    ''' </summary>
    Private Sub weekComboSet()
        With cmbWeek
            .Items.Clear()

            .Items.Add("0 월단위청구")
            .Items.Add("1 1주차청구")
            .Items.Add("2 2주차청구")
            .Items.Add("3 3주차청구")
            .Items.Add("4 4주차청구")
            .Items.Add("5 5주차청구")
            .Items.Add("6 6주차청구")

            .SelectedIndex = 0
        End With
    End Sub

    Private Sub doctorSetting()
        Dim doctorCODE As String, doctorMeonheo As String, doctorName As String

        ' Splits the combo text by fixed positions: characters 1–20 are the code, 22–28 the
        ' license and 29 onward the name, e.g. "D01" padded to 20 + " " + "1234567" + "Kim".
        doctorCODE = Trim(Strings.Left(cmbJinchal.Text, 20))
        doctorMeonheo = Trim(Mid(cmbJinchal.Text, 22, 7))
        doctorName = Trim(Mid(cmbJinchal.Text, 29))

        txtDoctorNO.Text = doctorMeonheo
        txtDoctorName.Text = doctorName
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back, by sending TAB or Shift+TAB.
    ''' </summary>
    Private Sub dtpYm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpYm.KeyDown
        With e
            Select Case .KeyCode
                Case Keys.Enter     '// 엔터키
                    SendKeys.Send("{TAB}")
                Case Keys.Down     '// 아래 화샅표
                    SendKeys.Send("{TAB}")
                Case Keys.Up     '// 위 화샅표
                    SendKeys.Send("+{TAB}")
            End Select
        End With
    End Sub

    ''' <summary>
    ''' A selection change raises this and cmbSaup_SelectedIndexChanged, so the grid reloads from
    ''' both handlers.
    ''' </summary>
    Private Sub cmbSaup_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbSaup.SelectedValueChanged
        If FormLoad = False Then Exit Sub

        Clear()
        ListLoad()
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Clear()
    End Sub

    ''' <summary>
    ''' The grid is refreshed and the inputs reset only when the delete goes through; a cancelled
    ''' prompt leaves everything as it was.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        If dataDelete() = True Then
            ListLoad()
            Clear()
        End If
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        If dataSave() = True Then
            ListLoad()
            Clear()
        End If
    End Sub

    ''' <summary>
    ''' Takes the newest doctor row valid on Ymd, either with no stop date or with Ymd inside the
    ''' start and stop dates, and hands back license and doctor_etc2 through the ByRef arguments;
    ''' both come back blank when no row matches.
    ''' </summary>
    Private Function doctorNameSeekOne(Jinchal As String, Ymd As String, Optional ByRef doctorMeonheo As String = "", Optional ByRef doctorJumin As String = "") As String
        Dim dt As DataTable, SQL As String

        '의사명/의사등록번호 Seek        
        SQL = " SELECT doctor_name, doctor_meonheo, doctor_etc2  FROM doctor "
        SQL = SQL & " WHERE doctor_code = '" & SqlEscape(Jinchal) & "' "
        SQL = SQL & " AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlEscape(Ymd) & "' ) OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlEscape(Ymd) & "' AND doctor_jungji >= '" & SqlEscape(Ymd) & "' ))"
        SQL = SQL & " ORDER BY doctor_ymd DESC "
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            doctorMeonheo = "" : doctorJumin = ""
            Return ""
        End If

        doctorMeonheo = Trim(dt.Rows(0).Item("doctor_meonheo") & "")       '면허번호
        doctorJumin = Trim(dt.Rows(0).Item("doctor_etc2") & "")       '주민번호
        doctorNameSeekOne = Trim(dt.Rows(0).Item("doctor_Name") & "")

        dt = Nothing
    End Function

    ''' <summary>
    ''' Builds the key from the controls without requiring a day count. A stored docilsu row is
    ''' shown as saved; otherwise the form is cleared and a fresh count from the jr tables is shown.
    ''' </summary>
    Private Function dataLoad() As Boolean
        Dim diR As docIlsuRecord = New docIlsuRecord, oldR As docIlsuRecord = New docIlsuRecord

        diR.Initialize()
        If diRecordSetting(diR, True) = False Then Return False
        If diReadFromYm(oldR, diIndex, diR.Saup, diR.Ym, diR.Week, diR.Jinchal, diR.doctorNO, diR.Weibgu, diR.Symd, diR.Eymd) = True Then
            dataDisplay(oldR) : Return True
        Else
            Clear()
            oldR.Initialize()

            oldR = diR

            Select Case Trim(diIndex)
                Case "1"
                    ' Mode 1 matches jr_jinchal against the room code and reads from the MisDir
                    ' path; mode 2 matches it against the license number and reads from JinryoDir.
                    oldR.jinIlsu = doctorIlsuSeek(diIndex, oldR.Saup, oldR.Jinchal, oldR.Ym, oldR.Week, oldR.Symd, oldR.Eymd, True, oldR.Weibgu)
                Case "2"
                    oldR.jinIlsu = doctorIlsuSeek(diIndex, oldR.Saup, oldR.doctorNO, oldR.Ym, oldR.Week, oldR.Symd, oldR.Eymd)
            End Select

            dataDisplay(oldR)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Counts distinct jr_ymd dates for one business unit and practitioner in the monthly table jr
    ''' + yyyyMM. A date range is applied for mode-1 inpatient and for weeks 1–6; week 0 or blank
    ''' counts the whole table. Any runtime error returns 0.
    ''' </summary>
    Public Function doctorIlsuSeek(diIndex As String, Saup As String, Jinchal As String, Ym As String, Optional Week As String = "", Optional Symd As String = "", Optional Eymd As String = "", Optional tHanbang As Boolean = False, Optional Weibgu As String = "2") As Long
        Dim WeekName As String, MisDir As String, ilsu As Integer, DBName As String, SQL As String, dt As DataTable
        ilsu = 0
        If tHanbang = True Then
            MisDir = WSREC.MisDir & Saup
        Else
            MisDir = WSREC.JinryoDir & Saup
        End If
        ' e.g. Ym "202403" reads table jr202403 in the database at the directory plus the Saup
        ' code.
        DBName = "jr" & Strings.Left(Ym, 6)
        On Error GoTo err_
        SQL = " SELECT DISTINCT jr_ymd FROM " & DBName & " "
        SQL = SQL & " WHERE jr_saup = '" & SqlEscape(Saup) & "' "
        ' Only modes other than "1" restrict rows to jr_weibgu '2'; mode 1 leaves that column
        ' unfiltered for both outpatient and inpatient.
        If Trim(diIndex) <> "1" Then
            SQL = SQL & " AND jr_weibgu = '2' "
        End If
        SQL = SQL & " AND jr_jinchal = '" & SqlEscape(Jinchal) & "' "

        If Trim(Weibgu) = "1" Then
            If Trim(diIndex) = "1" Then
                SQL = SQL & " AND jr_ymd >= '" & SqlEscape(Symd) & "' "
                SQL = SQL & " AND jr_ymd <= '" & SqlEscape(Eymd) & "' "
            End If
        Else
            Select Case Trim(Week)
                ' The bounds are the record's Symd/Eymd, whatever values they hold after
                ' diRecordSetting and WeekCheck.
                Case "1", "2", "3", "4", "5", "6"
                    SQL = SQL & " AND jr_ymd >= '" & SqlEscape(Symd) & "' "
                    SQL = SQL & " AND jr_ymd <= '" & SqlEscape(Eymd) & "' "
            End Select
        End If

        SQL = SQL & " AND jr_dc <> '1' "    '//미적용 제외
        SQL = SQL & " ORDER BY jr_ymd ASC "
        dt = My_SELECT(myCon, SQL, MisDir)

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' Only dates that format to a real day count, e.g. "20240315" becomes "2024-03-15"
                ' and counts, while a blank value becomes "0000-00-00" and is skipped.
                If IsDate(Format(Val(Trim(dr("jr_ymd") & "")), "0000-00-00")) = True Then
                    ilsu = ilsu + 1
                End If
            Next
        End If
        dt = Nothing
        Return ilsu
        On Error GoTo 0
        Exit Function
err_:
        On Error GoTo 0
        Return 0
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string; other text goes through the MySQL connector's EscapeString
    ''' before being placed inside the single-quoted literals of the queries.
    ''' </summary>
    Private Shared Function SqlEscape(value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Rebuilds the combo texts in the same padded layout the combos use, then sets panels: mode 1
    ''' shows the outpatient/inpatient choice, and inpatient also shows the date range and locks the
    ''' week combo.
    ''' </summary>
    Private Sub dataDisplay(diR As docIlsuRecord)
        dtpYm.Value = Format(Val(diR.Ym), "0000-00")
        cmbSaup.Text = diR.Saup & " 사업자"
        cmbWeek.Text = diR.Week & " " & weekNameSeek(diR.Week)
        cmbJinchal.Text = LSet(diR.Jinchal, 20) & " " & LSet(diR.doctorNO, 7) & diR.doctorName

        txtDoctorNO.Text = diR.doctorNO
        txtDoctorName.Text = diR.doctorName
        txtJinilsu.Text = diR.jinIlsu

        pnlSelect.Visible = False
        pnlTerm.Visible = False
        cmbWeek.Enabled = True
        If Trim(diIndex) = "1" Then
            pnlSelect.Visible = True
            If Trim(diR.Weibgu) = "1" Then
                pnlTerm.Visible = True
                If Trim(diR.Symd) <> "" Then dtpSymd.Value = Format(Val(diR.Symd), "0000-00-00")
                If Trim(diR.Eymd) <> "" Then dtpEymd.Value = Format(Val(diR.Eymd), "0000-00-00")
                optIb.Checked = True
                cmbWeek.Enabled = False
            Else
                optWe.Checked = True
            End If
        Else
            optWe.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Validation here includes a day count of at least 1, unlike the load and delete paths.
    ''' </summary>
    Private Function dataSave() As Boolean
        '//의사근무일수
        Dim diRec As docIlsuRecord = New docIlsuRecord
        diRec.Initialize()
        If diRecordSetting(diRec) = False Then Return False
        diTableInsert(diRec)
        Return True
    End Function

    ''' <summary>
    ''' The row is matched on mode, business, month, room code and license, plus weibgu '1' for
    ''' inpatient, with the date range also in mode 1, or plus the week with weibgu blank or '2' for
    ''' outpatient.
    ''' </summary>
    Private Function dataDelete() As Boolean
        Dim diRec As docIlsuRecord = New docIlsuRecord, SQL As String
        diRec.Initialize()

        If diRecordSetting(diRec, True) = False Then Return False
        ' No is the default button; Ym "202403" gives "2024년 03월" in the prompt.
        If MsgBox(Strings.Left(diRec.Ym, 4) & "년 " & Mid(diRec.Ym, 5, 2) & "월 해당의사의 근무일수를 삭제하시겠습니까?", vbYesNo + vbDefaultButton2, "샘 플 시 스 템 (주)") = vbNo Then Return False

        SQL = " DELETE FROM docilsu "
        SQL = SQL + vbCrLf & " WHERE di_index = '" & SqlEscape(diRec.Index) & "' "
        SQL = SQL + vbCrLf & " AND di_saup = '" & SqlEscape(diRec.Saup) & "' "
        SQL = SQL + vbCrLf & " AND di_ym = '" & SqlEscape(diRec.Ym) & "' "
        If Trim(diRec.Weibgu) = "1" Then
            SQL = SQL + vbCrLf & " AND di_weibgu = '1' "
        Else
            SQL = SQL + vbCrLf & " AND di_weibgu IN ( '', '2' ) "
            SQL = SQL + vbCrLf & " AND di_week = '" & SqlEscape(diRec.Week) & "' "
        End If
        SQL = SQL + vbCrLf & " AND di_jinchal = '" & SqlEscape(diRec.Jinchal) & "' "
        If Trim(diRec.Weibgu) = "1" And Trim(diIndex) = "1" Then        '한방추나이면서 입원
            SQL = SQL + vbCrLf & " AND di_symd = '" & SqlEscape(diRec.Symd) & "' "
            SQL = SQL + vbCrLf & " AND di_eymd = '" & SqlEscape(diRec.Eymd) & "' "
        End If
        SQL = SQL + vbCrLf & " AND di_doctorno = '" & SqlEscape(diRec.doctorNO) & "' "

        My_EXECUTE(myCon, SQL, "")
        Return True
    End Function

    ''' <summary>
    ''' FormLoad is set last, so the panel toggle here triggers no handler work.
    ''' </summary>
    Private Sub frmDoctorIlsu_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        termPanelVisible()
        FormLoad = True
    End Sub

    ''' <summary>
    ''' Rebuilds the record key from the hidden key columns that ListLoad writes, removing dashes,
    ''' so "2024-03" becomes "202403"; the row's 진료구분 text "입원" maps to Weibgu "1" and anything else
    ''' to "2".
    ''' </summary>
    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        Dim Ym As String, Saup As String, Jinchal As String, doctorNO As String, diR As docIlsuRecord = New docIlsuRecord
        Dim Weibgu As String, Week As String, Symd As String, Eymd As String

        If e.RowHeader = True Then Exit Sub

        Clear()
        With sprList.Sheets(0)
            Ym = Replace(Trim(.Cells(e.Row, .Columns("년월").Index).Text), "-", "")
            Saup = Trim(.Cells(e.Row, .Columns("사").Index).Text)       '사업자번호
            Week = Trim(.Cells(e.Row, .Columns("단위").Index).Text)     '청구단위
            ' Only the code part of "code name", up to the first space, is taken.
            Jinchal = Trim(Split(.Cells(e.Row, .Columns("진료실").Index).Text, " ")(0))        '진료실 코드
            doctorNO = Trim(.Cells(e.Row, .Columns("면허번호").Index).Text)       '의사 면허번호
            Weibgu = If(Trim(.Cells(e.Row, .Columns("진료구분").Index).Text) = "입원", "1", "2")       '외래/입원 구분
            Symd = Replace(Trim(.Cells(e.Row, .Columns("시작일자").Index).Text), "-", "")       '입원 시작일시
            Eymd = Replace(Trim(.Cells(e.Row, .Columns("종료일자").Index).Text), "-", "")       '입원 종료일
        End With

        ' A row without month, business or room code stops here, after the form has already been
        ' cleared.
        If Trim(Ym) = "" Or Trim(Saup) = "" Or Trim(Jinchal) = "" Then Exit Sub

        If diReadFromYm(diR, diIndex, Saup, Ym, Week, Jinchal, doctorNO, Weibgu, Symd, Eymd) = True Then
            dataDisplay(diR)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Lists every docilsu row of the current mode and selected month, whichever business unit is
    ''' selected; it needs a combo text starting with a code of at least 1, e.g. "03" gives 3.
    ''' </summary>
    Private Sub ListLoad()
        Dim dt As DataTable, SQL As String
        Dim Ym As String = ""

        Dim cnt As Integer = -1
        Dim tYm As String = "", tSaup As String = ""

        With sprList.Sheets(0)
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        If Val(Strings.Left(cmbSaup.Text, 2)) < 1 Then Exit Sub

        Ym = Format(dtpYm.Value, "yyyyMM")

        SQL = " SELECT * FROM docilsu "
        SQL = SQL & " WHERE di_index = '" & SqlEscape(diIndex) & "' "
        SQL = SQL & " AND di_ym = '" & SqlEscape(Ym) & "' "
        SQL = SQL & " ORDER BY di_ym DESC, di_saup ASC, di_week ASC, di_jinchal ASC "

        dt = My_SELECT(myCon, SQL, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Dim diR As docIlsuRecord
        With sprList.Sheets(0)
            ' Rows are allocated up front and cnt starts at -1, so the first record lands on row
            ' 0.
            .RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows
                '//Table -> Record
                diR = diReadFromDr(dr)

                '//Record -> 스프레드
                cnt = cnt + 1
                '청구월
                If Trim(tYm) <> Trim(diR.Ym) Then
                    ' The month is written only on the first row of each month, and tSaup is reset
                    ' so that row also shows its business unit.
                    .Cells(cnt, .Columns("청구월").Index).Text = Format(Val(diR.Ym), "0000-00")       '청구월
                    tYm = Trim(diR.Ym) : tSaup = ""
                End If

                ' The business unit is written only where it differs from the row above, giving a
                ' grouped look in the sorted list.
                If Trim(tSaup) <> Trim(diR.Saup) Then
                    .Cells(cnt, .Columns("사업").Index).Text = Trim(diR.Saup)
                    tSaup = Trim(diR.Saup)
                End If
                If Trim(diR.Weibgu) = "1" Then
                    .Cells(cnt, .Columns("진료구분").Index).Text = "입원"
                Else
                    .Cells(cnt, .Columns("진료구분").Index).Text = "외래"
                End If
                .Cells(cnt, .Columns("청구단위").Index).Text = diR.Week & " " & weekNameSeek(diR.Week)
                .Cells(cnt, .Columns("진료실").Index).Text = Trim(diR.Jinchal) & " " & diR.doctorName
                .Cells(cnt, .Columns("면허번호").Index).Text = diR.doctorNO
                .Cells(cnt, .Columns("진료일수").Index).Text = diR.jinIlsu
                .Cells(cnt, .Columns("년월").Index).Text = Format(Val(diR.Ym), "0000-00")       '년월   
                .Cells(cnt, .Columns("사").Index).Text = Trim(diR.Saup)       '사업자번호
                .Cells(cnt, .Columns("단위").Index).Text = Trim(diR.Week)     '청구단위
                ' Dates are shown only for mode-1 inpatient rows, the only ones that store a
                ' range.
                If Trim(diR.Weibgu) = "1" And Trim(diR.Index) = "1" Then
                    If Trim(diR.Symd) <> "" Then .Cells(cnt, .Columns("시작일자").Index).Text = Format(Val(diR.Symd), "0000-00-00")       '시작일자
                    If Trim(diR.Eymd) <> "" Then .Cells(cnt, .Columns("종료일자").Index).Text = Format(Val(diR.Eymd), "0000-00-00")       '종료일자
                End If
            Next
        End With

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Resets the range to the first and last day of the selected month and the count to "0", then
    ''' recomputes the count. Because that recount goes through diRecordSetting, a bad business code
    ''' or range shows its message here and leaves the count at "0".
    ''' </summary>
    Private Sub Clear()
        Dim Ym As String, Symd As String, Eymd As String
        Ym = Format(dtpYm.Value, "yyyyMM")
        Symd = Ym & "01" : Eymd = Ym & NalsuGaesan2(Val(Strings.Left(Ym, 4)), Val(Mid(Ym, 5, 2)))
        txtJinilsu.Text = "0"
        pnlSelect.Visible = False
        pnlTerm.Visible = False
        ' Changing these pickers raises dtpSymd_ValueChanged, which already recounts once FormLoad
        ' is True.
        dtpSymd.Value = Format(Val(Symd), "0000-00-00")        '입원시작일시
        dtpEymd.Value = Format(Val(Eymd), "0000-00-00")        '입원종료일시
        If Trim(diIndex) = "1" Then
            pnlSelect.Visible = True
            If optIb.Checked = True Then
                pnlTerm.Visible = True
            End If
        Else
            ' Mode 2 has no inpatient choice, so outpatient is forced.
            optWe.Checked = True
        End If

        doctorIlsuSetting()
    End Sub

    Private Sub dtpYm_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpYm.ValueChanged
        If FormLoad = False Then Exit Sub
        Clear()
        ListLoad()
    End Sub

    ''' <summary>
    ''' Runs ListLoad and then dataLoad, so the grid and the editing fields follow the new business
    ''' unit.
    ''' </summary>
    Private Sub cmbSaup_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbSaup.SelectedIndexChanged
        If FormLoad = False Then Exit Sub
        ListLoad()
        dataLoad()
    End Sub

    Private Sub cmbWeek_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbWeek.SelectedIndexChanged
        If FormLoad = False Then Exit Sub
        dataLoad()
    End Sub

    Private Sub cmbJinchal_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbJinchal.SelectedIndexChanged
        If FormLoad = False Then Exit Sub
        doctorSetting()
        dataLoad()
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons; inpatient locks the week combo, and Clear shows or hides the
    ''' date range.
    ''' </summary>
    Private Sub optIb_CheckedChanged(sender As Object, e As System.EventArgs) Handles optIb.CheckedChanged, optWe.CheckedChanged
        If FormLoad = False Then Exit Sub
        cmbWeek.Enabled = Not optIb.Checked
        Clear()
    End Sub

    Private Sub termPanelVisible()
        pnlTerm.Visible = optIb.Checked
    End Sub

    ''' <summary>
    ''' Copies the controls into odiR and checks them, showing a message on most failures. The
    ''' business code is the first two characters, e.g. "03 사업자" gives "03". Inpatient dates must
    ''' fall in the selected month with start ≤ end, compared as yyyyMMdd text. notIlsuCheck skips
    ''' the day-count check.
    ''' </summary>
    Private Function diRecordSetting(ByRef odiR As docIlsuRecord, Optional notIlsuCheck As Boolean = False) As Boolean
        With odiR
            .Initialize()

            .Index = diIndex
            .Saup = Strings.Left(cmbSaup.Text, 2)
            If IsNumeric(.Saup) = False Then
                Msg("사업자코드 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                cmbSaup.Focus()
                Return False
            End If

            .Ym = Format(dtpYm.Value, "yyyyMM")
            .Weibgu = If(optIb.Checked = True, "1", "2")
            If Trim(.Weibgu) = "1" Then
                .Week = ""
                If Trim(.Index) = "1" Then
                    .Symd = Format(dtpSymd.Value, "yyyyMMdd")        '입원시작일시
                    .Eymd = Format(dtpEymd.Value, "yyyyMMdd")        '입원종료일시

                    If Strings.Left(.Symd, 6) <> Trim(.Ym) Then
                        Msg("시작일자 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    End If
                    If Strings.Left(.Eymd, 6) <> Trim(.Ym) Then
                        Msg("종료일자 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    End If
                    If Trim(.Symd) > Trim(.Eymd) Then
                        Msg("시작일자가 종료일자보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    End If
                End If
            Else
                ' Any first character other than 0–6 becomes "", and WeekCheck then decides
                ' whether the week is acceptable for the month.
                .Week = Strings.Left(cmbWeek.Text, 1)
                Select Case Trim(.Week)
                    Case "0", "1", "2", "3", "4", "5", "6"
                    Case Else
                        .Week = ""
                End Select
                If WeekCheck(.Week, .Ym, .Symd, .Eymd) = False Then Return False
            End If

            .Jinchal = Trim(Strings.Left(cmbJinchal.Text, 20))      '진료실 코드
            If Trim(.Jinchal) = "" Then
                Msg("진료실을 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            .doctorNO = Trim(txtDoctorNO.Text)       '의사 면허번호
            ' An empty license fails without a message, so loads and recounts quietly do nothing
            ' when no practitioner is set.
            If Trim(.doctorNO) = "" Then Return False
            .doctorName = Trim(txtDoctorName.Text)
            If notIlsuCheck = False Then
                .jinIlsu = Val(txtJinilsu.Text)     '진료일수
                If .jinIlsu < 1 Then
                    Msg("진료일수를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
            End If
            Return True
        End With
    End Function

    ''' <summary>
    ''' Recomputes the day count from the jr tables for the current inputs and writes it to
    ''' txtJinilsu, choosing the room code or the license by mode as dataLoad does.
    ''' </summary>
    Private Function doctorIlsuSetting() As Boolean
        Dim diR As docIlsuRecord = New docIlsuRecord
        diR.Initialize()

        If diRecordSetting(diR, True) = False Then Return False

        Select Case Trim(diR.Index)
            Case "1"
                diR.jinIlsu = doctorIlsuSeek(diR.Index, diR.Saup, diR.Jinchal, diR.Ym, diR.Week, diR.Symd, diR.Eymd, True, diR.Weibgu)
            Case "2"
                diR.jinIlsu = doctorIlsuSeek(diR.Index, diR.Saup, diR.doctorNO, diR.Ym, diR.Week, diR.Symd, diR.Eymd)
        End Select

        txtJinilsu.Text = diR.jinIlsu

        Return True
    End Function

    ''' <summary>
    ''' Both range pickers trigger a recount, so the shown count always follows the edited dates.
    ''' </summary>
    Private Sub dtpSymd_ValueChanged(sender As Object, e As EventArgs) Handles dtpSymd.ValueChanged, dtpEymd.ValueChanged
        If FormLoad = False Then Exit Sub
        doctorIlsuSetting()
    End Sub
End Class
