' Edits a cost-computation notice, stored as one header row in c1001 and numbered detail lines in
' c1002, both keyed by an application number made of today's yyyyMMdd plus a four-digit sequence.
' Lines go into sprLineList either by typing or by double-clicking a code in sprYsList; YsSeek
' looks that code up in ys/yj, or in hys/hyj when the second sheet is active. costSave checks each
' line through spreadRead, replaces the header, deletes and re-inserts every detail line, then
' calls Clear, which assigns the next free number. costLoad reverses this when a row in
' sprJaeryoList is double-clicked. Load only fills the combos and sets FormloadChk, so the first
' Clear and YsLoad happen in firstSetting, and Seosik must be set before either of them runs.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModels
Imports cspModComSpread
Imports cspModComRecord
Public Class frmEDICostComputation
    ''' <summary>
    ''' Header values for one notice; ChongGunsu is the line count that costSave derives from the
    ''' grid.
    ''' </summary>
    Private Structure C1001Record
        Dim Version As String
        Dim sinNum As String
        Dim sNum As String
        Dim Yoyangnum As String
        Dim DamdangName As String
        Dim ChongGunsu As Integer
    End Structure
    ''' <summary>
    ''' One detail line as read by spreadRead; sinNum and julNum stay empty until costSave fills
    ''' them just before the insert.
    ''' </summary>
    Private Structure C1002Record
        Dim sinNum As String
        Dim julNum As Integer
        Dim codeGubun As String
        Dim jinryoGubun As String
        Dim ysCode As String
        Dim yCode As String
        Dim Bunryu As String
        Dim Danga As Double
        Dim Ymd As String
        Dim attachFile As String
        Dim Chamgo As String
    End Structure
    ''' <summary>
    ''' Form number used as the c1001_snum filter in listLoad, costDelete and costLoad, and passed
    ''' to frmSend; costSave instead validates txtSeosikNO, which firstSetting copies from this
    ''' field.
    ''' </summary>
    Friend Seosik As String
    ''' <summary>
    ''' Becomes True only at the end of Load, so the SelectedIndexChanged raised by setting
    ''' cmbSaup.SelectedIndex = 0 during Load does not run Clear before firstSetting.
    ''' </summary>
    Private FormloadChk As Boolean

    Public Sub New()
        InitializeComponent()
        ' Creates the three tables before Load runs its first query.
        TableCreate(myCon, "", WSREC.DBDir, "c1001")
        TableCreate(myCon, "", WSREC.DBDir, "c1002")
        TableCreate(myCon, "", WSREC.DBDir, "c1003")
    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string before escaping; every quoted text value in this form's
    ''' SQL passes through here, while numbers such as ChongGunsu and Danga are concatenated
    ''' directly.
    ''' </summary>
    Private Function SqlText(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private Sub frmEDICostComputation_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frmEDICostComputation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modComSpread.SpreadSetCursor(Me)
        Dim DT1 As DataTable
        Dim SgSql As String
        ' Each site number becomes a combo item such as "01 사업자"; Clear and costMake later take
        ' the first two characters back out, so site codes are expected to be two characters long.
        SgSql = " SELECT DISTINCT doctor_saup FROM doctor "
        SgSql += " ORDER BY doctor_saup ASC "
        DT1 = My_SELECT(myCon, SgSql, WSREC.DBDir)
        ' Leaving here also skips the cell-type setup below and leaves FormloadChk False, so the
        ' site-change and sheet-change handlers then do nothing.
        If DT1.Rows.Count = 0 Then
            DT1 = Nothing
            Exit Sub
        End If
        For Each DR As DataRow In DT1.Rows
            cmbSaup.Items.Add(DR!doctor_saup & " 사업자")
        Next
        DT1 = Nothing
        If cmbSaup.Items.Count > 0 Then
            cmbSaup.SelectedIndex = 0
        End If
        ' With only one site there is nothing to choose, so the combo is locked.
        If cmbSaup.Items.Count = 1 Then
            cmbSaup.Enabled = False
        End If
        Dim lineCtype As New ComboBoxCellType
        ' Editable lets users type a value that is not in the list; spreadRead still keeps only
        ' the first character.
        lineCtype.Editable = True
        lineCtype.ListWidth = 280
        lineCtype.Items = New String() _
            {
            "A 수가",
            "B 행위-신의료기술등 급여 결정신청건",
            "C 치료재료-신의료기술등 급여 결정신청건"
            }

        sprLineList.Sheets(0).Columns(0).CellType = lineCtype

        Dim jinryoCtype As New ComboBoxCellType
        jinryoCtype.Editable = True
        jinryoCtype.ListWidth = 50
        ' spreadRead also accepts "9", which is not offered here but can be typed because the cell
        ' is editable.
        jinryoCtype.Items = New String() _
            {
            "1 의과",
            "2 한방"
            }
        sprLineList.Sheets(0).Columns(1).CellType = jinryoCtype

        Dim attachFileCtype As New ComboBoxCellType
        attachFileCtype.Editable = True
        attachFileCtype.ListWidth = 50
        ' spreadRead stores anything not starting with Y as "N", so an empty cell is saved as "N".
        attachFileCtype.Items = New String() _
            {
            "N 없음",
            "Y 있음"
            }
        sprLineList.Sheets(0).Columns(7).CellType = attachFileCtype
        FormloadChk = True
    End Sub
    ''' <summary>
    ''' When HanbangYn is set, a clone of the first sheet is added, and sheet index 1 then switches
    ''' YsLoad and YsSeek to the hys/hyj tables. Clear then prepares a blank notice, and YsLoad(1)
    ''' with no seek code lists every eligible code.
    ''' </summary>
    Friend Sub firstSetting()
        Dim wTitle As String
        wTitle = "비용산정 통보서"
        txtSeosikNO.Text = Seosik
        If WSREC.HanbangYn Then
            With sprYsList
                Dim sh As SheetView
                sh = .Sheets(0).Clone()
                sh.SheetName = "한방"
                .Sheets.Add(sh)
            End With
        End If
        Clear()
        YsLoad(1)
        Me.Text = wTitle
        pnlTop.Text = " " & wTitle

    End Sub
    Private Sub Clear()
        Dim wSaup As String
        ' An empty or non-numeric site falls back to "01", and that value indexes WKSREC for the
        ' provider code and the contact name.
        wSaup = Strings.Left(cmbSaup.Text, 2)
        If Not IsNumeric(wSaup) Then
            wSaup = "01"
        End If
        txtYoyangkiho.Text = WKSREC(CInt(wSaup)).Yoyangno
        txtDamdang.Text = WKSREC(CInt(wSaup)).ChungName
        txtSinNO.Text = MaxSinNumber()
        txtGunsu.Text = 0
        ' Setting RowCount to zero first discards every cell value; the grid is then rebuilt with
        ' a fixed 500 empty rows for entry.
        sprLineList.Sheets(0).RowCount = 0
        sprLineList.Sheets(0).RowCount = 500
        listLoad()
    End Sub
    ''' <summary>
    ''' Returns today's yyyyMMdd followed by a four-digit sequence. For example, if today's highest
    ''' number is D0007 (D being today's yyyyMMdd), it returns D0008. IFNULL turns "no rows today"
    ''' into 0, which takes the "0001" branch.
    ''' </summary>
    Private Function MaxSinNumber() As String
        Dim wYmd As String
        Dim SgSql As String
        Dim DT1 As DataTable
        wYmd = Format(DateTime.Now, "yyyyMMdd")
        SgSql = " SELECT IFNULL(MAX(c1001_sinnum), 0) AS maxsinnum FROM c1001 "
        SgSql &= " WHERE LEFT(c1001_sinnum, 8) = '" & wYmd & "' "
        DT1 = My_SELECT(myCon, SgSql, WSREC.DBDir)
        If DT1.Rows.Count = 0 Then
            MaxSinNumber = wYmd & "0001"
        Else
            With DT1.Rows(0)
                If Val(Trim(.Item("maxsinnum") & "")) < 1 Then
                    MaxSinNumber = wYmd & "0001"
                Else
                    ' The string is read as a number and incremented; because the date part starts
                    ' with a nonzero digit, the result still has twelve digits and needs no
                    ' padding.
                    MaxSinNumber = myVal(.Item("maxsinnum") & "") + 1
                End If
            End With
        End If
        DT1 = Nothing

    End Function
    ''' <summary>
    ''' Lists the saved notices for this form number and provider code, newest first; an empty
    ''' provider code returns early and leaves the previous list on screen.
    ''' </summary>
    Private Sub listLoad()
        Dim wYoykiho As String
        wYoykiho = Trim(txtYoyangkiho.Text)
        If wYoykiho = "" Then Exit Sub
        sprJaeryoList.Sheets(0).RowCount = 0
        Dim SgSql As String
        SgSql = " SELECT c1001_yoyangnum, c1001_sinnum, c1001_chonggunsu FROM c1001 "
        SgSql &= " WHERE c1001_snum = '" & SqlText(Seosik) & "' "
        SgSql &= " AND c1001_yoyangnum = '" & SqlText(wYoykiho) & "' "
        SgSql += " ORDER BY c1001_sinnum DESC "
        Dim DT1 As DataTable
        DT1 = My_SELECT(myCon, SgSql, WSREC.DBDir)
        If DT1.Rows.Count = 0 Then
            DT1 = Nothing
            Exit Sub
        End If
        Dim Row As Integer
        With sprJaeryoList.Sheets(0)
            .RowCount = DT1.Rows.Count
            For Each DR As DataRow In DT1.Rows
                .Cells(Row, 0).Value = Trim(DR("c1001_yoyangnum") & "")
                .Cells(Row, 1).Value = Trim(DR("c1001_sinnum") & "")
                .Cells(Row, 2).Value = DR("c1001_chonggunsu")
                Row += 1
            Next
        End With
        DT1 = Nothing
    End Sub

    ''' <summary>
    ''' SeekIndex chooses the filter and sort order: 1 means codes at or after SeekCode, 2 means
    ''' ycode at or after SeekCode, and 3 means the name contains SeekCode. Any other value sorts by
    ''' code with no filter, and this form itself only calls it with 1.
    ''' </summary>
    Private Sub YsLoad(SeekIndex As Integer, Optional SeekCode As String = "")
        Dim SgSql As String
        sprYsList.ActiveSheet.RowCount = 0
        '1. 약품 1, 2. 초음파자료 2, 3 한약재 3
        SgSql = " SELECT y.ys_code, j.ys_hcode, j.jk_ycode, j.jk_kormyung, y.ys_danwi, j.jk_bodanga, y.ys_gmcode, j.jk_bogu "
        ' The active sheet decides which table pair is read: sheet 0 uses ys/yj, any other sheet
        ' uses hys/hyj.
        SgSql &= " FROM " & If(sprYsList.ActiveSheetIndex = 0, " ys y, yj j ", " hys y, hyj j ")
        SgSql &= " WHERE y.ys_code = j.ys_code "
        SgSql &= " AND y.ys_yakgu IN ( '1', '8' ) "
        SgSql &= " AND LEFT(y.ys_code, 3) <> 'ZZZ' "
        ' Each table pair has its eligibility flag at a different position in ys_etc3: position 3
        ' for the second sheet and position 9 for the first. YsSeek applies the same rule.
        If sprYsList.ActiveSheetIndex <> 0 Then
            SgSql &= " AND MID(y.ys_etc3, 3, 1) = '1' "
        Else
            SgSql &= " AND MID(y.ys_etc3, 9, 1) = '1' "
        End If
        Select Case SeekIndex
            Case 1
                If Trim(SeekCode) <> "" Then
                    SgSql &= " AND y.ys_code >= '" & SqlText(SeekCode) & "' "
                End If
                SgSql &= " ORDER BY y.ys_code ASC "
            Case 2
                If Trim(SeekCode) <> "" Then
                    SgSql &= " AND j.jk_ycode >= '" & SqlText(SeekCode) & "' "
                End If
                SgSql &= " ORDER BY j.jk_ycode ASC "
            Case 3
                If Trim(SeekCode) <> "" Then
                    SgSql &= " AND j.jk_kormyung LIKE '%" & SqlText(SeekCode) & "%' "
                End If
                SgSql &= " ORDER BY j.jk_kormyung ASC "
            Case Else
                SgSql &= " ORDER BY y.ys_code ASC "
        End Select
        Dim DT1 As DataTable
        DT1 = My_SELECT(myCon, SgSql, WSREC.DBDir)
        ' No match leaves the sheet with zero rows, because RowCount was already cleared above.
        If DT1.Rows.Count = 0 Then
            DT1 = Nothing
            Exit Sub
        End If
        Dim Dan As Single
        Dim Row As Integer
        With sprYsList.ActiveSheet
            .RowCount = DT1.Rows.Count
            For Each DR As DataRow In DT1.Rows
                ' A non-numeric price becomes 0, and the "#,###" format renders 0 as an empty
                ' string, so such rows show a blank price cell.
                If IsNumeric(Trim(DR("jk_bodanga") & "")) Then
                    Dan = DR("jk_bodanga") & ""
                Else
                    Dan = 0
                End If
                .Cells(Row, 0).Value = Trim(DR("ys_code") & "")
                .Cells(Row, 1).Value = Trim(DR("jk_ycode") & "")
                .Cells(Row, 2).Value = Trim(DR("jk_kormyung") & "")
                .Cells(Row, 4).Value = Trim(DR("ys_danwi") & "")
                .Cells(Row, 5).Value = Format(Dan, "#,###")
                .Cells(Row, 6).Value = Trim(DR("ys_gmcode") & "")
                .Cells(Row, 7).Value = Trim(DR("ys_hcode") & "")
                Row += 1
            Next
        End With
        DT1 = Nothing

    End Sub

    Private Sub cmbSaup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSaup.SelectedIndexChanged
        ' Reacts only once Load has finished.
        If FormloadChk Then
            Clear()
            listLoad()
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        With sprLineList.Sheets(0)
            If .RowCount = 0 Then
                modCommon.Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            ' The text uses Spread print-header codes: /fn, /fz and /fb set the font, /f1 and /f2
            ' select a defined font, /l, /c and /r align text, /p and /pc give the page number and
            ' page count, and /n starts a new line.
            Dim WRITEFONT1 As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
            Dim BF As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
            Dim wstr1, wstr2 As String
            wstr1 = WRITEFONT1 & "/c" & WRITEFONT1 & "/f1" & pnlTop.Text
            wstr2 = "/l" & BF & "/f2사 업 자  : " & Trim(cmbSaup.Text) & Space(11) & "서식번호: " & txtSeosikNO.Text _
                & "/c" & BF & "요양기호: " & txtYoyangkiho.Text & Space(11) & "담당자: " & txtDamdang.Text _
                & "/r" & BF & "총건수: " & txtGunsu.Text
            Dim wstr3 As String
            wstr3 = "/l" & BF & "/f2신청번호: " & txtSinNO.Text & "/r" & BF & "Page: /p///pc/n"
            Dim rules As New SmartPrintRulesCollection
            ' Shrinks the output from 100% down to 40% in steps of 0.01 until the sheet fits one
            ' page wide.
            rules.Add(New ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.4F, 0.01F))
            .PrintInfo.SmartPrintRules = rules
            .PrintInfo.SmartPrintRules = rules
            .PrintInfo.SmartPrintPagesWide = 1
            ' Effectively no page limit in height, so long grids flow onto as many pages as they
            ' need.
            .PrintInfo.SmartPrintPagesTall = 1000
            .PrintInfo.UseSmartPrint = True
            .PrintInfo.Orientation = PrintOrientation.Landscape
            .PrintInfo.Centering = Centering.Horizontal
            .PrintInfo.ShowBorder = True
            .PrintInfo.ShowColor = True
            .PrintInfo.ShowShadows = False
            .PrintInfo.UseMax = True
            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 40
            .PrintInfo.Margin.Bottom = 10
            .PrintInfo.PrintType = PrintType.All
            .PrintInfo.Header = wstr1 & "/n " & wstr2 & "/n " & wstr3 & "/n "
            sprLineList.PrintSheet(0)
            Application.DoEvents()
        End With
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Clear()
        listLoad()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        costDelete()
        listLoad()
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then deletes the header (restricted to this form number) and every
    ''' detail line with the same application number. Clear then presents a blank notice with the
    ''' next number.
    ''' </summary>
    Private Sub costDelete()
        Dim wSinNum As String
        wSinNum = Trim(txtSinNO.Text)
        If modCommon.Msg(" 신청번호 ( " & wSinNum & " ) 를 삭제하시겠습니까?",
            MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
        Dim SgSql As String
        SgSql = " DELETE FROM c1001 "
        SgSql &= " WHERE c1001_snum = '" & SqlText(Seosik) & "' "
        SgSql &= " AND c1001_sinnum = '" & SqlText(wSinNum) & "' "
        My_EXECUTE(myCon, SgSql, WSREC.DBDir)

        SgSql = " DELETE FROM c1002 "
        SgSql &= " WHERE c1002_sinnum = '" & SqlText(wSinNum) & "' "
        My_EXECUTE(myCon, SgSql, WSREC.DBDir)
        Clear()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        costSave()
        listLoad()
    End Sub
    ''' <summary>
    ''' All checks run before any SQL is sent, and the first failure shows a message and returns
    ''' False with nothing written. On success the header is written, the detail lines are replaced,
    ''' and the form is cleared.
    ''' </summary>
    Private Function costSave() As Boolean
        Dim c1001Data As C1001Record
        Dim c1002Data() As C1002Record
        Dim SgSql As String
        Dim jul As Integer
        Dim i As Integer
        c1001Data.Version = "010"
        c1001Data.sinNum = Trim(txtSinNO.Text)
        If Val(c1001Data.sinNum) < 1 Then
            modCommon.Msg("신청번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        c1001Data.sNum = Trim(txtSeosikNO.Text)
        ' "C100" is the only form number accepted, and the comparison ignores case.
        Select Case UCase(c1001Data.sNum)
            Case "C100"
            Case Else
                modCommon.Msg("서식번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
        End Select
        c1001Data.Yoyangnum = Trim(txtYoyangkiho.Text)
        If Val(c1001Data.Yoyangnum) < 1 Then
            modCommon.Msg("의료기관코드를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        c1001Data.DamdangName = Trim(txtDamdang.Text)
        If Trim(c1001Data.DamdangName) = "" Then
            modCommon.Msg("담당자명을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        ' The count is the last row holding data plus one, so rows 0 to 2 filled gives 3 and an
        ' empty grid gives 0. A blank row in the middle is counted too, and spreadRead then
        ' rejects it.
        c1001Data.ChongGunsu = sprLineList.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        If c1001Data.ChongGunsu < 1 Then
            modCommon.Msg("등록한 구입신고 품목이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        ' Slot 0 is scratch space for each read; valid lines are appended at 1..n, so UBound
        ' equals the number of lines. spreadRead marks a failure by returning an empty ysCode, and
        ' eCol is the column to focus.
        ReDim c1002Data(0)
        Dim eCol As Integer
        With sprLineList.Sheets(0)
            For jul = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                c1002Data(0) = spreadRead(jul, eCol)
                If Trim(c1002Data(0).ysCode) = "" Then
                    .SetActiveCell(jul, eCol)
                    sprLineList.Focus()
                    Return False
                Else
                    i = i + 1
                    ReDim Preserve c1002Data(i)
                    c1002Data(i) = c1002Data(0)
                End If
            Next
        End With

        ' REPLACE INTO overwrites any header with the same key. The DELETE below then removes the
        ' old lines before the new ones are inserted, so lines removed from the grid do not
        ' survive a re-save.
        SgSql = " REPLACE INTO c1001 "
        SgSql &= " ( c1001_version, c1001_sinnum, c1001_snum, c1001_yoyangnum, c1001_damdangname, c1001_chonggunsu )  "
        SgSql &= " VALUES ( "
        SgSql &= " '" & c1001Data.Version & "', '" & SqlText(c1001Data.sinNum) & "', '" & SqlText(c1001Data.sNum) _
            & "', '" & SqlText(c1001Data.Yoyangnum) & "', '" & SqlText(c1001Data.DamdangName) & "', " & c1001Data.ChongGunsu & " ) "
        My_EXECUTE(myCon, SgSql, WSREC.DBDir)

        SgSql = " DELETE FROM c1002 "
        SgSql &= " WHERE c1002_sinnum = '" & SqlText(c1001Data.sinNum) & "' "
        My_EXECUTE(myCon, SgSql, WSREC.DBDir)
        For i = 1 To UBound(c1002Data)
            With c1002Data(i)
                .sinNum = c1001Data.sinNum
                ' Lines are numbered from 1 in grid order, and costListLoad sorts by this number
                ' when reading them back.
                .julNum = i
                SgSql = " REPLACE INTO c1002 "
                SgSql &= " ( c1002_sinnum, c1002_julnum, c1002_codegubun, c1002_jinryogubun, c1002_yscode, c1002_ycode, c1002_bunryu, c1002_danga, c1002_ymd, c1002_attachfile, "
                SgSql &= " c1002_chamgo ) "
                SgSql &= " VALUES ( "
                SgSql &= " '" & SqlText(.sinNum) & "', " & .julNum & ", '" & SqlText(.codeGubun) & "', '" & SqlText(.jinryoGubun) _
                    & "', '" & SqlText(.ysCode) & "', '" & SqlText(.yCode) & "', '" & SqlText(.Bunryu) & "', " & .Danga & ", "
                SgSql &= " '" & SqlText(.Ymd) & "', '" & SqlText(.attachFile) & "', '" & SqlText(.Chamgo) & "' ) "
                My_EXECUTE(myCon, SgSql, WSREC.DBDir)
            End With
        Next
        Clear()
        Return True
    End Function
    ''' <summary>
    ''' Checks columns 0 to 8 in order. At the first bad value it shows a message naming the row
    ''' (1-based), sets eCol to that column, and returns with ysCode emptied. For example, a
    ''' treatment cell of "3 x" gives "3", which fails, so eCol is 1.
    ''' </summary>
    Private Function spreadRead(Row As Integer, ByRef eCol As Integer) As C1002Record
        Dim result As C1002Record
        eCol = 0
        With sprLineList.Sheets(0)
            result.codeGubun = UCase(Strings.Left(.Cells(Row, 0).Value, 1))
            ' Only the first letter is kept, so the combo items must keep their code as the first
            ' character. Only A, B and C pass here.
            Select Case UCase(result.codeGubun)
                Case "A", "B", "C"
                Case Else
                    result.ysCode = ""
                    modCommon.Msg(Row + 1 & "번째줄의 코드 구분이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                    eCol = 0
                    Return result
            End Select
            result.jinryoGubun = UCase(Strings.Left(.Cells(Row, 1).Value, 1))
            Select Case UCase(result.jinryoGubun)
                Case "1", "2", "9"
                Case Else
                    result.ysCode = ""
                    modCommon.Msg(Row + 1 & "번째줄의 진료 구분이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                    eCol = 1
                    Return result
            End Select
            result.ysCode = UCase(.Cells(Row, 2).Value)
            If Trim(result.ysCode) = "" Then
                result.ysCode = ""
                modCommon.Msg(Row + 1 & "번째줄의 코드를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                eCol = 2
                Return result
            End If
            result.yCode = UCase(.Cells(Row, 3).Value)
            If Trim(result.yCode) = "" Then
                result.ysCode = ""
                modCommon.Msg(Row + 1 & "번째줄의 전산코드를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                eCol = 3
                Return result
            End If
            result.Bunryu = GetStr(Trim(.Cells(Row, 4).Value), 0)
            If Trim(result.Bunryu) = "" Then
                result.ysCode = ""
                modCommon.Msg(Row + 1 & "번째줄의 분류(신청)명을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                eCol = 4
                Return result
            End If
            result.Danga = 0
            If IsNumeric(.Cells(Row, 5).Value) Then
                ' Only a non-numeric value or exactly zero is rejected here.
                result.Danga = CDec(.Cells(Row, 5).Value)
            End If
            If result.Danga = 0 Then
                result.ysCode = ""
                modCommon.Msg(Row + 1 & "번째줄의 비용 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                eCol = 5
                Return result
            End If
            ' "yyyy-MM-dd" text loses its dashes and is then re-dashed through the number format
            ' for the IsDate test. An empty cell gives 0, which becomes "0000-00-00" and fails.
            result.Ymd = Replace(.Cells(Row, 6).Value, "-", "")

            If Not IsDate(Format(myVal(result.Ymd), "0000-00-00")) Then
                result.ysCode = ""
                modCommon.Msg(Row + 1 & "번째줄의 적용(신청)일자 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                eCol = 6
                Return result
            End If

            result.attachFile = UCase(Strings.Left(.Cells(Row, 7).Value, 1))
            If Trim(result.attachFile) <> "Y" Then
                result.attachFile = "N"
            End If
            result.Chamgo = GetStr(Trim(.Cells(Row, 8).Value), 0)
        End With
        Return result
    End Function

    Private Sub btnDataCreate_Click(sender As Object, e As EventArgs) Handles btnDataCreate.Click
        costMake()
        listLoad()
    End Sub
    ''' <summary>
    ''' Saves the notice as btnSave does (at least one line and a numeric site first), then has frmSend
    ''' write its C100 files.
    ''' </summary>
    Private Sub costMake()
        With sprLineList.Sheets(0)
            ' -1 means the grid has no data at all.
            If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
                modCommon.Msg("재료생성할 구입신고 품목이 없습니다.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End With
        Dim wSaup As String
        ' The site number is checked here because it is passed on to frmSend as LblSaup.
        wSaup = Strings.Left(cmbSaup.Text, 2)
        If Not IsNumeric(wSaup) Then
            modCommon.Msg("사업자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Read before costSave, whose Clear puts the next number into txtSinNO.
        Dim sinNum As String = Trim(txtSinNO.Text)
        If Not costSave() Then Exit Sub
        ' frmSend writes C100.1/C100.2 for this number, as frmEDIJaeryo does for its notices; C100 goes
        ' to the car-insurance receiver like C060.
        Dim Dform As New frmSend
        ' Splits the twelve-digit number that MaxSinNumber builds: four year digits, two month
        ' digits, two day digits, then the four-digit sequence.
        Dform.txtYear.Text = Strings.Left(sinNum, 4)
        Dform.txtMonth.Text = Mid(sinNum, 5, 2)
        Dform.txtDay.Text = Mid(sinNum, 7, 2)
        Dform.txtNum.Text = Mid(sinNum, 9, 4)
        Dform.LblTbName = Seosik
        Dform.LblSaup = wSaup
        Dform.TxtGm.Text = "10100011"
        Dform.txtBu.Text = "NULL"
        Dform.txtTitle.Text = Trim(pnlTop.Text)
        Dform.StartPosition = FormStartPosition.CenterParent
        Dform.ShowDialog()
        Dform.Dispose()
    End Sub

    ''' <summary>
    ''' Switching sheets reloads the list from the table pair for that sheet.
    ''' </summary>
    Private Sub sprYsList_ActiveSheetChanged(sender As Object, e As EventArgs) Handles sprYsList.ActiveSheetChanged
        If FormloadChk Then
            YsLoad(1)
        End If
    End Sub

    Private Sub sprYsList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprYsList.CellClick
        Dim sh As SheetView = sprYsList.ActiveSheet
        If e.ColumnHeader Then
            ' A right-click on a column header opens SprSearchShow for that column, using the
            ' header text as its label.
            If e.Button = MouseButtons.Right Then
                modCommon.SprSearchShow(sprYsList, sprYsList.ActiveSheetIndex, e.Column, sh.ColumnHeader.Cells(0, e.Column).Text)
            End If
        End If
    End Sub

    Private Sub sprLineList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprLineList.CellClick
        With sprLineList.Sheets(0)
            If .RowCount = 0 Then
                Exit Sub
            End If
            SetActiveCell_RClick(sprLineList, e)

            ' A right-click on a cell (not a header) opens the ctms menu at the mouse position.
            If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader Then
                ctms.Show(System.Windows.Forms.Cursor.Position)
            End If
        End With
    End Sub
    Private Sub 줄삭제_Click(sender As Object, e As EventArgs) Handles 줄삭제.Click
        With sprLineList.Sheets(0)
            ' Removes the active row, then restores the row count to 500 so the grid keeps the
            ' size Clear gives it.
            .RemoveRows(.ActiveRowIndex, 1)
            .RowCount = 500
        End With
    End Sub
    Private Sub sprLineList_KeyDown(sender As Object, e As KeyEventArgs) Handles sprLineList.KeyDown
        ' The Delete key removes the whole active row, not just the cell contents.
        If e.KeyCode = Keys.Delete Then
            줄삭제_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub sprJaeryoList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprJaeryoList.CellDoubleClick
        With sprJaeryoList.Sheets(0)
            Dim wYoykiho As String
            Dim wSinNO As String
            If .RowCount = 0 Then
                Exit Sub
            End If
            ' Uses the provider code and the application number from the clicked row; a blank
            ' number is ignored.
            wYoykiho = Trim(.Cells(.ActiveRowIndex, 0).Value)
            wSinNO = Trim(.Cells(.ActiveRowIndex, 1).Value)
            If Trim(wSinNO) <> "" Then
                costLoad(wYoykiho, wSinNO)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clear runs first, which empties the grid and assigns a new number; if no header matches, the
    ''' form stays in that cleared state. Otherwise the stored values overwrite the fields and the
    ''' lines are reloaded.
    ''' </summary>
    Private Sub costLoad(Yoyangkiho As String, sinNum As String)
        Clear()
        Dim SgSql As String
        SgSql = " SELECT c1001_snum, c1001_damdangname, c1001_chonggunsu FROM c1001 "
        SgSql &= " WHERE c1001_snum = '" & SqlText(Seosik) & "' "
        SgSql &= " AND c1001_yoyangnum = '" & SqlText(Yoyangkiho) & "' "
        SgSql &= " AND c1001_sinnum = '" & SqlText(sinNum) & "' "
        Dim DT1 As DataTable
        DT1 = My_SELECT(myCon, SgSql, WSREC.DBDir)
        If DT1.Rows.Count = 0 Then
            DT1 = Nothing
            Exit Sub
        End If
        Dim DR As DataRow
        DR = DT1.Rows(0)
        DT1 = Nothing
        ' Changing the site text can raise SelectedIndexChanged, which runs Clear; that is why
        ' this comes before the fields and lines are filled in.
        cmbSaup.Text = saupSeek(Yoyangkiho) & " 사업자"
        txtSinNO.Text = Trim(sinNum)
        With DR
            txtYoyangkiho.Text = Trim(Yoyangkiho)
            txtSeosikNO.Text = Trim(.Item("c1001_snum") & "")
            txtDamdang.Text = Trim(.Item("c1001_damdangname") & "")
            txtGunsu.Text = .Item("c1001_chonggunsu")
        End With
        costListLoad(sinNum)
    End Sub
    ''' <summary>
    ''' Finds the site whose setup row '001' holds this provider code, taking the lowest su_kwamok
    ''' above '00'. It returns "01" when no row matches.
    ''' </summary>
    Private Function saupSeek(Yoyangkiho As String) As String
        Dim SgSql As String
        SgSql = " SELECT su_kwamok FROM setup "
        SgSql &= " WHERE su_value = '" & SqlText(Yoyangkiho) & "' "
        SgSql &= " AND su_kwamok > '00' "
        SgSql &= " AND su_no = '001' "
        SgSql += " ORDER BY su_kwamok ASC "
        Dim DT1 As DataTable
        DT1 = My_SELECT(myCon, SgSql, WSREC.DBDir)
        If DT1.Rows.Count = 0 Then
            saupSeek = "01"
        Else
            saupSeek = Trim(DT1.Rows(0).Item("su_kwamok") & "")
        End If
        DT1 = Nothing

    End Function
    ''' <summary>
    ''' Fills the grid from row 0 in julNum order. Codes come back as single characters, which
    ''' spreadRead accepts as they are, and the stored yyyyMMdd date is shown again as yyyy-MM-dd.
    ''' </summary>
    Private Sub costListLoad(sinNum As String)
        Dim SgSql As String
        SgSql = " SELECT c1002_codegubun, c1002_jinryogubun, c1002_yscode, c1002_ycode, c1002_bunryu, c1002_danga, " _
            & " c1002_ymd, c1002_attachfile, c1002_chamgo FROM c1002 "
        SgSql &= " WHERE c1002_sinnum = '" & SqlText(sinNum) & "' "
        SgSql += " ORDER BY c1002_julnum ASC "
        Dim DT1 As DataTable
        DT1 = My_SELECT(myCon, SgSql, WSREC.DBDir)
        If DT1.Rows.Count = 0 Then
            DT1 = Nothing
            Exit Sub
        End If
        Dim Row As Integer
        With sprLineList.Sheets(0)
            For Each DR As DataRow In DT1.Rows
                .Cells(Row, 0).Value = Trim(DR.Item("c1002_codegubun") & "")
                .Cells(Row, 1).Value = Trim(DR.Item("c1002_jinryogubun") & "")
                .Cells(Row, 2).Value = Trim(DR.Item("c1002_yscode") & "")
                .Cells(Row, 3).Value = Trim(DR.Item("c1002_ycode") & "")
                .Cells(Row, 4).Value = Trim(DR.Item("c1002_bunryu") & "")
                .Cells(Row, 5).Value = DR.Item("c1002_danga")
                .Cells(Row, 6).Value = Format(myVal(DR.Item("c1002_ymd") & ""), "0000-00-00")
                .Cells(Row, 7).Value = Trim(DR.Item("c1002_attachfile") & "")
                .Cells(Row, 8).Value = Trim(DR.Item("c1002_chamgo") & "")
                Row += 1
            Next
        End With
        DT1 = Nothing

    End Sub

    Private Sub sprYsList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprYsList.CellDoubleClick
        Dim wCode As String
        Dim Row As Integer
        With sprYsList.ActiveSheet
            wCode = Trim(.Cells(.ActiveRowIndex, 0).Value)
        End With
        With sprLineList.Sheets(0)
            If Trim(wCode) <> "" Then
                ' The looked-up code is placed in the first row after the last row with data, and
                ' focus then moves to the price column.
                Row = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                If YsSeek(wCode, Row) Then
                    .SetActiveCell(Row, 5)
                    sprLineList.Focus()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills row Row from the newest price row dated on or before today. ys_yakgu "8" gives code
    ''' type C and anything else gives A, and the treatment type is always set to "1". If nothing
    ''' matches, it shows a message and returns False without touching the grid.
    ''' </summary>
    Private Function YsSeek(ysCode As String, Row As Integer) As Boolean
        Dim SgSql As String

        SgSql = " SELECT y.ys_code, y.ys_yakgu, LEFT(y.ys_hmcode, 2) AS ys_hcode, j.jk_ycode, j.jk_kormyung, y.ys_danwi, j.jk_bodanga, y.ys_gmcode, j.jk_bogu "
        SgSql &= " FROM " & If(sprYsList.ActiveSheetIndex = 0, " ys y, yj j ", " hys y, hyj j ")
        SgSql &= " WHERE y.ys_code = j.ys_code "
        SgSql &= " AND y.ys_code = '" & SqlText(ysCode) & "' "
        SgSql &= " AND y.ys_yakgu IN ( '1', '8' ) "
        SgSql &= " AND LEFT(y.ys_code, 3) <> 'ZZZ' "
        SgSql &= If(sprYsList.ActiveSheetIndex = 0, " AND MID(y.ys_etc3, 9, 1) = '1' ", " AND MID(y.ys_etc3, 3, 1) = '1' ")
        ' Price rows dated in the future are skipped, and the DESC order makes row 0 the latest
        ' price still in force.
        SgSql &= " AND j.jk_ymd <= '" & Format(DateTime.Now, "yyyyMMdd") & "' "
        SgSql += " ORDER BY j.jk_ymd DESC "
        Dim DT1 As DataTable
        DT1 = My_SELECT(myCon, SgSql, WSREC.DBDir)
        If DT1.Rows.Count = 0 Then
            DT1 = Nothing
            modCommon.Msg(ysCode & "는 등록된 코드가 아니거나 구입신고하는 코드가 아닙니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        Dim DR As DataRow
        DR = DT1.Rows(0)
        DT1 = Nothing
        YsSeek = True
        Dim janga As Double = 0
        If IsNumeric(Trim(DR.Item("jk_bodanga") & "")) Then
            janga = CDec(DR.Item("jk_bodanga") & "")
        End If
        With sprLineList.Sheets(0)
            .Cells(Row, 0).Value = If(Trim(DR.Item("ys_yakgu") & "") = "8", "C", "A")
            .Cells(Row, 1).Value = "1"
            .Cells(Row, 2).Value = Trim(DR.Item("ys_code") & "")
            .Cells(Row, 3).Value = Trim(DR.Item("jk_ycode") & "")
            .Cells(Row, 4).Value = Trim(DR.Item("jk_kormyung") & "")
            .Cells(Row, 5).Value = janga
        End With
    End Function

    Private Sub sprLineList_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprLineList.DialogKey
        Dim wYscode As String
        With sprLineList.Sheets(0)
            ' Enter moves right from columns 0, 1, 5, 6 and 7, and jumps from columns 3 and 4 to
            ' the date column. On column 2 it looks the code up: a miss clears the cell, and a hit
            ' moves to the price. Column 8 is not handled.
            Select Case e.KeyCode
                Case Keys.Enter
                    Select Case .ActiveColumnIndex
                        Case 0, 1, 5, 6, 7
                            .SetActiveCell(.ActiveRowIndex, .ActiveColumnIndex + 1)
                        Case 2
                            wYscode = NumFormat(Trim(.Cells(.ActiveRowIndex, 2).Value))
                            If wYscode = "" Then Exit Sub
                            If Not YsSeek(wYscode, .ActiveRowIndex) Then
                                With sprLineList.Sheets(0)
                                    .Cells(.ActiveRowIndex, 2).Value = ""
                                End With
                            Else
                                .SetActiveCell(.ActiveRowIndex, 5)
                            End If
                        Case 3, 4
                            .SetActiveCell(.ActiveRowIndex, 6)
                    End Select
            End Select
        End With
    End Sub
End Class
