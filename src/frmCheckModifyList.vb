Imports FarPoint.Win.Spread
Imports cspModCommon
Imports cspModComSpread
Imports cspCalculateStructure

''' <summary>
''' Shows the claim rows of one batch in sprCheckList and lets the user build a second list in
''' sprModifyList, then hands that list to _frmCheck for checking. The caller must set deR and
''' Yuhyung, then call firstSetting, because the header boxes and the query in giListLoad read both.
''' Rows move over by double-click or through the context menus, and the Key column keeps any row
''' from being added twice. cmdStart re-reads the conditions from _frmChungGu and stops if they no
''' longer match deR. It then copies the check boxes into deR, turns every marked row into a
''' checkSubjectListRecord, closes the form and calls _frmCheck.checkStart.
''' </summary>
Public Class frmCheckModifyList
    Private _frmChungGu As frmChungGu
    Private _frmCheck As frmCheck
    Public Yuhyung As String '검진유형(71)
    ''' <summary>
    ''' Holds the batch conditions. giListLoad takes the business, in/out split, week, table suffix
    ''' and database name from it. cmdStart replaces it with the freshly read conditions before
    ''' passing it on.
    ''' </summary>
    Public deR As DBEntri

    ''' <summary>
    ''' Keeps both forms. cmdStart reads the current conditions and check boxes from _frmChungGu and
    ''' sends the result to _frmCheck.
    ''' </summary>
    Public Sub New(frmChungGu As frmChungGu, frmCheck As frmCheck)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        _frmChungGu = frmChungGu
        _frmCheck = frmCheck
    End Sub

    ''' <summary>
    ''' Fills the read-only header boxes from deR and loads the list. It returns True even when the
    ''' query finds no rows.
    ''' </summary>
    Public Function firstSetting() As Boolean

        Call SpreadSetCursor(Me)

        TxtSelectALL(txtSeek)
        txtSaup.Text = deR.dbSaup & " 사업자"
        ' myVal turns the stored year-month into a number and the format splits it 4+2, so
        ' "123456" shows as "1234-56".
        txtYm.Text = Format(myVal(deR.dbYm), "0000-00")
        txtChasu.Text = deR.dbChasu
        txtWeek.Text = dbWeekSeek(deR.dbWeek)
        txtYuhyung.Text = chungYuhyungNameSeek(deR.dbGubun, deR.dbSYuhyung, deR.dbEYuhyung, True)

        Call listLoad()

        firstSetting = True
    End Function

    ''' <summary>
    ''' Bridges chkAll to giListLoad. The Boolean from giListLoad is ignored here.
    ''' </summary>
    Private Function listLoad() As Boolean
        Dim allList As Boolean = False
        If chkAll.Checked Then allList = True
        Call giListLoad(allList)
        listLoad = True
    End Function

    ''' <summary>
    ''' Queries the gi table of the batch, fills sprCheckList with one row per kept record, and
    ''' returns False only when the query returns nothing.
    ''' </summary>
    Private Function giListLoad(Optional allList As Boolean = False) As Boolean
        Dim dRead As DataTable
        Dim Sql As String

        Dim iRow As Integer = 0
        Dim giR As clsCalculateStructure.giRecord = Nothing

        Dim tmpChartykey As String

        Dim tmpEdSite As String = ""
        Dim tmpSayu As String = ""
        Dim tmpSebuSayu As String = ""
        Dim tmpKwamok As String = ""
        Dim tmpSayuName As String = ""

        ' gTableCheck is called with the batch's table suffix before that table is queried.
        Call gTableCheck(deR, deR.dbOFile)

        ' Clearing first means an empty result leaves an empty grid, since the early return below
        ' does not touch the rows again.
        sprCheckList.ActiveSheet.RowCount = 0

        ' The table name is "gi" joined with deR.dbOFile. Besides every column, the row also
        ' carries the Decryptsql expression over gi_jumin.
        Sql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbOFile & " "
        Sql = Sql & " WHERE gi_saup = '" & deR.dbSaup & "' "
        Sql = Sql & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        Sql = Sql & " AND gi_yuhyung = '" & Yuhyung & "' "
        ' The week filter is added only when the split is "2". For other splits, rows from every
        ' week are returned.
        If Trim(deR.dbWeibgu) = "2" Then Sql = Sql & " AND gi_week = '" & deR.dbWeek & "' "
        '보완명단 나타냄
        If Not allList Then
            ' Unless chkAll is ticked, rows with a blank receipt number or a blank reason code are
            ' left out in the query itself.
            Sql = Sql & " AND gi_jupsuno <> '' "
            Sql = Sql & " AND gi_sayu <> '' "
        End If

        ' Ordering by chart, then gi_dup, keeps the rows of one chart together in the grid.
        Sql = Sql & " ORDER BY gi_chart ASC, gi_dup ASC "

        dRead = My_SELECT(myCon, Sql, deR.dbGDbName)

        With sprCheckList.ActiveSheet

            If dRead.Rows.Count = 0 Then
                dRead = Nothing
                Return False
            End If

            ' Starts at -1 so the first kept record lands in row 0. The grid is sized to the full
            ' result, because records may be skipped, and is trimmed after the loop.
            iRow = -1

            .RowCount = dRead.Rows.Count

            For Each ro As DataRow In dRead.Rows
                Application.DoEvents()
                giR = giReadFromRs(ro)

                ' The type picks the site code used by the reason lookup: "07" gives "1", "08"
                ' gives "2", and any other type gives "0".
                Select Case Trim(giR.Yuhyung)
                    Case "07" : tmpEdSite = "1"
                    Case "08" : tmpEdSite = "2"
                    Case Else : tmpEdSite = "0"
                End Select

                ' The reason is split into a two-character main code and the next two characters
                ' as detail, so "1203" gives "12" and "03".
                tmpSayu = Microsoft.VisualBasic.Left(giR.Sayu, 2)
                tmpSebuSayu = Mid(giR.Sayu, 3, 2)
                tmpSayuName = modifySayuSeek(tmpEdSite, tmpSayu, tmpSebuSayu)

                ' In the filtered list, a record is also dropped when its reason code has no name
                ' in the lookup table. With chkAll ticked, every record is shown.
                If allList OrElse Not Trim(tmpSayuName) = "" Then

                    ' The query fixes the split to deR.dbWeibgu, so either every row or no row of
                    ' one load goes through the subject lookup.
                    If Trim(giR.Weibgu) = "1" Then
                        tmpKwamok = ichKwamokSeek(giR.Saup, giR.Chart, giR.Yuhyung, giR.Ibymd, giR.Chymd, giR.Etc1)
                    End If

                    ' Joins the chart with all date fields and Etc1. spreadExistCheck compares on
                    ' this value to keep a row from being copied twice.
                    tmpChartykey = giR.Chart & giR.Inymd & giR.Ibymd & giR.Chymd & giR.Teymd & giR.Etc1

                    iRow = iRow + 1

                    .Cells(iRow, .Columns("차트번호").Index).Text = giR.Chart
                    .Cells(iRow, .Columns("유형").Index).Text = giR.Yuhyung
                    .Cells(iRow, .Columns("수진자명").Index).Text = giR.Suname
                    .Cells(iRow, .Columns("외/입").Index).Text = giR.Weibgu
                    .Cells(iRow, .Columns("명일련").Index).Text = giR.Ilyun
                    .Cells(iRow, .Columns("접수번호").Index).Text = giR.Jupsuno
                    ' Stores the raw reason followed by its name. spreadToStructure later keeps
                    ' only the first two characters of this text, which is the main code.
                    .Cells(iRow, .Columns("보완사유").Index).Text = giR.Sayu & " " & modifySayuSeek(tmpEdSite, tmpSayu, tmpSebuSayu)

                    ' Split "2" rows fill only 진료일자. All other rows fill the three admission and
                    ' claim date columns, leaving the other field empty.
                    If Trim(giR.Weibgu) = "2" Then
                        '입내원
                        .Cells(iRow, .Columns("진료일자").Index).Text = giR.Inymd
                    Else
                        .Cells(iRow, .Columns("입원일자").Index).Text = giR.Ibymd
                        .Cells(iRow, .Columns("청구시작일").Index).Text = giR.Chymd
                        .Cells(iRow, .Columns("청구종료일").Index).Text = giR.Teymd
                    End If
                    .Cells(iRow, .Columns("협진").Index).Text = giR.Etc1
                    .Cells(iRow, .Columns("과목").Index).Text = tmpKwamok
                    .Cells(iRow, .Columns("Key").Index).Text = tmpChartykey
                    .Cells(iRow, .Columns("심사차수").Index).Text = giR.simsaChasu
                    .Cells(iRow, .Columns("특정기호").Index).Text = giR.itVcode
                    .Cells(iRow, .Columns("상해").Index).Text = giR.itSanghae

                End If
            Next

            ' Drops the unused rows left by the up-front sizing. GetLastNonEmptyRow is the last
            ' row that got data.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

        dRead = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Returns the trimmed ed_myung of the first matching row, or "" when none matches. With no
    ''' detail code, all detail codes qualify and the ordering picks the lowest.
    ''' </summary>
    Public Function modifySayuSeek(edSite As String, edSayu As String, Optional edSebuSayu As String = "") As String
        Dim Sql As String
        Dim dRead As DataTable

        Sql = " SELECT ed_myung FROM ed "
        Sql = Sql & vbCrLf & " WHERE ed_site = '" & edSite & "' "
        Sql = Sql & vbCrLf & " AND ed_index = '0' "
        Sql = Sql & vbCrLf & " AND ed_gubun IN ( 'A', 'B' ) "
        Sql = Sql & vbCrLf & " AND ed_code = '" & edSayu & "' "
        If Trim(edSebuSayu) <> "" Then
            Sql = Sql & vbCrLf & " AND ed_sebucode = '" & edSebuSayu & "' "
        End If
        Sql = Sql & vbCrLf & " ORDER BY ed_sebucode ASC "

        dRead = My_SELECT(myCon, Sql)

        If dRead.Rows.Count = 0 Then
            Return ""
        End If

        ' Appending "" makes a DBNull value a string before Trim.
        Return Trim(dRead.Rows(0)("ed_myung") & "")
    End Function

    ''' <summary>
    ''' Any change of the box reloads the list in the newly chosen mode.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Call listLoad()
    End Sub

    ''' <summary>
    ''' Header clicks are ignored. A right click attaches mnuMoveMenu so the move and move-all items
    ''' apply to this grid.
    ''' </summary>
    Private Sub sprCheckList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprCheckList.CellClick
        If e.ColumnHeader = True Then Exit Sub
        With sprCheckList.ActiveSheet
            If e.Button = MouseButtons.Right Then
                mnubCheck.SetContextMenuEx(sprCheckList, mnuMoveMenu)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' A double click on a data cell moves that single row. Row-header double clicks are ignored.
    ''' </summary>
    Private Sub sprCheckList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprCheckList.CellDoubleClick
        If e.RowHeader = True Then Exit Sub
        Call oneChartMove(e.Row)
    End Sub

    ''' <summary>
    ''' Copies one sprCheckList row into a record by column name, then appends it to sprModifyList
    ''' unless its Key is already there.
    ''' </summary>
    Private Sub oneChartMove(Row As Integer)
        Dim tmpML As modifyListRecord = Nothing
        tmpML.Initialize()
        With sprCheckList.ActiveSheet
            tmpML.Chart = .Cells(Row, .Columns("차트번호").Index).Text
            tmpML.Yuhyung = .Cells(Row, .Columns("유형").Index).Text
            tmpML.Suname = .Cells(Row, .Columns("수진자명").Index).Text
            tmpML.Weibgu = .Cells(Row, .Columns("외/입").Index).Text
            tmpML.Ilyun = .Cells(Row, .Columns("명일련").Index).Text
            tmpML.jupsuNO = .Cells(Row, .Columns("접수번호").Index).Text
            tmpML.Sayu = .Cells(Row, .Columns("보완사유").Index).Text
            tmpML.Jymd = .Cells(Row, .Columns("진료일자").Index).Text
            tmpML.Ibymd = .Cells(Row, .Columns("입원일자").Index).Text
            tmpML.Startymd = .Cells(Row, .Columns("청구시작일").Index).Text
            tmpML.Endymd = .Cells(Row, .Columns("청구종료일").Index).Text
            tmpML.Jabo = .Cells(Row, .Columns("협진").Index).Text
            tmpML.Kwamok = .Cells(Row, .Columns("과목").Index).Text
            tmpML.inKey = .Cells(Row, .Columns("Key").Index).Text
            tmpML.simsaChasu = .Cells(Row, .Columns("심사차수").Index).Text
            tmpML.itVcode = .Cells(Row, .Columns("특정기호").Index).Text
            tmpML.itSanghae = .Cells(Row, .Columns("상해").Index).Text
        End With

        If spreadExistCheck(tmpML) Then
            Exit Sub
        Else
            Call modifySpreadInsert(tmpML)
        End If
    End Sub

    ''' <summary>
    ''' Scans the filled rows of sprModifyList for the same trimmed key. Column 13 is read by index,
    ''' so the Key column must stay at that position. An empty list returns False.
    ''' </summary>
    Private Function spreadExistCheck(mlR As modifyListRecord) As Boolean
        Dim i As Integer = 0
        Dim Rtn As Boolean = False
        Dim rKey As String = ""

        Rtn = False

        With sprModifyList.ActiveSheet
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                rKey = Trim(.Cells(i, 13).Text)
                If Trim(mlR.inKey) = Trim(rKey) Then
                    Rtn = True
                    Exit For
                End If
            Next
        End With

        spreadExistCheck = Rtn
    End Function

    ''' <summary>
    ''' Appends after the last filled row and grows RowCount by exactly one. The date columns follow
    ''' the same split rule as giListLoad.
    ''' </summary>
    Private Sub modifySpreadInsert(mlR As modifyListRecord)
        Dim iRow As Integer = 0

        With sprModifyList.ActiveSheet
            iRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .RowCount = iRow + 1

            .Cells(iRow, .Columns("차트번호").Index).Text = mlR.Chart
            .Cells(iRow, .Columns("유형").Index).Text = mlR.Yuhyung
            .Cells(iRow, .Columns("수진자명").Index).Text = mlR.Suname
            .Cells(iRow, .Columns("외/입").Index).Text = mlR.Weibgu
            .Cells(iRow, .Columns("명일련").Index).Text = mlR.Ilyun
            .Cells(iRow, .Columns("접수번호").Index).Text = mlR.jupsuNO
            .Cells(iRow, .Columns("보완사유").Index).Text = mlR.Sayu
            If Trim(mlR.Weibgu) = "2" Then
                .Cells(iRow, .Columns("진료일자").Index).Text = mlR.Jymd
            Else
                .Cells(iRow, .Columns("입원일자").Index).Text = mlR.Ibymd
                .Cells(iRow, .Columns("청구시작일").Index).Text = mlR.Startymd
                .Cells(iRow, .Columns("청구종료일").Index).Text = mlR.Endymd
            End If
            .Cells(iRow, .Columns("협진").Index).Text = mlR.Jabo
            .Cells(iRow, .Columns("과목").Index).Text = mlR.Kwamok
            .Cells(iRow, .Columns("Key").Index).Text = mlR.inKey
            .Cells(iRow, .Columns("심사차수").Index).Text = mlR.simsaChasu
            .Cells(iRow, .Columns("특정기호").Index).Text = mlR.itVcode
            .Cells(iRow, .Columns("상해").Index).Text = mlR.itSanghae
        End With
    End Sub

    Private Sub mnuMove_Click(sender As Object, e As EventArgs) Handles mnuMove.Click
        Call blockMove(False)
    End Sub

    ''' <summary>
    ''' Walks every row and moves those whose first cell is selected, or all rows when allMove is
    ''' True. Rows already present are skipped by oneChartMove.
    ''' </summary>
    Private Sub blockMove(allMove As Boolean)

        Dim i As Integer = 0
        With sprCheckList.ActiveSheet
            For i = 0 To .RowCount - 1
                If .IsSelected(i, 0) Or allMove Then
                    Call oneChartMove(i)
                End If
            Next
        End With
    End Sub

    Private Sub mnuMoveAll_Click(sender As Object, e As EventArgs) Handles mnuMoveAll.Click
        Call blockMove(True)
    End Sub

    Private Sub sprModifyList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprModifyList.CellClick
        If e.ColumnHeader = True Then Exit Sub
        With sprModifyList.ActiveSheet
            If e.Button = MouseButtons.Right Then
                mnubCheck.SetContextMenuEx(sprModifyList, mnuDeMoveMenu)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub sprModifyList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprModifyList.CellDoubleClick
        If e.RowHeader = True Then Exit Sub
        Call oneChartDeMove(e.Row)
    End Sub

    ''' <summary>
    ''' Removes the row, then shrinks RowCount to the last filled row so the empty tail does not
    ''' stay.
    ''' </summary>
    Private Sub oneChartDeMove(Row As Integer)
        With sprModifyList.ActiveSheet
            .RemoveRows(Row, 1)
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
    End Sub

    Private Sub mnuDeMove_Click(sender As Object, e As EventArgs) Handles mnuDeMove.Click
        Call blockDeMove(False)
    End Sub

    ''' <summary>
    ''' Runs from the bottom up, because each removal shifts the rows below it. A forward loop would
    ''' skip the row that moves into the removed slot.
    ''' </summary>
    Private Sub blockDeMove(allDeMove As Boolean)

        Dim i As Integer = 0

        With sprModifyList.ActiveSheet

            For i = .RowCount - 1 To 0 Step -1
                If .IsSelected(i, 0) Or allDeMove Then
                    Call oneChartDeMove(i)
                End If
            Next
        End With
    End Sub

    Private Sub mnuDeMoveAll_Click(sender As Object, e As EventArgs) Handles mnuDeMoveAll.Click
        Call blockDeMove(True)
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposing on close means the form cannot be shown again once closed.
    ''' </summary>
    Private Sub frmCheckModifyList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Validates that the conditions still match, copies the option boxes into deR, and collects
    ''' the marked rows. It then closes the form and starts the check.
    ''' </summary>
    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Dim rtnS As clsCalculateStructure.checkSubjectListRecord() = Nothing
        Dim i As Integer = 0
        Dim iRow As Integer = 0
        Dim deRead As DBEntri = Nothing

        ' Nothing to check when sprModifyList has no filled row.
        If sprModifyList.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
            Exit Sub
        End If

        If Not _frmChungGu.Jogun(deRead) Then
            Exit Sub
        Else
            ' All seven fields must still equal the ones the list was loaded with. Otherwise the
            ' rows could belong to a different batch, so the run stops with a message.
            If Not Trim(deRead.dbYh) = Trim(deR.dbYh) Or
            Not Trim(deRead.dbSaup) = Trim(deR.dbSaup) Or
            Not Trim(deRead.dbWeibgu) = Trim(deR.dbWeibgu) Or
            Not UCase(deRead.dbGubun) = UCase(deR.dbGubun) Or
            Not UCase(deRead.dbYm) = UCase(deR.dbYm) Or
            Not UCase(deRead.dbChasu) = UCase(deR.dbChasu) Or
            Not UCase(deRead.dbWeek) = UCase(deR.dbWeek) Then
                Msg("청구검색시와 선택값이 변경되었습니다.!!")
                Exit Sub
            End If

            ' Taking the new record carries over any field of deRead that was not compared above.
            deR = deRead

            With deR
                .dbNotJuminCheck = False
                If _frmChungGu.chkNotJumin.Checked Then
                    .dbNotJuminCheck = True
                End If
                .dbDeleteCheck = False
                If _frmChungGu.chkDelete.Checked Then
                    .dbDeleteCheck = True
                End If
                .dbNotDuplicateCheck = False
                If _frmChungGu.chkNotDuplicate.Checked Then
                    .dbNotDuplicateCheck = True
                End If
                .dbNotSkCheck = False
                If _frmChungGu.chkNotSk.Checked Then
                    .dbNotSkCheck = True
                End If
                .dbNotEndCheck = False
                If _frmChungGu.chkNotEnd.Checked Then
                    .dbNotEndCheck = True
                End If
                .dbNotCareAdmissionCheck = False
                If _frmChungGu.chkNotCareAdmission.Checked Then
                    .dbNotCareAdmissionCheck = True
                End If
                If _frmChungGu.cmbChungYuhyung.SelectedValue = "1" Then
                    .dbChunggu = "1"
                Else
                    .dbChunggu = "0"
                End If
                ' Marks this run as coming from this form. dbOFile is rebuilt from the record's
                ' own fields.
                .dbBowanCheck = True
                .dbOFile = .dbSde & .dbGubun & .dbOldChasu & .dbYm  ' Claim tables of the old batch
            End With
        End If

        ' Hidden while the rows are read, then closed once they are collected.
        Me.Visible = False

        ' Slot 0 stays an initial placeholder and marked rows start at index 1, so a UBound below
        ' 1 means none were collected.
        Erase rtnS
        ReDim Preserve rtnS(0 To 0)
        iRow = UBound(rtnS)

        With sprModifyList.ActiveSheet
            For i = 0 To .RowCount - 1
                Application.DoEvents()
                ' Only rows whose first cell value is not False are sent to the check.
                If Not .Cells(i, 0).Value = False Then
                    iRow = iRow + 1
                    ReDim Preserve rtnS(0 To iRow)
                    rtnS(iRow) = Me.spreadToStructure(i)
                End If
            Next
        End With

        Me.Close()

        If UBound(rtnS) < 1 Then
            Exit Sub
        End If

        ' Receives the updated conditions and the array whose data starts at index 1.
        Call _frmCheck.checkStart(deR, rtnS)

    End Sub

    ''' <summary>
    ''' Builds one check record from a sprModifyList row. The date branch follows deR.dbWeibgu
    ''' rather than the row's own split column.
    ''' </summary>
    Private Function spreadToStructure(Row As Integer) As clsCalculateStructure.checkSubjectListRecord
        Dim rtnS As clsCalculateStructure.checkSubjectListRecord = Nothing
        rtnS.Initialize()

        With sprModifyList.ActiveSheet

            rtnS.Chart = Trim(.Cells(Row, .Columns("차트번호").Index).Text)
            rtnS.Yuhyung = Trim(.Cells(Row, .Columns("유형").Index).Text)
            rtnS.Suname = Trim(.Cells(Row, .Columns("수진자명").Index).Text)
            rtnS.Weibgu = Trim(.Cells(Row, .Columns("외/입").Index).Text)
            rtnS.Ilyun = Trim(.Cells(Row, .Columns("명일련").Index).Text)
            rtnS.jupsuNO = Trim(.Cells(Row, .Columns("접수번호").Index).Text)
            ' Keeps only the two-character main reason code from text such as "1203 name".
            rtnS.Sayu = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("보완사유").Index).Text, 2)

            If Trim(deR.dbWeibgu) = "1" Then
                ' Hyphens are removed, so "2024-01-05"-style text becomes eight digits.
                rtnS.Ibymd = Replace(.Cells(Row, .Columns("입원일자").Index).Text, "-", "")
                rtnS.Startymd = Replace(.Cells(Row, .Columns("청구시작일").Index).Text, "-", "")
                rtnS.Endymd = Replace(.Cells(Row, .Columns("청구종료일").Index).Text, "-", "")
                rtnS.Jabo = Trim(.Cells(Row, .Columns("협진").Index).Text)
                rtnS.Kwamok = Trim(.Cells(Row, .Columns("과목").Index).Text)
                rtnS.itVcode = Trim(.Cells(Row, .Columns("특정기호").Index).Text)
                ' The 상해 value is carried only when 협진 is "3". Otherwise it stays empty.
                If Trim(rtnS.Jabo) = "3" Then
                    rtnS.itSanghae = Trim(.Cells(Row, .Columns("상해").Index).Text)
                End If
                ' For split "1", the period runs from the claim start to the claim end. For other
                ' splits, both ends are the single 진료일자.
                rtnS.Symd = rtnS.Startymd
                rtnS.Eymd = rtnS.Endymd
            Else
                rtnS.Ymd = Replace(.Cells(Row, .Columns("진료일자").Index).Text, "-", "")
                rtnS.Symd = rtnS.Ymd
                rtnS.Eymd = rtnS.Ymd
            End If

            ' Both status flags start at "0" for every record handed to the check.
            rtnS.simsaEnd = "0"
            rtnS.checkEnd = "0"

            rtnS.Saup = deR.dbSaup

            rtnS.simsaChasu = Trim(.Cells(Row, .Columns("심사차수").Index).Text)

        End With

        spreadToStructure = rtnS

    End Function

    ''' <summary>
    ''' On Enter, input under nine characters that is all digits is zero-padded to eight digits, so
    ''' "123" becomes "00000123", and searched with flag 0. Any other input uses flag 2.
    ''' </summary>
    Private Sub txtSeek_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSeek.KeyDown
        Dim inputTxt As String = ""
        Dim intChkFlag As Integer = 0
        Select Case e.KeyCode
            Case Is = Keys.Return
                inputTxt = Trim(txtSeek.Text)
                If IsNumeric(inputTxt) And Len(inputTxt) < 9 Then
                    inputTxt = Format(myVal(inputTxt), "00000000")
                    intChkFlag = 0
                Else
                    '이름으로 검색
                    intChkFlag = 2
                End If
                SpreadSeek(sprCheckList, intChkFlag, inputTxt)
        End Select
    End Sub

    ''' <summary>
    ''' Carries one grid row between the two spreads. Initialize sets every field to "" so unfilled
    ''' columns are written as empty text.
    ''' </summary>
    Private Structure modifyListRecord
        Public Chart As String
        Public Yuhyung As String
        Public Suname As String
        Public Weibgu As String
        Public Ilyun As String
        Public jupsuNO As String
        Public Sayu As String
        Public Jymd As String
        Public Ibymd As String
        Public Startymd As String
        Public Endymd As String
        Public Jabo As String
        Public Kwamok As String
        Public inKey As String
        Public simsaChasu As String
        Public itVcode As String
        Public itSanghae As String
        Public Sub Initialize()
            Chart = ""
            Yuhyung = ""
            Suname = ""
            Weibgu = ""
            Ilyun = ""
            jupsuNO = ""
            Sayu = ""
            Jymd = ""
            Ibymd = ""
            Startymd = ""
            Endymd = ""
            Jabo = ""
            Kwamok = ""
            inKey = ""
            simsaChasu = ""
            itVcode = ""
            itSanghae = ""
        End Sub
    End Structure

End Class
