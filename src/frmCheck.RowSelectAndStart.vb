' Handles checking rows in the sprChart grid and launching the check run for the checked rows.
' Header clicks, row clicks and context-menu items all write the "C" column through rowChecked,
' either for every row (rowsChecked) or only for selected rows (blockChecked). cmdStart_Click
' reads the conditions from _frmChungGu into a DBEntri and stores it in deR. It then runs a chain
' of confirmation prompts and turns each qualifying checked row into a checkSubjectListRecord via
' spreadToStructure, which reads deR. The resulting array goes to checkStart, while
' _frmChungGu.subFormIng marks the run as in progress and subFormEnd is polled to cancel
' collection.
Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspCalculateStructure.clsCalculateStructure

Partial Public Class frmCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    '작업대상 요양기관번호/종별

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        listRefresh()
    End Sub

    ''' <summary>
    ''' Sets column C on every row unless checkIndex filters it out: "1" skips rows whose 심사 or 검색
    ''' value trims to "1", "2" skips only rows whose 심사 is "1", and any other value, including the
    ''' default "0", sets all rows. For example, a row with 심사 blank and 검색 "1" is skipped under "1"
    ''' but set under "2".
    ''' </summary>
    Private Sub rowsChecked(nChecked As Boolean, Optional checkIndex As String = "0")
        Dim lRow As Integer = 0
        Dim vK As String = "0"
        Dim vM As String = "0"

        With sprChart.ActiveSheet
            For lRow = 0 To .RowCount - 1
                vK = Trim(.Cells(lRow, .Columns("심사").Index).Value)
                vM = Trim(.Cells(lRow, .Columns("검색").Index).Value)
                ' Callers pass the numbers 1 and 2, which the implicit conversion to String turns
                ' into "1" and "2" before this comparison.
                Select Case Trim(checkIndex)
                    Case "1"
                        If Trim(vK) = "1" Then
                            ' Jumping to Loop_Err, which sits just before Next, skips rowChecked
                            ' for this row and moves on to the next one.
                            GoTo Loop_Err
                        End If
                        If Trim(vM) = "1" Then
                            GoTo Loop_Err
                        End If
                    Case "2"
                        '완료아닌것만
                        If Trim(vK) = "1" Then
                            GoTo Loop_Err
                        End If
                End Select

                rowChecked(lRow, nChecked)
