' Supplies this part of frmSimsaAdd with its ways of entering prescription lines and its patient
' checkbox handling. Lines reach the code grids by a fixed gn query for the current patient, by a
' code typed into sprGyobu, or by a batch that applies one set of lines and remarks to every
' checked patient in sprListOfBase. SQL is built by string concatenation, with each quoted value
' passed through sqlText. The batch runs in this order: at least two checked rows, the
' frmSimsaAddBatch dialog, then for each patient listDoubleClicked, remarks, code lines and
' addSimsaStart. The form-level gnSeq links the line numbers used by batchChamgoInsert and
' batchCodeInsert.
Imports cspControls
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Imports FarPoint.Win.Spread

Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    Public Delegate Sub myDelegate(ByVal spCode As String, ByVal spChamgo As String, ByVal spGubun As String, ByVal jyDup As Integer)

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling backslashes first and then
    ''' single quotes. For example, O'K becomes O''K and a\b becomes a\\b.
    ''' </summary>
    Private Function sqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Finds the current patient's gn rows (matched on saup, weibgu, chart, yuhyung, ackgubun and
    ''' gidup) that have one of the listed codes and ehcode 'L'. Each row is appended to sprCode
    ''' after its last data row. Returns False when no row matches and True after appending.
    ''' </summary>
    Private Function hemoMediInsert() As Boolean
        Dim nRs As DataTable, nSql As String
        Dim gnR As cspCalculateStructure.clsCalculateStructure.gnRecord
        gnR = New cspCalculateStructure.clsCalculateStructure.gnRecord

        nSql = " SELECT * FROM gn" & deR.dbGFile & vbCrLf
        nSql = nSql & " WHERE gn_saup = '" & sqlText(scR.giR.Saup) & "'" & vbCrLf
        nSql = nSql & " AND gn_weibgu = '" & sqlText(scR.giR.Weibgu) & "'" & vbCrLf
        nSql = nSql & " AND gn_chart = '" & sqlText(scR.giR.Chart) & "'" & vbCrLf
        nSql = nSql & " AND gn_yuhyung = '" & sqlText(scR.giR.Yuhyung) & "' " & vbCrLf
        nSql = nSql & " AND gn_ackgubun = '" & sqlText(scR.giR.ackGubun) & "' " & vbCrLf
        nSql = nSql & " AND gn_gidup = " & scR.giR.Dup & " " & vbCrLf
        nSql = nSql & " AND gn_yscode IN ( '00004066', '00004099', '00004303', '00004304', '00004305', '00004306' )" & vbCrLf
        nSql = nSql & " AND gn_ehcode = 'L' "

        nRs = My_SELECT(myCon, nSql, deR.dbGDbName)
        If nRs.Rows.Count < 1 Then
            nRs.Dispose()
            nRs = Nothing
            Return False
        End If

        For Each gnDR As DataRow In nRs.Rows
            gnR = gnReadFromRs(gnDR)

            ' The row index is worked out again on every pass, so each line goes below the one
            ' just added. Symd is used for both date arguments.
            ysCodeInsert(Me, sprCode.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1, gnR.ysCode, scR.giR.Yuhyung,
                         False, False, False, False, gnR.Ilto, gnR.Chongto, gnR.Haesu, 0, gnR.Symd, gnR.Symd, False)


        Next

        nRs.Dispose()
        nRs = Nothing

        Return True
    End Function
    ''' <summary>
    ''' Turns the action buttons and both patient lists on or off together. The batch loop uses this
    ''' to block clicks while DoEvents keeps the form responsive.
    ''' </summary>
    Private Sub controlEnabled(ByVal nEnabled As Boolean)
        cmdCheckAll.Enabled = nEnabled
        cmdCheckBatch.Enabled = nEnabled
        cmdCheck.Enabled = nEnabled
        cmdDelete.Enabled = nEnabled
        cmdCancel.Enabled = nEnabled

        sprListOfBase.Enabled = nEnabled
        sprListOfAdd.Enabled = nEnabled

    End Sub


    ''' <summary>
    ''' Deletes the rows for the deR saup, weibgu and yuhyung from the gi, ge, gc, gn, gs, gt and gy
    ''' tables that carry the ogFile suffix. Each DELETE runs as its own My_EXECUTE call, one after
    ''' another.
    ''' </summary>
    Public Sub allDeleteTables(ByVal ogFile As String)
        Dim nSql As String = " DELETE FROM gi" & ogFile & " "
        nSql = nSql & " WHERE gi_saup = '" & sqlText(deR.dbSaup) & "' "
        nSql = nSql & " AND gi_weibgu = '" & sqlText(deR.dbWeibgu) & "' "
        nSql = nSql & " AND gi_yuhyung = '" & sqlText(deR.dbYuhyung) & "' "
        Call My_EXECUTE(myCon, nSql, deR.dbGDbName)


        nSql = " DELETE FROM ge" & ogFile & " "
        nSql = nSql & " WHERE ge_saup = '" & sqlText(deR.dbSaup) & "' "
        nSql = nSql & " AND ge_weibgu = '" & sqlText(deR.dbWeibgu) & "' "
        nSql = nSql & " AND ge_yuhyung = '" & sqlText(deR.dbYuhyung) & "' "
        Call My_EXECUTE(myCon, nSql, deR.dbGDbName)

        nSql = " DELETE FROM gc" & ogFile & " "
        nSql = nSql & " WHERE gc_saup = '" & sqlText(deR.dbSaup) & "' "
        nSql = nSql & " AND gc_weibgu = '" & sqlText(deR.dbWeibgu) & "' "
        nSql = nSql & " AND gc_yuhyung = '" & sqlText(deR.dbYuhyung) & "' "
        Call My_EXECUTE(myCon, nSql, deR.dbGDbName)

        nSql = " DELETE FROM gn" & ogFile & " "
        nSql = nSql & " WHERE gn_saup = '" & sqlText(deR.dbSaup) & "' "
        nSql = nSql & " AND gn_weibgu = '" & sqlText(deR.dbWeibgu) & "' "
        nSql = nSql & " AND gn_yuhyung = '" & sqlText(deR.dbYuhyung) & "' "
        Call My_EXECUTE(myCon, nSql, deR.dbGDbName)


        nSql = " DELETE FROM gs" & ogFile & " "
        nSql = nSql & " WHERE gs_saup = '" & sqlText(deR.dbSaup) & "' "
        nSql = nSql & " AND gs_weibgu = '" & sqlText(deR.dbWeibgu) & "' "
        nSql = nSql & " AND gs_yuhyung = '" & sqlText(deR.dbYuhyung) & "' "
        Call My_EXECUTE(myCon, nSql, deR.dbGDbName)

        ' gt has no yuhyung column, so its rows are matched on the first character of gt_sutak
        ' against the second character of dbYuhyung. For example, a dbYuhyung of "12" deletes gt
        ' rows whose gt_sutak starts with "2".
        nSql = " DELETE FROM gt" & ogFile & " "
        nSql = nSql & " WHERE gt_saup = '" & sqlText(deR.dbSaup) & "' "
        nSql = nSql & " AND gt_weibgu = '" & sqlText(deR.dbWeibgu) & "' "
        nSql = nSql & " AND LEFT(gt_sutak, 1) = '" & sqlText(Mid(deR.dbYuhyung, 2, 1)) & "' "
        Call My_EXECUTE(myCon, nSql, deR.dbGDbName)

        nSql = " DELETE FROM gy" & ogFile & " "
        nSql = nSql & " WHERE gy_saup = '" & sqlText(deR.dbSaup) & "' "
        nSql = nSql & " AND gy_weibgu = '" & sqlText(deR.dbWeibgu) & "' "
        nSql = nSql & " AND gy_yuhyung = '" & sqlText(deR.dbYuhyung) & "' "
        Call My_EXECUTE(myCon, nSql, deR.dbGDbName)

    End Sub


    ''' <summary>
    ''' A right click on a data cell whose 코드 cell is blank starts a code search for that row.
    ''' Header clicks and left clicks do nothing here.
    ''' </summary>
    Private Sub sprGyobu_CellClick(sender As Object, e As CellClickEventArgs) Handles sprGyobu.CellClick
        If Not e.ColumnHeader Then
            With sprGyobu.ActiveSheet
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    If Trim(.Cells(e.Row, .Columns("코드").Index).Text) = "" Then
                        Call ysCodeSeek(e.Row, True)


                        Return
                    End If
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Sets 일회투약 to 일투 divided by D. For example, 일투 3 and D 3 give 1. When D is blank, non-numeric
    ''' or 0, 일회투약 is set to 일투 unchanged.
    ''' </summary>
    Private Sub htoyakCalculate(ByVal Row As Integer)
        Dim hIlto As Double, hDv As Long, hChongto As Long
        With sprGyobu.Sheets(0)
            hIlto = 0
            If IsNumeric(.Cells(Row, .Columns("일투").Index).Value) = True Then
                hIlto = CDbl(.Cells(Row, .Columns("일투").Index).Value)
            Else
                ' When 일투 is not numeric, the message is shown and 일회투약 is left as it was.
                MsgBox("일투를 확인하세요.!!!", vbOKOnly + vbInformation, "예 시 회 사 (주)")
                Exit Sub
            End If

            hDv = 0
            If IsNumeric(.Cells(Row, .Columns("D").Index).Value) = True Then
                ' hDv is a Long, so a fractional D is rounded to a whole number before the
                ' division.
                hDv = CDbl(.Cells(Row, .Columns("D").Index).Value)
            End If
            If IsNumeric(.Cells(Row, .Columns("총투").Index).Value) = True Then
                hChongto = CDbl(.Cells(Row, .Columns("총투").Index).Value)
            Else
                ' When 총투 is not numeric the method stops here, even if 일투 is valid, and 일회투약 is
                ' not written.
                MsgBox("총투를 확인하세요.!!!", vbOKOnly + vbInformation, "예 시 회 사 (주)")
                Exit Sub
            End If

            If hDv > 0 Then
                hIlto = hIlto / hDv
            End If

            .Cells(Row, .Columns("일회투약").Index).Value = hIlto

        End With

    End Sub

    ''' <summary>
    ''' Shows or hides cmdCheckAll and reloads sprListOfBase. The last giListLoad argument follows
    ''' the check state of chkHemo.
    ''' </summary>
    Private Sub chkHemo_CheckedChanged(sender As Object, e As EventArgs) Handles chkHemo.CheckedChanged
        If chkHemo.Checked Then
            cmdCheckAll.Visible = True
            Call giListLoad(deR.dbGFile, sprListOfBase, False, True)
        Else

            cmdCheckAll.Visible = False
            Call giListLoad(deR.dbGFile, sprListOfBase, False, False)

        End If
    End Sub


    ''' <summary>
    ''' The combo close-up and Enter-key events from the code search both commit the typed code
    ''' through ysCodeInsertFromSpread.
    ''' </summary>
    Private Sub sprEvent_SprComboCloseUp(e As cspModCommon.Event_SpreadCodeSearch.DataStruct) Handles sprEvent.SprComboCloseUp

        Call ysCodeInsertFromSpread(e.sprRow)
    End Sub
    Private Sub sprEvent_SprKeyEnter(e As cspModCommon.Event_SpreadCodeSearch.DataStruct) Handles sprEvent.SprKeyEnter
        Call ysCodeInsertFromSpread(e.sprRow)

    End Sub


    ''' <summary>
    ''' Formats the typed code with NumFormat and inserts it, passing True for the H flag when the
    ''' trimmed dbYh is "H". A blank code does nothing. If the insert fails, the code cell is
    ''' cleared; if it succeeds, the cursor moves to column 3 of the same row.
    ''' </summary>
    Private Sub ysCodeInsertFromSpread(ByVal Row As Integer)
        Dim nCode As String = ""
        With sprGyobu.Sheets(0)
            nCode = NumFormat(Trim(.Cells(Row, .Columns("코드").Index).Text))
            If Trim(nCode) = "" Then Exit Sub
            If ysCodeInsert(Me, Row, nCode, scR.giR.Yuhyung, Trim(deR.dbYh) = "H", True, False, False, 0, 0, 0, 0, "", "", False) = False Then
                .Cells(Row, .Columns("코드").Index).Text = ""
            Else
                .SetActiveCell(Row, 3)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Counts checked rows in column C and returns True as soon as a second one is found. Zero or
    ''' one checked row returns False.
    ''' </summary>
    Private Function listChecked() As Boolean
        Dim nCheckedCount As Integer = 0
        With sprListOfBase.Sheets(0)
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If CellX(sprListOfBase.Sheets(0), i, "C").Value Then
                    nCheckedCount = nCheckedCount + 1
                End If
                If nCheckedCount > 1 Then
                    Return True
                End If
            Next
        End With

        Return False
    End Function

    ''' <summary>
    ''' Opens frmSimsaAddBatch with a fresh record, but only when firstSetting returns True. The
    ''' form's record is copied back into sbR in either case. The form's Inserted flag is the
    ''' result, and the caller stops when it is False.
    ''' </summary>
    Private Function batchCodeInput(ByRef sbR As cspCalculateStructure.clsCalculateStructure.simsaBatchRecord) As Boolean
        Dim batchInsertForm As New frmSimsaAddBatch
        batchInsertForm.sbR = New cspCalculateStructure.clsCalculateStructure.simsaBatchRecord
        batchInsertForm.deR = deR
        batchInsertForm.Inserted = False
        batchMenuJoin(batchInsertForm)
        If batchInsertForm.firstSetting() Then
            batchInsertForm.ShowDialog()
        End If

        sbR = batchInsertForm.sbR
        Dim nInserted As Boolean = batchInsertForm.Inserted
        batchInsertForm.Dispose()
        Return nInserted
    End Function


    Private Sub cmdCheckBatch_Click(sender As Object, e As EventArgs) Handles cmdCheckBatch.Click
        If listChecked() = False Then
            Msg("일괄저장할 환자를 2명이상 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim sbR As New cspCalculateStructure.clsCalculateStructure.simsaBatchRecord()
        sbR.Initialize()
        If batchCodeInput(sbR) = False Then Exit Sub
        If sbR.Exist = False Then
            Msg("원내처방내역이나 특정내역을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If


        ' The batch lines are sorted once before the loop, so every patient gets them in the same
        ' order.
        gnSort(deR, sbR.gnsR, deR.dbYuhyung, deR.dbVersion)
        Call controlEnabled(False)
        Call addChasuNameSeek()

        Call gTableCheck(deR, deR.dbAFile)

        With sprListOfBase.Sheets(0)
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                ' DoEvents lets the grid repaint between patients. controlEnabled(False) above
                ' keeps this handler from being started again meanwhile.
                Application.DoEvents()
                If CellX(sprListOfBase.Sheets(0), i, "C").Value = False Then Continue For
                ' Makes the checked row the active row before its data is loaded through
                ' listDoubleClicked.
                .SetActiveCell(i, 1)
                Call listDoubleClicked(sprListOfBase, 0, i, deR.dbGFile, False)
                ' The record arrays start at index 1, so an upper bound of 0 means there is
                ' nothing to insert. Remarks go first: they number from the patient's own lines.
                If UBound(sbR.gcsR, 1) > 0 Then
                    Call batchChamgoInsert(sbR.gcsR)
                End If
                If UBound(sbR.gnsR, 1) > 0 Then
                    Call batchCodeInsert(sbR.gnsR)
                End If

                ' Called once for each checked patient after that patient's batch lines have been
                ' added.
                Call addSimsaStart(True)
            Next
        End With

        ' Once every patient is done, the add area is cleared, the add list is reloaded and the
        ' controls are enabled again.
        Call addClear()
        Call addListLoad()

        Call controlEnabled(True)


    End Sub

    ''' <summary>
    ''' Gives each batch line the number gnSeq = nSeq + oDup - 1, where nSeq is the gnSeq value on
    ''' entry. Afterwards gnSeq is moved past the largest oDup. For example, with nSeq 5 and oDup
    ''' values 1, 2, 2, the lines get 5, 6, 6 and gnSeq ends at 7. Lines that share an oDup share a
    ''' number.
    ''' </summary>
    Private Sub batchCodeInsert(ByVal gnsR() As cspCalculateStructure.clsCalculateStructure.gnRecord)
        ' Weibgu "1" uses Chymd as the line date; any other value uses Inymd.
        Dim nYmd As String = If(Trim(scR.giR.Weibgu) = "1", scR.giR.Chymd, scR.giR.Inymd)
        Dim nSeq As Integer = gnSeq

        For i = 1 To UBound(gnsR, 1)
            ' Each line takes its batch line number (oDup) after the patient's own lines, as its remarks do (batchChamgoInsert)
            gnSeq = nSeq + gnsR(i).oDup - 1
            ysCodeInsert(Me, sprCode.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1, gnsR(i).ysCode, scR.giR.Yuhyung,
                         UCase(deR.dbYh) = "H", False, False, False, gnsR(i).Ilto, scR.giR.Ilsu, gnsR(i).Haesu, 0,
                         nYmd, nYmd, False)
        Next
        gnSeq = nSeq + gnsR.Max(Function(g) g.oDup)
    End Sub
    Private Sub batchChamgoInsert(ByVal gcsR() As cspCalculateStructure.clsCalculateStructure.gcRecord)
        Dim nYmd As String = If(Trim(scR.giR.Weibgu) = "1", scR.giR.Chymd, scR.giR.Inymd)

        For i = 1 To UBound(gcsR, 1)
            gcsR(i).Ymd = nYmd
            ' A line remark goes to the number its batch line takes after the patient's lines (batchCodeInsert)
            Dim gcR As cspCalculateStructure.clsCalculateStructure.gcRecord = gcsR(i)
            If Trim(gcR.spGubun) = "2" Then gcR.gnDup += gnSeq
            Call gcSpreadInsert(gcR)
        Next
    End Sub

    ''' <summary>
    ''' A left click on the header of column C toggles every row. The header cell's Tag holds "C"
    ''' after a check-all and "" after an uncheck-all, so the next click does the opposite. A right
    ''' click on a data cell opens popList at the cursor.
    ''' </summary>
    Private Sub sprListOfBase_CellClick(sender As Object, e As CellClickEventArgs) Handles sprListOfBase.CellClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If e.ColumnHeader Then
                With sprListOfBase.Sheets(0)
                    If e.Column = .Columns("C").Index Then
                        Dim nCheckChange As Boolean = (Not Trim(.ColumnHeader.Cells(0, 0).Tag) = "C")
                        Call allChecked(nCheckChange)
                        .ColumnHeader.Cells(0, 0).Tag = If(nCheckChange = True, "C", "")
                    End If
                End With


            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            If e.ColumnHeader Then Exit Sub
            popList.ShowPopup(Cursor.Position)

        End If
    End Sub


    Private Sub allChecked(ByVal nChecked As Boolean)
        With sprListOfBase.Sheets(0)
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                Call oneChecked(i, .Columns("C").Index, nChecked)
            Next
        End With
    End Sub

    Private Sub oneChecked(ByVal Row As Integer, ByVal Col As Integer, ByVal nChecked As Boolean)
        CellX(sprListOfBase.Sheets(0), Row, Col).Value = nChecked
    End Sub

    ''' <summary>
    ''' Returns True when any cell in the given row is selected.
    ''' </summary>
    Private Function isSeleced(ByVal Row As Integer) As Boolean
        With sprListOfBase.Sheets(0)
            For i = 0 To .ColumnCount - 1
                If .IsSelected(Row, i) Then Return True
            Next
        End With
        Return False
    End Function

    ''' <summary>
    ''' Sets the column C checkbox of each row in the current selection. Rows outside the selection
    ''' are left unchanged.
    ''' </summary>
    Private Sub blockChecked(ByVal nChecked As Boolean)
        With sprListOfBase.Sheets(0)
            Dim aRow As List(Of Integer) = GetSelectionRowList(sprListOfBase.Sheets(0))
            For Each nRow As Integer In aRow
                Call oneChecked(nRow, .Columns("C").Index, nChecked)
            Next
        End With

    End Sub
    ''' <summary>
    ''' Both menu items use this handler. An item whose Tag is "0" unchecks the selected rows, and
    ''' any other Tag checks them.
    ''' </summary>
    Private Sub mnuSelect_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDeSelect.ItemClick, mnuSelect.ItemClick
        Call blockChecked(Trim(e.Item.Tag) <> "0")
    End Sub

End Class
