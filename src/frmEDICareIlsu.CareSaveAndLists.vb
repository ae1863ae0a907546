' Maintains two kinds of rows in the careilsu table from one form, with the selected tab of
' sTabCare deciding which kind every save, delete and list works on. Tab 1 handles caregiver
' person rows, always stored with ci_saup "00" and keyed by a 13-digit registration number. Any
' other tab handles monthly staffing rows, keyed by a two-digit business code and a yyyyMM month.
' Field1 to Field4 of careIlsuRecord mean different things for each kind, so the save, list,
' double-click and display routines must keep the same field-to-column mapping. Double-clicking a
' list row copies it back into the inputs, where it can be edited and saved again.
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDICareIlsu
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Checks the inputs in a fixed order and returns False at the first failure after showing its
    ''' message. Only when every check passes does it write the row and return True.
    ''' </summary>
    Private Function careSave() As Boolean
        Dim cRec As New careIlsuRecord
        Dim wTab As Integer
        Dim queryS As String

        wTab = sTabCare.SelectedTabIndex

        ciRecordClear(cRec)
        If wTab = 1 Then
            cRec.Saup = "00"
            cRec.Key = txtJumin.Text
            ' Strips the hyphens from the picker's date text to get a yyyyMMdd string, the form
            ' the comparisons below rely on.
            cRec.Symd = Replace(dtpInDate.Value, "-", "")
            cRec.Eymd = Replace(dtpOutDate.Value, "-", "")

            cRec.Field1 = Trim(txtName.Text)
            cRec.Field2 = txtLicense.Text
            cRec.Field3 = Replace(dtpChymd.Value, "-", "")
            cRec.Field4 = Replace(dtpStartymd.Value, "-", "")

            ' Rejects any registration number that is not numeric or not exactly 13 characters
            ' long.
            If Not (IsNumeric(cRec.Key) And Len(cRec.Key) = 13) Then
                Msg("간병인 주민번호 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            If Trim(cRec.Field1) = "" Then
                Msg("간병인 이름을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            ' A plain string comparison works as a date comparison here because both sides are
            ' 8-digit yyyyMMdd strings of equal length.
            If Trim(cRec.Symd) > Trim(cRec.Eymd) Then
                Msg("입사일자가 퇴사일자보다 큽니다.", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            If Trim(cRec.Field2) = "" Then
                Msg("간병인 면허(자격)번호를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            ' The license acquisition date may fall on the hire date but not after it.
            If Trim(cRec.Field3) > Trim(cRec.Symd) Then
                Msg("면허(자격)취득일자가 입사일자보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            ' This check and the next keep the billing start date within the hire-to-leave period,
            ' with both ends allowed.
            If Trim(cRec.Field4) < Trim(cRec.Symd) Then
                Msg("병원청구시작일자가 입사일자보다 작습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            If Trim(cRec.Field4) > Trim(cRec.Eymd) Then
                Msg("병원청구시작일자가 퇴사일자보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

        Else
            ' Takes the code from the first two characters of the combo text, which careDisplay
            ' builds as code plus label. Val below 1 rejects non-numeric codes and "00", so "00"
            ' stays reserved for person rows.
            cRec.Saup = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
            If Val(cRec.Saup) < 1 Then
                Msg("사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            ' Pads the month to two digits, so month 3 gives "03" and the key is always six
            ' characters long.
            cRec.Key = dtpYm.Value.Year.ToString & Format(Val(dtpYm.Value.Month.ToString), "00")
            cRec.Symd = Replace(dtpSymd.Value, "-", "")
            cRec.Eymd = Replace(dtpEymd.Value, "-", "")
            cRec.Field1 = Microsoft.VisualBasic.Left(cmbNurseGrade.Text, 1)
            cRec.Field2 = txtBedCount.Text
            cRec.Field3 = txtPersons.Text
            cRec.Field4 = Microsoft.VisualBasic.Left(cmbCarePercent.Text, 1)

            If Trim(cRec.Symd) > Trim(cRec.Eymd) Then
                Msg("시작일자가 종료일자보다 큽니다.", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            ' The period must contain the selected month: the start's yyyyMM must be at or before
            ' the key and the end's yyyyMM at or after it. Otherwise the Else branch rejects the
            ' input.
            If Microsoft.VisualBasic.Left(cRec.Symd, 6) <= Microsoft.VisualBasic.Left(cRec.Key, 6) And
                Microsoft.VisualBasic.Left(cRec.Eymd, 6) >= Microsoft.VisualBasic.Left(cRec.Key, 6) Then
            Else
                Msg("해당월과 기간이 맞지 않습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            ' Field1 is the single leading character of the grade combo and must be "1" or "2",
            ' the only codes gradeNameSeek names.
            If Trim(cRec.Field1) < "1" Or Trim(cRec.Field1) > "2" Then
                Msg("간호등급 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            If Val(cRec.Field2) < 1 Then
                Msg("간병 병상수 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            If Val(cRec.Field3) < 1 Then
                Msg("간병인수 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            ' The ratio code is likewise the leading character of its combo and is limited to "1"
            ' through "4".
            If Trim(cRec.Field4) < "1" Or Trim(cRec.Field4) > "4" Then
                Msg("병상수:간병인수 비율 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

        End If

        ' REPLACE INTO overwrites a row whose primary or unique key matches and otherwise inserts
        ' a new one. All 14 columns are written, so Field5 to Field10 are stored as the empty
        ' strings ciRecordClear set.
        queryS = " REPLACE INTO careilsu "
        queryS = queryS & " ( ci_saup, ci_key, ci_symd, ci_eymd, ci_field1, ci_field2, ci_field3, ci_field4, ci_field5, ci_field6, ci_field7, ci_field8, ci_field9, ci_field10 ) "
        queryS = queryS & " VALUES ( "
        ' Every value goes through sqlValue before being placed inside single quotes in the
        ' statement text.
        queryS = queryS & " '" & sqlValue(cRec.Saup) & "', '" & sqlValue(cRec.Key) & "', '" & sqlValue(cRec.Symd) & "', '" & sqlValue(cRec.Eymd) & "', '" & sqlValue(cRec.Field1) & "', '" & sqlValue(cRec.Field2) & "', '" & sqlValue(cRec.Field3) & "', '" & sqlValue(cRec.Field4) & "', '" & sqlValue(cRec.Field5) & "', "
        queryS = queryS & " '" & sqlValue(cRec.Field6) & "', '" & sqlValue(cRec.Field7) & "', '" & sqlValue(cRec.Field8) & "', '" & sqlValue(cRec.Field9) & "', '" & sqlValue(cRec.Field10) & "' ) "

        Call My_EXECUTE(myCon, queryS, WSREC.DBDir)

        Return True
    End Function

    ''' <summary>
    ''' Finds the row to delete by business code, key and start date. For person rows the code is
    ''' always "00" and the key is the registration number; for monthly rows the key is the yyyyMM
    ''' month.
    ''' </summary>
    Private Function careDelete() As Boolean
        Dim cRec As New careIlsuRecord
        Dim wTab As Integer
        Dim query As String

        wTab = sTabCare.SelectedTabIndex

        ciRecordClear(cRec)
        If wTab = 1 Then
            cRec.Saup = "00"
            cRec.Key = txtJumin.Text
            cRec.Symd = Format(dtpInDate.Value, "yyyyMMdd")

        Else
            cRec.Saup = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
            If Val(cRec.Saup) < 1 Then
                Msg("사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            cRec.Key = Format(dtpYm.Value, "yyyyMM")
            cRec.Symd = Format(dtpSymd.Value, "yyyyMMdd")

        End If

        ' Confirmation is asked only after the business code check passes, and answering No leaves
        ' the table untouched.
        If Msg("등록된 자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.No Then
            Return False
        End If

        query = " DELETE FROM careilsu "
        query = query & " WHERE ci_saup = '" & sqlValue(cRec.Saup) & "' "
        query = query & " AND ci_key = '" & sqlValue(cRec.Key) & "' "
        query = query & " AND ci_symd = '" & sqlValue(cRec.Symd) & "' "

        Call My_EXECUTE(myCon, query, WSREC.DBDir)

        Return True
    End Function

    ''' <summary>
    ''' Returns an empty string for Nothing. Otherwise it uses MySqlHelper.EscapeString to escape
    ''' quotes and backslashes, so the value can sit inside a single-quoted SQL literal.
    ''' </summary>
    Private Function sqlValue(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Resets the inputs of both tabs at once, so switching tabs or double-clicking a row always
    ''' starts from the same state.
    ''' </summary>
    Private Sub careClear()
        dtpYm.Value = Format(Date.Today, "yyyy-MM-dd")
        dtpSymd.Value = Format(Date.Today, "yyyy-MM-dd")
        dtpEymd.Value = Format(Date.Today, "yyyy-MM-dd")
        cmbNurseGrade.Text = ""
        txtBedCount.Text = ""
        txtPersons.Text = ""
        cmbCarePercent.Text = ""

        txtName.Text = ""
        txtJumin.Text = ""
        dtpInDate.Value = Format(Date.Today, "yyyy-MM-dd")
        ' The leave date gets a fixed late default instead of today, so a new person passes the
        ' hire-to-leave and billing-to-leave checks in careSave.
        dtpOutDate.Value = "9998-12-31"
        dtpChymd.Value = Format(Date.Today, "yyyy-MM-dd")
        txtLicense.Text = ""
        dtpStartymd.Value = Format(Date.Today, "yyyy-MM-dd")

    End Sub

    ''' <summary>
    ''' Shows the panel for the current tab and refills the matching sheet: sheet 1 for persons,
    ''' sheet 0 for monthly rows.
    ''' </summary>
    Private Sub listload()
        Dim wTab As Integer

        wTab = sTabCare.SelectedTabIndex

        If wTab = 1 Then
            pnlMonthly.Visible = False
            pnlCareInsert.Visible = True
            personsList()
        Else
            pnlMonthly.Visible = True
            pnlCareInsert.Visible = False
            caresList()
        End If

    End Sub

    ''' <summary>
    ''' Clears sheet 0 and refills it with every non-person row, newest month first. Within a month,
    ''' rows are ordered by business code and then start date.
    ''' </summary>
    Private Sub caresList()
        Dim dt As DataTable
        Dim query As String
        Dim cRec As New careIlsuRecord
        Dim nRow As Long

        With sprList.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With

        query = " SELECT * FROM careilsu "
        query = query & vbCrLf & " WHERE ci_saup <> '00' "
        query = query & vbCrLf & " ORDER BY ci_key DESC, ci_saup ASC, ci_symd ASC "

        dt = My_SELECT(myCon, query, WSREC.DBDir)

        ' With no rows the sheet is left cleared, but its row count is not changed.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With sprList
            .Sheets(0).RowCount = dt.Rows.Count
            nRow = 0
            For Each dR As DataRow In dt.Rows
                .SuspendLayout()
                cRec = ciReadFromRs(dR)
                .Sheets(0).Cells(nRow, 0).Text = cRec.Saup
                ' Shows only the first six characters of the key as a hyphenated month, so 123456
                ' is displayed as "1234-56". The double-click handler strips that hyphen again.
                .Sheets(0).Cells(nRow, 1).Text = Format(Val(Microsoft.VisualBasic.Left(cRec.Key, 6)), "0000-00")
                .Sheets(0).Cells(nRow, 2).Text = Format(Val(cRec.Symd), "0000-00-00")
                .Sheets(0).Cells(nRow, 3).Text = Format(Val(cRec.Eymd), "0000-00-00")
                .Sheets(0).Cells(nRow, 4).Text = cRec.Field1
                .Sheets(0).Cells(nRow, 5).Text = cRec.Field2
                .Sheets(0).Cells(nRow, 6).Text = cRec.Field3
                .Sheets(0).Cells(nRow, 7).Text = cRec.Field4

                nRow += 1
                .ResumeLayout()
            Next
        End With

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills sheet 1 with the person rows, sorted by name, then registration number, then hire
    ''' date.
    ''' </summary>
    Private Sub personsList()
        Dim dt As DataTable
        Dim query As String
        Dim cRec As New careIlsuRecord
        Dim nRow As Long

        With sprList.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With

        query = " SELECT * FROM careilsu "
        query = query & vbCrLf & " WHERE ci_saup = '00' "
        query = query & vbCrLf & " ORDER BY ci_field1 ASC, ci_key ASC, ci_symd ASC "

        dt = My_SELECT(myCon, query, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With sprList.Sheets(1)
            .RowCount = dt.Rows.Count
            nRow = 0
            For Each dR As DataRow In dt.Rows
                cRec = ciReadFromRs(dR)
                .Cells(nRow, 0).Text = cRec.Field1
                ' Val drops leading zeros, but the 13-digit mask pads them back, so
                ' "1234567890123" is shown as "123456-7890123".
                .Cells(nRow, 1).Text = Format(Val(cRec.Key), "000000-0000000")
                .Cells(nRow, 2).Text = cRec.Field2
                .Cells(nRow, 3).Text = Format(Val(cRec.Field3), "0000-00-00")
                .Cells(nRow, 4).Text = Format(Val(cRec.Symd), "0000-00-00")
                .Cells(nRow, 5).Text = Format(Val(cRec.Eymd), "0000-00-00")
                .Cells(nRow, 6).Text = Format(Val(cRec.Field4), "0000-00-00")

                nRow += 1
            Next
        End With

        dt = Nothing
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick

    End Sub

    ''' <summary>
    ''' Reads the clicked row back out of whichever sheet is active, removing the hyphens the list
    ''' routines added. The form is cleared before the empty-row check, so double-clicking a blank
    ''' row leaves empty inputs.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        Dim cRec As New careIlsuRecord
        With sprList

            If e.RowHeader = True Then Exit Sub
            Call careClear()
            Call ciRecordClear(cRec)
            Select Case .ActiveSheetIndex
                Case Is = 1
                    cRec.Field1 = Trim(.Sheets(1).Cells(e.Row, 0).Text)
                    cRec.Key = Replace(.Sheets(1).Cells(e.Row, 1).Text, "-", "")
                    cRec.Field2 = Trim(.Sheets(1).Cells(e.Row, 2).Text)
                    cRec.Field3 = Replace(.Sheets(1).Cells(e.Row, 3).Text, "-", "")
                    cRec.Symd = Replace(.Sheets(1).Cells(e.Row, 4).Text, "-", "")
                    cRec.Eymd = Replace(.Sheets(1).Cells(e.Row, 5).Text, "-", "")
                    cRec.Field4 = Replace(.Sheets(1).Cells(e.Row, 6).Text, "-", "")
                    ' Rows beyond the loaded data have empty cells, and this check keeps them from
                    ' being displayed.
                    If Trim(cRec.Field1) = "" Or Trim(cRec.Key) = "" Then Exit Sub
                    personDisplay(cRec)

                Case Else
                    cRec.Saup = Trim(.Sheets(0).Cells(e.Row, 0).Text)
                    cRec.Key = Replace(.Sheets(0).Cells(e.Row, 1).Text, "-", "")
                    cRec.Symd = Replace(.Sheets(0).Cells(e.Row, 2).Text, "-", "")
                    cRec.Eymd = Replace(.Sheets(0).Cells(e.Row, 3).Text, "-", "")
                    cRec.Field1 = Trim(.Sheets(0).Cells(e.Row, 4).Text)
                    cRec.Field2 = Trim(.Sheets(0).Cells(e.Row, 5).Text)
                    cRec.Field3 = Trim(.Sheets(0).Cells(e.Row, 6).Text)
                    cRec.Field4 = Trim(.Sheets(0).Cells(e.Row, 7).Text)
                    If Trim(cRec.Symd) = "" Or Trim(cRec.Key) = "" Then Exit Sub
                    careDisplay(cRec)

            End Select

        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the combo texts as code, space and label, matching the layout whose leading
    ''' characters careSave reads back.
    ''' </summary>
    Private Sub careDisplay(ciR As careIlsuRecord)

        cmbSaup.Text = ciR.Saup & " 사업자"
        ' Turns the yyyyMM key into a yyyy-MM-01 string so the month picker can accept it as a
        ' date.
        dtpYm.Value = Format(Val(ciR.Key), "0000-00") & "-01"
        dtpSymd.Value = Format(Val(ciR.Symd), "0000-00-00")
        dtpEymd.Value = Format(Val(ciR.Eymd), "0000-00-00")
        cmbNurseGrade.Text = ciR.Field1 & " " & gradeNameSeek(ciR.Field1)
        txtBedCount.Text = ciR.Field2
        txtPersons.Text = ciR.Field3
        cmbCarePercent.Text = ciR.Field4 & " " & percentNameSeek(ciR.Field4)
    End Sub

    ''' <summary>
    ''' Puts a person row back into the tab 1 inputs, converting each yyyyMMdd value to a hyphenated
    ''' date string for the pickers.
    ''' </summary>
    Private Sub personDisplay(ciR As careIlsuRecord)

        txtName.Text = ciR.Field1
        txtJumin.Text = ciR.Key
        dtpInDate.Value = Format(Val(ciR.Symd), "0000-00-00")
        dtpOutDate.Value = Format(Val(ciR.Eymd), "0000-00-00")
        txtLicense.Text = ciR.Field2
        dtpChymd.Value = Format(Val(ciR.Field3), "0000-00-00")
        dtpStartymd.Value = Format(Val(ciR.Field4), "0000-00-00")

    End Sub

    ''' <summary>
    ''' Clearing before reloading keeps values typed on one tab from appearing after a switch to the
    ''' other tab.
    ''' </summary>
    Private Sub sTabCare_Click(sender As Object, e As EventArgs) Handles sTabCare.Click
        careClear()
        Call listload()
    End Sub

    ''' <summary>
    ''' Blanks all 14 fields, so fields a routine does not set are stored as empty strings.
    ''' </summary>
    Private Sub ciRecordClear(ciR As careIlsuRecord)
        ciR.Saup = ""
        ciR.Key = ""
        ciR.Symd = ""
        ciR.Eymd = ""
        ciR.Field1 = ""
        ciR.Field2 = ""
        ciR.Field3 = ""
        ciR.Field4 = ""
        ciR.Field5 = ""
        ciR.Field6 = ""
        ciR.Field7 = ""
        ciR.Field8 = ""
        ciR.Field9 = ""
        ciR.Field10 = ""

    End Sub

    ''' <summary>
    ''' Appending "" turns a DBNull column into an empty string before Trim, so null columns read as
    ''' "".
    ''' </summary>
    Private Function ciReadFromRs(dR As DataRow) As careIlsuRecord
        Dim cRec As New careIlsuRecord

        ciRecordClear(cRec)

        cRec.Saup = Trim(dR("ci_saup") & "")
        cRec.Key = Trim(dR("ci_key") & "")
        cRec.Symd = Trim(dR("ci_symd") & "")
        cRec.Eymd = Trim(dR("ci_eymd") & "")
        cRec.Field1 = Trim(dR("ci_field1") & "")
        cRec.Field2 = Trim(dR("ci_field2") & "")
        cRec.Field3 = Trim(dR("ci_field3") & "")
        cRec.Field4 = Trim(dR("ci_field4") & "")
        cRec.Field5 = Trim(dR("ci_field5") & "")
        cRec.Field6 = Trim(dR("ci_field6") & "")
        cRec.Field7 = Trim(dR("ci_field7") & "")
        cRec.Field8 = Trim(dR("ci_field8") & "")
        cRec.Field9 = Trim(dR("ci_field9") & "")
        cRec.Field10 = Trim(dR("ci_field10") & "")

        ciReadFromRs = cRec
    End Function

    ''' <summary>
    ''' Switches the input method to alphanumeric for the registration number, and the handler below
    ''' switches it to Hangul for the name.
    ''' </summary>
    Private Sub txtJumin_Enter(sender As Object, e As EventArgs) Handles txtJumin.Enter
        txtJumin.ImeMode = ImeMode.Alpha
    End Sub

    Private Sub txtName_Enter(sender As Object, e As EventArgs) Handles txtName.Enter
        txtName.ImeMode = ImeMode.Hangul
    End Sub

    ''' <summary>
    ''' Returns the grade range label for code "1" or "2" and an empty string for any other code.
    ''' </summary>
    Private Function gradeNameSeek(nurseGrade As String) As String
        Dim ret As String
        ret = ""
        Select Case Trim(nurseGrade)
            Case Is = "1"
                ret = "1등급 ~ 4등급"
            Case Is = "2"
                ret = "5등급 ~ 7등급"
        End Select

        Return ret

    End Function

End Class