Loop_Err:
            Next
        End With
    End Sub

    ''' <summary>
    ''' Single write point for the checkbox column; cmdStart_Click later reads this same column to
    ''' decide which rows become records.
    ''' </summary>
    Private Sub rowChecked(Row As Integer, nChecked As Boolean)
        With sprChart.ActiveSheet
            .Cells(Row, .Columns("C").Index).Value = nChecked
        End With
    End Sub

    ''' <summary>
    ''' Only rows whose C-column cell lies inside the current selection change, so a selection that
    ''' does not cover column C changes nothing.
    ''' </summary>
    Private Sub blockChecked(nChecked As Boolean)
        Dim lRow As Integer = 0
        With sprChart.ActiveSheet
            For lRow = 0 To .RowCount - 1
                If .IsSelected(lRow, .Columns("C").Index) Then rowChecked(lRow, nChecked)
            Next

        End With
    End Sub

    Private Sub sprChart_CellClick(sender As Object, e As CellClickEventArgs) Handles sprChart.CellClick
        With sprChart.ActiveSheet
            ' Header column 0 is a toggle-all: text "C" checks every row and relabels the header
            ' "U"; any other text unchecks every row and relabels it "C". No filter applies
            ' because rowsChecked gets its default checkIndex.
            If e.ColumnHeader Then
                Select Case e.Column
                    Case 0
                        If UCase(.ColumnHeader.Cells(0, 0).Text) = "C" Then
                            rowsChecked(True)
                            .ColumnHeader.Cells(0, 0).Text = "U"
                        Else
                            rowsChecked(False)
                            .ColumnHeader.Cells(0, 0).Text = "C"
                        End If
                    ' Columns 1 to 8 and 10 to 12 sort through SpreadSort; column 9 and any other
                    ' column ignore header clicks.
                    Case 1, 2, 3, 4, 5, 6, 7, 8, 10, 11, 12
                        SpreadSort(sprChart, e)
                    Case Else
                End Select
            Else
                '항목을 클릭한경우
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' A right-click on a body cell opens mnuSelectMenu, whose items are handled by
                    ' the menu handlers below.
                    mnubCheck.SetContextMenuEx(sprChart, mnuSelectMenu)
                Else
                    Select Case e.Column
                        Case 0
                            ' A left click in column 0 flips the row's C value, so this relies on
                            ' the "C" column sitting at index 0.
                            If .Cells(e.Row, .Columns("C").Index).Value Then
                                .Cells(e.Row, .Columns("C").Index).Value = False
                            Else
                                .Cells(e.Row, .Columns("C").Index).Value = True
                            End If
                    End Select
                End If
            End If
        End With
    End Sub

    Private Sub mnuSelect_Click(sender As Object, e As EventArgs) Handles mnuSelect.Click
        With sprChart.ActiveSheet
            blockChecked(True)
        End With
    End Sub

    Private Sub mnuDeSelect_Click(sender As Object, e As EventArgs) Handles mnuDeSelect.Click
        With sprChart.ActiveSheet
            blockChecked(False)
        End With
    End Sub

    Private Sub mnuSelectAll_Click(sender As Object, e As EventArgs) Handles mnuSelectAll.Click
        rowsChecked(True)
    End Sub

    Private Sub mnuDeSelectAll_Click(sender As Object, e As EventArgs) Handles mnuDeSelectAll.Click
        rowsChecked(False)
    End Sub

    ''' <summary>
    ''' Rows already marked 심사 "1" keep their current state rather than being unchecked.
    ''' </summary>
    Private Sub mnuNotEndSelect_Click(sender As Object, e As EventArgs) Handles mnuNotEndSelect.Click
        '완료아닌것만
        rowsChecked(True, 2)
    End Sub

    ''' <summary>
    ''' Only rows where neither 심사 nor 검색 is "1" are checked; every other row keeps its current
    ''' state.
    ''' </summary>
    Private Sub mnuNotCheckSelect_Click(sender As Object, e As EventArgs) Handles mnuNotCheckSelect.Click
        rowsChecked(True, 1)
    End Sub

    ''' <summary>
    ''' Reads one grid row into a record and strips dashes from date cells, so YYYY-MM-DD text
    ''' becomes YYYYMMDD. deR must already hold the current conditions. When deR.dbWeibgu is "1",
    ''' the claim start/end columns and the extra fields are read. Otherwise a 유형 of "08" reads only
    ''' the start/end columns, and any other type uses the admission date for all four date fields.
    ''' </summary>
    Private Function spreadToStructure(Row As Integer) As checkSubjectListRecord
        Dim vRet As New checkSubjectListRecord
        vRet.Initialize()

        With sprChart.ActiveSheet
            vRet.Chart = Trim(.Cells(Row, .Columns("차트번호").Index).Text)
            vRet.Suname = Trim(.Cells(Row, .Columns("수진자명").Index).Text)
            vRet.Ymd = Replace(.Cells(Row, .Columns("입원일자").Index).Text, "-", "")
            vRet.Yuhyung = Trim(.Cells(Row, .Columns("유형").Index).Text)
            If Trim(deR.dbWeibgu) = "1" Then
                '입원
                vRet.Ibymd = vRet.Ymd

                vRet.Startymd = Replace(.Cells(Row, .Columns("청구시작").Index).Text, "-", "")
                vRet.Endymd = Replace(.Cells(Row, .Columns("청구종료").Index).Text, "-", "")
                vRet.Jabo = Trim(.Cells(Row, .Columns("협진").Index).Text)
                vRet.Kwamok = Trim(.Cells(Row, .Columns("과목").Index).Text)
                ' These two come from the cell Tag rather than the displayed Text, so they reflect
                ' whatever the list loader stored there.
                vRet.ldrgGubun = Trim(.Cells(Row, .Columns("정액").Index).Tag)
                vRet.ldrgIndex = Trim(.Cells(Row, .Columns("특정구분").Index).Tag)
                vRet.itVcode = Trim(.Cells(Row, .Columns("특정기호").Index).Text)
                vRet.Symd = vRet.Startymd
                vRet.Eymd = vRet.Endymd

                ' 상해 is read only when 협진 is "3"; otherwise the field keeps the value set by
                ' Initialize.
                If Trim(vRet.Jabo) = "3" Then
                    vRet.itSanghae = Trim(.Cells(Row, .Columns("상해").Index).Text)
                End If
            ElseIf Trim(vRet.Yuhyung) = "08" Then
                vRet.Startymd = Replace(.Cells(Row, .Columns("청구시작").Index).Text, "-", "")
                vRet.Endymd = Replace(.Cells(Row, .Columns("청구종료").Index).Text, "-", "")
                vRet.Symd = vRet.Startymd
                vRet.Eymd = vRet.Endymd
            Else
                vRet.Symd = vRet.Ymd
                vRet.Eymd = vRet.Ymd
                vRet.Startymd = vRet.Ymd
                vRet.Endymd = vRet.Ymd
            End If

            vRet.simsaEnd = Trim(.Cells(Row, .Columns("심사").Index).Text)
            vRet.checkEnd = Trim(.Cells(Row, .Columns("검색").Index).Text)
            vRet.Saup = deR.dbSaup
            vRet.Weibgu = deR.dbWeibgu
        End With

        Return vRet
    End Function

    ''' <summary>
    ''' Resets the five counter boxes; the integer 0 is converted to the text "0".
    ''' </summary>
    Private Sub countClear()
        txtTotalCount.Text = 0
        txtEndCount.Text = 0
        txtIngCount.Text = 0
        txtErrorCount.Text = 0
        txtCount.Text = 0
    End Sub

    ''' <summary>
    ''' Locks the parent's condition panel and this form's panels while rows are gathered, because
    ''' DoEvents in that loop still lets the user interact.
    ''' </summary>
    Private Sub formEnabled(nEnabled As Boolean)
        _frmChungGu.pnlJogun.Enabled = nEnabled
        pnlSelect.Enabled = nEnabled
        pnlChasu.Enabled = nEnabled
        pnlList.Enabled = nEnabled
        pnlTitle.Enabled = nEnabled
        pnlCount.Enabled = nEnabled
    End Sub

    ''' <summary>
    ''' Doubles backslashes and then single quotes so values can sit inside a quoted SQL literal;
    ''' for example a\b'c becomes a\\b''c.
    ''' </summary>
    Private Function sqlEscape(value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Builds the previous month by parsing dbYm as yyyy-MM-01 and subtracting one month, so
    ''' January rolls back to December of the prior year. The table name is "gi" + dbSde + dbGubun +
    ''' "0" + that yyyyMM. If the table exists and holds at least one row for the same saup and
    ''' weibgu, the result is True; otherwise the user is asked and True is returned only on Yes.
    ''' </summary>
    Private Function prevMonthCheck() As Boolean
        Dim vRet As Boolean
        Dim strSql As String

        Dim vPrevYm As String = Format(DateAdd("m", -1, Format(Val(deR.dbYm), "0000-00") & "-01"), "yyyyMM")
        Dim vOk As Boolean = True
        Dim TableName As String = "gi" & deR.dbSde & deR.dbGubun & "0" & vPrevYm

        If Not TableExist(myCon, "gumsaek", deR.dbGDbName, TableName, False) Then
            vOk = False
        Else
            strSql = " SELECT * FROM " & TableName & " "
            strSql = strSql & " WHERE gi_saup = '" & sqlEscape(deR.dbSaup) & "' "
            strSql = strSql & " AND gi_weibgu = '" & sqlEscape(deR.dbWeibgu) & "' "
            strSql = strSql & " LIMIT 1 "
            If My_SELECT(myCon, strSql, deR.dbGDbName).Rows.Count < 1 Then
                vOk = False
            Else
                vOk = True
            End If
        End If

        If vOk = False Then
            If MsgBoxResult.No = MsgBox("전달(" & Format(Val(vPrevYm), "0000년 00월") & ")자료를 청구하지 않았습니다.!!" & vbCrLf & "그래도 계속 하시겠습니까?", vbYesNo, "melnono (주)") Then
                vRet = False
            Else
                vRet = True
            End If
        Else
            vRet = True
        End If

        Return vRet
    End Function

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Dim vChecks() As checkSubjectListRecord = Nothing
        Dim vRow As Integer = 0
        Dim vRowCount As Integer = 0

        Dim vP As New modChunggu.DBEntri '리턴/리턴 검증

        With Me
            ' Raised before Jogun so the parent treats the form as busy; the cancel paths below
            ' clear it again.
            _frmChungGu.subFormIng = True

            If Not _frmChungGu.Jogun(vP) Then
                _frmChungGu.subFormIng = False
                GoTo Button_Err
            End If

            ' deR must be assigned here because prevMonthCheck and spreadToStructure read it
            ' later.
            deR = vP

            ' Each of the following flags mirrors one checkbox on the parent form.
            vP.dbNotJuminCheck = False
            If _frmChungGu.chkNotJumin.Checked = True Then
                vP.dbNotJuminCheck = True
            End If

            vP.dbDeleteCheck = False
            If _frmChungGu.chkDelete.Checked = True Then
                vP.dbDeleteCheck = True
            End If

            vP.dbNotDuplicateCheck = False
            If _frmChungGu.chkNotDuplicate.Checked = True Then
                vP.dbNotDuplicateCheck = True
            End If

            vP.dbNotSkCheck = False
            If _frmChungGu.chkNotSk.Checked = True Then
                vP.dbNotSkCheck = True
            End If

            '2023-01-02 완료아닌것만 가져오는거 체크 => 되돌림...
            vP.dbNotEndCheck = False
            If _frmChungGu.chkNotEnd.Checked = True Then
                vP.dbNotEndCheck = True
            End If

            vP.dbNotCareAdmissionCheck = False
            If _frmChungGu.chkNotCareAdmission.Checked = True Then
                vP.dbNotCareAdmissionCheck = True
            End If
            vP.dbChunggu = 0
            ' Claim type "1" sends "1", "2" stops with a message, and anything else sends "0".
            Select Case _frmChungGu.cmbChungYuhyung.SelectedValue
                Case "1"
                    '일반청구
                    vP.dbChunggu = "1"
                Case "2"
                    '추가청구
                    MsgBox("추가청구는 화면심사에 작업하셔야 합니다.!!", vbInformation, "melnono (주)")
                    Exit Sub
                Case Else
                    '통합청구
                    vP.dbChunggu = "0"
            End Select
            '작업대상 검증.
            If clChungGuCheck(vP, vP.dbChunggu) = False Then
                GoTo Button_Err
            End If

            ' Or evaluates both sides, so ChasuCheck always runs. The comparison is ordinal on
            ' strings, so "05" reaches the already-prepared prompt, while "06" or "08" skips it.
            If ChasuCheck() = False Or Trim(vP.dbYuhyung) >= "06" Then
                GoTo ChasuPass_Err
            End If

            ' DefaultButton2 makes No the default, so pressing Enter cancels.
            If MsgBoxResult.No = MsgBox(vP.dbSaup & "사업자의 " & Format(Val(vP.dbYm), "0000년 00월") & " " & chungYuhyungNameSeek(vP.dbGubun, vP.dbSYuhyung, vP.dbEYuhyung, True) & " " & If(vP.dbWeibgu = "1", "입원", "외래") & " " & vP.dbChasu & "차 청구분은 이미 준비작업까지 완료되었습니다.!!" & vbCrLf & "그래도, 계속하시겠습니까?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "melnono (주)") Then
                GoTo Button_Err
            End If
ChasuPass_Err:

            ' The same flag also widens the row filter below to take rows whose 심사 is already "1".
            If vP.dbNotEndCheck = True Then
                If MsgBoxResult.No = MsgBox("화면심사에서 완료한 자료도 다시 검색합니다.!!" & vbCrLf & vbCrLf & "그래도, 계속하시겠습니까?", vbYesNo, "melnono (주)") Then
                    '취소
                    _frmChungGu.subFormIng = False
                    GoTo Button_Err
                End If
            End If

            ' In this outpatient (dbWeibgu "2") case a document-days entry is required. If
            ' docIlsuSeek fails, the add dialog is shown once and the lookup is retried; a second
            ' failure cancels the run.
            If UCase(WKSREC(vP.dbSaup).kSetup10) <> "M" And
                UCase(vP.dbYh) = "H" And
                (UCase(vP.dbGubun) = "B" Or
                UCase(vP.dbGubun) = "Q") And
                (Trim(vP.dbSYuhyung) <> Trim(vP.dbEYuhyung) Or
                (Trim(vP.dbSYuhyung) = Trim(vP.dbEYuhyung) And
                Trim(vP.dbSYuhyung = "04"))) And
                Trim(vP.dbWeibgu) = "2" Then
                ' 요양실시사항만 청구하는 경우
                If Not docIlsuSeek() Then
                    docIlsuAddShow()
                End If
                If Not docIlsuSeek() Then
                    GoTo Button_Err
                End If
            End If

            If Not prevMonthCheck() Then Exit Sub

            ' Index 0 stays an unused placeholder and records start at 1, so UBound equals the
            ' number of collected rows.
            ReDim Preserve vChecks(0)

            formEnabled(False)

            vRow = 0
            barCheck.Value = 0
            With .sprChart.ActiveSheet
                vRowCount = .RowCount
                For lRow As Integer = 0 To .RowCount - 1
                    ' DoEvents keeps the progress bar painting and lets the parent set subFormEnd;
                    ' on a stop, the controls are re-enabled and the busy flag is cleared.
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd Then
                        formEnabled(True)
                        _frmChungGu.subFormIng = False
                        GoTo Button_Err
                    End If

                    ' A row is taken when its checkbox is not False and either the NotEnd flag is
                    ' on or its 심사 is not "1".
                    If Not .Cells(lRow, .Columns("C").Index).Value = False Then
                        If vP.dbNotEndCheck = True OrElse
                            Not Trim(.Cells(lRow, .Columns("심사").Index).Text) = "1" Then
                            vRow = vRow + 1
                            ReDim Preserve vChecks(vRow)
                            vChecks(vRow) = spreadToStructure(lRow)
                        End If
                    End If

                    ' Progress is the share of rows scanned, not of rows collected; for example,
                    ' index 49 of 200 rows gives 50 / 200 * 100 = 25, shown as "25 %".
                    barCheck.Value = ((lRow + 1) / vRowCount) * 100
                    barCheck.Text = barCheck.Value & " %"
                Next
            End With

            formEnabled(True)

            ' A UBound below 1 means nothing was added past the placeholder.
            If UBound(vChecks) < 1 Then
                Msg("선택된 환자가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                _frmChungGu.subFormIng = False
                GoTo Button_Err
            End If

            ' Delete-then-search needs every row to be collected. With 200 rows and 180 collected,
            ' the user is prompted; Yes continues with dbDeleteCheck turned off.
            If vP.dbDeleteCheck = True Then
                If vRowCount > UBound(vChecks) Then
                    If MsgBox("전체 선택시에만 `검색자료 삭제후 검색`을 선택할 수 있습니다.!!" & vbCrLf & "그래도, 계속하시겠습니까?" & vbCrLf & vbCrLf & "계속하시면 `검색자료 삭제후 검색`이 적용되지 않습니다.", vbYesNo + vbDefaultButton2, "melnono (주)") = MsgBoxResult.No Then
                        _frmChungGu.subFormIng = False
                        GoTo Button_Err
                    Else
                        vP.dbDeleteCheck = False
                    End If
                End If
            End If

            ' On success the list is reloaded, the checkboxes are cleared and the busy flag is
            ' reset.
            If checkStart(vP, vChecks) Then
                listRefresh()
                checkBoxClear()

                _frmChungGu.subFormIng = False
            End If
        End With

        Exit Sub
' Shared exit point for the cancel paths; it is a plain label reached by GoTo, not an error
' handler.
Button_Err:
        Exit Sub

    End Sub

End Class
