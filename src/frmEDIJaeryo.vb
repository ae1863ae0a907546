' Lets the user compose, save, reload, delete and print a material purchase report of form code
' H060 or C060, held in Seosik, and pass it to the frmSend dialog. A report is one header row in
' h0601 plus numbered item rows in h0602, both keyed by an application number made of today's
' yyyyMMdd and a four-digit serial. The caller sets Seosik and then calls firstSetting, which
' fills the business combo, the code list grid sprYsList and the 500-row entry grid sprLineList.
' Items are picked from sprYsList or typed by code into sprLineList, checked row by row by
' spreadRead and written by jaeryoSave. Saved reports of the chosen business and care code are
' listed in sprJaeryoList, and a double-click there loads one back into the editor.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports FarPoint.Excel
Imports cspModComSpread.modComSpread
Imports cspModCommon.modCommon

Public Class frmEDIJaeryo
    ''' <summary>
    ''' Form code set by the caller before firstSetting. "H060" and "C060" change the code filters,
    ''' the grid combo choices, the allowed row kinds and the title, and jaeryoSave rejects any
    ''' other value.
    ''' </summary>
    Friend Seosik As String

    ''' <summary>
    ''' Set only in Load. Until then the combo and sheet-change handlers do nothing, so selections
    ''' made while firstSetting fills the controls do not start extra reloads.
    ''' </summary>
    Dim FormloadChk As Boolean

    ''' <summary>
    ''' Header values that jaeryoSave checks and writes as one h0601 row. ChongGunsu is the number
    ''' of grid rows up to the last one that holds data.
    ''' </summary>
    Private Structure H0601Record '치료재료(비급여)구입내역신고
        Dim Saup As String             '사업자번호
        Dim sinNum As String           '신청번호
        Dim sNum As String             '서식번호
        Dim Yoyangkiho As String       '요양기호
        Dim DamdangName As String      '담당자명
        Dim ChongGunsu As Integer      '총건수
        Dim Chamgo As String           '참조란
    End Structure

    ''' <summary>
    ''' One entry-grid row, read column by column by spreadRead. sinNum and LineNO are set only when
    ''' jaeryoSave writes the row to h0602.
    ''' </summary>
    Private Structure H0602Record
        Dim sinNum As String           '신청번호
        Dim sinGubun As String         '신고번호
        Dim LineNO As Integer          '행번호
        Dim ysCode As String           '요양코드
        Dim yCode As String            '전산코드
        Dim ysMyung As String          '요양명칭
        Dim Size As String              '재료 규격
        Dim Danwi As String             '재료 단위
        Dim SaupNO As String             '사업자번호
        Dim Sangho As String             '구입기관상호
        Dim sunGubun As String           '선
        Dim Inymd As String              '구입일자
        Dim InCnt As Integer               '구입량
        Dim inKumak As Double            '구입가
        Dim gDanga As Double             '개당단가
        Dim Chamgo As String             '비급여 참조란
    End Structure

    ''' <summary>
    ''' The three report tables are passed to TableCreate before anything else runs, because the
    ''' queries and deletes in this form use them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Call TableCreate(myCon, "", WSREC.DBDir, "h0601")
        Call TableCreate(myCon, "", WSREC.DBDir, "h0602")
        Call TableCreate(myCon, "", WSREC.DBDir, "h0603")
    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing, otherwise the MySQL-escaped text, so user text can be
    ''' placed inside single-quoted SQL literals. Numeric values in the SQL are appended directly
    ''' and do not pass through here.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    Private Sub frmEDIJaeryo_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormloadChk = True
    End Sub

    ''' <summary>
    ''' Adds one combo entry per distinct doctor_saup, such as "01 사업자", and selects the first one.
    ''' Other methods read the business code back as the first two characters of this text. When
    ''' only one business exists, the combo is disabled.
    ''' </summary>
    Private Sub saupComboSet()
        Dim SQL As String = ""
        SQL = " SELECT DISTINCT doctor_saup FROM doctor "
        SQL += " ORDER BY doctor_saup ASC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        For Each dr As DataRow In dt.Rows
            Me.cmbSaup.Items.Add(dr("doctor_saup") & " 사업자")
        Next
        dt = Nothing
        If cmbSaup.Items.Count > 0 Then
            cmbSaup.SelectedIndex = 0
        End If
        If cmbSaup.Items.Count = 1 Then
            cmbSaup.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Column 0 offers the row kind: "A" always, plus "B" for H060 or "C" for C060. Column 8 offers
    ''' blank, "B" or "2". Both lists are editable, and spreadRead keeps only the first character of
    ''' each.
    ''' </summary>
    Private Sub spreadSetting()
        Dim ComboBoxCell1 As New ComboBoxCellType
        ComboBoxCell1.Editable = True
        ComboBoxCell1.ListWidth = 100       ' width of the list
        Dim cElements As New List(Of String)
        cElements.Add("A 치료재료")
        Select Case UCase(Seosik)
            Case "H060"
                cElements.Add("B 원료약")
            Case "C060"
                cElements.Add("C 비급여약제")
        End Select
        ComboBoxCell1.Items = cElements.ToArray    'elements list

        sprLineList.Sheets(0).Columns(0).CellType = ComboBoxCell1

        ComboBoxCell1 = New ComboBoxCellType
        ComboBoxCell1.Editable = True
        ComboBoxCell1.ListWidth = 100       ' width of the list
        ComboBoxCell1.Items = New String() {"", "B 선납품", "2 2년경과계속사용"}    'elements list
        sprLineList.Sheets(0).Columns(8).CellType = ComboBoxCell1

    End Sub
    ''' <summary>
    ''' The order matters. The business combo must be filled before Clear reads it, and the extra
    ''' sheet must exist before Clear may switch sprYsList to index 1. YsLoad(1) then lists every
    ''' code from the start, because no seek text is given.
    ''' </summary>
    Friend Sub firstSetting()
        Call SpreadSetCursor(Me)
        Call saupComboSet()

        Dim ttl As String = ""
        Select Case UCase(Seosik)
            Case "H060"
                ttl = "치료재료(약제)구입내역신고서"
            Case "C060"
                ttl = "치료재료(비급여약제)구입내역신고서"
        End Select

        txtSeosikNO.Text = Seosik

        If WSREC.HanbangYn = True Then
            ' The clone becomes sheet index 1. YsLoad and YsSeek read the hys/hyj/hjk tables
            ' instead of ys/yj/jk when that sheet is active.
            Dim nss As SheetView = sprYsList.Sheets(0).Clone
            nss.SheetName = "한방"
            sprYsList.Sheets.Add(nss)
        End If
        spreadSetting()
        Call Clear()
        Call YsLoad(1)
        Me.Text = ttl
        pnlTop.Text = ttl
    End Sub

    ''' <summary>
    ''' Resets the editor for the selected business and falls back to "01" when the combo text does
    ''' not start with digits. It proposes the next free application number, empties the entry grid,
    ''' picks the code sheet and refreshes the saved-report list.
    ''' </summary>
    Private Sub Clear()
        Dim Saup As String = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
        If Not IsNumeric(Saup) Then Saup = "01"

        txtYoyangkiho.Text = WKSREC(Saup).Yoyangno
        txtDamdang.Text = WKSREC(Saup).ChungName
        txtSinNO.Text = MaxSinNumber(Seosik)
        txtGunsu.Text = 0
        txtChamgo.Text = ""

        ' Setting the row count to 0 discards every cell value. Restoring 500 rows gives an empty
        ' grid of the usual size.
        sprLineList.Sheets(0).RowCount = 0
        sprLineList.Sheets(0).RowCount = 500
        ' A business whose kSetup11 is "Y" uses sheet 1, the cloned one, and any other business
        ' uses sheet 0.
        Dim stype As Integer = If(UCase(WKSREC(Saup).kSetup11) = "Y", 1, 0)
        sprYsList.ActiveSheetIndex = stype
        Call listLoad()
    End Sub

    ''' <summary>
    ''' Finds the highest application number that starts with today's eight digits and adds one.
    ''' IFNULL makes the query return 0 when there is none, so the first number of a day is the date
    ''' followed by 0001.
    ''' </summary>
    Private Function MaxSinNumber(ByVal sSeosik As String) As String
        '신청번호 만들기
        Dim sinNUM As String = Format(System.DateTime.Now, "yyyyMMdd")

        Dim SQL As String = " SELECT IFNULL(MAX(h0601_sinnum), 0) AS maxsinnum FROM h0601 "
        SQL += " WHERE LEFT(h0601_sinnum, 8) = '" & sinNUM & "' "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            MaxSinNumber = sinNUM & "0001"
        Else
            ' For example, if today's highest stored number ends in 0003, the numeric value plus
            ' one ends in 0004 and keeps the twelve digits. Any value below 1 restarts the day at
            ' 0001.
            If myVal(dt.Rows(0)("maxsinnum") & "") < 1 Then
                MaxSinNumber = sinNUM & "0001"
            Else
                MaxSinNumber = myVal(dt.Rows(0)("maxsinnum") & "") + 1
            End If
        End If
        dt = Nothing
    End Function

    ''' <summary>
    ''' Fills the active sheet of sprYsList with codes allowed for the current form. SeekIndex
    ''' chooses the seek and the sort: 1 is code at or after SeekCode, 2 is computer code at or
    ''' after it, 3 is name containing it, and any other value is plain code order. Blank SeekCode
    ''' lists everything in that order.
    ''' </summary>
    Private Sub YsLoad(SeekIndex As Integer, Optional ByVal SeekCode As String = "")
        sprYsList.ActiveSheet.RowCount = 0

        Dim SQL As String = " SELECT y.ys_code, j.ys_hcode, j.jk_ycode, j.jk_kormyung, y.ys_danwi, j.jk_bodanga, y.ys_gmcode, j.jk_bogu "
        ' Sheet 0 reads the ys/yj tables and the cloned sheet reads hys/hyj.
        SQL += " FROM " & If(sprYsList.ActiveSheetIndex = 0, " ys y, yj j ", " hys y, hyj j ")
        SQL += " WHERE y.ys_code = j.ys_code "
        SQL += " AND j.ys_hcode > '02' "
        SQL += " AND LEFT(y.ys_code, 3) <> 'ZZZ' "

        Select Case UCase(Seosik)
            Case "H060"
                SQL += " AND y.ys_yakgu IN ( '4', '8' ) "
            Case "C060"
                SQL += " AND (( y.ys_yakgu = '3' AND j.jk_bogu = '3' ) OR y.ys_yakgu = '8' ) "
        End Select
        SQL += " AND j.jk_bogasan = '1' "

        Select Case SeekIndex
            Case 1
                If Trim(SeekCode) <> "" Then SQL += " AND y.ys_code >= '" & SqlText(SeekCode) & "' "
                SQL += " ORDER BY y.ys_code ASC "
            Case 2
                If Trim(SeekCode) <> "" Then SQL += " AND j.jk_ycode >= '" & SqlText(SeekCode) & "' "
                SQL += " ORDER BY j.jk_ycode ASC "
            Case 3
                If Trim(SeekCode) <> "" Then SQL += " AND j.jk_kormyung LIKE '%" & SqlText(SeekCode) & "%' "
                SQL += " ORDER BY j.jk_kormyung ASC "
            Case Else
                SQL += " ORDER BY y.ys_code ASC "
        End Select

        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        ' When nothing matches, the sheet keeps the zero rows set above.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Dim rowCnt As Integer
        Dim dblDanga As Double
        With sprYsList.ActiveSheet
            .RowCount = dt.Rows.Count
            For Each dr As DataRow In dt.Rows
                dblDanga = 0
                Select Case UCase(Seosik)
                    Case "H060", "C060"
                        If IsNumeric(Trim(dr("jk_bodanga") & "")) Then
                            dblDanga = CDec(dr("jk_bodanga") & "")
                        End If
                End Select

                .Cells(rowCnt, 0).Value = Trim(dr("ys_code") & "")
                .Cells(rowCnt, 1).Value = Trim(dr("jk_ycode") & "")
                .Cells(rowCnt, 2).Value = Trim(dr("jk_kormyung") & "")
                .Cells(rowCnt, 4).Value = Trim(dr("ys_danwi") & "")
                ' The "#,###" pattern adds thousands separators, so 12500 shows as "12,500". A
                ' price of 0, including a non-numeric one, shows as an empty cell.
                .Cells(rowCnt, 5).Value = Format(dblDanga, "#,###")
                .Cells(rowCnt, 6).Value = Trim(dr("ys_gmcode") & "")
                .Cells(rowCnt, 7).Value = Trim(dr("ys_hcode") & "")

                rowCnt += 1
            Next
        End With

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Lists the saved headers for the current business code, care code and form, newest
    ''' application number first. When the care code box is blank, nothing is queried and the old
    ''' list stays. The business code here is taken from the combo text without the "01" fallback.
    ''' </summary>
    Private Sub listLoad()
        Dim Yoyangkiho As String = Trim(txtYoyangkiho.Text)

        If Yoyangkiho <> "" Then
            sprJaeryoList.Sheets(0).RowCount = 0

            Dim Saup As String = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
            Dim SQL As String = " SELECT h0601_saup, h0601_yoyangnum, h0601_sinnum, h0601_chonggunsu, h0601_chamgo FROM h0601
                WHERE h0601_saup = '" & SqlText(Saup) & "' 
                AND h0601_yoyangnum = '" & SqlText(Yoyangkiho) & "' 
                AND h0601_snum = '" & SqlText(Seosik) & "'                 
                ORDER BY h0601_sinnum DESC "
            Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                dt = Nothing
                Exit Sub
            End If

            Dim rowCnt As Integer = 0

            With sprJaeryoList.Sheets(0)
                .RowCount = dt.Rows.Count
                For Each dr As DataRow In dt.Rows
                    .Cells(rowCnt, 0).Value = Trim(dr("h0601_yoyangnum") & "") '요양기호
                    .Cells(rowCnt, 1).Value = Trim(dr("h0601_sinnum") & "") '신청번호
                    .Cells(rowCnt, 2).Value = dr("h0601_chonggunsu") '총건수
                    .Cells(rowCnt, 3).Value = Trim(dr("h0601_chamgo") & "") '참조란

                    rowCnt += 1
                Next

            End With

            dt = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Changing the business resets the editor and the list only after Load. Clear already calls
    ''' listLoad, so the list is loaded twice.
    ''' </summary>
    Private Sub cmbSaup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSaup.SelectedIndexChanged
        If FormloadChk = True Then
            Call Clear()
            Call listLoad()
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Call Clear()
        Call listLoad()
    End Sub

    ''' <summary>
    ''' Deletes the report whose number is in the application number box, after a Yes/No prompt. The
    ''' header delete also matches the form code, but the h0602 and h0603 deletes match the
    ''' application number only.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim Saup As String = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
        If Not IsNumeric(Saup) Then Saup = "01"

        Dim sinNum As String = Trim(txtSinNO.Text)

        If Msg(" 신청번호 ( " & sinNum & " ) 를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        Dim SQL As String = " DELETE FROM h0601 "
        SQL += " WHERE h0601_snum = '" & SqlText(Seosik) & "' "
        SQL += " AND h0601_sinnum = '" & SqlText(sinNum) & "' "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)

        SQL = " DELETE FROM h0602 "
        SQL += " WHERE h0602_sinnum = '" & SqlText(sinNum) & "' "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)

        SQL = " DELETE FROM h0603 "
        SQL += " WHERE h0603_sinnum = '" & SqlText(sinNum) & "' "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)

        ' The editor is reset to a fresh number, so the deleted number does not stay on screen.
        Call Clear()
        Call listLoad()
        Exit Sub
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Call jaeryoSave()
        Call listLoad()
    End Sub

    ''' <summary>
    ''' Checks the header fields, then reads each grid row through spreadRead and stops at the first
    ''' bad row, with the cursor placed on the failing column. Only then does it write anything. It
    ''' returns True after writing and False on any check failure, and on success it resets the
    ''' editor through Clear.
    ''' </summary>
    Private Function jaeryoSave() As Boolean
        Dim mySH0601 As H0601Record
        mySH0601.Saup = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
        If Not IsNumeric(mySH0601.Saup) Then mySH0601.Saup = "01"

        mySH0601.sinNum = Trim(txtSinNO.Text)
        If Val(mySH0601.sinNum) < 1 Then
            Msg("신청번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            jaeryoSave = False
            Exit Function
        End If

        mySH0601.sNum = Trim(txtSeosikNO.Text)

        Select Case UCase(mySH0601.sNum)
            Case "H060", "C060"

            Case Else
                Msg("서식번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                jaeryoSave = False
                Exit Function
        End Select

        mySH0601.Yoyangkiho = Trim(txtYoyangkiho.Text)
        If Val(mySH0601.Yoyangkiho) < 1 Then
            Msg("의료기관코드를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            jaeryoSave = False
            Exit Function
        End If

        mySH0601.DamdangName = Trim(txtDamdang.Text)
        If Trim(mySH0601.DamdangName) = "" Then
            Msg("담당자명을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            jaeryoSave = False
            Exit Function
        End If

        ' GetLastNonEmptyRow returns -1 for an empty grid, so 0 means no items. If rows 0 to 4
        ' hold data, the count is 5. Empty rows in between are counted too, and spreadRead then
        ' rejects them because they have no row kind.
        mySH0601.ChongGunsu = sprLineList.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        If mySH0601.ChongGunsu < 1 Then
            Msg("등록한 구입신고 품목이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            jaeryoSave = False
            Exit Function
        End If

        mySH0601.Chamgo = GetStr(txtChamgo.Text, 0)

        ' Slot 0 is never filled. Valid rows go into slots 1 to gCnt, so the write loop below
        ' starts at 1.
        Dim mySH0602(0) As H0602Record
        Dim gCnt As Integer
        Dim eCol As Integer

        With sprLineList.Sheets(0)
            For loopCount As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                Dim myH0602 As H0602Record = spreadRead(loopCount, eCol)
                If Trim(myH0602.ysCode) = "" Then
                    .SetActiveCell(loopCount, eCol)
                    sprLineList.Focus()
                    jaeryoSave = False
                    Exit Function
                End If

                gCnt += 1
                ReDim Preserve mySH0602(gCnt)
                mySH0602(gCnt) = myH0602
            Next
        End With

        ' REPLACE INTO overwrites an existing header with the same key, so saving an
        ' already-stored number updates it in place.
        Dim SQL As String = " REPLACE INTO h0601 "
        SQL += " ( h0601_saup, h0601_sinnum, h0601_snum, h0601_yoyangnum, h0601_damdangname, h0601_chonggunsu, h0601_chamgo ) "
        SQL += " VALUES ( "
        SQL += " '" & SqlText(mySH0601.Saup) & "', '" & SqlText(mySH0601.sinNum) & "', '" & SqlText(mySH0601.sNum) & "', '" & SqlText(mySH0601.Yoyangkiho) & "', '" & SqlText(mySH0601.DamdangName) & "', " & mySH0601.ChongGunsu & ", '" & SqlText(mySH0601.Chamgo) & "' ) "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)

        ' Old item rows are removed first, so rows deleted in the grid do not survive the save.
        ' h0603 rows for this number are also cleared and are not written again here.
        SQL = " DELETE FROM h0602 "
        SQL += " WHERE h0602_sinnum = '" & SqlText(mySH0601.sinNum) & "' "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)

        SQL = " DELETE FROM h0603 "
        SQL += " WHERE h0603_sinnum = '" & SqlText(mySH0601.sinNum) & "' "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)

        For linCont As Integer = 1 To UBound(mySH0602)
            mySH0602(linCont).sinNum = mySH0601.sinNum
            mySH0602(linCont).LineNO = linCont

            SQL = " REPLACE INTO h0602 "
            SQL += " ( h0602_sinnum, h0602_singubun, h0602_julnum, h0602_code, h0602_pumcode, h0602_myung, h0602_size, h0602_danwi, h0602_saupnum, h0602_sangho, h0602_sungubun, "
            SQL += " h0602_ibymd, h0602_ibsu, h0602_ibdanga, h0602_gdanga ) "
            SQL += " VALUES ( "
            SQL += " '" & SqlText(mySH0602(linCont).sinNum) & "', '" & SqlText(mySH0602(linCont).sinGubun) & "', '" & Format(mySH0602(linCont).LineNO, "000") & "', '" & SqlText(mySH0602(linCont).ysCode) & "', '" & SqlText(mySH0602(linCont).yCode) & "', '" & SqlText(mySH0602(linCont).ysMyung) & "', '" & SqlText(mySH0602(linCont).Size) & "', "
            SQL += " '" & SqlText(mySH0602(linCont).Danwi) & "', '" & SqlText(mySH0602(linCont).SaupNO) & "', '" & SqlText(mySH0602(linCont).Sangho) & "', '" & SqlText(mySH0602(linCont).sunGubun) & "', '" & SqlText(mySH0602(linCont).Inymd) & "', " & mySH0602(linCont).InCnt & ", " & mySH0602(linCont).inKumak & ", " & mySH0602(linCont).gDanga & " ) "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)

        Next

        ' Clear replaces the application number box with the next free number. Callers that still
        ' need the saved number must read it before calling this function.
        Call Clear()

        jaeryoSave = True
        Exit Function
    End Function

    ''' <summary>
    ''' Validates one grid row and returns it as an H0602Record. On the first bad field it shows a
    ''' message, sets eCol to the column to focus and returns the default record. The caller detects
    ''' failure by the empty ysCode, which Trim turns into "".
    ''' </summary>
    Private Function spreadRead(ByVal Row As Integer, ByRef eCol As Integer) As H0602Record
        Dim reV As H0602Record
        eCol = 0

        With sprLineList.Sheets(0)
            ' Only the first letter of the combo text is kept, so "A 치료재료" becomes "A". H060
            ' accepts A or B and C060 accepts A or C. A blank row gives "" and fails here.
            reV.sinGubun = UCase(Microsoft.VisualBasic.Left(.Cells(Row, 0).Value, 1))
            Select Case UCase(Seosik)
                Case "H060"
                    Select Case UCase(reV.sinGubun)
                        Case "A", "B"
                        Case Else
                            reV.ysCode = ""
                            Msg((Row + 1) & "번째줄의 통보서 구분이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                            eCol = 0
                            spreadRead = Nothing
                            Exit Function
                    End Select
                Case "C060"
                    Select Case UCase(reV.sinGubun)
                        Case "A", "C"
                        Case Else
                            reV.ysCode = ""
                            Msg((Row + 1) & "번째줄의 통보서 구분이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                            eCol = 0
                            spreadRead = Nothing
                            Exit Function
                    End Select
            End Select

            reV.ysCode = UCase(.Cells(Row, 1).Value)
            If Trim(reV.ysCode) = "" Then
                reV.ysCode = ""
                Msg((Row + 1) & "번째줄의 코드를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                eCol = 1
                spreadRead = Nothing
                Exit Function
            End If

            reV.yCode = UCase(.Cells(Row, 2).Value)
            If Trim(reV.yCode) = "" Then
                reV.yCode = ""
                Msg((Row + 1) & "번째줄의 전산코드를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                eCol = 2
                spreadRead = Nothing
                Exit Function
            End If

            reV.ysMyung = GetStr(Trim(.Cells(Row, 3).Value), 0)
            If Trim(reV.ysMyung) = "" Then
                reV.ysCode = ""
                Msg((Row + 1) & "번째줄의 명칭을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                eCol = 3
                spreadRead = Nothing
                Exit Function
            End If

            reV.Size = Trim(.Cells(Row, 4).Value)
            reV.Danwi = Trim(.Cells(Row, 5).Value)
            ' Dashes are stripped and exactly ten characters with a value of at least 1 are
            ' required. For example, "123-45-67890" becomes "1234567890" and passes.
            reV.SaupNO = Replace(.Cells(Row, 6).Value, "-", "")
            If Val(reV.SaupNO) < 1 Or Len(reV.SaupNO) <> 10 Then
                reV.ysCode = ""
                Msg((Row + 1) & "번째줄의 사업자번호 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                eCol = 6
                spreadRead = Nothing
                Exit Function
            End If

            reV.Sangho = Trim(.Cells(Row, 7).Value)
            If Trim(reV.Sangho) = "" Then
                reV.ysCode = ""
                Msg((Row + 1) & "번째줄의 구입기관상호를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                eCol = 7
                spreadRead = Nothing
                Exit Function
            End If

            ' The first character of column 8 must be "B", "2" or blank.
            reV.sunGubun = UCase(Microsoft.VisualBasic.Left(.Cells(Row, 8).Value, 1))
            Select Case UCase(reV.sunGubun)
                Case "B", "2", ""
                Case Else
                    reV.ysCode = ""
                    Msg((Row + 1) & "번째줄의 선납품/2년경과계속사용구분이 잘 못 입력되었습니다.!!", MessageBoxButtons.OK, 1, "")
                    eCol = 8
                    spreadRead = Nothing
                    Exit Function
            End Select

            ' Dashes are removed, the digits are formatted as 0000-00-00 and the result is tested
            ' with IsDate. An entry typed as YYYY-MM-DD is therefore stored as YYYYMMDD, and an
            ' impossible month or day is rejected.
            reV.Inymd = Replace(.Cells(Row, 9).Value, "-", "")
            If Not IsDate(Format(myVal(reV.Inymd), "0000-00-00")) Then
                reV.ysCode = ""
                Msg((Row + 1) & "번째줄의 구입일자 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                eCol = 9
                spreadRead = Nothing
                Exit Function
            End If

            ' A non-numeric quantity counts as 0 and is accepted. Only negative quantities are
            ' refused.
            reV.InCnt = 0
            If IsNumeric(.Cells(Row, 10).Value) Then
                reV.InCnt = CLng(.Cells(Row, 10).Value)
            End If

            If reV.InCnt < 0 Then
                reV.ysCode = ""
                Msg((Row + 1) & "번째줄의 구입량 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                eCol = 10
                spreadRead = Nothing
                Exit Function
            End If

            ' A purchase price that is zero or not a number is refused.
            reV.inKumak = 0
            If IsNumeric(.Cells(Row, 11).Value) Then
                reV.inKumak = CDec(.Cells(Row, 11).Value)
            End If

            If reV.inKumak = 0 Then
                reV.ysCode = ""
                Msg((Row + 1) & "번째줄의 구입가 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                eCol = 11
                spreadRead = Nothing
                Exit Function
            End If

            reV.gDanga = 0
            If IsNumeric(.Cells(Row, 12).Value) Then
                reV.gDanga = CDec(.Cells(Row, 12).Value)
            End If

            If reV.gDanga = 0 Then
                reV.ysCode = ""
                Msg((Row + 1) & "번째줄의 개당단가 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                eCol = 12
                spreadRead = Nothing
                Exit Function
            Else
                ' The unit price may not exceed the purchase price. For example, a price of 10000
                ' with a unit price of 12000 fails, and the cursor goes to the price column.
                If reV.inKumak < reV.gDanga Then
                    reV.ysCode = ""
                    Msg((Row + 1) & "번째줄의 개당단가가 구입가보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
                    eCol = 11
                    spreadRead = Nothing
                    Exit Function
                End If
            End If

        End With

        spreadRead = reV
    End Function
    Private Sub btnDataCreate_Click(sender As Object, e As EventArgs) Handles btnDataCreate.Click
        Call jaeryoMake()
        Call listLoad()
    End Sub

    ''' <summary>
    ''' Needs at least one grid row and a numeric business code. It saves through jaeryoSave and
    ''' stops if the save fails. It then opens frmSend modally with the application number, form
    ''' code, business and title, and disposes the dialog once it closes.
    ''' </summary>
    Private Sub jaeryoMake()
        '자료생성
        If sprLineList.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
            Msg("재료생성할 구입신고 품목이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Dim Saup As String = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
        If Not IsNumeric(Saup) Then
            Msg("사업자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Captured before jaeryoSave, because a successful save calls Clear, which replaces this
        ' box with the next number.
        Dim sinNum As String = Trim(txtSinNO.Text)

        If jaeryoSave() = False Then Exit Sub

        Dim Dform As New frmSend
        ' The twelve-character number is split into positions 1-4, 5-6, 7-8 and 9-12. For example,
        ' a number ending in 0007 puts "0007" in txtNum.
        Dform.txtYear.Text = Microsoft.VisualBasic.Left(sinNum, 4)
        Dform.txtMonth.Text = Mid(sinNum, 5, 2)
        Dform.txtDay.Text = Mid(sinNum, 7, 2)
        Dform.txtNum.Text = Mid(sinNum, 9, 4)

        Dform.LblTbName = Seosik
        Dform.LblSaup = Saup
        ' C060 always sends the fixed code written here. Other forms use the first eight
        ' characters of the business's EdiAcceptID.
        If UCase(Seosik) = "C060" Then
            Dform.TxtGm.Text = "10100011"
        Else
            Dform.TxtGm.Text = Microsoft.VisualBasic.Left(WKSREC(Saup).EdiAcceptID, 8)
        End If
        Dform.txtBu.Text = "NULL"
        Dform.txtTitle.Text = Trim(pnlTop.Text)

        Dform.StartPosition = FormStartPosition.CenterParent
        Dform.ShowDialog()
        Dform.Dispose()

        Dform = Nothing

    End Sub

    ''' <summary>
    ''' Reads the care code and application number from the active row and loads that report. Rows
    ''' without a number are ignored.
    ''' </summary>
    Private Sub sprJaeryoList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprJaeryoList.CellDoubleClick
        With sprJaeryoList.Sheets(0)
            If .RowCount = 0 Then Exit Sub

            Dim Yoyangkiho As String = Trim(.Cells(.ActiveRowIndex, 0).Value)
            Dim sinNum As String = Trim(.Cells(.ActiveRowIndex, 1).Value)

            If Trim(sinNum) <> "" Then JaeryoLoad(Yoyangkiho, sinNum)
        End With

    End Sub

    ''' <summary>
    ''' Clear runs first, so the grid is empty before the item rows are placed from row 0. The
    ''' header values then overwrite the defaults Clear set, including the proposed new number. When
    ''' no header matches, the editor stays cleared.
    ''' </summary>
    Private Sub JaeryoLoad(ByVal Yoyangkiho As String, ByVal sinNum As String)
        Call Clear()

        Dim SQL As String = " SELECT h0601_saup, h0601_snum, h0601_damdangname, h0601_chonggunsu, h0601_chamgo FROM h0601 "
        SQL += " WHERE h0601_snum = '" & SqlText(Seosik) & "' "
        SQL += " AND h0601_yoyangnum = '" & SqlText(Yoyangkiho) & "' "
        SQL += " AND h0601_sinnum = '" & SqlText(sinNum) & "' "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With dt.Rows(0)
            ' The text is rebuilt in the combo's "NN 사업자" form so that it matches an item.
            ' Changing the selection this way can fire the combo handler, which runs Clear again.
            cmbSaup.Text = Trim(.Item("h0601_saup") & "") & " 사업자"
            txtSinNO.Text = Trim(sinNum)
            txtYoyangkiho.Text = Trim(Yoyangkiho)
            txtSeosikNO.Text = Trim(.Item("h0601_snum") & "")
            txtDamdang.Text = Trim(.Item("h0601_damdangname") & "")
            txtGunsu.Text = .Item("h0601_chonggunsu")
            txtChamgo.Text = Trim(.Item("h0601_chamgo") & "")
        End With

        JaeryoListLoad(sinNum)

    End Sub
    ''' <summary>
    ''' Returns su_kwamok of the lowest-numbered setup row whose su_value equals the given care
    ''' code, with su_no "001" and su_kwamok above "00". It returns "01" when no row matches.
    ''' </summary>
    Private Function saupSeek(ByVal Yoyangkiho As String) As String
        Dim SQL As String = " SELECT su_kwamok FROM setup "
        SQL += " WHERE su_value = '" & SqlText(Yoyangkiho) & "' "
        SQL += " AND su_kwamok > '00' "
        SQL += " AND su_no = '001' "
        SQL += " ORDER BY su_kwamok ASC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            saupSeek = "01"
        Else
            saupSeek = Trim(dt.Rows(0)("su_kwamok") & "")
        End If
        dt = Nothing

    End Function

    ''' <summary>
    ''' Writes the stored item rows into sprLineList in line-number order, starting at row 0, with
    ''' the same column layout that spreadRead reads. It does not clear the grid, so callers empty
    ''' it first.
    ''' </summary>
    Private Sub JaeryoListLoad(ByVal sinNum As String)
        Dim SQL As String = " SELECT h0602_singubun, h0602_code, h0602_pumcode, h0602_myung, h0602_size, h0602_danwi, " & _
            " h0602_saupnum, h0602_sangho, h0602_sungubun, h0602_ibymd, h0602_ibsu, h0602_ibdanga, " & _
            " h0602_gdanga FROM h0602 "
        SQL += " WHERE h0602_sinnum = '" & SqlText(sinNum) & "' "
        SQL += " ORDER BY h0602_julnum ASC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Dim rowCnt As Integer

        With sprLineList.Sheets(0)
            For Each dr As DataRow In dt.Rows
                .Cells(rowCnt, 0).Value = Trim(dr("h0602_singubun") & "")
                .Cells(rowCnt, 1).Value = Trim(dr("h0602_code") & "")
                .Cells(rowCnt, 2).Value = Trim(dr("h0602_pumcode") & "")
                .Cells(rowCnt, 3).Value = Trim(dr("h0602_myung") & "")
                .Cells(rowCnt, 4).Value = Trim(dr("h0602_size") & "")
                .Cells(rowCnt, 5).Value = Trim(dr("h0602_danwi") & "")
                .Cells(rowCnt, 6).Value = Trim(dr("h0602_saupnum") & "")
                .Cells(rowCnt, 7).Value = Trim(dr("h0602_sangho") & "")
                .Cells(rowCnt, 8).Value = Trim(dr("h0602_sungubun") & "")
                .Cells(rowCnt, 9).Value = Dtrim(dr("h0602_ibymd") & "")
                .Cells(rowCnt, 10).Value = dr("h0602_ibsu")
                .Cells(rowCnt, 11).Value = dr("h0602_ibdanga")
                .Cells(rowCnt, 12).Value = dr("h0602_gdanga")

                rowCnt += 1
            Next
        End With

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Takes the code in column 0 of the active sprYsList row and looks it up into the first row
    ''' after the last filled row of the entry grid.
    ''' </summary>
    Private Sub sprYsList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprYsList.CellDoubleClick
        Dim splUheader As String

        With sprYsList.ActiveSheet
            splUheader = Trim(.Cells(.ActiveRowIndex, 0).Value)
        End With

        With sprLineList.Sheets(0)
            If Trim(splUheader) <> "" Then
                Dim LastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                Dim retV As Boolean = YsSeek(splUheader, LastRow)
                If retV Then
                    ' YsSeek fills columns 0 to 5 and the quantity and prices, so the cursor jumps
                    ' to column 6, the supplier business number, which still needs input.
                    .SetActiveCell(LastRow, 6)
                    sprLineList.Focus()
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Looks up one code for the current form and fills row Row of the entry grid. It returns False
    ''' and shows a message when the code is unknown or not reportable. The code list sheet chooses
    ''' ys/jk or hys/hjk, as in YsLoad.
    ''' </summary>
    Private Function YsSeek(ByVal ysCode As String, ByVal Row As Integer) As Boolean
        Dim stDate As String = Format(Now, "yyyyMMdd")

        Dim SQL As String = " SELECT y.ys_code, y.ys_yakgu, LEFT(y.ys_hmcode, 2) AS ys_hcode, j.jk_ycode, j.jk_kormyung, y.ys_danwi, j.jk_bodanga, y.ys_gmcode, j.jk_bogu "
        SQL += " FROM " & If(sprYsList.ActiveSheetIndex = 0, " ys y, jk j ", " hys y, hjk j ")
        SQL += " WHERE y.ys_code = j.jk_code "
        SQL += " AND y.ys_code = '" & SqlText(ysCode) & "' "
        SQL += " AND LEFT(y.ys_hmcode, 2) > '02' "
        SQL += " AND LEFT(y.ys_code, 3) <> 'ZZZ' "

        Select Case UCase(Seosik)
            Case "H060"
                SQL += " AND y.ys_yakgu IN ( '4', '8' ) "
            Case "C060"
                SQL += " AND (( y.ys_yakgu = '3' AND j.jk_bogu = '3' ) OR y.ys_yakgu = '8' ) "
        End Select
        SQL += " AND j.jk_bogasan = '1' "
        ' Only price entries dated today or earlier count, and the DESC sort puts the latest one
        ' first, so row 0 holds the price in force today.
        SQL += " AND j.jk_ymd <= '" & stDate & "' "
        SQL += " ORDER BY j.jk_ymd DESC "

        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Msg(ysCode & "는 등록된 코드가 아니거나 구입신고하는 코드가 아닙니다.!!", MessageBoxButtons.OK, 1, "")
            YsSeek = False
            Exit Function
        End If

        Dim dr As DataRow = dt.Rows(0)
        dt = Nothing
        YsSeek = True

        ysCode = Trim(dr("ys_code") & "")
        Dim ysyakgu As String = Trim(dr("ys_yakgu") & "")
        Dim jkYcode As String = Trim(dr("jk_ycode") & "")
        Dim jkMyung As String = Trim(dr("jk_kormyung") & "")
        Dim ysDanwi As String = Trim(dr("ys_danwi") & "")
        Dim jkSize As String = ""

        ' Size comes from the jaeryo table, matched by the computer code, and stays blank when no
        ' row matches.
        SQL = " SELECT ij_size FROM jaeryo "
        SQL += " WHERE ij_code = '" & SqlText(jkYcode) & "' "
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            jkSize = Trim(dt.Rows(0)("ij_size") & "")
        Else
            jkSize = ""
        End If
        dt = Nothing

        Dim jkDanga As Double = 0
        Select Case UCase(Seosik)
            Case "H060", "C060"
                If IsNumeric(Trim(dr("jk_bodanga") & "")) Then
                    jkDanga = CDec(dr("jk_bodanga") & "")
                End If
        End Select


        ' A drug class of "8" becomes row kind A. Anything else becomes B for H060 or C for C060,
        ' which matches the kinds that spreadRead accepts.
        With sprLineList.Sheets(0)
            Select Case UCase(Seosik)
                Case "H060"
                    .Cells(Row, 0).Value = If(ysyakgu = "8", "A", "B")
                Case "C060"
                    .Cells(Row, 0).Value = If(ysyakgu = "8", "A", "C")
            End Select

            .Cells(Row, 1).Value = ysCode
            .Cells(Row, 2).Value = jkYcode
            .Cells(Row, 3).Value = jkMyung
            .Cells(Row, 4).Value = jkSize
            .Cells(Row, 5).Value = ysDanwi
            ' The previous row's supplier number and name are copied down, since items in a row
            ' usually share a supplier. Row 0 has no previous row to copy from.
            If Row > 0 Then
                .Cells(Row, 6).Value = Trim(.Cells(Row - 1, 6).Value)
                .Cells(Row, 7).Value = Trim(.Cells(Row - 1, 7).Value)
            End If
            ' Quantity starts at 1, so purchase price and unit price both start at the listed
            ' price, and spreadRead's rule that unit price must not exceed price holds.
            .Cells(Row, 10).Value = 1
            .Cells(Row, 11, Row, 12).Value = jkDanga

        End With
    End Function


    ''' <summary>
    ''' Prints the entry grid in landscape with a three-line header. It refuses to print when the
    ''' grid has no data.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        With sprLineList.Sheets(0)
            If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
                Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            '머리글
            Dim L_hd0 As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1" '머리말
            ' The Spread header codes set font, size and bold or underline. /l, /c and /r start
            ' the left, centre and right parts, /p and /pc give the page number and count, and /n
            ' breaks the line.
            Dim L_hd1 As String = "/fn""" & "돋움" & """/fz""10""/fb1/fi0/fu0/fk0/fs2"

            Dim Lpstr7 As String = L_hd0 & "/c" & L_hd0 & "/f1" & pnlTop.Text                       '제목
            Dim Lpstr8 As String = "/l" & L_hd1 & "/f2사 업 자  : " & Trim(cmbSaup.Text) & Space(11) & "서식번호: " & txtSeosikNO.Text & "/c" & L_hd1 & "요양기호: " & txtYoyangkiho.Text & Space(11) & "담당자: " & txtDamdang.Text & "/r" & L_hd1 & "총건수: " & txtGunsu.Text
            Dim Lpstr9 As String = "/l" & L_hd1 & "/f2신청번호: " & txtSinNO.Text & "/c" & L_hd1 & "참고: " & Trim(txtChamgo.Text) & "/r" & L_hd1 & "Page: /p///pc/n"

            Dim smartPrint As New SmartPrintRulesCollection

            ' The scale rule lets printing shrink from full size down to 0.4 in 0.01 steps. With
            ' one page wide and up to 1000 pages tall, the columns are fitted to the page width
            ' and the rows run over as many pages as needed.
            smartPrint.Add(New FarPoint.Win.Spread.ScaleRule(ResetOption.All, 1, 0.4, 0.01))
            .PrintInfo.SmartPrintRules = smartPrint
            .PrintInfo.SmartPrintRules = smartPrint
            .PrintInfo.SmartPrintPagesWide = 1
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
            .PrintInfo.Header = Lpstr7 & "/n " & Lpstr8 & "/n " & Lpstr9 & "/n "

            sprLineList.PrintSheet(0)
        End With

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Switching between the standard sheet and the cloned sheet reloads the codes from the
    ''' matching tables, but only after Load.
    ''' </summary>
    Private Sub sprYsList_ActiveSheetChanged(sender As Object, e As EventArgs) Handles sprYsList.ActiveSheetChanged
        If FormloadChk = True Then
            Call YsLoad(1)
        End If

    End Sub

    ''' <summary>
    ''' Selects the first business whose kSetup11 flag matches tHanbang. Nothing changes when none
    ''' matches.
    ''' </summary>
    Private Sub saupSetting(ByVal tHanbang As Boolean)
        With cmbSaup
            For ix As Integer = 0 To .Items.Count - 1
                Dim Saup As String = Microsoft.VisualBasic.Left(cmbSaup.Items.Item(ix).ToString, 2)
                If Not IsNumeric(Saup) Then Saup = "01"
                Dim testHanbang As Boolean = If(UCase(WKSREC(Saup).kSetup11) = "Y", True, False)
                If tHanbang = testHanbang Then
                    .SelectedIndex = ix
                    Exit For
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' A right-click on a column header opens SprSearchShow for that column of the active sheet,
    ''' with the header text as its label.
    ''' </summary>
    Private Sub sprYsList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprYsList.CellClick
        If e.ColumnHeader Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                SprSearchShow(sprYsList, sprYsList.ActiveSheetIndex, e.Column, sprYsList.ActiveSheet.ColumnHeader.Cells(0, e.Column).Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click on a cell of the entry grid opens the ctms menu at the mouse position. Clicks
    ''' on an empty grid are ignored.
    ''' </summary>
    Private Sub sprLineList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprLineList.CellClick
        With sprLineList.Sheets(0)
            If .RowCount = 0 Then Exit Sub
        End With

        Call SetActiveCell_RClick(sprLineList, e)

        If e.Button = MouseButtons.Right Then
            If Not e.ColumnHeader Then
                ctms.Show(Windows.Forms.Cursor.Position())
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes the whole active row, so the rows below move up, and then sets the count back to 500
    ''' so the grid keeps its usual size.
    ''' </summary>
    Private Sub 줄삭제_Click(sender As Object, e As EventArgs) Handles 줄삭제.Click
        With sprLineList.Sheets(0)
            .RemoveRows(.ActiveRowIndex, 1)
            .RowCount = 500
        End With
    End Sub

    ''' <summary>
    ''' Delete removes the entire active row through the menu handler, not just the contents of the
    ''' cell.
    ''' </summary>
    Private Sub sprLineList_KeyDown(sender As Object, e As KeyEventArgs) Handles sprLineList.KeyDown
        If e.KeyCode = Keys.Delete Then
            줄삭제_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves the cursor along the row. Columns 0 and 6 to 9 step right. Column 1 looks up the
    ''' code, and columns 2 to 5 jump to 6. Columns 10 to 12 recompute the unit price before moving
    ''' on, and from 12 the cursor wraps to column 1.
    ''' </summary>
    Private Sub sprLineList_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprLineList.DialogKey
        With sprLineList.Sheets(0)
            Select Case e.KeyCode
                Case Keys.Enter
                    Dim ActiveCol As Integer = .ActiveColumnIndex
                    Select Case ActiveCol
                        Case 0, 6 To 9
                            .SetActiveCell(.ActiveRowIndex, .ActiveColumnIndex + 1)
                        Case 1
                            ' On a failed lookup the code cell is emptied and the cursor stays
                            ' put. On success the cursor goes to the supplier number, as after a
                            ' double-click pick.
                            Dim YSCode As String = NumFormat(Trim(.Cells(.ActiveRowIndex, 1).Value))
                            If YSCode <> "" Then
                                Dim retV As Boolean = YsSeek(YSCode, .ActiveRowIndex)
                                If retV = False Then
                                    .Cells(.ActiveRowIndex, 1).Value = ""
                                    Exit Sub
                                Else
                                    .SetActiveCell(.ActiveRowIndex, 6)
                                End If
                            End If
                        Case 2 To 5
                            .SetActiveCell(.ActiveRowIndex, 6)
                        Case 10 To 12
                            If Trim(.Cells(.ActiveRowIndex, .ActiveColumnIndex).Value) <> "" Then
                                Call DangaGaesan(.ActiveRowIndex)
                            End If
                            ' The target column is read after DangaGaesan, so leaving column 12
                            ' returns to column 1 of the same row.
                            .SetActiveCell(.ActiveRowIndex, If(.ActiveColumnIndex = 12, 1, .ActiveColumnIndex + 1))
                    End Select
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Sets the unit price in column 12 from price divided by quantity, passed through RoundD with
    ''' 0 digits. For example, a price of 12000 and a quantity of 4 give 3000.
    ''' </summary>
    Private Sub DangaGaesan(ByVal Row As Integer)
        Dim InCnt As Integer
        Dim inKumak As Double = 0

        With sprLineList.Sheets(0)
            ' A non-numeric quantity is treated as 1 without changing the cell. A quantity below 1
            ' is set to 1 in the cell too, which also keeps the division below from dividing by
            ' zero.
            If IsNumeric(.Cells(Row, 10).Value) Then
                InCnt = .Cells(Row, 10).Value
            Else
                InCnt = 1
            End If
            If InCnt < 1 Then
                InCnt = 1
                .Cells(Row, 10).Value = 1
            End If

            ' A non-numeric price counts as 0, which makes the unit price 0, and spreadRead
            ' rejects that at save time.
            If IsNumeric(.Cells(Row, 11).Value) Then
                inKumak = CInt(.Cells(Row, 11).Value)
            End If
            Dim gDanga As Double = inKumak / InCnt
            .Cells(Row, 12).Value = RoundD(gDanga, 0, True, "")
        End With

    End Sub

    ''' <summary>
    ''' Leaving quantity, price or unit price recomputes the unit price whenever the row has a code.
    ''' A unit price typed by hand into column 12 is therefore replaced when the cursor leaves it.
    ''' </summary>
    Private Sub sprLineList_LeaveCell(sender As Object, e As LeaveCellEventArgs) Handles sprLineList.LeaveCell
        With sprLineList.Sheets(0)
            Select Case e.Column
                Case 10 To 12
                    If Trim(.Cells(e.Row, 1).Value) <> "" Then
                        Call DangaGaesan(e.Row)
                    End If
            End Select
        End With
    End Sub
End Class
