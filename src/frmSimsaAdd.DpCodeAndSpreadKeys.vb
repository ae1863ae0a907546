' Handles the per-row work of a claim-review form's code and diagnosis grids. The context menu
' handler turns a menu item's Tag into a consignment letter and code, and hands them to
' dpSelectShow. dpCodeSetting then rewrites that row's price, quantity, consignment columns and
' colour, and recalculates the amount. Keyboard and cell events on sprGyobu and sprSk move the
' cursor, validate an entered code through the insert helpers, and recalculate or rebuild combos.
' chamgoShow opens a note form that reports back through chamgoCallBack, which copies header data
' from scR.giR into a record added by gcSpreadInsert.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon
Imports cspModels.modMain

Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Applies a consignment choice to one row of sprCode. Values are read before any cell is
    ''' written, so the price lookup and the quantity check see the row as it was.
    ''' </summary>
    Private Sub dpCodeSetting(ByVal Row As Integer, ByVal dpGubun As String, ByVal dpCode As String, ByVal Sutak As String, ByVal dpYoyangKiho As String, ByVal dpGasanyul As Integer, ByVal sprCode As FpSpread)
        With sprCode.Sheets(0)
            Dim Tcode As String = Trim(CStr(.Cells(Row, .Columns("코드").Index).Value))
            Dim ilto As Double = myVal(.Cells(Row, .Columns("일투").Index).Value)
            Dim gCode As String = Trim(.Cells(Row, .Columns("가산구분").Index).Value)
            Dim yakChang As String = Trim(.Cells(Row, .Columns("약수가항코드").Index).Value) '2023.04.
            Dim yakMok As String = Trim(.Cells(Row, .Columns("약수가목코드").Index).Value) '2023.04.
            Dim jinDate As String = Replace(.Cells(Row, .Columns("진료일자").Index).Value, "-", "") '2024.09추가
            Dim codeGubun As String = Trim(.Cells(Row, .Columns("코드구분").Index).Value) '2024.08. 추가
            Dim myDanga As Double = Val(.Cells(Row, .Columns("단가").Index).Value) '2024.09. 추가

            '2024.08. 추가함
            Dim orDanga As Double = dpDangaSeek(Tcode, jinDate, codeGubun, gCode, dpYoyangKiho, myDanga, dpGubun, dpCode)

            ' Raises the daily quantity by the surcharge percent only when a consignment letter is
            ' set and the original 가산구분 is "2". For example, 일투 2 with dpGasanyul 30 gives 2 * 1.3
            ' = 2.6. Otherwise the quantity is written back unchanged.
            Dim newIltu As Double = ilto
            If Trim(Sutak) <> "" And Trim(gCode) = "2" Then
                newIltu = ilto * (1 + (dpGasanyul / 100))
            End If

            .Cells(Row, .Columns("일투").Index).Value = newIltu
            .Cells(Row, .Columns("위탁구분").Index).Value = Sutak
            .Cells(Row, .Columns("위탁기관").Index).Value = dpYoyangKiho

            ' Each of L, T, K and P tints columns 1 to 8 and resets 가산구분 to "1". Any other value,
            ' including an empty one, only restores a white background. The reset comes after the
            ' quantity step above, so that step still used the original value.
            Select Case UCase(Sutak)
                Case "L"
                    .Cells(Row, 1, Row, 8).BackColor = Color.FromArgb(227, 254, 201)
                    gCode = "1"
                Case "T"
                    .Cells(Row, 1, Row, 8).BackColor = Color.FromArgb(201, 220, 254)
                    gCode = "1"
                Case "K"
                    .Cells(Row, 1, Row, 8).BackColor = Color.FromArgb(254, 216, 214)
                    gCode = "1"
                Case "P"
                    .Cells(Row, 1, Row, 8).BackColor = Color.FromArgb(236, 194, 254)
                    gCode = "1"
                Case Else
                    .Cells(Row, 1, Row, 8).BackColor = Color.White
            End Select

            .Cells(Row, .Columns("가산구분").Index).Value = gCode
            ' The price is written as text with thousands separators and no decimals, so 12345.6
            ' is shown as "12,346".
            .Cells(Row, .Columns("단가").Index).Value = Format(orDanga, "#,##0")

            Dim jungbok As Boolean = False

            '2023.04. 추가(급여 재계산. 수가분류비교,중복체크 등으로)
            If Trim(jinDate) >= "20130701" Then
                Select Case Trim(dpGubun)
                    Case "04", "05", "06" '해당코드가 접수코드로 신규일경우
                        Select Case Trim(yakChang)
                            Case "01"
                                Select Case Trim(yakMok)
                                    Case "10", "14", "15", "20", "21", "24", "25", "33", "34", "36", "50"
                                        jungbok = True
                                End Select
                            Case "06", "07" '이하(급여), 사전분류
                                Select Case Trim(yakMok)
                                    Case "12" '이하(급여), 사전분류
                                        jungbok = True
                                End Select
                            Case "09" '선택급여
                                Select Case Trim(yakMok)
                                    Case "31"
                                        jungbok = True
                                End Select
                        End Select
                End Select
            End If

            ' A duplicate-check or conversion popup is shown only for menu codes 04 to 06 with one
            ' of the listed 약수가항코드/약수가목코드 pairs. The amount is recalculated in every case.
            If jungbok = True Then
                licenseConvShow(Row, sprCode)
            End If

            kumakCalculate(Row, sprCode)

        End With
    End Sub

    ''' <summary>
    ''' One handler serves four menu items. The item's Tag is parsed with Val and zero-padded, so
    ''' Tag "4" gives code "04" and letter "T". Tags 2 and 3, and anything unlisted, do nothing.
    ''' menuGrid picks the grid from the clicked item, and its active row is the one changed.
    ''' </summary>
    Private Sub mnuDp01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDp01.Click, mnuDp04.Click, mnuDp05.Click, mnuDp06.Click
        Dim choice As Integer = Val(sender.Tag)

        Dim Code As String = Format((choice), "00")

        Dim Sutak As String = ""

        Dim ROW As Integer = menuGrid(sender).Sheets(0).ActiveRowIndex

        Select Case choice

            Case 1
                Sutak = "L"
            Case 4
                Sutak = "T"
            Case 5
                Sutak = "K"
            Case 6
                Sutak = "P"
            Case 2, 3
                Exit Sub
            Case Else
                Exit Sub
        End Select

        dpSelectShow(ROW, Sutak, Code, menuGrid(sender))

    End Sub

    ''' <summary>
    ''' Leaving any of columns 3 to 7 recalculates the row's amount, but only when column 1 holds a
    ''' code. Moving into column 1 switches the IME to alphanumeric for code entry.
    ''' </summary>
    Private Sub sprCode_LeaveCell(sender As Object, e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles sprCode.LeaveCell
        With sprCode.Sheets(0)
            Select Case e.Column
                Case 3 To 7
                    If Trim(.Cells(e.Row, 1).Value) = "" Then Exit Sub
                    kumakCalculate(e.Row)
            End Select

            Select Case e.NewColumn
                Case 1
                    sprCode.ImeMode = ImeMode.Alpha
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Enter moves the cursor through the row. Columns 0 and 2 step right. Column 1 validates the
    ''' code. Columns 3 to 5 recalculate after moving, and column 5 wraps to column 1 of the next
    ''' row.
    ''' </summary>
    Private Sub sprGyobu_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprGyobu.DialogKey
        Dim rNum As Integer = 0
        Dim cNum As Integer = 0
        Dim dipCode As String = ""

        With sprGyobu.Sheets(0)
            rNum = .ActiveRowIndex
            cNum = .ActiveColumnIndex

            Select Case e.KeyCode
                Case Keys.Enter
                    Select Case cNum
                        Case 0, 2
                            .SetActiveCell(rNum, cNum + 1)
                        Case 1
                            ' The typed code is normalised with NumFormat and written back before
                            ' the insert. If the insert fails, the code cell is cleared and the
                            ' cursor stays put. If it succeeds, the cursor jumps to column 3.
                            dipCode = NumFormat(Trim(.Cells(rNum, .Columns("코드").Index).Text))
                            If Trim(dipCode) = "" Then Exit Sub
                            .Cells(rNum, .Columns("코드").Index).Value = dipCode

                            ' The last argument is True only when deR.dbYh is "H".
                            If ysCodeInsert(Me, rNum, dipCode, scR.giR.Yuhyung, IIf(Trim(deR.dbYh) = "H", True, False)) = False Then
                                .Cells(rNum, .Columns("코드").Index).Text = ""
                                Exit Sub
                            End If
                            .SetActiveCell(rNum, 3)

                        Case 3
                            .SetActiveCell(rNum, 4)
                            htoyakCalculate(rNum)
                        Case 4
                            .SetActiveCell(rNum, 5)
                            htoyakCalculate(rNum)

                        Case 5
                            .SetActiveCell(rNum + 1, 1)
                            htoyakCalculate(rNum)

                    End Select
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Entering the code column switches the IME to alphanumeric.
    ''' </summary>
    Private Sub sprGyobu_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprGyobu.EnterCell
        With sprGyobu.Sheets(0)

            Select Case e.Column
                Case 1
                    sprGyobu.ImeMode = ImeMode.Alpha
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Repeats the Enter handling of sprGyobu_DialogKey, so a change to the navigation must be made
    ''' in both. It adds Delete, which hands the active row to deleteCodeOne.
    ''' </summary>
    Private Sub sprGyobu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprGyobu.KeyDown
        Dim rNum As Integer = 0
        Dim cNum As Integer = 0
        Dim dipCode As String = ""

        With sprGyobu.Sheets(0)
            rNum = .ActiveRowIndex
            cNum = .ActiveColumnIndex

            Select Case e.KeyCode
                Case Keys.Enter
                    Select Case cNum
                        Case 0, 2
                            .SetActiveCell(rNum, cNum + 1)
                        Case 1
                            dipCode = NumFormat(Trim(.Cells(rNum, .Columns("코드").Index).Text))
                            If Trim(dipCode) = "" Then Exit Sub
                            .Cells(rNum, .Columns("코드").Index).Value = dipCode

                            If ysCodeInsert(Me, rNum, dipCode, scR.giR.Yuhyung, IIf(Trim(deR.dbYh) = "H", True, False)) = False Then
                                .Cells(rNum, .Columns("코드").Index).Text = ""
                                Exit Sub
                            End If
                            .SetActiveCell(rNum, 3)

                        Case 3
                            .SetActiveCell(rNum, 4)
                            htoyakCalculate(rNum)
                        Case 4
                            .SetActiveCell(rNum, 5)
                            htoyakCalculate(rNum)

                        Case 5
                            .SetActiveCell(rNum + 1, 1)
                            htoyakCalculate(rNum)

                    End Select

                Case Keys.Delete
                    deleteCodeOne(sprGyobu, rNum)

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Leaving any of columns 3 to 5 recalculates the row, but only when it has a code in column 1.
    ''' </summary>
    Private Sub sprGyobu_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles sprGyobu.LeaveCell
        With sprGyobu.Sheets(0)
            Select Case e.Column
                Case 3 To 5
                    If Trim(.Cells(e.Row, 1).Value) = "" Then Exit Sub
                    htoyakCalculate(e.Row)
            End Select

            Select Case e.NewColumn
                Case 1
                    sprGyobu.ImeMode = ImeMode.Alpha
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Opens the reference-note window in mode "1", but only once a chart number has been entered.
    ''' </summary>
    Private Sub txtChamgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChamgo.Click
        If Trim(txtChart.Text) = "" Then Exit Sub

        chamgoShow("1")
    End Sub

    ''' <summary>
    ''' Receives the chosen note from frmSimsaChamgo through the delegate. An empty code is ignored.
    ''' For code JT007 the note text is first passed through JT007ChamgoCheck.
    ''' </summary>
    Private Sub chamgoCallBack(ByVal spCode As String, ByVal spChamgo As String, ByVal spGubun As String, ByVal jyDup As Integer)
        Dim gcR As New gcRecord

        If Trim(spCode) = "" Then Exit Sub

        Select Case UCase(spCode)
            Case "JT007"
                spChamgo = modCheck.JT007ChamgoCheck(spChamgo)
        End Select

        gcR.Initialize()

        ' The record takes its identifying fields from the current header scR.giR. Dup is reset to
        ' 0, and the caller's jyDup is stored as gnDup.
        gcR.Week = scR.giR.Week
        gcR.Section = scR.giR.Section
        gcR.Saup = scR.giR.Saup
        gcR.Weibgu = scR.giR.Weibgu
        gcR.Chart = scR.giR.Chart
        gcR.Yuhyung = scR.giR.Yuhyung
        gcR.ackGubun = scR.giR.ackGubun
        gcR.Inymd = scR.giR.Inymd
        gcR.giDup = scR.giR.Dup
        gcR.Dup = 0
        gcR.spGubun = spGubun
        gcR.spCode = spCode
        gcR.gnDup = jyDup
        ' The record date is the intake date, except when Weibgu is "1", where the Chymd date is
        ' used instead.
        gcR.Ymd = scR.giR.Inymd
        If Trim(scR.giR.Weibgu) = "1" Then
            gcR.Ymd = scR.giR.Chymd
        End If

        gcR.Chamgo = spChamgo
        gcR.yulAek = scR.giR.yulAek
        gcR.Sutak = scR.giR.Sutak
        gcR.Etc2 = 1

        gcSpreadInsert(gcR)

    End Sub

    ''' <summary>
    ''' Passes the mode, optional code, sequence and name, and the shared scR and deR records to a
    ''' new note form. It wires chamgoCallBack as the return path. The form is shown only when
    ''' firstSetting reports True. The function always returns True, whether or not the form opened.
    ''' </summary>
    Private Function chamgoShow(ByVal spGubun As String, Optional ByVal ysCode As String = "", Optional ByVal jyDup As Integer = 0, Optional ByVal ysMyung As String = "") As Boolean
        Dim f As New frmSimsaChamgo

        f.spGubun = spGubun
        f.ysCode = ysCode
        f.jyDup = jyDup
        f.ysMyung = ysMyung

        f.scR = scR
        f.deR = deR

        Dim fd As New myDelegate(AddressOf chamgoCallBack)

        f.myDelegate = fd
        If f.firstSetting = True Then f.Show()

        f = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Changing the selection reloads the list and then the data, but only after formLoaded is set.
    ''' Selection changes while the form is still being filled do not trigger loads.
    ''' </summary>
    Private Sub cmbAddChasu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAddChasu.SelectedIndexChanged
        If formLoaded = True Then

            addListLoad()
            gtDataLoad()

        End If
    End Sub

    ''' <summary>
    ''' Enter pads the number to five digits and moves focus to txtJupsuno. "12" becomes "00012",
    ''' and non-numeric text becomes "00000" because Val returns 0.
    ''' </summary>
    Private Sub txtIlyun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIlyun.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtIlyun.Text = Format(Val(txtIlyun.Text), "00000")
                txtJupsuno.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same five-digit padding when focus leaves by any route.
    ''' </summary>
    Private Sub txtIlyun_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIlyun.LostFocus
        txtIlyun.Text = Format(Val(txtIlyun.Text), "00000")
    End Sub

    ''' <summary>
    ''' The context menu is detached on every click and re-attached only when wanted. A right-click
    ''' on a row with no 상병코드 opens the code search. A right-click on row 0 with a code shows
    ''' mnuSkMenu. Other rows get no menu.
    ''' </summary>
    Private Sub sprSk_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSk.CellClick
        mnubSimsa.SetContextMenuEx(sprSk, Nothing)

        If e.ColumnHeader = False Then
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                With sprSk.ActiveSheet
                    If Trim(.Cells(e.Row, .Columns("상병코드").Index).Text) = "" Then
                        skCodeSeek(e.Row)
                    Else
                        If e.Row = 0 Then
                            mnubSimsa.SetContextMenuEx(sprSk, mnuSkMenu)
                        End If

                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' In column 0, Enter strips dots from the diagnosis code, so "A00.1" becomes "A001", and
    ''' writes it back before skCodeInsert checks it. On failure the cell is cleared. On success the
    ''' cursor skips to column 2. Columns 1 to 7 step right, and column 8 wraps to column 0 of the
    ''' next row.
    ''' </summary>
    Private Sub sprSk_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprSk.DialogKey
        Dim rNum As Integer = 0
        Dim cNum As Integer = 0
        Dim skCode As String = ""

        With sprSk.Sheets(0)
            rNum = .ActiveRowIndex
            cNum = .ActiveColumnIndex

            Select Case e.KeyCode

                Case Keys.Enter
                    Select Case cNum
                        Case 0
                            skCode = Trim(.Cells(rNum, .Columns("상병코드").Index).Text)
                            If Trim(skCode) = "" Then Exit Sub

                            skCode = Replace(skCode, ".", "")
                            .Cells(rNum, .Columns("상병코드").Index).Value = skCode

                            If skCodeInsert(rNum, skCode, scR.giR.Yuhyung, IIf(Trim(deR.dbYh) = "H", True, False)) = False Then
                                .Cells(rNum, .Columns("상병코드").Index).Text = ""
                                Exit Sub
                            End If
                            .SetActiveCell(rNum, 2)

                        Case 1, 2, 3, 4, 5, 6, 7
                            .SetActiveCell(rNum, cNum + 1)
                        Case 8
                            .SetActiveCell(rNum + 1, 0)
                    End Select
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the drop-down list of the column being entered. Column indices are looked up by
    ''' header tag each time, so moving a column does not break the match. A grid with no rows is
    ''' skipped.
    ''' </summary>
    Private Sub sprSk_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprSk.EnterCell
        If sprSk.Sheets(0).RowCount = 0 Then Exit Sub

        Dim nColumn As Func(Of String, Integer) =
            Function(ColHeaderTag As String) As Integer
                Return sprSk.Sheets(0).Columns(ColHeaderTag).Index
            End Function

        ' The row's diagnosis code is read up front because the list for 특정기호 depends on it.
        Dim skCode As String = Trim(sprSk.Sheets(0).Cells(e.Row, nColumn("상병코드")).Value)

        Select Case e.Column

            Case nColumn("과목")
                skKwamokComboSet(e.Row)
            Case nColumn("결과")
                skKyulkwaComboSet(scR.giR.Yuhyung, e.Row)

            Case nColumn("상해외인")
                skSanghaeComboSet(e.Row, e.Column)

            Case nColumn("특정기호")
                skSpecialComboSet(e.Row, skCode)

            Case nColumn("P")
                skPartComboSet(e.Row, e.Column)

            Case nColumn("주상병")
                skGubunComboSet(e.Row, e.Column)

        End Select

    End Sub

    ''' <summary>
    ''' Repeats the Enter handling of sprSk_DialogKey. Delete removes the active row. Insert adds an
    ''' empty row at the cursor, but only when the current row already has a 상병코드.
    ''' </summary>
    Private Sub sprSk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprSk.KeyDown
        Dim rNum As Integer = 0
        Dim cNum As Integer = 0
        Dim skCode As String = ""

        With sprSk.Sheets(0)

            rNum = .ActiveRowIndex
            cNum = .ActiveColumnIndex
            Select Case e.KeyCode
                Case Keys.Enter

                    Select Case cNum
                        Case 0
                            skCode = Trim(.Cells(rNum, .Columns("상병코드").Index).Text)
                            If Trim(skCode) = "" Then Exit Sub

                            skCode = Replace(skCode, ".", "")
                            .Cells(rNum, .Columns("상병코드").Index).Value = skCode

                            If skCodeInsert(rNum, skCode, scR.giR.Yuhyung, IIf(Trim(deR.dbYh) = "H", True, False)) = False Then
                                .Cells(rNum, .Columns("상병코드").Index).Text = ""
                                Exit Sub
                            End If
                            .SetActiveCell(rNum, 2)

                        Case 1, 2, 3, 4, 5, 6, 7
                            .SetActiveCell(rNum, cNum + 1)
                        Case 8
                            .SetActiveCell(rNum + 1, 0)
                    End Select

                Case Keys.Delete
                    .RemoveRows(rNum, 1)

                Case Keys.Insert
                    If Trim(.Cells(rNum, .Columns("상병코드").Index).Value) = "" Then Exit Sub
                    .Rows.Add(rNum, 1)

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Reports whether another row already holds the same diagnosis code, compared
    ''' case-insensitively. Row exRow is skipped, so a row never matches itself.
    ''' </summary>
    Private Function skCodeExist(ByVal exRow As Integer, ByVal oskCode As String, Optional ByVal ospecialCode As String = "") As Boolean
        Dim j As Integer = 0

        Dim skCode As String = ""
        Dim sSpecial As String = ""

        With sprSk.Sheets(0)
            ' With no data rows, GetLastNonEmptyRow gives -1, the loop does not run, and the
            ' result is False.
            For j = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If j <> exRow Then  '자신의 위치와 같은 위치이면 검색을 하지 않음.
                    skCode = Trim(.Cells(j, .Columns("상병코드").Index).Text)
                    sSpecial = Trim(.Cells(j, .Columns("특정기호").Index).Text)

                    Select Case UCase(oskCode) = UCase(skCode)
                        Case True
                            ' With no special code given, a match counts only if the other row's
                            ' 특정기호 is also blank. For example, "A001" against a row "A001" with
                            ' 특정기호 "X" is not a duplicate, and the scan continues. With a special
                            ' code given, both the code and the 특정기호 must match.
                            If Trim(ospecialCode) = "" Then
                                If Trim(sSpecial) = "" Then Return True
                                Exit Select
                            End If

                            Select Case UCase(ospecialCode) = UCase(sSpecial)
                                Case True
                                    Return True
                            End Select

                    End Select
                End If
            Next j
        End With

        Return False
    End Function

End Class
