' Maintains self-compounding medicine reports stored in three tables: h0701 holds one header row
' per report number, h0702 one line per medicine used, and h0703 the purchase details for the same
' line number. A report number is the yyyyMMdd report date followed by a four-digit counter, which
' MaxNumQuery derives from the largest number already stored. The user copies medicines from the
' sprYsList catalogue into the sprUseYs grid, fills the required columns and saves. Saving deletes
' the old rows for that number, writes every grid row again and refreshes the report list in Spr.
' Double-clicking a listed number reloads its header into the text boxes and its lines into
' sprUseYs, and CmdTr hands the date, number and business prefix to a frmSend window.
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread

''' <summary>
''' Data access goes through My_SELECT and My_EXECUTE with the shared myCon connection and
''' WSREC.DBDir. SQL is built as text, with string values passed through SqlStr.
''' </summary>
Public Class frmSelfSingo
    ''' <summary>
    ''' Created anew by KibonQuery on each CmdTr click and Nothing until then, so KibonQuery must
    ''' run before this field is used.
    ''' </summary>
    Dim frmSend As frmSend

    ''' <summary>
    ''' Order matters here: TableCreate runs for all three tables before any query, SaupQuery must
    ''' fill and select the combo before its prefix is read, and MaxNumQuery must set the counter
    ''' before the count query combines it with the date.
    ''' </summary>
    Private Sub frmSelfSingo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '// 테이블 생성
        TableCreate(myCon, "", WSREC.DBDir, "h0701")
        TableCreate(myCon, "", WSREC.DBDir, "h0702")
        TableCreate(myCon, "", WSREC.DBDir, "h0703")

        SaupQuery()

        '// 서식번호는 첫글자 H는 수신자번호이고 070으로 계속 고정이며 마지막 3자리는 요양기관번호앞의 3자리이다.
        TxtSnum.Text = "H070"

        '// 서식번호의 앞 3자리 070은 거의 변경이 없음. 그래서 자료DB의 요양기관번호를 사업자선택콤보의 선택값 앞의 숫자2개와 매개변수로 질의해서
        '// 반환되는 요양기관번호를 텍스트박스의 값에 대입
        Dim selectedCode As String = Microsoft.VisualBasic.Left(CmbSaup.SelectedItem, 2)
        ' The first two characters of the selected combo entry are used as an integer index into
        ' WKSREC. When the combo is empty or disabled, SelectedItem is Nothing, Left gives an
        ' empty string and the lookup is skipped.
        If selectedCode <> "" Then
            TxtYoyangNum.Text = WKSREC(CInt(selectedCode)).Yoyangno
        End If

        '// 신고일자는 일단 오늘날짜
        TxtSinYmd.Text = Date.Now.ToString("yyyyMMdd")

        '// 신고건수는 신고일자의 9자리 수와 조합하여 질의한 결과 반환값
        MaxNumQuery()

        ' Gunsu starts at 0 and keeps that value when the count query returns no row or an empty
        ' count.
        Dim Gunsu As Integer
        ChongGunsuQuery(TxtSinYmd.Text & TxtSInNum.Text, Gunsu)
        TxtGunsu.Text = Gunsu

        ' Fills the catalogue with no filter, ordered by ys_code.
        YsLoad(1)

        ' Lists every stored report number, newest first.
        DataQuery("h0701")
    End Sub

    '사업자콤보 질의 함수
    Private Sub SaupQuery()
        ' The combo is cleared first so that a repeat call does not add duplicate entries.
        CmbSaup.Items.Clear()

        Dim sql As String

        sql = " SELECT DISTINCT doctor_saup FROM doctor ORDER BY doctor_saup ASC "

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        ' When the doctor table has no rows, the combo is disabled and has no selection, which the
        ' load handler's empty-prefix check handles.
        If dt.Rows.Count = 0 Then
            Me.CmbSaup.Enabled = False
            Exit Sub
        End If

        For Each dr As DataRow In dt.Rows
            ' Each entry is the distinct doctor_saup value followed by a label. Other code reads
            ' only the first two characters, so those two characters alone must identify the
            ' business.
            CmbSaup.Items.Add(dr("doctor_saup") & " 사업자")
        Next

        dt = Nothing

        ' Index 0 makes the lowest-sorted business the default selection.
        If CmbSaup.Items.Count > 0 Then CmbSaup.SelectedIndex = 0
    End Sub

    '// 맥스를 구하는 함수
    Private Sub MaxNumQuery()
        Dim sinNum As String
        sinNum = TxtSinYmd.Text & TxtSInNum.Text

        Dim sql As String

        ' max compares full report numbers from both h0701 and h0702 as text, so the date prefix
        ' decides first. The counter is taken from the latest-dated number, and within that date
        ' from the highest counter. ifnull turns an empty result into an empty string instead of
        ' NULL.
        sql = " SELECT ifnull(max(s), '') as maxx FROM ( SELECT h0701_sinnum as s FROM h0701 UNION ALL SELECT h0702_sinnum FROM h0702 ) t "

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then
            If Trim(dt.Rows(0)("maxx")) <> "" Then
                ' A stored value of eight characters or fewer has no counter part, so numbering
                ' restarts at 0001.
                If Trim(Mid(dt.Rows(0)("maxx"), 9)) = "" Then
                    TxtSInNum.Text = "0001"
                Else
                    ' Characters from position 9 onward are the 4-digit counter after the yyyyMMdd
                    ' prefix. For example, a maximum ending in "0041" gives Val = 41, so the next
                    ' number is "0042". The maximum is taken over all of h0701 and h0702, not per date, so
                    ' the counter keeps rising across days. Past 9999 the format yields five
                    ' digits. A non-numeric suffix gives Val = 0, so the result is "0001".
                    TxtSInNum.Text = Format(Val(Mid(dt.Rows(0)("maxx"), 9)) + 1, "0000")
                End If
            Else
                ' This branch runs when the maximum came back empty, meaning neither table has a
                ' report number yet.
                TxtSInNum.Text = "0001"
            End If
        Else
            TxtSInNum.Text = "0001"
        End If

        dt = Nothing
    End Sub

    '// 신청건수를 구하는 함수
    Private Sub ChongGunsuQuery(sinNum As String, ByRef ChongGunsu As Integer)
        ' The result is returned through the ByRef parameter. The caller's variable is left as it
        ' was when no row or an empty count comes back.
        Dim sql As String

        ' Counts the h0702 lines saved under the full report number, which is the date followed by
        ' the counter.
        sql = String.Format(" SELECT count(*) FROM h0702 WHERE h0702_sinnum = '{0}' ", SqlStr(sinNum))

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then
            ' The value is read by the column name count(*), so the code depends on the database
            ' labelling the unaliased aggregate that way.
            If Trim(dt.Rows(0)("count(*)") & "") <> "" Then
                ChongGunsu = dt.Rows(0)("count(*)")
            End If
        End If

        dt = Nothing
    End Sub

    Private Sub CmdTr_Click(sender As Object, e As EventArgs) Handles CmdTr.Click
        ' KibonQuery must run first, because it creates the frmSend instance used below and stores
        ' the business prefix in LblSaup.
        KibonQuery()

        With frmSend
            Dim SaupGohao As String
            SaupGohao = Me.frmSend.LblSaup

            ' The two-character business prefix is converted to an integer to index WKSREC. This
            ' is the same lookup the load handler uses for Yoyangno, but here it reads EdiID.
            .TxtGm.Text = WKSREC(CInt(SaupGohao)).EdiID
            ' txtBu receives the literal text NULL, not a null reference.
            .txtBu.Text = "NULL"

            ' The send window opens at a fixed screen position and is shown modeless, so this form
            ' stays usable.
            .Location = New System.Drawing.Point(200, 200)
            .Show()
        End With
    End Sub

    '// 자체조제내역전송화면의 기본정보입력부분
    Sub KibonQuery()
        ' A new instance is created on every call, so values typed into an earlier send window are
        ' not carried over.
        frmSend = New frmSend
        With frmSend
            ' TxtSinYmd is read as yyyyMMdd: characters 1–4 go to the year box, 5–6 to the month
            ' box and 7–8 to the day box. A shorter text yields shorter or empty parts.
            .txtYear.Text = Microsoft.VisualBasic.Left(TxtSinYmd.Text, 4)
            .txtMonth.Text = Mid(TxtSinYmd.Text, 5, 2)
            .txtDay.Text = Mid(TxtSinYmd.Text, 7, 2)
            .txtNum.Text = TxtSInNum.Text
            .LblTbName = "h0701"
            ' Reads the combo's displayed text, not SelectedItem, and keeps its first two
            ' characters for CmdTr_Click to convert into a WKSREC index.
            .LblSaup = Microsoft.VisualBasic.Left(CmbSaup.Text, 2)
        End With
    End Sub

    '// 의약정보, SEEKINDEX = 1 > YS.YS_CODE, = 2 > YJ.JK_YCODE, = 3 > YJ.JK_KORMYUNG
    Private Sub YsLoad(SeekIndex As Integer, Optional SeekCode As String = "")
        Dim sql As String

        ' YSSearch repeats this base query. It joins ys and yj on ys_code and keeps only rows with
        ' ys_hcode above '02', codes not starting with ZZZ, ys_yakgu 3 or 4, and jk_bogasan 1.
        sql = " SELECT y.ys_code, j.ys_hcode, j.jk_ycode, j.jk_kormyung, y.ys_danwi, j.jk_bodanga, y.ys_gmcode, j.jk_bogu 
                 FROM ys y, yj j WHERE y.ys_code = j.ys_code AND j.ys_hcode > '02' AND LEFT(y.ys_code, 3) <> 'ZZZ' 
                 AND y.ys_yakgu IN ( '3', '4' ) AND j.jk_bogasan = '1' "

        '// 코드, 전산코드, 명칭 중 선택하여 정렬, 무조건 검색조건은 YS.YS_CODE, >= Seekcode 임
        Select Case SeekIndex
            ' Cases 1 and 2 treat SeekCode as a lower bound and list from that code onward, while
            ' case 3 matches it anywhere in the name. A blank SeekCode adds no filter, and any
            ' other index falls back to ys_code order.
            Case 1
                If Trim(SeekCode) <> "" Then
                    sql = sql & " AND y.ys_code >= '" + SqlStr(SeekCode) + "' "
                End If
                sql = sql & " ORDER BY y.ys_code ASC "
            Case 2
                If Trim(SeekCode) <> "" Then
                    sql = sql & " AND j.jk_ycode >= '" + SqlStr(SeekCode) + "' "
                End If
                sql = sql & " ORDER BY j.jk_ycode ASC "
            Case 3
                If Trim(SeekCode) <> "" Then
                    sql = sql & " AND j.jk_kormyung LIKE '%" + SqlStr(SeekCode) + "%' "
                End If
                sql = sql & " ORDER BY j.jk_kormyung ASC "
            Case Else
                sql = sql & " ORDER BY y.ys_code ASC "
        End Select

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        ' On an empty result the grid keeps the rows it already shows, whereas YSSearch clears the
        ' grid in that case.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Dim k, dan As Integer

        With Me.sprYsList.ActiveSheet
            ' The row count is set first so each data row can be written to index k. Cells are
            ' addressed by column header label, so renaming a column in the designer breaks these
            ' lookups.
            .RowCount = dt.Rows.Count
            k = 0
            For Each dr As DataRow In dt.Rows
                dan = 0
                .Cells(k, .Columns("코드").Index).Value = Trim(dr("ys_code") & "")
                .Cells(k, .Columns("전산코드").Index).Value = Trim(dr("jk_ycode") & "")
                .Cells(k, .Columns("명칭").Index).Value = Trim(dr("jk_kormyung") & "")
                .Cells(k, .Columns("단위").Index).Value = Trim(dr("ys_danwi") & "")
                ' A non-numeric or empty jk_bodanga leaves the price at 0. dan is an Integer, so
                ' the Decimal is rounded on assignment: 1234.5 becomes 1234 (round half to even)
                ' and is shown as 1,234.
                If IsNumeric(Trim(dr("jk_bodanga") & "")) Then
                    dan = CDec(dr("jk_bodanga") & "")
                End If
                ' With the #,### pattern a zero price formats as an empty string, so the cell
                ' shows blank instead of 0.
                .Cells(k, .Columns("단가").Index).Value = Format(dan, "#,###")
                .Cells(k, .Columns("거래처").Index).Value = Trim(dr("ys_gmcode") & "")
                .Cells(k, .Columns("항").Index).Value = Trim(dr("ys_hcode") & "")
                k = k + 1
            Next
        End With

        dt = Nothing
    End Sub

    Private Sub sprYsList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprYsList.CellDoubleClick
        ' 조회
        Dim rowcnt As Integer
        Dim MaxRow As Integer
        Dim chongAmt As Integer = 0
        Dim muhyo As String = ""

        ' GetLastNonEmptyRow gives the index of the last row that holds data. rowcnt is derived
        ' from it, but the copy below always goes into the newly added last row.
        If sprUseYs.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) = 0 Then
            rowcnt = 0
        Else
            rowcnt = sprUseYs.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End If

        ' Appends one row and fills it, so a double-click adds a line even when empty rows are
        ' already present in the grid.
        sprUseYs.Sheets(0).RowCount += 1
        Dim Code As String
        Dim Juchul As String
        Dim Myung As String
        Dim Dan As String
        Dim Dan2 As String
        Dim Danwi As String

        With sprYsList.ActiveSheet
            ' Reads the clicked catalogue row by header label. Only code, computer code, name and
            ' unit are copied; the price and purchase columns are left for the user to fill.
            Code = .Cells.Item(e.Row, .Columns("코드").Index).Value
            Juchul = .Cells.Item(e.Row, .Columns("전산코드").Index).Value
            Myung = .Cells.Item(e.Row, .Columns("명칭").Index).Value
            Dan = .Cells.Item(e.Row, .Columns("단위").Index).Value
        End With

        With Me.sprUseYs.Sheets(0)
            ' Column labels differ between the grids: catalogue 코드 goes to 사용코드, and 명칭 goes to
            ' 약품명.
            .Cells(.RowCount - 1, .Columns("사용코드").Index).Value = Code
            .Cells(.RowCount - 1, .Columns("전산코드").Index).Value = Juchul
            .Cells(.RowCount - 1, .Columns("약품명").Index).Value = Myung
            .Cells(.RowCount - 1, .Columns("단위").Index).Value = Dan
        End With
    End Sub

    Private Sub btnRowAdd_Click(sender As Object, e As EventArgs) Handles btnRowAdd.Click
        With sprUseYs.Sheets(0)
            ' A blank row counts toward the saved line count, and it must pass every check in
            ' CmdSave_Click before anything can be saved.
            .RowCount += 1
        End With
    End Sub

    Private Sub 줄삭제ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 줄삭제ToolStripMenuItem.Click
        With Me.sprUseYs.ActiveSheet
            ' Removes the active row and shifts later rows up. Line numbers are reassigned from
            ' grid position on the next save, so no gap is left.
            .RemoveRows(.ActiveRowIndex, 1)
        End With
    End Sub

    Private Sub 전체삭제ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 전체삭제ToolStripMenuItem.Click
        With Me.sprUseYs.ActiveSheet
            ' Removes every row from the grid only. Nothing changes in the database until a save
            ' or a delete.
            .RowCount = 0
        End With
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Dim ctl As Control
        Dim sinNum As String
        Dim SNum As String
        Dim chongGunsu As Integer

        '// 신고일자가 없으면 신고번호를 추룰할 수 없음
        If TxtSinYmd.Text = "" Or TxtSInNum.Text = "" Then
            ' MaxNumQuery sets only the counter box and never fills TxtSinYmd, so an empty date
            ' stays empty and the report number becomes the counter alone.
            MaxNumQuery()
        End If

        '// 신고번호 만들기
        sinNum = TxtSinYmd.Text & TxtSInNum.Text

        '// 줄번호를 구한다.
        SNum = TxtSnum.Text

        ' The line count stored in h0701 is the grid's row count, including rows added but left
        ' empty, and those rows then fail the checks below. With zero rows the loop is skipped and
        ' only a header with count 0 is written.
        chongGunsu = Me.sprUseYs.Sheets(0).RowCount
        TxtGunsu.Text = chongGunsu

        ' 사용약품 입력여부
        With sprUseYs.Sheets(0)
            ' Each check stops at the first failure and shows a message, so nothing is written
            ' until every row passes.
            If TxtDamdang.Text = "" Then
                Msg("담당자 성명을 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            For i As Integer = 0 To .RowCount - 1
                ' Both purchase fields must be filled on every row, so the empty-purchase branch
                ' in HSave is not reached from this path.
                If .Cells(i, .Columns("구입사업장기호").Index).Value = "" Or .Cells(i, .Columns("구입상호명").Index).Value = "" Then
                    Msg("구입사업장기호와 구입상호명을 반드시 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                ' The purchase business number must be numeric and exactly ten characters long.
                ' For example, 1234567890 passes, while 123-45-6789 fails the numeric check.
                If Not IsNumeric(.Cells(i, .Columns("구입사업장기호").Index).Value) Then
                    Msg("구입사업장기호는 숫자로만 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                ' Length is checked after the numeric test, so a short number such as 12345
                ' reaches this point and is rejected here.
                If Len(.Cells(i, .Columns("구입사업장기호").Index).Value) <> 10 Then
                    Msg("구입사업장기호는 10자리로 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                If .Cells(i, .Columns("조제구분").Index).Value = "" Then
                    Msg("조제구분을 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                If .Cells(i, .Columns("형태").Index).Value = "" Then
                    Msg("형태를 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                If .Cells(i, .Columns("구분").Index).Value = "" Then
                    Msg("구분을 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                If .Cells(i, .Columns("가격적용일").Index).Value = "" Then
                    Msg("가격적용일을 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                If .Cells(i, .Columns("단위").Index).Value = "" Then
                    Msg("사용약품의 단위를 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                ' CStr is applied here, unlike the other checks, so a numeric quantity held in the
                ' cell is compared as text.
                If CStr(.Cells(i, .Columns("사용분량").Index).Value) = "" Then
                    Msg("사용분량을 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                If .Cells(i, .Columns("분량당단위").Index).Value = "" Then
                    Msg("분량당단위를 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
            Next i
        End With

        '// h0702, h0703 은 insert 개념이 아니라 신고번호로 삭제후 다시 insert
        DeleteH(sinNum, SNum)
        ' Runs after DeleteH has removed the previous rows for this number, so the grid content
        ' replaces them. DeleteH clears h0702 and h0703 only when an h0701 row with the same
        ' number and TxtSnum exists.
        HSave(sinNum)

        '// 초기화 후
        '// 신고건수는 신고일자의 9자리 수와 조합하여 질의한 결과 반환값
        Clear()
        ' Clear empties the counter box but keeps the date, so the next number is computed for the
        ' same date.
        MaxNumQuery()

        TxtSInNum.Focus()
    End Sub

    '// 텍스트박스와 스프레드 값 초기화
    Private Sub Clear()
        ' Resets the medicine grid and the header boxes but not TxtSinYmd or TxtSnum. Callers that
        ' reload a report set the date before calling this.
        sprUseYs.Sheets(0).RowCount = 0

        TxtSInNum.Text = ""
        TxtDamdang.Text = ""
        TxtGunsu.Text = ""
        TxtJulNum.Text = ""
        TxtCode.Text = ""
        TxtMyung.Text = ""

        TxtChamgo.Text = ""

        TxtSInNum.Focus()
    End Sub

    '// H0702, H0703 삽입
    Private Sub HSave(sinNum As String)
        ' Writes each grid row to h0702 and h0703 under a line number taken from its position,
        ' then inserts or updates the h0701 header.
        Dim JulNum As String = ""
        Dim sql As String

        '// h0702
        Dim JulGubun As String = ""     '조제구분
        Dim [Type] As String = ""       '형태
        Dim SaupCode As String = ""     '구입사업장기호
        Dim sangho As String = ""       '구입상호명
        Dim codeGubun As String = ""    '구분
        Dim JuHyo As String = ""        '주요효능군
        Dim Code As String = ""         '코드
        Dim PumCode As String = ""      '전산코드
        Dim PumMyung As String = ""     '품목명
        Dim DateCloseDay As String = "" '증상기재일
        Dim Cheonggu As Double = 0.0    '청구가
        Dim Size As String = ""         '규격
        Dim Danwi As String = ""        '단위
        Dim IbYMd As String = ""        '구입일자
        Dim DangDanga As String = ""    '단위당가격
        Dim Bunyang As String = ""      '사용분량
        Dim BunDanwi As String = ""     '분당단위
        Dim BunDanga As String = ""     '분당가격
        Dim getGagyuk As String = ""    '가격적용일
        Dim Hyokwa As String = ""       '효능효과
        Dim Yongbup As String = ""      '용법용량

        With Me.sprUseYs.Sheets(0)
            For i As Integer = 0 To .RowCount - 1
                ' Line numbers follow grid order and are zero-padded to three digits: row 0
                ' becomes 001 and row 11 becomes 012. Beyond 999 rows the text grows to four
                ' digits.
                JulNum = Format(i + 1, "000")
                ' Only the first character of each combo cell is stored. Every item text starts
                ' with its code digit, so "2 제제" is saved as 2, and HQuery maps 2 back to the same
                ' item.
                JulGubun = Microsoft.VisualBasic.Left(.Cells(i, .Columns("조제구분").Index).Value, 1)
                SaupCode = .Cells(i, .Columns("구입사업장기호").Index).Value
                sangho = .Cells(i, .Columns("구입상호명").Index).Value
                codeGubun = Microsoft.VisualBasic.Left(.Cells(i, .Columns("구분").Index).Value, 1)
                [Type] = Microsoft.VisualBasic.Left(.Cells(i, .Columns("형태").Index).Value, 1)
                JuHyo = Trim(.Cells(i, .Columns("주요효능군").Index).Value)
                Code = Trim(.Cells(i, .Columns("사용코드").Index).Value)
                PumCode = Trim(.Cells(i, .Columns("전산코드").Index).Value)
                PumMyung = Trim(.Cells(i, .Columns("약품명").Index).Value)
                DateCloseDay = .Cells(i, .Columns("증상기재일").Index).Value
                ' 청구가 is the one numeric value in this insert. It is converted from the cell to
                ' Double and formatted into the SQL without SqlStr.
                Cheonggu = .Cells(i, .Columns("청구가").Index).Value
                Size = .Cells(i, .Columns("규격").Index).Value
                Danwi = .Cells(i, .Columns("단위").Index).Value
                IbYMd = .Cells(i, .Columns("구입일자").Index).Value
                DangDanga = .Cells(i, .Columns("단위당가격").Index).Value
                Bunyang = .Cells(i, .Columns("사용분량").Index).Value
                BunDanwi = .Cells(i, .Columns("분량당단위").Index).Value
                BunDanga = .Cells(i, .Columns("분량당가격").Index).Value
                getGagyuk = .Cells(i, .Columns("가격적용일").Index).Value
                Hyokwa = .Cells(i, .Columns("효능및효과").Index).Value
                Yongbup = .Cells(i, .Columns("용법및용량").Index).Value

                ' Fifteen positional values with no column list, so their order must match the
                ' column order of h0702 exactly.
                sql = String.Format("INSERT INTO h0702 VALUES(
                        '{0}', '{1}', '{2}', '{3}', '{4}', '{5}', '{6}',
                        '{7}', '{8}', '{9}', '{10}', '{11}', '{12}', '{13}', '{14}'
                        )", SqlStr(sinNum), SqlStr(JulNum), SqlStr(JulGubun), SqlStr([Type]), SqlStr(JuHyo), SqlStr(Code),
                        SqlStr(PumCode), SqlStr(PumMyung), SqlStr(DateCloseDay), Cheonggu, SqlStr(Size), SqlStr(Danwi), SqlStr(getGagyuk), SqlStr(Hyokwa), SqlStr(Yongbup))

                My_EXECUTE(myCon, sql, WSREC.DBDir)

                ' When both purchase fields are filled, the full h0703 line is written. Otherwise
                ' a row with only the number and line number is inserted, so the h0702 line still
                ' has an h0703 partner for HQuery's join.
                If SaupCode <> "" And sangho <> "" Then
                    sql = String.Format(" INSERT INTO h0703 VALUES( 
                                '{0}', '{1}', '{2}', '{3}', '{4}', '{5}', 
                                '{6}', '{7}', '{8}', '{9}', '{10}', '{11}', '{12}', 
                                '{13}', '{14}' ) ", SqlStr(sinNum), SqlStr(JulNum), SqlStr(Code), SqlStr(SaupCode), SqlStr(sangho), SqlStr(codeGubun),
                                SqlStr(PumCode), SqlStr(PumMyung), SqlStr(Size), SqlStr(Danwi), SqlStr(IbYMd), SqlStr(DangDanga), SqlStr(Bunyang), SqlStr(BunDanwi), SqlStr(BunDanga))

                    My_EXECUTE(myCon, sql, WSREC.DBDir)
                Else
                    sql = Nothing
                    sql = String.Format(" INSERT INTO h0703 VALUES(
                                 '{0}', '{1}', '', '', '', '', '', '', '', '', '', '', '', '', '' )", SqlStr(sinNum), SqlStr(JulNum))
                    My_EXECUTE(myCon, sql, WSREC.DBDir)

                End If
            Next i
        End With

        '// h0701
        Dim SNum As String
        Dim YoyangNum As String
        Dim damdang As String
        Dim chongGunsu As Integer
        Dim Chamgo As String

        sql = Nothing

        SNum = TxtSnum.Text
        YoyangNum = TxtYoyangNum.Text
        damdang = Trim(TxtDamdang.Text)
        ' TxtGunsu was set to the grid row count by CmdSave_Click just before this call, and CInt
        ' relies on it being numeric.
        chongGunsu = CInt(TxtGunsu.Text)
        Chamgo = Trim(TxtChamgo.Text)

        ' An h0701 row can still exist here when its h0701_snum differs from TxtSnum, because
        ' DeleteH removes only rows matching both values. That row is then updated, including its
        ' snum, instead of a new one being inserted.
        sql = String.Format("SELECT h0701_sinnum FROM h0701 WHERE h0701_sinnum = '{0}' ", SqlStr(sinNum))

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then
            sql = String.Format(" UPDATE  h0701  SET 
                        h0701_damdangname = '{0}', 
                        h0701_chonggunsu = '{1}',
                        h0701_chamgo = '{2}',
                        h0701_yoyangnum = '{3}', 
                        h0701_snum = '{4}' 
                        WHERE h0701_sinnum = '{5}' ", SqlStr(damdang), chongGunsu, SqlStr(Chamgo), SqlStr(YoyangNum), SqlStr(SNum), SqlStr(sinNum))
        Else
            ' A positional insert of six values in table column order. The count is formatted in
            ' directly, without SqlStr.
            sql = String.Format(" INSERT INTO h0701 VALUES (
                        '{0}', '{1}', '{2}', '{3}', '{4}', '{5}' ) ", SqlStr(sinNum), SqlStr(SNum), SqlStr(YoyangNum), SqlStr(damdang), chongGunsu, SqlStr(Chamgo))
        End If

        My_EXECUTE(myCon, sql, WSREC.DBDir)

        ' Refreshes the report list so a newly saved number appears at once.
        DataQuery("h0701")
    End Sub

    '// 메인 스프레드 쿼리 함수
    Public Sub DataQuery(TbName As String)
        Dim sql As String

        '// 기존에는 섬네일을 추가하여 신고번호, 서식번호, 담당자 등을 추가하였으나 이번 Form 에서는 신고번호만 질의하여 목록화함
        sql = " select h0701_sinnum from h0701 ORDER BY h0701_sinnum DESC "

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        ' An empty table clears the list instead of leaving rows from an earlier query.
        If dt.Rows.Count = 0 Then
            With Me.Spr.Sheets(0)
                .RowCount = 0
            End With

            dt = Nothing
            Exit Sub
        End If

        Dim k As Integer
        With Me.Spr.Sheets(0)
            ' Report numbers go into column 0, which Spr_CellDoubleClick reads back. Descending
            ' text order puts the latest date, and within it the highest counter, first.
            .RowCount = dt.Rows.Count
            k = 0
            For Each dr As DataRow In dt.Rows
                .Cells(k, 0).Value = dr("h0701_sinnum")
                k = k + 1
            Next
        End With

        dt = Nothing
    End Sub

    '// H0701 질의 - 신고번호를 받아서 해당 h0701의 데이터를 텍스트박스로 출력
    Private Sub H0701Query(sinNum As String)
        Dim sql As String

        sql = String.Format(" SELECT * FROM h0701 WHERE h0701_sinnum = '{0}' ", SqlStr(sinNum))

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then
            ' Characters from position 9 onward are the counter, which goes back into the number
            ' box. The caller sets the date part.
            TxtSInNum.Text = Mid(sinNum, 9)

            'h0701_chamgo, h0701_damdangname, h0701_chonggunsu, h0701_chamgo, h0701_chonggunsu
            If dt.Rows(0)("h0701_chamgo") <> "" Then
                TxtChamgo.Text = Trim(dt.Rows(0)("h0701_chamgo"))
            End If
            If dt.Rows(0)("h0701_damdangname") <> "" Then
                TxtDamdang.Text = dt.Rows(0)("h0701_damdangname")
            End If
            ' A zero count is skipped, so the box stays empty as Clear left it.
            If dt.Rows(0)("h0701_chonggunsu") <> 0 Then
                TxtGunsu.Text = dt.Rows(0)("h0701_chonggunsu")
            End If
        End If

        dt = Nothing
    End Sub

    '// 메인 Sheet View 더블 클릭 이벤트
    Private Sub Spr_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles Spr.CellDoubleClick
        ' Order matters: the date is set before Clear because Clear does not touch it, and both
        ' queries run after Clear so their values are not wiped.
        With Me.Spr.Sheets(0)
            ' Ignores double-clicks when the list has no rows.
            If .RowCount = 0 Then
                Exit Sub
            End If

            Dim sinNum As String
            ' Column 0 holds the full report number, and its first eight characters are the date.
            sinNum = .Cells(e.Row, 0).Value

            '// 신고일자 대입
            TxtSinYmd.Text = Microsoft.VisualBasic.Left(sinNum, 8)

            '// 텍스트박스 클리어
            Clear()

            '// h0701 질의
            H0701Query(sinNum)

            '// h0702 질의
            HQuery(sinNum)

        End With
    End Sub

    '// h0702 와 h0703 데이터 텍스트박스로 질의
    Private Sub HQuery(sinNum As String)
        Dim JulGubun As String = ""     '조제구분
        Dim [Type] As String = ""       '형태
        Dim SaupCode As String = ""     '구입사업장기호
        Dim sangho As String = ""       '구입상호명
        Dim codeGubun As String = ""    '구분
        Dim JuHyo As String = ""        '주요효능군
        Dim Code As String = ""         '코드
        Dim PumCode As String = ""      '전산코드
        Dim PumMyung As String = ""     '품목명
        Dim DateCloseDay As String = "" '증상기재일
        Dim Cheonggu As Single = 0.0    '청구가
        Dim Size As String = ""         '규격
        Dim Danwi As String = ""        '단위
        Dim IbYMd As String = ""        '구입일자
        Dim DangDanga As String = ""    '단위당가격
        Dim Bunyang As String = ""      '사용분량
        Dim BunDanwi As String = ""     '분당단위
        Dim BunDanga As String = ""     '분당가격
        Dim getGagyuk As String = ""    '가격적용일
        Dim Hyokwa As String = ""       '효능효과
        Dim Yongbup As String = ""      '용법용량

        With Me.sprUseYs.Sheets(0)
            Dim i As Integer

            ' The inner join on report number and line number returns only h0702 lines that have
            ' an h0703 partner. If none match, the Else branch loads the lines from h0702 alone.
            Dim sql As String

            sql = String.Format(" select a.*, b.* FROM h0702 a, h0703 b 
                where a.h0702_sinnum = '{0}' AND a.h0702_sinnum = b.h0703_sinnum AND a.h0702_julnum = b.h0703_julnum ", SqlStr(sinNum))

            Dim dt As DataTable
            dt = My_SELECT(myCon, sql, WSREC.DBDir)

            If dt.Rows.Count <> 0 Then
                ' The grid is resized to the result, which drops rows left from an earlier report.
                ' Clear has already set the grid to zero rows in the double-click path.
                .RowCount = dt.Rows.Count
                i = 0
                For Each dr As DataRow In dt.Rows
                    JulGubun = dr("h0702_jojegubun")    '조제구분
                    [Type] = dr("h0702_toyuhyung")       '형태
                    SaupCode = dr("h0703_saupnum")     '구입사업장기호
                    sangho = dr("h0703_sangho")       '구입상호명
                    codeGubun = dr("h0703_codegubun")    '구분
                    JuHyo = dr("h0702_juhyo")        '주요효능군
                    Code = dr("h0702_code")         '코드
                    PumCode = dr("h0702_pumcode")      '전산코드
                    PumMyung = dr("h0702_pummyung")     '품목명
                    DateCloseDay = dr("h0702_gijaeymd") '증상기재일
                    Cheonggu = dr("h0702_chungdanga")    '청구가
                    Size = dr("h0702_size")         '규격
                    Danwi = dr("h0702_danwi")        '단위
                    IbYMd = dr("h0703_ibymd")        '구입일자
                    DangDanga = dr("h0703_dangDanga")    '단위당가격
                    Bunyang = dr("h0703_bunyang")      '사용분량
                    BunDanwi = dr("h0703_bundanwi")     '분당단위
                    BunDanga = dr("h0703_bundanga")     '분당가격
                    getGagyuk = dr("h0702_chymd")    '가격적용일
                    Hyokwa = dr("h0702_hyokwa")       '효능효과
                    Yongbup = dr("h0702_yongbup")      '용법용량

                    '//--------------- 2011/3/18 추가부분---------------------    
                    '//콤보박스에 문자형식으로 입력되있는 코드와 문자를 구분
                    '//텍스트 앞에 강제로 숫자형태를 입력시켜주어야 보험심사원 업로드시 오류가 나지않음.
                    Dim julGubunCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                    Dim typeCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                    Dim objRubric As New FarPoint.Win.Spread.CellType.ComboBoxCellType

                    ' New combo cell types are created for each row. Their Items arrays are set
                    ' after the types are assigned to the cells, and they still reach the same
                    ' objects.
                    Me.sprUseYs.Sheets(0).Cells(i, Me.sprUseYs.Sheets(0).Columns("조제구분").Index).CellType = julGubunCombo
                    Me.sprUseYs.Sheets(0).Cells(i, Me.sprUseYs.Sheets(0).Columns("형태").Index).CellType = typeCombo
                    Me.sprUseYs.Sheets(0).Cells(i, Me.sprUseYs.Sheets(0).Columns("구분").Index).CellType = objRubric

                    julGubunCombo.Items = New String() {"1 조제(자체조제,제제신고)", "2 제제"}
                    typeCombo.Items = New String() {"1 내복약(자체조제, 제제신고)", "2 주사약", "3 외용약"}
                    objRubric.Items = New String() {"3 보험등재약", "4 원료약, 요양기관 자체조제.제제약"}

                    ' Maps the stored one-character code back to the full item text that HSave
                    ' truncated. A code outside the listed cases leaves the cell without a value.
                    Select Case JulGubun
                        Case 1
                            .Cells(i, .Columns("조제구분").Index).Value = julGubunCombo.Items(0)
                        Case 2
                            .Cells(i, .Columns("조제구분").Index).Value = julGubunCombo.Items(1)
                    End Select

                    Select Case [Type]
                        Case 1
                            .Cells(i, .Columns("형태").Index).Value = typeCombo.Items(0)
                        Case 2
                            .Cells(i, .Columns("형태").Index).Value = typeCombo.Items(1)
                        Case 3
                            .Cells(i, .Columns("형태").Index).Value = typeCombo.Items(2)
                    End Select

                    .Cells(i, .Columns("구입사업장기호").Index).Value = SaupCode
                    .Cells(i, .Columns("구입상호명").Index).Value = sangho

                    ' 구분 is filled only in this joined branch, because its code comes from h0703.
                    Select Case codeGubun
                        Case 3
                            .Cells(i, .Columns("구분").Index).Value = objRubric.Items(0)
                        Case 4
                            .Cells(i, .Columns("구분").Index).Value = objRubric.Items(1)
                    End Select

                    .Cells(i, .Columns("주요효능군").Index).Value = JuHyo
                    .Cells(i, .Columns("사용코드").Index).Value = Code
                    .Cells(i, .Columns("전산코드").Index).Value = PumCode
                    .Cells(i, .Columns("약품명").Index).Value = PumMyung
                    .Cells(i, .Columns("증상기재일").Index).Value = DateCloseDay
                    ' 청구가 is read into a Single here, while HSave writes it from a Double.
                    .Cells(i, .Columns("청구가").Index).Value = Cheonggu
                    .Cells(i, .Columns("규격").Index).Value = Size
                    .Cells(i, .Columns("단위").Index).Value = Danwi
                    .Cells(i, .Columns("구입일자").Index).Value = IbYMd
                    .Cells(i, .Columns("단위당가격").Index).Value = DangDanga
                    .Cells(i, .Columns("사용분량").Index).Value = Bunyang
                    .Cells(i, .Columns("분량당단위").Index).Value = BunDanwi
                    .Cells(i, .Columns("분량당가격").Index).Value = BunDanga
                    .Cells(i, .Columns("가격적용일").Index).Value = getGagyuk
                    .Cells(i, .Columns("효능및효과").Index).Value = Hyokwa
                    .Cells(i, .Columns("용법및용량").Index).Value = Yongbup

                    i = i + 1
                Next
            Else
                ' This fallback runs when no h0703 rows join. Purchase columns and 구분 stay empty
                ' for every line it loads.
                sql = String.Format(" select * FROM h0702 where h0702_sinnum = '{0}' ", SqlStr(sinNum))

                dt = My_SELECT(myCon, sql, WSREC.DBDir)

                If dt.Rows.Count <> 0 Then
                    .RowCount = dt.Rows.Count
                    i = 0
                    For Each dr As DataRow In dt.Rows
                        JulGubun = dr("h0702_jojegubun")    '조제구분
                        [Type] = dr("h0702_toyuhyung")       '형태
                        JuHyo = dr("h0702_juhyo")        '주요효능군
                        Code = dr("h0702_code")         '코드
                        PumCode = dr("h0702_pumcode")      '전산코드
                        PumMyung = dr("h0702_pummyung")     '품목명
                        DateCloseDay = dr("h0702_gijaeymd") '증상기재일
                        Cheonggu = dr("h0702_chungdanga")    '청구가
                        Size = dr("h0702_size")         '규격
                        Danwi = dr("h0702_danwi")        '단위
                        getGagyuk = dr("h0702_chymd")    '가격적용일
                        Hyokwa = dr("h0702_hyokwa")       '효능효과
                        Yongbup = dr("h0702_yongbup")      '용법용량

                        '//--------------- 2011/3/18 추가부분---------------------    
                        '//콤보박스에 문자형식으로 입력되있는 코드와 문자를 구분
                        '//텍스트 앞에 강제로 숫자형태를 입력시켜주어야 보험심사원 업로드시 오류가 나지않음.
                        Dim julGubunCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                        Dim typeCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType

                        Me.sprUseYs.Sheets(0).Cells(i, Me.sprUseYs.Sheets(0).Columns("조제구분").Index).CellType = julGubunCombo
                        Me.sprUseYs.Sheets(0).Cells(i, Me.sprUseYs.Sheets(0).Columns("형태").Index).CellType = typeCombo

                        julGubunCombo.Items = New String() {"1 조제(자체조제,제제신고)", "2 제제"}
                        typeCombo.Items = New String() {"1 내복약(자체조제, 제제신고)", "2 주사약", "3 외용약"}

                        Select Case JulGubun
                            Case 1
                                .Cells(i, .Columns("조제구분").Index).Value = julGubunCombo.Items(0)
                            Case 2
                                .Cells(i, .Columns("조제구분").Index).Value = julGubunCombo.Items(1)
                        End Select

                        Select Case [Type]
                            Case 1
                                .Cells(i, .Columns("형태").Index).Value = typeCombo.Items(0)
                            Case 2
                                .Cells(i, .Columns("형태").Index).Value = typeCombo.Items(1)
                            Case 3
                                .Cells(i, .Columns("형태").Index).Value = typeCombo.Items(2)
                        End Select

                        .Cells(i, .Columns("주요효능군").Index).Value = JuHyo
                        .Cells(i, .Columns("사용코드").Index).Value = Code
                        .Cells(i, .Columns("전산코드").Index).Value = PumCode
                        .Cells(i, .Columns("약품명").Index).Value = PumMyung
                        .Cells(i, .Columns("증상기재일").Index).Value = DateCloseDay
                        .Cells(i, .Columns("청구가").Index).Value = Cheonggu
                        .Cells(i, .Columns("규격").Index).Value = Size
                        .Cells(i, .Columns("단위").Index).Value = Danwi
                        .Cells(i, .Columns("가격적용일").Index).Value = getGagyuk
                        .Cells(i, .Columns("효능및효과").Index).Value = Hyokwa
                        .Cells(i, .Columns("용법및용량").Index).Value = Yongbup

                        i = i + 1
                    Next
                End If
            End If
        End With

    End Sub

    Private Sub CmdDelete_Click(sender As Object, e As EventArgs) Handles CmdDelete.Click
        ' The delete runs only after the user confirms with OK. DeleteH removes rows only when an
        ' h0701 row matches both the current number and TxtSnum.
        If Msg("삭제하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = DialogResult.OK Then
            Dim sinNum As String
            Dim SNum As String
            ' Built from the boxes on screen, so the report deleted is the one whose date and
            ' counter are displayed.
            sinNum = TxtSinYmd.Text & TxtSInNum.Text

            SNum = TxtSnum.Text

            DeleteH(sinNum, SNum)

            ' After a delete the counter box stays empty because MaxNumQuery is not called here. A
            ' later save computes a new counter through the empty-number check in CmdSave_Click.
            Clear()
            DataQuery("h0701")
        End If
    End Sub

    Private Sub DeleteH(sinNum As String, sNum As String)
        Dim sql As String

        ' Existence is checked with both the number and snum, but the line tables are then cleared
        ' by number alone.
        sql = String.Format(" SELECT * FROM h0701 WHERE h0701_sinnum = '{0}' AND h0701_snum = '{1}'", SqlStr(sinNum), SqlStr(sNum))

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        '// 삭제 후 재 insert로직
        If dt.Rows.Count <> 0 Then
            ' The header is deleted first, then the h0702 and h0703 lines for the same report
            ' number.
            sql = String.Format(" DELETE FROM h0701 WHERE h0701_sinnum = '{0}' AND h0701_snum = '{1}' ", SqlStr(sinNum), SqlStr(sNum))
            My_EXECUTE(myCon, sql, WSREC.DBDir)

            sql = String.Format(" DELETE FROM h0702 WHERE h0702_sinnum = '{0}' ", SqlStr(sinNum))
            My_EXECUTE(myCon, sql, WSREC.DBDir)

            sql = String.Format(" DELETE FROM h0703 WHERE h0703_sinnum = '{0}' ", SqlStr(sinNum))
            My_EXECUTE(myCon, sql, WSREC.DBDir)
        End If

        dt = Nothing
    End Sub


    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles CmdCancel.Click
        '// 초기화 후
        '// 신고건수는 신고일자의 9자리 수와 조합하여 질의한 결과 반환값
        '// 신고일자는 오늘날짜
        Clear()
        ' Resets the date to today after Clear. MaxNumQuery then derives the counter, and
        ' YsLoad(1) restores the unfiltered catalogue after any header search.
        TxtSinYmd.Text = Date.Now.ToString("yyyyMMdd")
        MaxNumQuery()
        YsLoad(1)
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        ' Disposing the form closes it. Rows saved earlier remain in the database.
        Me.Dispose()
    End Sub

    Private Sub sprYsList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprYsList.CellClick
        ' Only a right-click on a column header opens a search box. ControlsLocation places all
        ' three boxes over header columns 0, 1 and 2 before one of them is shown.
        If e.Button = MouseButtons.Right And e.ColumnHeader Then
            ControlsLocation()

            With Me.sprYsList.ActiveSheet
                ' Column 0 searches by code, 1 by computer code and 2 by name. Any other header
                ' column hides all three boxes.
                Select Case e.Column
                    Case 0
                        txtCodeS1.Text = ""
                        txtCodeS1.Visible = True
                        txtCodeS2.Visible = False
                        txtMyungS.Visible = False
                        txtCodeS1.Focus()
                    Case 1
                        txtCodeS2.Text = ""
                        txtCodeS1.Visible = False
                        txtCodeS2.Visible = True
                        txtMyungS.Visible = False
                        txtCodeS2.Focus()
                    Case 2
                        txtMyungS.Text = ""
                        txtCodeS1.Visible = False
                        txtCodeS2.Visible = False
                        txtMyungS.Visible = True
                        txtMyungS.Focus()
                    Case Else
                        txtCodeS1.Visible = False
                        txtCodeS2.Visible = False
                        txtMyungS.Visible = False
                End Select
            End With
        End If
    End Sub

    Private Sub ControlsLocation()
        ' Each box is paired with the header column its search serves, and SprHeader_Ctrl does the
        ' positioning.
        SprHeader_Ctrl(Me.sprYsList, 0, Me.txtCodeS1, 0, -1)
        SprHeader_Ctrl(Me.sprYsList, 1, Me.txtCodeS2, 0, -1)
        SprHeader_Ctrl(Me.sprYsList, 2, Me.txtMyungS, 0, -1)
    End Sub

    ''' <summary>
    ''' One handler serves all three boxes. The sender's Name, read late-bound, chooses the search
    ''' kind passed to YSSearch.
    ''' </summary>
    Private Sub txtCodeS1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodeS1.KeyDown, txtCodeS2.KeyDown, txtMyungS.KeyDown
        Dim Gubun As String = ""
        Dim value As String

        Select Case sender.name
            Case txtCodeS1.Name
                Gubun = "코드"
            Case txtCodeS2.Name
                Gubun = "전산코드"
            Case txtMyungS.Name
                Gubun = "명칭"
        End Select

        value = Trim(sender.Text)

        ' Only Enter runs the search. Focus then returns to the same box so another value can be
        ' typed.
        If e.KeyCode = Keys.Enter Then
            YSSearch(Gubun, value)
            sender.focus()
        End If
    End Sub

    Private Sub YSSearch(gubun As String, value As String)
        Dim sql As String

        sql = " SELECT y.ys_code, j.ys_hcode, j.jk_ycode, j.jk_kormyung, y.ys_danwi, j.jk_bodanga, y.ys_gmcode, j.jk_bogu 
                 FROM ys y, yj j WHERE y.ys_code = j.ys_code AND j.ys_hcode > '02' AND LEFT(y.ys_code, 3) <> 'ZZZ' 
                 AND y.ys_yakgu IN ( '3', '4' ) AND j.jk_bogasan = '1' "

        ' Code and computer code need an exact match here, unlike YsLoad's lower bound, and the
        ' name is matched anywhere in the text. Every case sorts by ys_code.
        Select Case gubun
            Case "코드"
                sql = sql & String.Format(" And y.ys_code = '{0}' ORDER BY y.ys_code ASC ", SqlStr(value))
            Case "전산코드"
                sql = sql & String.Format(" And j.jk_ycode = '{0}' ORDER BY y.ys_code ASC ", SqlStr(value))
            Case "명칭"
                sql = sql & String.Format(" And j.jk_kormyung like '{0}' ORDER BY y.ys_code ASC ", "%" & SqlStr(value) & "%")
        End Select

        Dim dt As DataTable
        dt = My_SELECT(myCon, sql, WSREC.DBDir)


        Dim k, dan As Integer

        With Me.sprYsList.ActiveSheet
            ' The grid is sized to the result, so a search with no matches empties the list. k
            ' starts from its default of 0.
            .RowCount = dt.Rows.Count
            For Each dr As DataRow In dt.Rows
                dan = 0
                .Cells(k, .Columns("코드").Index).Value = Trim(dr("ys_code") & "")
                .Cells(k, .Columns("전산코드").Index).Value = Trim(dr("jk_ycode") & "")
                .Cells(k, .Columns("명칭").Index).Value = Trim(dr("jk_kormyung") & "")
                .Cells(k, .Columns("단위").Index).Value = Trim(dr("ys_danwi") & "")
                If IsNumeric(Trim(dr("jk_bodanga") & "")) Then
                    dan = CDec(dr("jk_bodanga") & "")
                End If
                .Cells(k, .Columns("단가").Index).Value = Format(dan, "#,###")
                .Cells(k, .Columns("거래처").Index).Value = Trim(dr("ys_gmcode") & "")
                .Cells(k, .Columns("항").Index).Value = Trim(dr("ys_hcode") & "")
                k = k + 1
            Next
        End With

        dt = Nothing

    End Sub

    '// SQL 문자열 값의 따옴표와 역슬래시 처리
    Private Function SqlStr(value As String) As String
        ' Doubles backslashes and single quotes for use between single quotes in the SQL text, so
        ' a'b becomes a''b and a\b becomes a\\b.
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function
End Class
