' Builds the lab filter combos and handles clicks, double-clicks, tooltips and a context-menu edit
' on the sprYs grid of frmDetail2. LabsComboSet fills cmbLabs, and choosing a lab in cmbLabs_Click
' drives LabComboSet, which fills cmbLabCode for that lab. The handlers for sprYs read the sheet
' for the current dbYuhyung: sheet 1 for "08", otherwise sheet 0. Right-clicks choose which
' context-menu items appear from the row's 구분 value. mnuChamgoChang_Click writes a new 준용코드 to the
' database and then mirrors it into the active row.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports DevComponents.DotNetBar.Controls
Imports MySql.Data.MySqlClient

Partial Public Class frmDetail2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the calling frmSimsa in _frmSimsa before applying the shared spread cursor setup to
    ''' this form.
    ''' </summary>
    Public Sub New(frmSimsa As frmSimsa)
        InitializeComponent()

        _frmSimsa = frmSimsa

        SpreadSetCursor(Me)
    End Sub

    ''' <summary>
    ''' Loads labs whose lb_index is 'E' and puts an "00" all-labs row first, so an unfiltered
    ''' choice is always at the top.
    ''' </summary>
    Public Sub LabsComboSet()
        Dim SQL As String = " SELECT lb_code, lb_myung FROM labbase "
        SQL = SQL & vbCrLf & " WHERE lb_index = 'E' "
        SQL = SQL & vbCrLf & " ORDER BY lb_code ASC "
        Dim dt As DataTable = My_SELECT(myCon, SQL)
        ' When the query returns no rows, DataSource is not reassigned and cmbLabs keeps whatever
        ' it was bound to before.
        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.NewRow()
            dr.Item("lb_code") = "00"
            dr.Item("lb_myung") = "전  체"
            dt.Rows.InsertAt(dr, 0)
            cmbLabs.DataSource = dt
        End If
        dt = Nothing

        cmbLabs.SelectedItem = 0
        ' Clears the detail combo so it cannot show codes for a lab that is no longer selected.
        cmbLabCode.Items.Clear()
    End Sub

    Public Sub cmbLabs_Click(sender As Object, e As EventArgs) Handles cmbLabs.Click
        Dim Labs As String = cmbLabs.SelectedValue

        ' A blank selection is treated as the "00" all-labs choice.
        If Trim(Labs) = "" Then
            Labs = "00"
        End If

        LabComboSet(Labs)
    End Sub

    Public Sub LabComboSet(Labs As String)
        ' For "00" no query runs, so cmbLabCode keeps its current contents.
        If Trim(Labs) <> "00" Then
            Dim SQL As String = " SELECT gs_code, gs_subcode, gs_submyung FROM kgs "
            ' The lab code is escaped before it is concatenated into the SQL text.
            SQL = SQL & vbCrLf & " WHERE gs_labs = '" & MySqlHelper.EscapeString(If(Labs, "")) & "' "
            SQL = SQL & vbCrLf & " ORDER BY gs_code ASC, gs_dup ASC "
            Dim dt As DataTable = My_SELECT(myCon, SQL)
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.NewRow()
                dr.Item("gs_code") = "전체"
                dr.Item("gs_subcode") = "00"
                dr.Item("gs_submyung") = "00"
                dt.Rows.InsertAt(dr, 0)
                cmbLabCode.DataSource = dt
            End If
            dt = Nothing
        End If

        cmbLabCode.SelectedItem = 0
    End Sub

    Private Sub sprYs_CellClick(sender As Object, e As CellClickEventArgs) Handles sprYs.CellClick
        ' Clicks on row or column headers never change menus or tooltips.
        If e.RowHeader = True Or e.ColumnHeader = True Then Exit Sub

        If e.Button.Equals(Windows.Forms.MouseButtons.Right) Then
            Dim ys As String
            Dim sheetIndex As Integer

            ' Picks sheet 1 for dbYuhyung "08" and sheet 0 otherwise; the double-click handler
            ' uses the same rule.
            If deR.dbYuhyung = "08" Then
                sheetIndex = 1
            Else
                sheetIndex = 0
            End If

            With sprYs.Sheets(sheetIndex)
                ys = Trim(.Cells(e.Row, .Columns("구분").Index).Value)

                Select Case ys.ToUpper
                    Case "GN", "GE"
                        Dim code As String = Trim(.Cells(e.Row, .Columns("코드구분").Index).Value)
                        Dim SubCode As String = Trim(.Cells(e.Row, .Columns("약수가항코드").Index).Value)
                        Dim srCode = Trim(.Cells(e.Row, .Columns("코드").Index).Value)
                        Dim Auto As String = Trim(.Cells(e.Row, .Columns("자동여부").Index).Value)

                        ' For GE rows, an empty 자동여부 counts as "0".
                        If UCase(ys) = "GE" Then
                            If Trim(Auto) = "" Then Auto = "0"
                        End If

                        mnuMediInfo.Visible = False
                        ' And binds tighter than Or, so this reads (GN with sub code 03 or 04 and
                        ' code >= "3", or any GE) AndAlso (setup 0002/84 starts with "Y" or
                        ' Setup111 > 0). Code is compared as a string. Example: GN, "03", code
                        ' "5", setup "Y" shows the item.
                        If (UCase(ys) = "GN" And (Trim(SubCode) = "03" Or Trim(SubCode) = "04") And Trim(code) >= "3" Or
                            UCase(ys) = "GE") AndAlso
                           (UCase(Strings.Left(clientSetupRead("0002", "84"), 1)) = "Y" Or
                            Val(WSREC.Setup111) > 0) Then mnuMediInfo.Visible = True

                        If UCase(ys) = "GE" Then
                            mnuChamgo.Visible = False
                            mnuChamgoJinryo.Visible = True

                            mnuChangeDate.Visible = False
                        Else
                            mnuChamgo.Visible = True
                            ' On GN rows, the 진료 item appears only when 자동여부 is "0".
                            mnuChamgoJinryo.Visible = If(Trim(Auto) = "0", True, False)

                            ' The change-date item is shown, with a separator above it, only when
                            ' Weibgu is "1".
                            If Trim(gData.Weibgu) = "1" Then
                                mnuChangeDate.BeginGroup = True
                                mnuChangeDate.Visible = True
                            Else
                                mnuChangeDate.BeginGroup = False
                                mnuChangeDate.Visible = False
                            End If
                        End If

                        mnuChamgoChang.Visible = False
                        mnuChamgoDelete.Visible = False
                        MenuBar.SetContextMenuEx(sprYs, btnChamgo)
                    ' GC rows are the only rows that offer the change and delete items.
                    Case "GC"
                        mnuChamgo.Visible = True
                        mnuChamgoJinryo.Visible = False

                        mnuChangeDate.BeginGroup = False
                        mnuChangeDate.Visible = False

                        mnuChamgoChang.Visible = True
                        mnuChamgoDelete.Visible = True
                        MenuBar.SetContextMenuEx(sprYs, btnChamgo)
                    Case Else
                        ' Any other 구분 value removes the context menu, so a menu set on an earlier
                        ' click does not carry over.
                        MenuBar.SetContextMenuEx(sprYs, Nothing)
                End Select
            End With
        Else
            ' On a left click while sheet 0 is active, sprYs_TextTipFetch is attached so cells
            ' show their text as a tooltip.
            If sprYs.ActiveSheetIndex = 0 Then
                AddHandler sprYs.TextTipFetch, AddressOf sprYs_TextTipFetch
            End If

        End If
    End Sub

    Private Sub sprYs_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprYs.CellDoubleClick
        If e.ColumnHeader = True Then Exit Sub

        Dim ysCode As String
        Dim yCode As String
        Dim Myung As String
        Dim Yakgu As String
        Dim sheetIndex As Integer

        If deR.dbYuhyung = "08" Then
            sheetIndex = 1
        Else
            sheetIndex = 0
        End If

        Dim ysSheet As SheetView = sprYs.Sheets(sheetIndex)

        yCode = ysSheet.Cells(e.Row, 1).Text

        ' Rows whose column 1 holds the 교부번호: or 점검번호: labels, or nothing at all, open no history.
        If (Trim(yCode) = "교부번호:" Or Trim(yCode) = "점검번호:" Or Trim(yCode) = "") Then GoTo SubExit

        Myung = ysSheet.Cells(e.Row, 2).Text
        ' Columns 21 and 22 hold the values passed to the history query together with the code and
        ' name.
        ysCode = ysSheet.Cells(e.Row, 21).Text
        Yakgu = ysSheet.Cells(e.Row, 22).Text

        ysSheet = Nothing

        Dim oFrm As New frmYsHis
        With oFrm
            .Location = New Point(MousePosition.X, MousePosition.Y)
            .deR = deR
            .gData = gData

            ' The history form opens at the mouse position, and only when GyQuery returns True.
            If oFrm.GyQuery(yCode, Myung, Yakgu, ysCode) Then
                .ShowDialog()
            End If
        End With

