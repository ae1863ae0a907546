' Deletes a record's rows from a set of six related tables, clears and activates the detail
' spreadsheet sheet for the current type code, and handles the form's option clicks, round lock
' and unlock buttons, and right-clicks on the name list. Most methods read shared context from deR
' (table suffix, weibgu, week, type code) and from _frmChungGu (the chkHan and chkYang boxes,
' Jogun, chasuListEnd). DetailChogiSetting and DetailClear map the type code to the same sheet
' index on the same form (4→0, 5→1, 7→2, 8→3). After a lock change, the round list is reloaded so
' the grid shows the new state.
Imports cspModCommon.modCommon
Imports cspModCommon.modFunction
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    '-------------------------'
    '자 료 삭 제
    '-------------------------'
    Private Sub GumDataDelete(ogData As modChunggu.GumData, Optional ByVal Alldelete As Boolean = False)
        ' The table name is a two-letter prefix plus deR.dbGFile, so all six tables deleted below
        ' share one suffix and are treated as one set for the record.
        Dim dbFile As String
        Dim SqlQuery As String = ""

        'gi
        dbFile = "gi" & deR.dbGFile
        ' Business, weibgu, chart, type and week always filter. With Alldelete True, every row for
        ' that chart and type in that week goes, whatever its date, ackGubun or dup. String values
        ' pass through SqlText before being embedded. giDup is appended unquoted as a number.
        SqlQuery = " DELETE FROM " & dbFile & " "
        SqlQuery = SqlQuery & vbCrLf & " WHERE gi_saup = '" & SqlText(ogData.Saup) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gi_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gi_chart = '" & SqlText(ogData.Chart) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gi_yuhyung = '" & SqlText(ogData.Yuhyung) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gi_week = '" & SqlText(deR.dbWeek) & "' "
        ' When Alldelete is False the delete narrows to one entry. On this gi table the date
        ' condition is added only when deR.dbWeibgu is "2", while the other five tables always add
        ' it. Example: weibgu "1" matches gi rows of any date, but only gn to gy rows with the
        ' given inymd.
        If Alldelete = False Then
            If deR.dbWeibgu = "2" Then
                SqlQuery = SqlQuery & vbCrLf & " AND gi_inymd = '" & SqlText(ogData.Ymd) & "' "
            End If
            SqlQuery = SqlQuery & vbCrLf & " AND gi_ackgubun = '" & SqlText(ogData.ackGubun) & "'   "
            ' This table names its duplicate column gi_dup. The other five use <prefix>_gidup, all
            ' compared with the same ogData.giDup.
            SqlQuery = SqlQuery & vbCrLf & " AND gi_dup = " & ogData.giDup & "   "
        End If

        ' The six DELETEs run one after another (gi, gn, gs, gc, ge, gy), each in its own
        ' My_EXECUTE call against deR.dbGDbName.
        My_EXECUTE(myCon, SqlQuery, deR.dbGDbName)

        'gn
        dbFile = "gn" & deR.dbGFile
        ' SqlQuery is reassigned with "=" here, so the previous statement's text is discarded
        ' before the gn query is built.
        SqlQuery = " DELETE FROM " & dbFile & " "
        SqlQuery = SqlQuery & vbCrLf & " WHERE gn_saup = '" & SqlText(ogData.Saup) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gn_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gn_chart = '" & SqlText(ogData.Chart) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gn_yuhyung = '" & SqlText(ogData.Yuhyung) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gn_week = '" & SqlText(deR.dbWeek) & "' "
        If Alldelete = False Then
            SqlQuery = SqlQuery & vbCrLf & " AND gn_inymd = '" & SqlText(ogData.Ymd) & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND gn_ackgubun = '" & SqlText(ogData.ackGubun) & "'   "
            SqlQuery = SqlQuery & vbCrLf & " AND gn_gidup = " & ogData.giDup & "   "
        End If

        My_EXECUTE(myCon, SqlQuery, deR.dbGDbName)

        'gs
        dbFile = "gs" & deR.dbGFile
        SqlQuery = " DELETE FROM " & dbFile & " "
        SqlQuery = SqlQuery & vbCrLf & " WHERE gs_saup = '" & SqlText(ogData.Saup) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gs_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gs_chart = '" & SqlText(ogData.Chart) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gs_yuhyung = '" & SqlText(ogData.Yuhyung) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gs_week = '" & SqlText(deR.dbWeek) & "' "
        If Alldelete = False Then
            SqlQuery = SqlQuery & vbCrLf & " AND gs_inymd = '" & SqlText(ogData.Ymd) & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND gs_ackgubun = '" & SqlText(ogData.ackGubun) & "'   "
            SqlQuery = SqlQuery & vbCrLf & " AND gs_gidup = " & ogData.giDup & "   "
        End If

        My_EXECUTE(myCon, SqlQuery, deR.dbGDbName)

        'gc
        dbFile = "gc" & deR.dbGFile
        SqlQuery = " DELETE FROM " & dbFile & " "
        SqlQuery = SqlQuery & vbCrLf & " WHERE gc_saup = '" & SqlText(ogData.Saup) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gc_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gc_chart = '" & SqlText(ogData.Chart) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gc_yuhyung = '" & SqlText(ogData.Yuhyung) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gc_week = '" & SqlText(deR.dbWeek) & "' "
        If Alldelete = False Then
            SqlQuery = SqlQuery & vbCrLf & " AND gc_inymd = '" & SqlText(ogData.Ymd) & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND gc_ackgubun = '" & SqlText(ogData.ackGubun) & "'   "
            SqlQuery = SqlQuery & vbCrLf & " AND gc_gidup = " & ogData.giDup & "   "
        End If

        My_EXECUTE(myCon, SqlQuery, deR.dbGDbName)

        'ge
        dbFile = "ge" & deR.dbGFile
        SqlQuery = " DELETE FROM " & dbFile & " "
        SqlQuery = SqlQuery & vbCrLf & " WHERE ge_saup = '" & SqlText(ogData.Saup) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND ge_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND ge_chart = '" & SqlText(ogData.Chart) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND ge_yuhyung = '" & SqlText(ogData.Yuhyung) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND ge_week = '" & SqlText(deR.dbWeek) & "' "
        If Alldelete = False Then
            SqlQuery = SqlQuery & vbCrLf & " AND ge_inymd = '" & SqlText(ogData.Ymd) & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND ge_ackgubun = '" & SqlText(ogData.ackGubun) & "'   "
            SqlQuery = SqlQuery & vbCrLf & " AND ge_gidup = " & ogData.giDup & "   "
        End If

        My_EXECUTE(myCon, SqlQuery, deR.dbGDbName)

        'gy
        dbFile = "gy" & deR.dbGFile
        SqlQuery = " DELETE FROM " & dbFile & " "
        SqlQuery = SqlQuery & vbCrLf & " WHERE gy_saup = '" & SqlText(ogData.Saup) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gy_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gy_chart = '" & SqlText(ogData.Chart) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gy_yuhyung = '" & SqlText(ogData.Yuhyung) & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gy_week = '" & SqlText(deR.dbWeek) & "' "
        If Alldelete = False Then
            SqlQuery = SqlQuery & vbCrLf & " AND gy_inymd = '" & SqlText(ogData.Ymd) & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND gy_ackgubun = '" & SqlText(ogData.ackGubun) & "'   "
            SqlQuery = SqlQuery & vbCrLf & " AND gy_gidup = " & ogData.giDup & "   "
        End If

        My_EXECUTE(myCon, SqlQuery, deR.dbGDbName)

    End Sub
    '-------------------------'
    '보고서 Active 설정 
    '-------------------------'
    Private Sub DetailChogiSetting()
        ' Val turns the type code into a number, so "04" and "4" both pick case 4. Codes other
        ' than 4, 5, 7 and 8 leave the active sheet as it was. chkHan chooses between frmDetail_H
        ' and frmDetail_Y.
        Select Case Val(deR.dbYuhyung)
            Case 4
                If _frmChungGu.chkHan.CheckState = CheckState.Checked Then
                    frmDetail_H.sprDetail.ActiveSheetIndex = 0
                Else
                    frmDetail_Y.sprDetail.ActiveSheetIndex = 0
                End If

            Case 5
                If _frmChungGu.chkHan.CheckState = CheckState.Checked Then
                    frmDetail_H.sprDetail.ActiveSheetIndex = 1
                Else
                    frmDetail_Y.sprDetail.ActiveSheetIndex = 1
                End If

            Case 7
                If _frmChungGu.chkHan.CheckState = CheckState.Checked Then
                    frmDetail_H.sprDetail.ActiveSheetIndex = 2
                Else
                    frmDetail_Y.sprDetail.ActiveSheetIndex = 2
                End If

            Case 8
                If _frmChungGu.chkHan.CheckState = CheckState.Checked Then
                    frmDetail_H.sprDetail.ActiveSheetIndex = 3
                Else
                    frmDetail_Y.sprDetail.ActiveSheetIndex = 3
                End If
        End Select
    End Sub
    '-------------------------'
    'Detail Area 영역 Clear
    '-------------------------'
    Private Sub DetailClear()
        ' DetailShow gets "Y" when chkYang is checked, otherwise "H". The clearing below picks its
        ' form by chkHan instead.
        DetailShow(If(_frmChungGu.chkYang.Checked = True, "Y", "H"))
        '유형별로 자료 클리어 
        Select Case Val(deR.dbYuhyung)
            Case 4 '상하수도급탕비 사용료와 회계간 전출금
                If _frmChungGu.chkHan.CheckState = CheckState.Checked Then

                    With frmDetail_H.sprDetail.Sheets(0)
                        ' ClearRange takes (row, column, rowCount, columnCount, dataOnly). Each
                        ' call clears one column's values and keeps formatting. Example: (0, 2,
                        ' 38, 1) empties column 2, rows 0 to 37. The SetTag call runs only after
                        ' the ranges are emptied.
                        .ClearRange(0, 2, 38, 1, True)
                        .ClearRange(0, 4, 67, 1, True)
                        .ClearRange(0, 7, 2, 1, True)
                        .ClearRange(0, 7, 67, 1, True)
                        .ClearRange(2, 6, 67, 1, True)
                    End With
                    SetTag_H_04()
                Else

                    ' The Y form's sheet 0 is cleared with exactly the same ranges as the H
                    ' form's.
                    With frmDetail_Y.sprDetail.Sheets(0)
                        .ClearRange(0, 2, 38, 1, True)
                        .ClearRange(0, 4, 67, 1, True)
                        .ClearRange(0, 7, 2, 1, True)
                        .ClearRange(0, 7, 67, 1, True)
                        .ClearRange(2, 6, 67, 1, True)
                    End With
                    SetTag_Y_04()
                End If

            Case 5 '고정경과실적및계획
                If _frmChungGu.chkHan.CheckState = CheckState.Checked Then

                    With frmDetail_H.sprDetail.Sheets(1)
                        ' Type 5 keeps the same five columns as type 4, but with row counts 35 and
                        ' 66.
                        .ClearRange(0, 2, 35, 1, True)
                        .ClearRange(0, 4, 66, 1, True)
                        .ClearRange(0, 7, 2, 1, True)
                        .ClearRange(0, 7, 66, 1, True)
                        .ClearRange(2, 6, 66, 1, True)
                    End With
                    SetTag_H_05()
                Else

                    With frmDetail_Y.sprDetail.Sheets(1)
                        .ClearRange(0, 2, 35, 1, True)
                        .ClearRange(0, 4, 66, 1, True)
                        .ClearRange(0, 7, 2, 1, True)
                        .ClearRange(0, 7, 66, 1, True)
                        .ClearRange(2, 6, 66, 1, True)
                    End With
                    SetTag_Y_05()
                End If

            Case 7 '세입세출결산서
                If _frmChungGu.chkHan.CheckState = CheckState.Checked Then
                    With frmDetail_H.sprDetail.Sheets(2)
                        ' Type 7 clears columns 2, 4, 7 and 6 with row counts 43, 45 and 48.
                        .ClearRange(0, 2, 43, 1, True)
                        .ClearRange(0, 4, 45, 1, True)
                        .ClearRange(0, 7, 2, 1, True)
                        .ClearRange(0, 7, 48, 1, True)
                        .ClearRange(2, 6, 48, 1, True)
                    End With
                    SetTag_H_07()
                Else

                    With frmDetail_Y.sprDetail.Sheets(2)
                        .ClearRange(0, 2, 43, 1, True)
                        .ClearRange(0, 4, 45, 1, True)
                        .ClearRange(0, 7, 2, 1, True)
                        .ClearRange(0, 7, 48, 1, True)
                        .ClearRange(2, 6, 48, 1, True)
                    End With
                    SetTag_Y_07()
                End If

            Case 8 '시군구간의전출금수입및지출
                If _frmChungGu.chkHan.CheckState = CheckState.Checked Then

                    With frmDetail_H.sprDetail.Sheets(3)
                        ' Type 8 clears only column 3. The H sheet clears 27 rows, while the Y
                        ' sheet below clears 34.
                        .ClearRange(0, 3, 27, 1, True)
                    End With
                    SetTag_H_08()
                Else

                    With frmDetail_Y.sprDetail.Sheets(3)
                        .ClearRange(0, 3, 34, 1, True)
                    End With
                    SetTag_Y_08()
                End If
        End Select

    End Sub

    '--------------------------------------------------------------'
    '위,수탁 선택
    '--------------------------------------------------------------'
    Public Sub optWeClick()

        ' When Jogun(deR) returns False nothing changes. Otherwise the screen is cleared with "2",
        ' the round list reloaded and the panel set before sheet 0 of the name list is shown.
        If _frmChungGu.Jogun(deR) = True Then

            SimsaClear("2")

            SimsaChasuListLoad()
            WeIbPanelSet()

            sprMyungdanSheetVisible(0)

        End If
    End Sub
    '--------------------------------------------------------------'
    '위,수탁 선택
    '--------------------------------------------------------------'
    Public Sub optIbClick()

        ' Same sequence as optWeClick, except that name-list sheet 1 is made visible.
        If _frmChungGu.Jogun(deR) = True Then

            SimsaClear("2")

            SimsaChasuListLoad()
            WeIbPanelSet()

            sprMyungdanSheetVisible(1)
        End If
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub SplDetail_DoubleClick(sender As Object, e As EventArgs) Handles SplDetail.DoubleClick
        ' Double-clicking the splitter shrinks the detail panel to 10 pixels wide.
        pnlDetail.Width = 10
    End Sub
    Private Sub lblSuname_Click(sender As Object, e As EventArgs) Handles lblSuname.Click


    End Sub

    ''' <summary>
    ''' Looks up every chasulist row matching all nine keys and passes each cl_auto, with nLock, to
    ''' _frmChungGu.chasuListEnd. If no row matches, the table is disposed and nothing is changed.
    ''' If several match, each one is ended in turn.
    ''' </summary>
    Private Sub jaboChasuListEnd(Ym As String, Yh As String, Saup As String, Weibgu As String, Sde As String, Gubun As String, Chasu As String, Yuhyung As String, Week As String, nLock As String)
        Dim SqlQuery As String
        Dim nClAuto As Double

        SqlQuery = " SELECT cl_auto FROM chasulist "
        SqlQuery = SqlQuery & vbLf & " WHERE cl_yh = '" & SqlText(Yh) & "' "
        SqlQuery = SqlQuery & vbLf & " AND cl_saup = '" & SqlText(Saup) & "' "
        SqlQuery = SqlQuery & vbLf & " AND cl_ym = '" & SqlText(Ym) & "' "
        SqlQuery = SqlQuery & vbLf & " AND cl_weibgu = '" & SqlText(Weibgu) & "' "
        SqlQuery = SqlQuery & vbLf & " AND cl_sde = '" & SqlText(Sde) & "' "
        SqlQuery = SqlQuery & vbLf & " AND cl_gubun = '" & SqlText(Gubun) & "' "
        SqlQuery = SqlQuery & vbLf & " AND cl_chasu = '" & SqlText(Chasu) & "' "
        SqlQuery = SqlQuery & vbLf & " AND cl_yuhyung = '" & SqlText(Yuhyung) & "' "
        SqlQuery = SqlQuery & vbLf & " AND cl_week = '" & SqlText(Week) & "' "
        ' Rows whose cl_dc is '1' are never selected, so they are not locked or unlocked here.
        SqlQuery &= vbLf & " AND cl_dc <> '1' "

        ' This lookup runs against WSREC.DBDir, not the deR.dbGDbName database used by the
        ' deletes.
        Dim MyRec As DataTable : MyRec = My_SELECT(myCon, SqlQuery, WSREC.DBDir)
        If MyRec.Rows.Count < 1 Then
            MyRec.Dispose() : MyRec = Nothing
            Exit Sub
        End If

        For Each mstrow As DataRow In MyRec.Rows
            ' CType to Double throws if cl_auto holds DBNull or a non-numeric value.
            nClAuto = CType(mstrow.Item("cl_auto"), Double)
            _frmChungGu.chasuListEnd(nClAuto, nLock)
        Next

        MyRec.Dispose() : MyRec = Nothing

    End Sub

    '----------------------------------'
    '차 수 마 감    
    '----------------------------------'
    Private Sub btnChungLock_Click(sender As Object, e As EventArgs) Handles btnChungLock.Click, btnChungLockCancel.Click
        ' Serves both the lock and the cancel button. The only difference is sender.tag, passed on
        ' as the nLock value, so each button's Tag decides the action.
        Dim xrow As Integer

        Dim xChasu As String
        Dim xAuto As Double
        Dim xYuhyung As String
        Dim xWeek As String

        With sprChasu.Sheets(0)
            ' _Find resolves a column key to its index, so the values below are read by key from
            ' the active row.
            Dim _Find = Function(st1 As String) .Columns(st1).Index
            xrow = .ActiveRowIndex
            xChasu = Trim(.Cells(xrow, _Find("차수")).Value)
            xAuto = 0
            ' A non-numeric Auto cell leaves xAuto at 0, and 0 is what the non-"07" path then
            ' passes on.
            If IsNumeric(.Cells(xrow, _Find("Auto")).Value) Then
                xAuto = .Cells(xrow, _Find("Auto")).Value
            End If
            xYuhyung = Trim(.Cells(xrow, _Find("yuhyung")).Value)
            xWeek = Trim(.Cells(xrow, _Find("week")).Value)
        End With
        ' The match is on the exact trimmed string "07", so "7" falls to Case Else. For "07",
        ' every matching round row is ended. Yh is "1" when deR.dbYh is "H" in any case, else "0".
        ' Any other type ends only the single row identified by Auto.
        Select Case Trim(xYuhyung)
            Case "07"
                jaboChasuListEnd(deR.dbYm, If(UCase(deR.dbYh) = "H", "1", "0"), deR.dbSaup,
                                        deR.dbWeibgu, deR.dbSde, deR.dbGubun, xChasu, xYuhyung, xWeek,
                                        sender.tag)
            Case Else
                _frmChungGu.chasuListEnd(xAuto, sender.tag)
        End Select

        ' The round list is reloaded after either path so the grid reflects the new lock state.
        SimsaChasuListLoad()

    End Sub
    '--------------------------------------------------------------------------------------'
    ' 명단list 클릭 이벤트 
    '--------------------------------------------------------------------------------------'
    Private Sub sprMyungdan_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprMyungdan.CellClick
        Dim xSheet As FarPoint.Win.Spread.SheetView
        ' Right-click on a column header opens a search box. Sheets 0 to 4 support columns 1 and
        ' 3, and sheets 5 to 9 add column 5 with txtSilyun. In each case the clicked column and
        ' its box go to SprHeader_Ctrl, only that box is shown and focused, and the others are
        ' hidden.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.ColumnHeader = True Then
                Select Case sprMyungdan.ActiveSheetIndex
                    Case 0 To 4
                        Select Case e.Column
                            Case 1
                                SprHeader_Ctrl(sprMyungdan, e.Column, txtSchart, sprMyungdan.ActiveSheetIndex, -1)

                                txtSchart.Visible = True
                                txtSchart.Focus()

                                txtSSuname.Visible = False
                            Case 3
                                SprHeader_Ctrl(sprMyungdan, e.Column, txtSSuname, sprMyungdan.ActiveSheetIndex, -1)
                                txtSchart.Visible = False
                                txtSSuname.Visible = True
                                txtSSuname.Focus()
                        End Select

                    Case 5 To 9

                        Select Case e.Column
                            Case 1
                                SprHeader_Ctrl(sprMyungdan, e.Column, txtSchart, sprMyungdan.ActiveSheetIndex, -1)

                                txtSchart.Visible = True
                                txtSchart.Focus()

                                txtSSuname.Visible = False
                                txtSilyun.Visible = False
                            Case 3
                                txtSchart.Visible = False
                                SprHeader_Ctrl(sprMyungdan, e.Column, txtSSuname, sprMyungdan.ActiveSheetIndex, -1)

                                txtSSuname.Visible = True
                                txtSSuname.Focus()
                                txtSilyun.Visible = False
                            Case 5
                                SprHeader_Ctrl(sprMyungdan, e.Column, txtSilyun, sprMyungdan.ActiveSheetIndex, -1)
                                txtSchart.Visible = False
                                txtSSuname.Visible = False
                                txtSilyun.Visible = True
                                txtSilyun.Focus()
                        End Select

                End Select

                ' After any header right-click the spread's context menu is set to Nothing, so no
                ' menu opens over a header.
                MenuBar.SetContextMenuEx(sprMyungdan, Nothing)

            Else
                ' For a right-click on a cell, the btnList menu is used when NewMoni is True and
                ' btnData1 otherwise. Either is assigned only while ChasuLock is False. When
                ' locked, this call assigns no menu.
                If NewMoni = True Then
                    If ChasuLock = False Then
                        MenuBar.SetContextMenuEx(sprMyungdan, btnList)
                    End If

                Else
                    If ChasuLock = False Then
                        MenuBar.SetContextMenuEx(sprMyungdan, btnData1)
                    End If
                    xSheet = sprMyungdan.ActiveSheet
                    ' The active row's okchk decides the menu states, and trimming means " 1"
                    ' counts as "1". For "1" only the cancel item is enabled. Otherwise the Don,
                    ' Delete and Exchange items are enabled and cancel is disabled. These states
                    ' are set even while the round is locked.
                    Dim ok As String = Trim(CellX(xSheet, xSheet.ActiveRowIndex, "okchk").Value)

                    mnuDon1.Enabled = Not (Trim(ok) = "1")
                    mnuDonCancel1.Enabled = Trim(ok) = "1"
                    mnuDelete1.Enabled = Not (Trim(ok) = "1")
                    mnuExchange.Enabled = Not (Trim(ok) = "1")

                End If

            End If
        Else
            ' A click with any other button on a header sorts the grid through SpreadSort.
            If e.ColumnHeader Then
                Call SpreadSort(sender, e)
            End If

        End If

    End Sub

End Class
