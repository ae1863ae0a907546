' Shows the rows of an error table for one billing selection in a spread grid, and lets the user
' print them, mark them as exceptions, open one for handling, or send the ticked rows back for a
' new check. The caller must set errorIndex and deR before calling firstSetting, because both are
' read there. firstSetting picks the mode, then fills the grid through listLoad and errorListLoad.
' spreadToStructure turns a grid row back into an errorTableRecord and is shared by the start,
' double-click and exception paths. The start path builds checkSubjectListRecord entries and hands
' them to _frmCheck.checkStart.
Imports cspCalculateStructure
Imports cspModCommon
Imports cspModComSpread

Public Class frmCheckErrorList
    ''' <summary>
    ''' Supplies the current search conditions (through Jogun) and the option checkboxes that
    ''' cmdStart copies into deR.
    ''' </summary>
    Private _frmChungGu As frmChungGu
    ''' <summary>
    ''' Receives the collected records through checkStart once the user starts a new check.
    ''' </summary>
    Private _frmCheck As frmCheck
    ''' <summary>
    ''' Compared after UCase, so "b" and "B" behave alike. "B", "C" and "D" select the option-group
    ''' mode; any other value, including an empty one, selects the plain list, which is queried as
    ''' "A".
    ''' </summary>
    Public errorIndex As String
    ''' <summary>
    ''' Must be set before firstSetting. It provides the table name, saup and weibgu for the query,
    ''' plus the header values. cmdStart replaces it with the freshly read conditions.
    ''' </summary>
    Public deR As DBEntri
    ''' <summary>
    ''' Set by a right-click in the grid and read later by the context-menu handler, so both always
    ''' work on the same row.
    ''' </summary>
    Private menuRow As Integer
    ''' <summary>
    ''' Only stores the two forms. No data is loaded until firstSetting runs.
    ''' </summary>
    Public Sub New(ByVal frmChungGu As frmChungGu, ByVal frmCheck As frmCheck)
        InitializeComponent()

        _frmChungGu = frmChungGu
        _frmCheck = frmCheck
    End Sub
    ''' <summary>
    ''' In "B", "C" and "D" modes the result of listLoad is ignored, so the form still opens with an
    ''' empty grid and the option group. Only the plain list returns False, when nothing is found or
    ''' the load fails. For example, errorIndex "c" checks optWhakin, loads the list and returns
    ''' True.
    ''' </summary>
    Public Function firstSetting() As Boolean
        Select Case UCase(errorIndex)
            Case "B", "C", "D"
                ' The count, the start button and the option group are switched together, so
                ' cmdStart is reachable only in the plain-list mode.
                lblErrorCount.Visible = False
                txtErrorCount.Visible = False
                cmdStart.Visible = False
                grpSelect.Visible = True

                Select Case UCase(errorIndex)
                    Case "B"
                        optJaeryo.Checked = True
                    Case "C"
                        optWhakin.Checked = True
                    Case "D"
                        optJunyong.Checked = True
                End Select

                '한번조회
                listLoad()
            Case Else
                If listLoad() = False Then
                    Return (False)
                End If
        End Select

        SpreadSetCursor(Me)

        txtSaup.Text = deR.dbSaup & " 사업자"
        ' A six-digit year-month value is shown with a dash after the fourth digit.
        txtYm.Text = Format(myVal(deR.dbYm), "0000-00")
        txtChasu.Text = deR.dbChasu
        txtWeek.Text = dbWeekSeek(deR.dbWeek)
        txtYuhyung.Text = chungYuhyungNameSeek(deR.dbGubun, deR.dbSYuhyung, deR.dbEYuhyung, True)

        Return (True)
    End Function
    ''' <summary>
    ''' In option-group mode the index comes from the checked option, not from errorIndex, so
    ''' switching options queries a different index. If neither of the first two options is checked,
    ''' "D" is used.
    ''' </summary>
    Private Function listLoad() As Boolean
        Dim erInd As String = ""

        Select Case UCase(errorIndex)
            Case "B", "C", "D"
                If optJaeryo.Checked = True Then
                    erInd = "B"
                ElseIf optWhakin.Checked = True Then
                    erInd = "C"
                Else
                    erInd = "D"
                End If

            Case Else
                erInd = "A"
        End Select

        ' Returns what errorListLoad reports, so an empty list gives False.
        Return (errorListLoad(erInd))
    End Function
    ''' <summary>
    ''' Builds the query from deR.errorTable and filters on index, saup and weibgu. Quotes inside
    ''' the values are doubled; the table name is inserted as it stands. Rows are ordered by chart,
    ''' error code, date and type. The function returns False when no rows come back, or when any
    ''' exception occurs; an exception is first logged through ErrLog2.
    ''' </summary>
    Private Function errorListLoad(ByVal erIndex As String) As Boolean
        Dim erDt As DataTable
        Dim SQL As String
        Dim etR As New errorTableRecord
        Dim c As Int32 = 0
        Dim Col As Integer
        Dim Row As Integer

        ' The grid and its count are cleared first, so an empty result leaves an empty grid.
        sprError.ActiveSheet.RowCount = 0
        txtErrorCount.Text = "0"

        Try
            SQL = " SELECT * FROM " & deR.errorTable & " "
            SQL = SQL & " WHERE err_index = '" & Replace(erIndex, "'", "''") & "' "
            SQL = SQL & " AND err_saup = '" & Replace(deR.dbSaup, "'", "''") & "' "
            SQL = SQL & " AND err_weibgu = '" & Replace(deR.dbWeibgu, "'", "''") & "' "
            SQL = SQL & " ORDER BY err_chart ASC, err_errorcode ASC, err_ymd ASC, err_yuhyung ASC "

            erDt = My_SELECT(myCon, SQL, "test")

            ' c starts at -1 so that the first increment inside the loop gives grid row 0.
            If erDt.Rows.Count = 0 Then
                erDt = Nothing
                Return (False)
            Else
                c = -1
            End If


            With sprError.ActiveSheet
                ' Sizing the sheet once to the row count lets every row be addressed directly by
                ' index.
                .RowCount = erDt.Rows.Count
                For Each erR As DataRow In erDt.Rows
                    ' Keeps the window responsive during long fills, but other handlers can run
                    ' while the grid is only partly filled.
                    Application.DoEvents()
                    etR = etReadFromDR(erR)

                    c = c + 1

                    Row = c

                    Col = .Columns("차트번호").Index
                    .Cells(Row, Col).Text = etR.Chart

                    Col = .Columns("유형").Index
                    .Cells(Row, Col).Text = etR.Yuhyung

                    Col = .Columns("수진자명").Index
                    .Cells(Row, Col).Text = etR.Suname

                    Col = .Columns("외/입").Index
                    .Cells(Row, Col).Text = etR.Weibgu

                    Col = .Columns("진료일자").Index
                    ' An eight-digit value such as 12345678 is shown as 1234-56-78.
                    ' spreadToStructure strips the dashes again when reading the row back.
                    .Cells(Row, Col).Text = Format(myVal(etR.Ymd), "0000-00-00")

                    Col = .Columns("입원일자").Index
                    ' The admission date is written only for weibgu "1". Other rows keep it blank,
                    ' so it is read back as empty.
                    If Trim(etR.Weibgu) = "1" Then
                        .Cells(Row, Col).Text = Format(myVal(etR.Ibymd), "0000-00-00")
                    End If

                    Col = .Columns("청구시작일").Index
                    .Cells(Row, Col).Text = Format(myVal(etR.Startymd), "0000-00-00")

                    Col = .Columns("청구종료일").Index
                    .Cells(Row, Col).Text = Format(myVal(etR.Endymd), "0000-00-00")

                    Col = .Columns("에러코드").Index
                    .Cells(Row, Col).Text = etR.errorCode

                    Col = .Columns("에러내용").Index
                    .Cells(Row, Col).Text = etR.errorName

                    Col = .Columns("약수가코드").Index
                    .Cells(Row, Col).Text = etR.ysCode

                    Col = .Columns("전산코드").Index
                    .Cells(Row, Col).Text = etR.yCode

                    Col = .Columns("약수가명칭").Index
                    .Cells(Row, Col).Text = etR.ysMyung

                    Col = .Columns("입원형식").Index
                    .Cells(Row, Col).Text = etR.Jabo

                    Col = .Columns("입원과목").Index
                    .Cells(Row, Col).Text = etR.Kwamok

                    Col = .Columns("특정기호").Index
                    .Cells(Row, Col).Text = etR.itVcode

                    Col = .Columns("상해").Index
                    .Cells(Row, Col).Text = etR.itSanghae

                    ' Codes 73, 31, 150 and 201 leave the 제외 cell editable; every other code locks
                    ' it. sprError_CellClick reads this locked state to decide which menu items to
                    ' enable.
                    Select Case etR.errorCode
                        Case "73", "31", "150", "201"
                        Case Else
                            Col = .Columns("제외").Index
                            .Cells(Row, Col).Locked = True
                    End Select


                    .Rows(Row).Height = .GetPreferredRowHeight(Row, True)
                    With txtErrorCount
                        ' With late binding, the text and the number are added numerically, so the
                        ' counter goes up by one for each row.
                        .Text = .Text + 1
                    End With
                Next
            End With

            ' Adds thousands separators, so a count of 1234 becomes "1,234".
            txtErrorCount.Text = Format(Val(txtErrorCount.Text), "#,###")

            Return (True)
        Catch ex As Exception
            ErrLog2(ex.Message, True)
            Return (False)
        End Try

    End Function
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub frmCheckErrorList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposing here also ends the form used by cmdStart, which calls Close before handing its
        ' collected data to _frmCheck.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the current conditions again and stops with a message if any of them differs from
    ''' those the list was loaded with. Yh, saup and weibgu are compared trimmed; the others are
    ''' compared case-insensitively. It then adopts those conditions, collects the ticked rows
    ''' without duplicate keys, closes the form, and calls checkStart only if at least one record
    ''' was collected.
    ''' </summary>
    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Dim checkER() As clsCalculateStructure.checkSubjectListRecord = Nothing
        Dim count As Integer = 0
        Dim etR As errorTableRecord
        Dim cPos As Integer = 0
        Dim seenKeys As New System.Collections.Generic.HashSet(Of String)
        Dim deB As New DBEntri


        If _frmChungGu.Jogun(deB) = False Then
            Exit Sub
        End If

        If Trim(deB.dbYh) <> Trim(deR.dbYh) Or Trim(deB.dbSaup) <> Trim(deR.dbSaup) Or Trim(deB.dbWeibgu) <> Trim(deR.dbWeibgu) Or _
            UCase(deB.dbGubun) <> UCase(deR.dbGubun) Or UCase(deB.dbYm) <> UCase(deR.dbYm) Or UCase(deB.dbChasu) <> UCase(deR.dbChasu) Or UCase(deB.dbWeek) <> UCase(deR.dbWeek) Then
            Msg("청구검색시와 선택값이 변경되었습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        deR = deB
        With deR
            .dbNotJuminCheck = False
            If _frmChungGu.chkNotJumin.Checked = True Then
                .dbNotJuminCheck = True
            End If

            .dbDeleteCheck = False
            If _frmChungGu.chkDelete.Checked = True Then
                .dbDeleteCheck = True
            End If

            .dbNotDuplicateCheck = False
            If _frmChungGu.chkNotDuplicate.Checked = True Then
                .dbNotDuplicateCheck = True
            End If

            .dbNotSkCheck = False
            If _frmChungGu.chkNotSk.Checked = True Then
                .dbNotSkCheck = True
            End If

            .dbNotEndCheck = False
            If _frmChungGu.chkNotEnd.Checked = True Then
                .dbNotEndCheck = True
            End If

            .dbNotCareAdmissionCheck = False
            If _frmChungGu.chkNotCareAdmission.Checked = True Then
                .dbNotCareAdmissionCheck = True
            End If

            ' 1 when the selected value of the type combo is "1"; 0 for any other value.
            .dbChunggu = IIf(_frmChungGu.cmbChungYuhyung.SelectedValue = "1", 1, 0)
        End With
        Me.Visible = False

        checkER = Nothing
        ' Slot 0 is created but never filled, so collected records start at index 1. This is why a
        ' UBound below 1 means that nothing was ticked.
        ReDim Preserve checkER(0)

        cPos = UBound(checkER)

        With sprError.ActiveSheet

            For count = 0 To .RowCount - 1
                Application.DoEvents()
                ' Column 0 holds the tick. A row is skipped only when its value compares equal to
                ' False.
                If Not (.Cells(count, 0).Value = False) Then
                    etR = spreadToStructure(count)

                    ' A row whose key was already collected from any earlier row is merged.
                    If seenKeys.Add(Trim(etR.Key)) Then
                        ' A new key grows the array by one and stores the record at the new last
                        ' index.
                        cPos = cPos + 1
                        ReDim Preserve checkER(cPos)


                        checkER(cPos) = cclRecordSetting(etR)
                    End If
                End If

            Next

        End With
        Me.Close()

        If UBound(checkER) < 1 Then
            Exit Sub
        End If
        _frmCheck.checkStart(deR, checkER)

    End Sub
    ''' <summary>
    ''' Admission rows (weibgu "1") copy the admission fields and use the claim start and end as
    ''' Symd and Eymd; itSanghae is kept only when Jabo is "3". For other rows, type "08" uses the
    ''' claim range, and every other type uses the treatment date for both ends. For example, type
    ''' "01" with Ymd 12345678 gives Symd = Eymd = 12345678.
    ''' </summary>
    Private Function cclRecordSetting(ByVal etR As errorTableRecord) As clsCalculateStructure.checkSubjectListRecord
        Dim cclR As New clsCalculateStructure.checkSubjectListRecord

        cclR.Initialize()

        cclR.Chart = etR.Chart
        cclR.Suname = etR.Suname
        cclR.Ymd = etR.Ymd
        cclR.Weibgu = etR.Weibgu
        cclR.Yuhyung = etR.Yuhyung

        If Trim(cclR.Weibgu) = "1" Then
            cclR.Ibymd = etR.Ibymd
            cclR.Startymd = etR.Startymd
            cclR.Endymd = etR.Endymd
            cclR.Jabo = etR.Jabo
            cclR.Kwamok = etR.Kwamok
            cclR.itVcode = etR.itVcode

            cclR.Symd = cclR.Startymd
            cclR.Eymd = cclR.Endymd

            If Trim(cclR.Jabo) = "3" Then
                '정신과인경우
                cclR.itSanghae = etR.itSanghae
            End If
        Else
            cclR.Startymd = etR.Startymd
            cclR.Endymd = etR.Endymd

            If Trim(cclR.Yuhyung) = "08" Then
                cclR.Symd = etR.Startymd
                cclR.Eymd = etR.Endymd
            Else
                cclR.Symd = etR.Ymd
                cclR.Eymd = etR.Ymd
            End If
        End If

        ' Both flags start at "0" for every record handed to the check.
        cclR.simsaEnd = "0"

        cclR.checkEnd = "0"
        cclR.Saup = etR.Saup

        Return (cclR)
    End Function

    ''' <summary>
    ''' Prints the grid with a title that depends on the current mode, followed by a line of search
    ''' conditions. The strings embed Spread header codes for font, alignment, page number and line
    ''' breaks.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim titleFont As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim sFont As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
        Dim pSysDate As String
        Dim pWeibgu As String
        Dim pYm As String
        Dim pSaup As String
        Dim pChasu As String
        Dim pYuhyung As String
        Dim Specification As String
        Dim pTitle As String
        Dim pWeek As String
        Dim errorName As String = ""

        Select Case UCase(errorIndex)
            Case "B", "C", "D"
                If optJaeryo.Checked = True Then
                    errorName = "치료재료 확인리스트"
                ElseIf optWhakin.Checked = True Then
                    errorName = "확인코드 확인리스트"
                Else
                    errorName = "준용코드"
                End If

            Case Else
                errorName = "에러리스트"
        End Select

        '실제 출력시 출력해야할 내용
        pSysDate = Format(Date.Today, "yyyy-MM-dd")
        pYm = Format(myVal(deR.dbYm), "0000-00")
        pWeibgu = "입원"
        ' Weibgu "2" selects 외래; every other value is printed as 입원.
        If Trim(deR.dbWeibgu) = "2" Then
            pWeibgu = "외래"
        End If
        pSaup = Trim(txtSaup.Text)
        pChasu = Trim(txtChasu.Text)
        pYuhyung = Trim(txtYuhyung.Text)
        pWeek = Trim(txtWeek.Text)

        pTitle = titleFont & "/c" & titleFont & "/f1( " & pWeibgu & " )  " & errorName & "/n/n"

        Specification = sFont & "/l" & sFont & "/f2출력일자 : " & pSysDate & _
                        "   사업자 : " & pSaup & "   청구년월 : " & pYm & _
                        "   청구차수 : " & pChasu & "   외래/입원 : " & pWeibgu & _
                        "   청구단위 : " & pWeek & _
                        "   청구유형 : " & pYuhyung & _
                        "/r" & sFont & "Page: /p///pc/n"


        With sprError.ActiveSheet
            ' An empty grid only shows a message; nothing is sent to the printer.
            If .RowCount = 0 Then
                Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            Dim smartRules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' Lets the sheet shrink from full size down to 0.4 in steps of 0.01, so that it fits
            ' one page wide across up to 1000 pages tall.
            smartRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.4F, 0.01F))

            .PrintInfo.SmartPrintRules = smartRules
            .PrintInfo.SmartPrintRules = smartRules
            .PrintInfo.SmartPrintPagesWide = 1
            .PrintInfo.SmartPrintPagesTall = 1000

            .PrintInfo.UseSmartPrint = True

            .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
            .PrintInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show

            .PrintInfo.ShowBorder = True
            .PrintInfo.ShowColor = True
            .PrintInfo.ShowShadows = False

            .PrintInfo.UseMax = True
            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 40
            .PrintInfo.Margin.Bottom = 10

            .PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.All

            .PrintInfo.Header = pTitle & Specification

            sprError.PrintSheet(0)
            Application.DoEvents()

        End With

    End Sub
    ''' <summary>
    ''' Reverses the fill: text is trimmed and dates lose their dashes. Saup comes from deR rather
    ''' than from the grid. Every lookup depends on the column names matching those used in
    ''' errorListLoad.
    ''' </summary>
    Private Function spreadToStructure(ByVal Row As Integer) As errorTableRecord
        Dim etR As New errorTableRecord
        Dim c As Integer

        etR.Initialize()

        With sprError.ActiveSheet

            c = .Columns("차트번호").Index
            etR.Chart = Trim(.Cells(Row, c).Text)

            c = .Columns("유형").Index
            etR.Yuhyung = Trim(.Cells(Row, c).Text)

            c = .Columns("수진자명").Index
            etR.Suname = Trim(.Cells(Row, c).Text)

            c = .Columns("외/입").Index
            etR.Weibgu = Trim(.Cells(Row, c).Text)

            c = .Columns("진료일자").Index
            etR.Ymd = Replace(.Cells(Row, c).Text, "-", "")

            c = .Columns("입원일자").Index
            etR.Ibymd = Replace(.Cells(Row, c).Text, "-", "")

            c = .Columns("청구시작일").Index
            etR.Startymd = Replace(.Cells(Row, c).Text, "-", "")

            c = .Columns("청구종료일").Index
            etR.Endymd = Replace(.Cells(Row, c).Text, "-", "")

            c = .Columns("에러코드").Index
            etR.errorCode = Trim(.Cells(Row, c).Text)

            c = .Columns("에러내용").Index
            etR.errorName = Trim(.Cells(Row, c).Text)

            c = .Columns("약수가코드").Index
            etR.ysCode = Trim(.Cells(Row, c).Text)

            c = .Columns("전산코드").Index
            etR.yCode = Trim(.Cells(Row, c).Text)

            c = .Columns("약수가명칭").Index
            etR.ysMyung = Trim(.Cells(Row, c).Text)

            c = .Columns("입원형식").Index
            etR.Jabo = Trim(.Cells(Row, c).Text)

            c = .Columns("입원과목").Index
            etR.Kwamok = Trim(.Cells(Row, c).Text)

            c = .Columns("특정기호").Index
            etR.itVcode = Trim(.Cells(Row, c).Text)

            c = .Columns("상해").Index
            etR.itSanghae = Trim(.Cells(Row, c).Text)
        End With

        etR.Saup = deR.dbSaup

        ' The key joins its fields without separators. Admission rows add the admission date,
        ' Jabo, Kwamok, itVcode and itSanghae; other rows use the treatment date. Rows whose keys
        ' match exactly are treated as one case in cmdStart.
        If Trim(etR.Weibgu) = "1" Then
            etR.Key = etR.Chart & etR.Yuhyung & etR.Ibymd & etR.Startymd & etR.Endymd & etR.Jabo & etR.Kwamok & etR.itVcode & etR.itSanghae
        Else
            etR.Key = etR.Chart & etR.Yuhyung & etR.Ymd & etR.Startymd & etR.Endymd
        End If

        Return (etR)
    End Function
    ''' <summary>
    ''' Header clicks and rows with an empty chart are ignored. Otherwise the default double-click
    ''' action is cancelled and the row is passed to errorHandle.
    ''' </summary>
    Private Sub sprError_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprError.CellDoubleClick
        Dim etR As New errorTableRecord

        If e.ColumnHeader = True Then
            Exit Sub
        End If

        With sprError.ActiveSheet

            etR.Initialize()
            etR = spreadToStructure(e.Row)

            If Trim(etR.Chart) = "" Then
                Exit Sub
            End If

            e.Cancel = True

            errorHandle(etR)
        End With
    End Sub

    ''' <summary>
    ''' Each of the three options reloads the list with the index it stands for.
    ''' </summary>
    Private Sub optJaeryo_Click(sender As Object, e As EventArgs) Handles optWhakin.Click, optJaeryo.Click, optJunyong.Click
        listLoad()
    End Sub
    ''' <summary>
    ''' Dc is "1" when isDc is True, otherwise "0". ysCode and ysName are copied only for code
    ''' "150", which matches how exceptionInserts groups that code.
    ''' </summary>
    Private Function eelRecordSetting(ByVal etR As errorTableRecord, ByVal isDc As Boolean) As exErrorListRecord
        Dim eelR As New exErrorListRecord

        eelR.Initialize()

        eelR.Chart = etR.Chart
        eelR.Yuhyung = etR.Yuhyung
        eelR.Suname = etR.Suname
        eelR.errorCode = etR.errorCode
        eelR.errorName = etR.errorName
        eelR.Dc = IIf(isDc = True, "1", "0")
        eelR.inUser = cUsrR.ID

        Select Case etR.errorCode
            Case "150"
                eelR.ysCode = etR.ysCode
                eelR.ysName = etR.ysMyung

        End Select

        Return (eelR)
    End Function
    Private Sub sprError_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprError.ButtonClicked
        Dim Col As Integer
        Dim isChecked As Boolean = False

        With sprError.ActiveSheet
            Col = .Columns("제외").Index

            If e.Column = Col Then
                ' A cell value of True gives isDc False; any other value gives True.
                isChecked = IIf(.Cells(e.Row, Col).Value = True, False, True)

                oneExceptionInsert(e.Row, isChecked)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes an exception record for this one row only, stamped with the current user.
    ''' </summary>
    Private Sub oneExceptionInsert(ByVal Row As Integer, ByVal isDc As Boolean)
        Dim etR As errorTableRecord = spreadToStructure(Row)

        eelTableInsert(eelRecordSetting(etR, isDc), cUsrR.ID)
    End Sub

    Private Sub sprError_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprError.CellClick
        Dim Col As Integer

        If e.ColumnHeader = True Then
            Exit Sub
        End If


        ' The row is stored before the menu opens, because the menu handler has no row argument of
        ' its own.
        If e.Button = MouseButtons.Right Then
            menuRow = e.Row
            With sprError.ActiveSheet
                Col = .Columns("제외").Index
                ' A locked 제외 cell offers only the cancel item; any other row offers both
                ' items.
                If .Cells(e.Row, Col).Locked = True Then
                    mnuExceptionCancel.Enabled = True
                    mnuException.Enabled = False
                Else
                    mnuException.Enabled = True
                    mnuExceptionCancel.Enabled = True
                End If
            End With

            ctmsMenu.Show(Cursor.Position) '마우스포인터위치에 메뉴표시
        End If

    End Sub
    ''' <summary>
    ''' Both menu items share this handler and are told apart by the sender's name. mnuException
    ''' passes isDc False, and mnuExceptionCancel passes True.
    ''' </summary>
    Private Sub mnuException_Click(sender As Object, e As EventArgs) Handles mnuExceptionCancel.Click, mnuException.Click
        Dim isDc As Boolean = False
        Dim etR As errorTableRecord
        Dim activeRow As Integer
        Dim X As String

        X = Trim(sender.Name)

        Select Case X
            Case "mnuException"
                isDc = False
            Case "mnuExceptionCancel"
                isDc = True
        End Select

        ' This uses the row that was right-clicked to open the menu.
        activeRow = menuRow

        etR = spreadToStructure(activeRow)

        exceptionInserts(etR, isDc)
    End Sub
    ''' <summary>
    ''' Applies the choice to every grid row with the same error code, compared case-insensitively,
    ''' including the clicked row itself. For code "150" the ysCode is part of the match. For
    ''' example, 150 with ysCode "X1" gives "150X1", so only rows with that same pair match, while a
    ''' code 73 row matches all code 73 rows.
    ''' </summary>
    Private Sub exceptionInserts(ByVal oetR As errorTableRecord, ByVal isDc As Boolean)
        Dim etR As New errorTableRecord
        Dim oErCode As String, tErCode As String

        Select Case oetR.errorCode
            Case "150"
                oErCode = oetR.errorCode & oetR.ysCode
            Case Else
                oErCode = oetR.errorCode
        End Select

        With sprError.ActiveSheet
            ' Scans up to the last row that holds data and writes one record per matching row.
            For Row As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                etR = spreadToStructure(Row)

                Select Case etR.errorCode
                    Case "150"
                        tErCode = etR.errorCode & etR.ysCode
                    Case Else
                        tErCode = etR.errorCode

                End Select

                If UCase(oErCode) = UCase(tErCode) Then
                    oneExceptionInsert(Row, isDc)
                End If

            Next

        End With
    End Sub
End Class
