' Shows a list of charts from the public record array and lets the user pick a subset to be
' checked again. firstSetting must run after cclR and deR have been assigned. It fills the header
' boxes and sets up both grids, then loads sprCheckList from cclR. Rows move into sprMissList by
' double-click or the context menu, and a key check blocks duplicates. cmdStart re-reads the
' conditions from the owning frmChungGu and stops if they no longer match deR. Otherwise it
' collects the marked sprMissList rows into a new array, closes this form and passes deR and that
' array to frmCheck.checkStart.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon
Imports cspModComSpread

Public Class frmCheckMissList
    Private _frmChungGu As frmChungGu
    Private _frmCheck As frmCheck
    ''' <summary>
    ''' Read from index 1 upward, so element 0 is never shown; cmdStart builds its own array with
    ''' the same empty slot 0.
    ''' </summary>
    Public cclR() As checkSubjectListRecord
    ''' <summary>
    ''' The conditions in force when the list was built; cmdStart compares fresh conditions against
    ''' it and then replaces it.
    ''' </summary>
    Public deR As modChunggu.DBEntri
    Public Sub New(ByVal frmChungGu As frmChungGu, frmCheck As frmCheck)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        _frmChungGu = frmChungGu
        _frmCheck = frmCheck

    End Sub

    ''' <summary>
    ''' Both grids get the same header change: when dbWeibgu trims to "2", header cell 3 is renamed
    ''' and columns 4 and 5 are hidden. Any other value shows them again. The loaded rows are
    ''' filtered by the current chkAll state.
    ''' </summary>
    Public Function firstSetting() As Boolean
        Call cspModComSpread.modComSpread.SpreadSetCursor(Me)
        Call modCommon.TxtSelectALL(txtSeek)

        txtSaup.Text = deR.dbSaup & " 사업자"
        ' myVal turns the stored text into a number that Format splits with a dash, so 201 is
        ' shown as "0002-01".
        txtYm.Text = Format(modCommon.myVal(deR.dbYm), "0000-00")
        txtChasu.Text = deR.dbChasu
        txtWeek.Text = modChunggu.dbWeekSeek(deR.dbWeek)
        txtYuhyung.Text = modCheck.chungYuhyungNameSeek(deR.dbGubun, deR.dbSYuhyung, deR.dbEYuhyung, True)

        With sprCheckList.ActiveSheet
            If Trim(deR.dbWeibgu) = "2" Then
                .ColumnHeader.Cells(0, 3).Text = "진료일자"
                .ColumnHeader.Columns(4, 5).Visible = False
            Else
                .ColumnHeader.Cells(0, 3).Text = "입원일자"
                .ColumnHeader.Columns(4, 5).Visible = True
            End If
        End With

        With sprMissList.ActiveSheet
            If Trim(deR.dbWeibgu) = "2" Then
                .ColumnHeader.Cells(0, 3).Text = "진료일자"
                .ColumnHeader.Columns(4, 5).Visible = False
            Else
                .ColumnHeader.Cells(0, 3).Text = "입원일자"
                .ColumnHeader.Columns(4, 5).Visible = True
            End If
        End With

        Call listLoad()
        Return True
    End Function

    ''' <summary>
    ''' Passes the chkAll state as the allList flag for giListLoad.
    ''' </summary>
    Private Function listLoad() As Boolean
        Dim intAll As Boolean

        intAll = False
        If chkAll.Checked = True Then intAll = True
        Call giListLoad(intAll)
        Return True
    End Function

    ''' <summary>
    ''' Clears sprCheckList and re-adds rows from cclR. When allList is False, entries whose trimmed
    ''' checkEnd is "1" are left out; when it is True, every entry from index 1 on is added.
    ''' </summary>
    Private Function giListLoad(Optional ByVal allList As Boolean = False)
        Dim i As Integer

        With sprCheckList.ActiveSheet
            .RowCount = 0

            For i = 1 To UBound(cclR)
                If allList = False And Trim(cclR(i).checkEnd) = "1" Then
                Else
                    Call checkSpreadInsert(cclR(i))
                End If
            Next i
        End With
        Return True
    End Function

    Private Sub checkSpreadInsert(ByVal occlR As checkSubjectListRecord)
        Dim spR As Integer

        ' Builds the row key by joining six fields with no separator. spreadExistCheck matches on
        ' this key, so a row counts as already moved only when all six values agree.
        occlR.inKey = occlR.Chart & occlR.Ymd & occlR.Ibymd & occlR.Startymd & occlR.Endymd & occlR.Jabo

        With sprCheckList.ActiveSheet
            ' GetLastNonEmptyRow returns -1 on an empty sheet, so the first row lands at index 0
            ' and RowCount becomes 1.
            spR = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .RowCount = spR + 1
            .Cells(spR, .Columns("차트번호").Index).Text = occlR.Chart
            .Cells(spR, .Columns("유형이름").Index).Text = modCommon.CodeMyungSeek("유형", occlR.Yuhyung, False, "", False)
            .Cells(spR, .Columns("수진자명").Index).Text = occlR.Suname
            ' This grid fills the "입원일자" column from Ymd. oneChartMove reads that cell back into
            ' Ibymd, which missSpreadInsert then writes to the other grid.
            .Cells(spR, .Columns("입원일자").Index).Text = Format(modCommon.myVal(occlR.Ymd), "0000-00-00")
            .Cells(spR, .Columns("청구시작일").Index).Text = Format(modCommon.myVal(occlR.Startymd), "0000-00-00")
            .Cells(spR, .Columns("청구종료일").Index).Text = Format(modCommon.myVal(occlR.Endymd), "0000-00-00")
            .Cells(spR, .Columns("유형").Index).Text = occlR.Yuhyung
            .Cells(spR, .Columns("심사").Index).Text = occlR.simsaEnd
            .Cells(spR, .Columns("검색").Index).Text = occlR.checkEnd
            .Cells(spR, .Columns("협진").Index).Text = occlR.Jabo
            .Cells(spR, .Columns("과목").Index).Text = occlR.Kwamok
            .Cells(spR, .Columns("Key").Index).Text = occlR.inKey
            .Cells(spR, .Columns("특정기호").Index).Text = occlR.itVcode
            .Cells(spR, .Columns("상해").Index).Text = occlR.itSanghae
        End With
    End Sub
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Call listLoad()
    End Sub
    Private Sub sprCheckList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprCheckList.CellClick
        If e.ColumnHeader = True Then Exit Sub
        Dim shX As SheetView = sprCheckList.ActiveSheet

        If e.Button = MouseButtons.Right Then
            ' A right click only attaches the move menu; the rows it acts on are taken from the
            ' current selection in blockMove.
            Call mnubCheck.SetContextMenuEx(sprCheckList, mnuMoveMenu)
        End If

        shX = Nothing
    End Sub

    Private Sub sprCheckList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprCheckList.CellDoubleClick
        If e.RowHeader = True Then Exit Sub
        Call oneChartMove(e.Row)
    End Sub

    ''' <summary>
    ''' Copies one sprCheckList row into a fresh record, dropping the dashes from the three date
    ''' cells. The Key cell is copied as is, not rebuilt. The row is appended to sprMissList only if
    ''' no row there already has that key, so moving the same chart twice has no effect.
    ''' </summary>
    Private Sub oneChartMove(ByVal Row As Integer)
        Dim occlR As New checkSubjectListRecord
        occlR.Initialize()

        With sprCheckList.ActiveSheet
            occlR.Chart = .Cells(Row, .Columns("차트번호").Index).Text
            occlR.Suname = .Cells(Row, .Columns("수진자명").Index).Text
            occlR.Ibymd = Replace(.Cells(Row, .Columns("입원일자").Index).Text, "-", "")
            occlR.Startymd = Replace(.Cells(Row, .Columns("청구시작일").Index).Text, "-", "")
            occlR.Endymd = Replace(.Cells(Row, .Columns("청구종료일").Index).Text, "-", "")
            occlR.Yuhyung = .Cells(Row, .Columns("유형").Index).Text
            occlR.simsaEnd = .Cells(Row, .Columns("심사").Index).Text
            occlR.checkEnd = .Cells(Row, .Columns("검색").Index).Text
            occlR.Jabo = .Cells(Row, .Columns("협진").Index).Text
            occlR.Kwamok = .Cells(Row, .Columns("과목").Index).Text
            occlR.inKey = .Cells(Row, .Columns("Key").Index).Text
            occlR.itVcode = .Cells(Row, .Columns("특정기호").Index).Text
            ' itSanghae is carried over only when Jabo trims to "3"; otherwise it keeps the value
            ' set by Initialize.
            If Trim(occlR.Jabo) = "3" Then occlR.itSanghae = .Cells(Row, .Columns("상해").Index).Text
        End With

        If Not spreadExistCheck(occlR) Then Call missSpreadInsert(occlR)
    End Sub

    Private Function spreadExistCheck(ByVal occlR As checkSubjectListRecord) As Boolean
        Dim spR, i As Integer
        Dim Chk1 As String = ""
        Dim intYn As Boolean

        intYn = False
        With sprMissList.ActiveSheet
            spR = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            ' Scans from 0 to the last row with data. On an empty sheet spR is -1, so the loop
            ' does not run and False is returned.
            For i = 0 To spR
                ' Column 11 is read by position, not by name, so a change in column order changes
                ' what is compared with inKey.
                Chk1 = Trim(.Cells(i, 11).Text)

                If Trim(occlR.inKey) = Trim(Chk1) Then
                    intYn = True
                    Exit For
                End If
            Next i
        End With

        Return intYn
    End Function

    Private Sub missSpreadInsert(ByVal occlR As checkSubjectListRecord)
        Dim spR As Integer

        With sprMissList.ActiveSheet
            spR = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .RowCount = spR + 1
            .Cells(spR, .Columns("차트번호").Index).Text = occlR.Chart
            .Cells(spR, .Columns("유형이름").Index).Text = modCommon.CodeMyungSeek("유형", occlR.Yuhyung, False, "", False)
            .Cells(spR, .Columns("수진자명").Index).Text = occlR.Suname
            .Cells(spR, .Columns("입원일자").Index).Text = Format(modCommon.myVal(occlR.Ibymd), "0000-00-00")
            .Cells(spR, .Columns("청구시작일").Index).Text = Format(modCommon.myVal(occlR.Startymd), "0000-00-00")
            .Cells(spR, .Columns("청구종료일").Index).Text = Format(modCommon.myVal(occlR.Endymd), "0000-00-00")
            .Cells(spR, .Columns("유형").Index).Text = occlR.Yuhyung
            .Cells(spR, .Columns("심사").Index).Text = occlR.simsaEnd
            .Cells(spR, .Columns("검색").Index).Text = occlR.checkEnd
            .Cells(spR, .Columns("협진").Index).Text = occlR.Jabo
            .Cells(spR, .Columns("과목").Index).Text = occlR.Kwamok
            .Cells(spR, .Columns("Key").Index).Text = occlR.inKey
            .Cells(spR, .Columns("특정기호").Index).Text = occlR.itVcode
            .Cells(spR, .Columns("상해").Index).Text = occlR.itSanghae
        End With
    End Sub

    Private Sub mnuMove_Click(sender As Object, e As EventArgs) Handles mnuMove.Click
        Call blockMove(False)
    End Sub

    Private Sub blockMove(ByVal allMove As Boolean)
        Dim i As Integer
        With sprCheckList.ActiveSheet
            For i = 0 To .RowCount - 1
                ' When allMove is True, every row is moved whatever the selection. Duplicates are
                ' still skipped inside oneChartMove.
                If .IsSelected(i, 0) = True Or allMove = True Then
                    Call oneChartMove(i)
                End If
            Next i
        End With
    End Sub

    Private Sub mnuMoveAll_Click(sender As Object, e As EventArgs) Handles mnuMoveAll.Click
        Call blockMove(True)
    End Sub

    Private Sub sprMissList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprMissList.CellClick
        If e.ColumnHeader = True Then Exit Sub
        Dim shX As SheetView = sprMissList.ActiveSheet
        If e.Button = MouseButtons.Right Then
            Call mnubCheck.SetContextMenuEx(sprMissList, mnuDeMoveMenu)
        End If
        shX = Nothing
    End Sub

    Private Sub sprMissList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprMissList.CellDoubleClick
        If e.RowHeader = True Then Exit Sub
        Call oneChartDeMove(e.Row)
    End Sub

    Private Sub oneChartDeMove(ByVal Row As Integer)

        With sprMissList.ActiveSheet
            ' After removing the row, RowCount is cut back to just past the last row with data, so
            ' trailing blank rows do not remain.
            .RemoveRows(Row, 1)
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
    End Sub


    Private Sub mnuDeMove_Click(sender As Object, e As EventArgs) Handles mnuDeMove.Click

        Call blockDeMove(False)
    End Sub

    Private Sub blockDeMove(ByVal allDeMove As Boolean)
        Dim i As Integer
        With sprMissList.ActiveSheet
            ' Runs from the bottom up because each removal shifts the later rows up one index.
            ' Going upward keeps the indexes still to be visited valid.
            For i = .RowCount - 1 To 0 Step -1
                If .IsSelected(i, 0) = True Or allDeMove = True Then
                    Call oneChartDeMove(i)
                End If
            Next i
        End With
    End Sub

    Private Sub mnuDeMoveAll_Click(sender As Object, e As EventArgs) Handles mnuDeMoveAll.Click
        Call blockDeMove(True)
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Call Me.Close()
    End Sub

    Private Sub frmCheckModifyList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call Me.Dispose()
    End Sub

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Dim occlR() As checkSubjectListRecord = Nothing
        Dim i, inLastCnt As Integer

        ' Nothing happens while sprMissList has no data rows.
        If sprMissList.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then Exit Sub

        Dim deTemp As New modChunggu.DBEntri

        ' Reads the current search conditions from the owning form; if Jogun returns False, the
        ' run stops before anything changes.
        If _frmChungGu.Jogun(deTemp) = False Then Exit Sub

        ' Seven fields are compared, some with Trim and some with UCase. Any difference means the
        ' search form was changed after this list was built, so the run is refused and deR is left
        ' unchanged.
        If Trim(deTemp.dbYh) <> Trim(deR.dbYh) Or Trim(deTemp.dbSaup) <> Trim(deR.dbSaup) Or Trim(deTemp.dbWeibgu) <> Trim(deR.dbWeibgu) Or UCase(deTemp.dbGubun) <> UCase(deR.dbGubun) Or UCase(deTemp.dbYm) <> UCase(deR.dbYm) Or UCase(deTemp.dbChasu) <> UCase(deR.dbChasu) Or UCase(deTemp.dbWeek) <> UCase(deR.dbWeek) Then
            Call modCommon.Msg("청구검색시와 선택값이 변경되었습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        deR = deTemp

        With deR
            ' Each flag is first cleared and then set only if the matching check box on frmChungGu
            ' is checked, so no value from the old deR carries over.
            .dbNotJuminCheck = False : If _frmChungGu.chkNotJumin.Checked = True Then .dbNotJuminCheck = True
            .dbDeleteCheck = False : If _frmChungGu.chkDelete.Checked = True Then .dbDeleteCheck = True
            .dbNotDuplicateCheck = False : If _frmChungGu.chkNotDuplicate.Checked = True Then .dbNotDuplicateCheck = True
            .dbNotSkCheck = False : If _frmChungGu.chkNotSk.Checked = True Then .dbNotSkCheck = True
            .dbNotEndCheck = False : If _frmChungGu.chkNotEnd.Checked = True Then .dbNotEndCheck = True
            .dbNotCareAdmissionCheck = False : If _frmChungGu.chkNotCareAdmission.Checked = True Then .dbNotCareAdmissionCheck = True
            .dbChunggu = "0"
            .dbBowanCheck = False
        End With

        Me.Visible = False

        ' Resets the array to a single slot 0 left unused, matching the convention of cclR that
        ' data starts at index 1.
        Erase occlR
        ReDim Preserve occlR(0)

        inLastCnt = UBound(occlR)

        With sprMissList.ActiveSheet
            For i = 0 To .RowCount - 1
                Call Application.DoEvents()
                ' Only rows whose column 0 value is not False are collected, so a row must be
                ' marked in that column to be sent, not just be present in the list.
                If .Cells(i, 0).Value <> False Then
                    inLastCnt = inLastCnt + 1
                    ReDim Preserve occlR(inLastCnt)
                    occlR(inLastCnt) = spreadToStructure(i)
                End If
            Next i
        End With

        ' The form is closed before checkStart is called, and the FormClosed handler disposes it.
        ' The remaining code uses only deR and the local array.
        Call Me.Close()

        ' With no marked rows, UBound stays 0 and checkStart is not called.
        If UBound(occlR) >= 1 Then
            Call _frmCheck.checkStart(deR, occlR)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds a record from a sprMissList row and trims the text cells. The claim range depends
    ''' on dbWeibgu. With "1", Symd and Eymd take the start and end columns, and the Jabo, Kwamok,
    ''' itVcode and itSanghae fields are filled. With any other value, both Symd and Eymd take the
    ''' single date in "입원일자".
    ''' </summary>
    Private Function spreadToStructure(ByVal Row As Integer) As checkSubjectListRecord
        Dim occlR As New checkSubjectListRecord
        occlR.Initialize()

        With sprMissList.ActiveSheet
            occlR.Chart = Trim(.Cells(Row, .Columns("차트번호").Index).Text)
            occlR.Suname = Trim(.Cells(Row, .Columns("수진자명").Index).Text)
            occlR.Ymd = Replace(.Cells(Row, .Columns("입원일자").Index).Text, "-", "")
            occlR.Startymd = Replace(.Cells(Row, .Columns("청구시작일").Index).Text, "-", "")
            occlR.Endymd = Replace(.Cells(Row, .Columns("청구종료일").Index).Text, "-", "")

            If Trim(deR.dbWeibgu) = "1" Then
                occlR.Ibymd = occlR.Ymd
                occlR.Jabo = Trim(.Cells(Row, .Columns("협진").Index).Text)
                occlR.Kwamok = Trim(.Cells(Row, .Columns("과목").Index).Text)
                occlR.itVcode = Trim(.Cells(Row, .Columns("특정기호").Index).Text)
                If Trim(occlR.Jabo) = "3" Then occlR.itSanghae = Trim(.Cells(Row, .Columns("상해").Index).Text)

                occlR.Symd = occlR.Startymd
                occlR.Eymd = occlR.Endymd
            Else
                occlR.Symd = occlR.Ymd
                occlR.Eymd = occlR.Ymd
            End If

            occlR.Yuhyung = Trim(.Cells(Row, .Columns("유형").Index).Text)
            occlR.simsaEnd = Trim(.Cells(Row, .Columns("심사").Index).Text)
            occlR.checkEnd = Trim(.Cells(Row, .Columns("검색").Index).Text)

            ' Saup and Weibgu come from deR, not from the grid, so every record sent shares the
            ' current conditions.
            occlR.Saup = deR.dbSaup
            occlR.Weibgu = deR.dbWeibgu
        End With

        Return occlR
    End Function

    Private Sub txtSeek_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSeek.KeyDown
        Dim strVal As String = ""
        Dim intSearchKey As Integer = 0

        Select Case e.KeyCode
            Case Keys.Enter
                strVal = Trim(txtSeek.Text)
                ' A numeric entry shorter than 9 characters is zero-padded to eight digits, so
                ' "1234" becomes "00001234" and is searched with key 0. Any other text is searched
                ' as typed with key 2.
                If IsNumeric(strVal) And Len(strVal) < 9 Then
                    strVal = Format(modCommon.myVal(strVal), "00000000")
                    intSearchKey = 0
                Else
                    intSearchKey = 2
                End If

                Call modComSpread.SpreadSeek(sprCheckList, intSearchKey, strVal, False, False)
        End Select
        Exit Sub

    End Sub
End Class