SubExit:
    End Sub

    Private Sub sprYs_TextTipFetch(sender As Object, e As TextTipFetchEventArgs) Handles sprYs.TextTipFetch
        e.ShowTip = True
        ' The tip repeats the hovered cell's own text from whichever sheet is active.
        e.TipText = sprYs.ActiveSheet.Cells(e.Row, e.Column).Text
    End Sub

    Private Sub mnuChamgoChang_Click(sender As Object, e As EventArgs) Handles mnuChamgoChang.Click
        Dim lDup As Long
        Dim cDay As String
        Dim gubun As String
        Dim gumCode As String
        Dim junCode As String
        Dim SQL As String

        With sprYs.ActiveSheet
            lDup = 0
            If IsNumeric(.Cells(.ActiveRowIndex, .Columns("항").Index).Value) Then
                lDup = .Cells(.ActiveRowIndex, .Columns("항").Index).Value
            End If
            ' A non-numeric or zero 항 value has no row to update, so the handler stops.
            If lDup = 0 Then Exit Sub

            cDay = Trim(.Cells(.ActiveRowIndex, .Columns("수탁일자").Index).Value)
            gubun = Trim(.Cells(.ActiveRowIndex, .Columns("수탁구분").Index).Value)
            gumCode = Trim(.Cells(.ActiveRowIndex, .Columns("확인코드").Index).Value)
            junCode = Trim(.Cells(.ActiveRowIndex, .Columns("준용코드").Index).Value)
        End With

        Dim oFrm As New frmChungChamgoChange
        ' rChamgo is cleared first, so a dialog that closes without a choice returns "" and the
        ' update is skipped.
        oFrm.rChamgo = ""
        oFrm.sChamgo = junCode

        oFrm.firstSetting(cDay, junCode)
        oFrm.ShowDialog()
        junCode = oFrm.rChamgo

        If Trim(junCode) = "" Then
            Exit Sub
        End If

        junCode = GetStr(junCode, 0)

        ' The target table name is "gc" followed by dbGFile. The row is matched by every gData key
        ' plus gc_dup. giDup and lDup are inserted unquoted as numbers, and the text keys are
        ' escaped through SqlText.
        SQL = " UPDATE gc" & deR.dbGFile & " SET "
        SQL = SQL & vbCrLf & " gc_chamgo = '" & MySqlHelper.EscapeString(If(junCode, "")) & "' "
        SQL = SQL & vbCrLf & " WHERE gc_week = '" & SqlText(gData.Week) & "' "
        SQL = SQL & vbCrLf & " AND gc_saup = '" & SqlText(gData.Saup) & "' "
        SQL = SQL & vbCrLf & " AND gc_weibgu = '" & SqlText(gData.Weibgu) & "' "
        SQL = SQL & vbCrLf & " AND gc_chart = '" & SqlText(gData.Chart) & "' "
        SQL = SQL & vbCrLf & " AND gc_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        SQL = SQL & vbCrLf & " AND gc_ackgubun = '" & SqlText(gData.ackGubun) & "' "
        SQL = SQL & vbCrLf & " AND gc_inymd = '" & SqlText(gData.Inymd) & "' "
        SQL = SQL & vbCrLf & " AND gc_gidup = " & gData.giDup & " "
        SQL = SQL & vbCrLf & " AND gc_dup = " & lDup & " "
        My_EXECUTE(myCon, SQL, deR.dbGDbName)

        With sprYs.ActiveSheet
            ' For 수탁구분 "3" with a 확인코드, the code is split after its 8th character. Example:
            ' "1234567890" with new code X displays "(교부번호: 12345678-90) X".
            If Trim(gubun) = "3" Then
                If Trim(gumCode) = "" Then
                    .Cells(.ActiveRowIndex, .Columns("예").Index).Text = junCode
                Else
                    .Cells(.ActiveRowIndex, .Columns("예").Index).Text =
                    "(교부번호: " & Mid(gumCode, 1, 8) & "-" & Mid(gumCode, 9) & ") " & junCode
                End If
            Else
                .Cells(.ActiveRowIndex, .Columns("예").Index).Text = junCode
            End If

            ' Also updates the hidden 준용코드 cell, so the next edit opens the dialog with the new
            ' value.
            .Cells(.ActiveRowIndex, .Columns("준용코드").Index).Text = junCode
        End With
    End Sub

    ''' <summary>
    ''' Turns Nothing into "" before converting with CStr, then escapes the result for use inside a
    ''' quoted SQL string.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        Return MySqlHelper.EscapeString(CStr(If(value, "")))
    End Function
End Class
