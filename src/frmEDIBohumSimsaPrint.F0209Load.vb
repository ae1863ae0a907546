' Fills the fifth sheet of sprF with detail rows joined from f0209 and f0202 for the form's
' receipt number and sequence, and exports the spread to Excel. F0209Load clears the sheet, runs
' the query, then writes one grid row per result row while a progress bar tracks the loop. The
' Excel handler picks a title suffix from the condition combo before saving.
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIBohumSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "'f0209(1,2,3 page) 세부내역 LOAD"
    ''' <summary>
    ''' Returns False, leaving the sheet empty, when nothing matches; returns True after every
    ''' result row is written.
    ''' </summary>
    Private Function F0209Load() As Boolean
        '2017-08-07 셀렉트 수정
        Dim SQL As String, dataTable As DataTable
        Dim strChk As String = ""
        Dim LsJupsuNum As String = CType(lblJupsuNum, TextBox).Text
        Dim LsSChasu As String = Trim(CType(lblSChasu, TextBox).Text)

        Dim Row As Integer
        Dim LsCheckKey1 As String

        ' The sheet is emptied first so rows from an earlier load never remain, even when the
        ' query finds nothing.
        sprF.ActiveSheetIndex = 4
        With sprF.Sheets(4)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' The six join columns pair each detail row with its f0202 record, which supplies the name
        ' shown in column 3.
        SQL = " SELECT f0209.*, f0202_jinyuhyung, f0202_suname FROM f0209, f0202 "
        SQL += ControlChars.CrLf & " WHERE f0209_schasu =  f0202_schasu "
        SQL += ControlChars.CrLf & " AND  f0209_jupnum= f0202_jupnum "
        SQL += ControlChars.CrLf & " AND f0209_mcnum  = f0202_mcnum "
        SQL += ControlChars.CrLf & " AND  f0209_chilyun = f0202_chilyun "
        SQL += ControlChars.CrLf & " AND f0209_cnum =  f0202_cnum "
        SQL += ControlChars.CrLf & " AND f0209_milyun =f0202_milyun "
        SQL += ControlChars.CrLf & " AND f0209_schasu = '" & MySqlHelper.EscapeString(LsSChasu) & "' "
        SQL += ControlChars.CrLf & " AND f0209_jupnum = '" & MySqlHelper.EscapeString(LsJupsuNum) & "' "

        dataTable = My_SELECT(myCon, SQL, "")

        If dataTable.Rows.Count = 0 Then
            dataTable = Nothing
            Return False
        End If

        ' The progress bar starts only after rows exist, so the early return needs no BarDispose.
        Call BarShow(sprF, "")

        Dim NRowCount As Long = dataTable.Rows.Count
        Dim DuringCount As Long = 0
        Row = 0

        With sprF.Sheets(4)
            .RowCount = NRowCount
            For Each dataRow As DataRow In dataTable.Rows
                LsSChasu = Trim(CType(dataRow.Item("f0209_schasu") & "", String))
                Dim LsJupsu As String = Trim(CType(dataRow.Item("f0209_jupnum") & "", String))
                Dim LsNHIMcNum As String = Trim(CType(dataRow.Item("f0209_mcnum") & "", String))
                Dim LsChilyun As String = Trim(CType(dataRow.Item("f0209_chilyun") & "", String))
                Dim LsCNum As String = Trim(CType(dataRow.Item("f0209_cnum") & "", String))
                Dim LsMilyun As String = Trim(CType(dataRow.Item("f0209_milyun") & "", String))
                Dim LsGyobun As String = Trim(CType(dataRow.Item("f0209_gyobu") & "", String))
                LsCheckKey1 = LsSChasu & LsJupsu & LsNHIMcNum & LsChilyun & LsCNum & LsMilyun & LsGyobun

                ' Only the previous row's seven-part key is compared. On a match, columns 0 to 5
                ' stay blank and the row reads as a continuation of the group above. Matching rows
                ' that are not adjacent are written in full again.
                If Trim(strChk) = Trim(LsCheckKey1) Then
                Else
                    .Cells(Row, 0).Text = LsJupsu
                    .Cells(Row, 1).Text = LsNHIMcNum
                    .Cells(Row, 2).Text = LsChilyun
                    .Cells(Row, 3).Text = CType(dataRow.Item("f0202_suname"), String)
                    .Cells(Row, 4).Text = LsMilyun
                    ' The value is zero-padded to 13 digits with a hyphen after eight, so 123
                    ' becomes 00000000-00123.
                    .Cells(Row, 5).Text = Format(Val(LsGyobun), "00000000-00000")

                    strChk = Trim(LsCheckKey1)
                End If

                .Cells(Row, 6).Text = Trim(CType(dataRow.Item("f0209_julnum") & "", String))
                .Cells(Row, 7).Text = Trim(CType(dataRow.Item("f0209_sayu") & "", String))
                ' 1234 shows as 1,234, and zero gives an empty cell.
                .Cells(Row, 8).Text = Format(Val(dataRow.Item("f0209_haesu")), "#,###")
                .Cells(Row, 9).Text = Trim(CType(dataRow.Item("f0209_bigo") & "", String))

                .Rows(Row).Height = .GetPreferredRowHeight(Row) * 1.1
                Row += 1
                DuringCount += 1

                Call BarValue(DuringCount, NRowCount, "")
            Next

            dataTable = Nothing
        End With

        Call BarDispose()
        Return True
    End Function

#End Region

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim strTitle As String = ""

        If Msg("엑셀로 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If

        ' Only codes 01 to 07 give a title; any other selection exits without saving, even after
        ' the user answered Yes.
        Select Case Trim(Strings.Left(cmbJogun.Text, 2))
            Case "01" : strTitle = "(총합계)"
            Case "02" : strTitle = "(명단)"
            Case "03" : strTitle = "(내역)"
            Case "04" : strTitle = "(위탁)"
            Case "05" : strTitle = "(원외처방)"
            Case "06" : strTitle = "(진료내역본인부담률)"
            Case "07" : strTitle = "(원외처방본인부담률)"
            Case Else : Exit Sub
        End Select

        SaveExcel("요양급여비용 심사결과통보서 " + strTitle, sprF, True)
    End Sub

End Class
