' Lists documents from the op or resimsa table in the SprReq grid and loads one document's detail
' lines into the Spr form sheet. It also handles the delete, save, clear, print and exit buttons.
' The shared sTbl field picks the table throughout. On the op layout, data is placed by fixed row
' offsets from the cells tagged 순번 and 기준. On the resimsa layout, it goes through cell tags and
' the 내역위 row. Save, Clear and a confirmed Delete all end by calling DataRowClear and Kibonset,
' then re-running DataQuery with no filter. SearchCancel lets the Clear button stop a display loop
' partway.
Imports cspModComSpread
Imports cspModCommon
Imports cspModels.Cs2002
Imports FarPoint

Partial Public Class frmObjectionSinchung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills SprReq with one row per distinct document header of the active table and returns True
    ''' only when at least one row came back. Gubun names the column the TxtType text is matched
    ''' against as a substring.
    ''' </summary>
    Private Function DataQuery(ByVal Gubun As String) As Boolean

        Dim SqlStr As String = ""
        Dim DtRows As DataTable

        ' Single quotes are doubled and backslashes escaped before the text is concatenated into
        ' the LIKE pattern below.
        Dim result As String = EscapeSql(TxtType.Text)

        ' The grid is emptied before querying, so a search with no hits leaves it blank rather
        ' than showing the previous result.
        SprReq.Sheets(0).RowCount = 0
        If sTbl = "op" Then
            SqlStr = "  SELECT DISTINCT op_num, op_jupnum, op_mcnum "
            SqlStr = SqlStr & ", op_schasu, op_tymd FROM op"
        Else
            SqlStr = "  SELECT DISTINCT op_num, op_jupnum, op_mcnum "
            SqlStr = SqlStr & ", op_schasu, op_tymd FROM resimsa"
        End If


        ' An empty Gubun lists everything. A non-empty value that matches none of these labels
        ' gets neither a WHERE nor an ORDER BY clause.
        If Trim(Gubun) = "문서번호" Then
            SqlStr = SqlStr & "  WHERE op_num like '%" & result & "%' "
            SqlStr = SqlStr & "  ORDER BY op_num DESC   "
        ElseIf Trim(Gubun) = "접수번호" Then
            SqlStr = SqlStr & " WHERE op_jupnum like '%" & result & "%' "
            SqlStr = SqlStr & "  ORDER BY op_num DESC   "
        ElseIf Trim(Gubun) = "묶음번호" Then
            SqlStr = SqlStr & " WHERE op_mcnum like '%" & result & "%' "
            SqlStr = SqlStr & "  ORDER BY op_num DESC   "
        ElseIf Trim(Gubun) = "심사차수" Then
            SqlStr = SqlStr & " WHERE op_schasu like '%" & result & "%' "
            SqlStr = SqlStr & "  ORDER BY op_num DESC   "
        ElseIf Trim(Gubun) = "통보일자" Then
            ' Only the date search sorts by op_tymd. Every other branch sorts by op_num, newest
            ' first.
            SqlStr = SqlStr & " WHERE op_tymd like '%" & result & "%' "
            SqlStr = SqlStr & "  ORDER BY op_tymd DESC   "
        ElseIf Trim(Gubun) = "" Then
            SqlStr = SqlStr & "  ORDER BY op_num DESC   "
        End If


        DtRows = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        DataQuery = False

        With SprReq.Sheets(0)

            If DtRows.Rows.Count <> 0 Then
                DataQuery = True
                ' The row count is sized once from the result, and columns 0 to 4 then take the
                ' five selected fields in SELECT order.
                .RowCount = DtRows.Rows.Count

                With DtRows
                    For RowID As Integer = 0 To DtRows.Rows.Count - 1
                        With DtRows.Rows(RowID)
                            SprReq.Sheets(0).Cells(RowID, 0).Value = .Item("op_num")
                            SprReq.Sheets(0).Cells(RowID, 1).Value = .Item("op_jupnum")
                            SprReq.Sheets(0).Cells(RowID, 2).Value = .Item("op_mcnum")
                            SprReq.Sheets(0).Cells(RowID, 3).Value = .Item("op_schasu")
                            SprReq.Sheets(0).Cells(RowID, 4).Value = .Item("op_tymd")
                            SprReq.Sheets(0).Rows(RowID).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        End With
                    Next
                End With

            End If
        End With

    End Function

    ''' <summary>
    ''' Drops trailing lines that are empty or whitespace-only and keeps everything before the last
    ''' line with text. For example, {"a", "", "b", " ", ""} becomes {"a", "", "b"}, and an
    ''' all-blank input gives an empty array.
    ''' </summary>
    Private Function RemoveLastEnter_ToStrArr(ByVal StrArr() As String) As String()

        '들어온 StrArr로부터 마지막 "enter"공백행을 없애주는 LIST를 만들어주는 매소드 (임시)

        Dim list As New List(Of String)
        Dim text_After As Boolean = False   '거꾸로 "text"가 확인되기 전까지는 다 삭제.

        ' Walks backwards so the flag turns on at the last non-blank line. From there on, every
        ' line, blank or not, is prepended, which keeps the original order.
        For Index As Integer = StrArr.Length - 1 To 0 Step -1
            If Trim(StrArr(Index)) = "" Then
            Else
                text_After = True
            End If

            If text_After Then
                list.Insert(0, StrArr(Index))
            End If
        Next

        Return list.ToArray
    End Function

    ''' <summary>
    ''' Counts the pieces between CRLF pairs, so "a" + CRLF + "b" gives 2, and a trailing CRLF adds
    ''' one more, empty piece to the count.
    ''' </summary>
    Public Function RowCount(ByVal dString As String) As Integer
        'DB Query변수의 변환 및 내부 {여러}값 COUNT

        Dim buf() As String = Split(dString, Chr(13) + Chr(10), ,)
        RowCount = UBound(buf) + 1

    End Function


    ''' <summary>
    ''' Refreshes the shared sCellTurnNum and sCellKijun positions, then counts consecutive numeric
    ''' cells in column 0 of the data rows. It returns the count both through SCnt and as its
    ''' result.
    ''' </summary>
    Private Function SunbunCnt(ByRef SCnt As Integer)

        SCnt = 0
        With Spr.Sheets(nSheet)
            sCellTurnNum = .GetCellFromTag(Nothing, "순번")
            sCellKijun = .GetCellFromTag(Nothing, "기준")

            ' Data rows start two rows below the 순번 cell and end just above the 기준 cell. For
            ' example, with 순번 on row 5 and 기준 on row 20, rows 7 to 19 are scanned.
            For i As Integer = sCellTurnNum.Row.Index + 2 To sCellKijun.Row.Index - 1

                ' Counting stops at the first non-numeric or empty cell, so the numbers must be
                ' contiguous from the first data row. Rows 7 to 9 holding 1, 2, 3 with row 10
                ' blank give 3.
                If IsNumeric(.Cells(i, 0).Value) = False OrElse .Cells(i, 0).Value = VariantType.Empty Then
                    SunbunCnt = SCnt
                    Exit Function
                ElseIf .Cells(i, 0).Value <> VariantType.Empty Or IsNumeric(.Cells(i, 0).Value) = True Then
                    SCnt = SCnt + 1

                End If

            Next

            SunbunCnt = SCnt
        End With

    End Function


    ''' <summary>
    ''' Adds row heights from the first data row and returns the first row at which the running
    ''' total reaches PageKijun. That row is included. For example, heights of 30 with PageKijun 100
    ''' starting at row 7 stop at row 10, where the total is 120. If the limit is never reached, the
    ''' last data row is returned. It reads sCellTurnNum and sCellKijun without refreshing them.
    ''' </summary>
    Private Function LastRowFind(ByRef LastRow As Integer)

        Dim SRow As Integer = 0

        With Spr.Sheets(nSheet)
            For i As Integer = sCellTurnNum.Row.Index + 2 To sCellKijun.Row.Index - 1
                SRow = SRow + .GetRowHeight(i)
                LastRow = i
                If SRow >= PageKijun Then
                    LastRowFind = LastRow
                    Exit Function
                End If
            Next
        End With
        LastRowFind = LastRow
    End Function


    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        ' Setting this flag makes a running DataDisplay loop exit at its next check. Rows already
        ' written stay until DataRowClear runs.
        SearchCancel = True
        DataRowClear()
        Kibonset()
        DataQuery("")
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        RequestSave()
        DataRowClear()
        Kibonset()
        DataQuery("")
    End Sub


    ''' <summary>
    ''' Only OK deletes. Every row with the shown document number is removed from the active table,
    ''' so all detail lines of that document go together.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click

        Dim SqlStr As String
        Dim Num As String
        Dim Result As String

        With Spr.Sheets(nSheet)
            Result = CStr(Msg("삭제하시겠습니까?", MessageBoxButtons.OKCancel, 1, ""))
            If Result = vbCancel Then
                Exit Sub
            ElseIf Result = vbOK Then
                ' The document number is read from the sheet cell at txtNum's position, not from
                ' the SprReq grid.
                Num = EscapeSql(.Cells(txtNum.Row.Index, txtNum.Column.Index).Value)
                If sTbl = "op" Then
                    SqlStr = "DELETE FROM op WHERE op_num = '" & Num & "'  "
                Else
                    SqlStr = "DELETE FROM resimsa WHERE op_num = '" & Num & "'  "
                End If
                My_EXECUTE(myCon, SqlStr, WSREC.DBDir)
                DataRowClear()
                Kibonset()
                DataQuery("")
            End If
        End With

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' A click in the reason column (9 on the op layout, 11 on the resimsa layout) inside the data
    ''' rows raises the row height to at least 100 so longer text fits. Taller rows are left as they
    ''' are.
    ''' </summary>
    Private Sub Spr2_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles Spr.CellClick
        With Spr.Sheets(nSheet)
            Dim aRow As Integer = .ActiveRowIndex
            Dim aCol As Integer = .ActiveColumnIndex

            sCellTurnNum = .GetCellFromTag(Nothing, "순번")
            sCellKijun = .GetCellFromTag(Nothing, "기준")

            If ((Trim(sTbl) = "op" And e.Column = 9) Or (Trim(sTbl) = "resimsa" And e.Column = 11)) And (e.Row > sCellTurnNum.Row.Index + 1) And e.Row < sCellKijun.Row.Index Then
                If CInt(.Rows(e.Row).Height) < 100 Then
                    .Rows(e.Row).Height = 100
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' The two print buttons differ only in the flag they pass to Print.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Print(False)
    End Sub

    Private Sub BtnPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrinter.Click
        Print(True)
    End Sub


    ''' <summary>
    ''' Loads the document's detail rows only to size the sheet. It stores the count in DtRowsCnt
    ''' and adds rows when the result exceeds the space between 순번 and 기준.
    ''' </summary>
    Private Sub DataRowsAdd(ByVal Num As String)


        Dim DtRows As DataTable
        Dim SqlStr As String = ""

        sCellTurnNum = Spr.Sheets(nSheet).GetCellFromTag(Nothing, "순번")
        sCellKijun = Spr.Sheets(nSheet).GetCellFromTag(Nothing, "기준")

        If sTbl = "op" Then
            SqlStr = SqlStr & " SELECT * FROM op "
        Else
            SqlStr = SqlStr & " SELECT * FROM resimsa "
        End If
        SqlStr = SqlStr & " WHERE op_num = '" & EscapeSql(Num) & "'  "
        SqlStr = SqlStr & " ORDER BY op_milyun ASC, op_julnum ASC "

        DtRows = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        DtRowsCnt = DtRows.Rows.Count

        ' Capacity is 기준 − 순번 − 2 rows, and the added count is one more than the shortfall. For
        ' example, with 순번 at 5 and 기준 at 20, the capacity is 13, and 15 rows call RowAdd(15 − 20
        ' + 5 + 3) = 3.
        If DtRows.Rows.Count > sCellKijun.Row.Index - sCellTurnNum.Row.Index - 2 Then
            RowAdd(DtRows.Rows.Count - sCellKijun.Row.Index + sCellTurnNum.Row.Index + 3)

        ElseIf DtRows.Rows.Count < sCellKijun.Row.Index - sCellTurnNum.Row.Index - 2 Or DtRows.Rows.Count = 0 Then
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Writes one document's header fields and detail lines into the op layout, or hands off to
    ''' DataDisplayResimsa for the resimsa table. If the query returns no rows, the sheet is left
    ''' untouched.
    ''' </summary>
    Private Sub DataDisplay(ByVal Num As String)

        Dim op_DT As IEnumerable(Of Op)
        Dim SqlStr As String = ""

        If Trim(sTbl) = "resimsa" Then
            DataDisplayResimsa(Num)
            Exit Sub
        End If

        SqlStr = "
        SELECT * FROM op
        WHERE op_num = '" & EscapeSql(Num) & "'
        ORDER BY op_milyun ASC, op_julnum ASC "


        op_DT = DpQuery(Of Op)(myCon, SqlStr, Nothing, "cs2002")

        If op_DT Is Nothing Or op_DT.Count < 1 Then
            Exit Sub
        End If

        With Spr.Sheets(nSheet)

            ' GetTag runs before the sCell position fields below are read.
            Call GetTag()

            ' The number is shown zero-padded to eight digits, so "123" becomes "00000123".
            .Cells(txtNum.Row.Index, txtNum.Column.Index).Value = Format(Val(Num), "00000000")
            ' A blank business number falls back to "01". SaupQuery then runs with that cell
            ' already set.
            If Trim(op_DT(0).Saup) = "" Then
                .Cells(sCellSaup.Row.Index, sCellSaup.Column.Index).Value = "01 사업자"
            Else
                .Cells(sCellSaup.Row.Index, sCellSaup.Column.Index).Value = op_DT(0).Saup & " 사업자"
            End If
            SaupQuery()

            .Cells(sCellJinPart.Row.Index, sCellJinPart.Column.Index).Value = Trim(op_DT(0).Jinpart)
            .Cells(sCellJupNum.Row.Index, sCellJupNum.Column.Index).Value = op_DT(0).Jupnum
            .Cells(sCellMcNum.Row.Index, sCellMcNum.Column.Index).Value = op_DT(0).Mcnum
            .Cells(sCellSChasu.Row.Index, sCellSChasu.Column.Index).Value = op_DT(0).Schasu
            .Cells(sCellTYmd.Row.Index, sCellTYmd.Column.Index).Value = op_DT(0).TYmd

            ' Only codes "1" and "2" tick a box. Any other code leaves both unticked.
            If Trim(op_DT(0).Bunryu) = "1" Then
                Application.DoEvents()
                .Cells(sCellDansunSimsa.Row.Index, sCellDansunSimsa.Column.Index).Value = True
            ElseIf Trim(op_DT(0).Bunryu) = "2" Then
                .Cells(sCellMedicalSimsa.Row.Index, sCellMedicalSimsa.Column.Index).Value = True
            End If

            ' Detail lines start two rows below the 순번 cell, and the sequence number restarts at 1
            ' for each document.
            Dim xRow As Integer = sCellTurnNum.Row.Index + 2
            Dim Sunbun As Integer = 1

            SearchCancel = False

            For Each xOp As Op In op_DT
                ' Events are pumped before each line so the Clear button can set SearchCancel and
                ' stop the loop midway.
                DoEvents(20)
                If SearchCancel = True Then Exit For

                .Cells(xRow, OpColumn.순번).Value = Sunbun
                .Cells(xRow, OpColumn.명세서일련번호).Value = xOp.Milyun
                .Cells(xRow, OpColumn.수진자성명).Value = xOp.Suname

                .Cells(xRow, OpColumn.진료구분).Value = If(Trim(xOp.Weibgu) = "1", "입원", "외래")

                ' The "#" pattern prints nothing for zero, so a zero amount shows as an empty
                ' cell.
                .Cells(xRow, OpColumn.I항금액).Value = Format(xOp.Kumak1, "###,###,###")
                .Cells(xRow, OpColumn.II항금액).Value = Format(xOp.Kumak2, "###,###,###")

                .Cells(xRow, OpColumn.I항금액).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                .Cells(xRow, OpColumn.II항금액).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

                ' A TextBox splits the stored reason into lines on its line breaks. Trailing blank
                ' lines are then dropped, and the row is resized to fit what remains.
                Dim tb As New System.Windows.Forms.TextBox
                tb.Text = xOp.Sayu
                Dim tbText() As String = RemoveLastEnter_ToStrArr(tb.Lines)
                .Cells(xRow, OpColumn.사유).Value = Join(tbText, vbNewLine)
                .Rows(xRow).Height = .GetPreferredRowHeight(xRow)

                .Cells(xRow, OpColumn.첨부서류).Value = Trim(xOp.Chumbu)
                .Cells(xRow, OpColumn.줄번호).Value = Trim(xOp.Julnum)
                .Cells(xRow, OpColumn.교부번호).Value = Trim(xOp.Gyobu)

                xRow += 1
                Sunbun += 1

            Next

            ' The issue date is stored as eight digits in year-month-day order and split by
            ' position. A blank value shows today's date instead.
            Dim ymd As String = Trim(op_DT(0).BalYmd)
            If Trim(ymd) = "" Then
                .Cells(sCellYY.Row.Index, sCellYY.Column.Index).Value = Format(Date.Now, "yyyy")
                .Cells(sCellMM.Row.Index, sCellMM.Column.Index).Value = Format(Date.Now, "MM")
                .Cells(sCellDD.Row.Index, sCellDD.Column.Index).Value = Format(Date.Now, "dd")
            Else
                .Cells(sCellYY.Row.Index, sCellYY.Column.Index).Value = Strings.Left(ymd, 4)
                .Cells(sCellMM.Row.Index, sCellMM.Column.Index).Value = Mid(ymd, 5, 2)
                .Cells(sCellDD.Row.Index, sCellDD.Column.Index).Value = Mid(ymd, 7, 2)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Doubles single quotes and escapes backslashes for use inside a quoted SQL literal. For
    ''' example, O'K\ becomes O''K\\.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

#Region "편의매개"
    '==================================================================================================================
    '==================================================================================================================
    '아래로 공통매서드가 이어집니다.
    '2002서식과는 별개로 1002서식을 생성토록합니다.
    '==================================================================================================================
    '==================================================================================================================
    'VALUE SETTING
#Region "VALUE SETTING"


    '설명
    '-cell태그를 활용하는 sheetView에서 사용하기 편한 매개,(Value)
    Private Sub setValueFromCellTag(ByVal sv As FarPoint.Win.Spread.SheetView, ByVal cellTag As String, ByVal Value As String)
        sv.GetCellFromTag(Nothing, cellTag).Value = Value
    End Sub

    ''' <summary>
    ''' Boolean overload, used for check-box cells such as 단순심사 and 의학적심사.
    ''' </summary>
    Private Sub setValueFromCellTag(ByVal sv As FarPoint.Win.Spread.SheetView, ByVal cellTag As String, ByVal Value As Boolean)
        sv.GetCellFromTag(Nothing, cellTag).Value = Value
    End Sub




    '설명
    '-cell태그를 활용하는 sheetView에서 사용하기 편한 매개,(Value)
    Private Function getValueFromCellTag(ByVal sv As FarPoint.Win.Spread.SheetView, ByVal cellTag As String) As String
        ' The cell value is returned converted to String.
        getValueFromCellTag = sv.GetCellFromTag(Nothing, cellTag).Value
    End Function

    ''' <summary>
    ''' Same trailing-blank-line trimming as the op display, packaged for reuse.
    ''' </summary>
    Private Function getLineFromText(ByVal nText As String) As String
        Dim tb As New System.Windows.Forms.TextBox
        tb.Text = nText
        getLineFromText = Join(RemoveLastEnter_ToStrArr(tb.Lines), vbNewLine)
    End Function


    ''' <summary>
    ''' Fills the resimsa layout entirely through cell tags and the row named 내역위. It writes
    ''' business details, header fields, detail lines, a count and amount total, and the issue date.
    ''' </summary>
    Private Sub DataDisplayResimsa(ByVal Num As String)
        Dim op_DT As IEnumerable(Of Op)
        Dim SqlStr As String = ""

        SqlStr = "
        SELECT * FROM resimsa
        WHERE op_num = '" & EscapeSql(Num) & "'
        ORDER BY op_milyun ASC, op_julnum ASC "


        op_DT = DpQuery(Of Op)(myCon, SqlStr, Nothing, "cs2002")

        If op_DT Is Nothing Or op_DT.Count < 1 Then
            Exit Sub
        End If


        Dim sv As FarPoint.Win.Spread.SheetView = Spr.Sheets(nSheet)
        With sv  '정확한 시트를 담는다.
            '1. X 사업자 기본정보
            Dim saupNo As String = If(Val(op_DT(0).Saup) < 1.0, "01", op_DT(0).Saup)
            ' Any business number whose numeric value is below 1, including blank, becomes "01".
            ' That value also keys every WKSREC lookup.
            Call setValueFromCellTag(sv, "사업자", saupNo & " 사업자")
            Call setValueFromCellTag(sv, "명칭", WKSREC(saupNo).SangHo)
            Call setValueFromCellTag(sv, "기호", WKSREC(saupNo).Yoyangno)
            Call setValueFromCellTag(sv, "신청인", WKSREC(saupNo).Daepyo)
            Call setValueFromCellTag(sv, "전화번호", WKSREC(saupNo).TelNo)
            Call setValueFromCellTag(sv, "주소", WKSREC(saupNo).Address)
            '2. X 상단 기본정보 테이블
            Call setValueFromCellTag(sv, "문서번호", Format(Val(Num), "00000000"))
            Call setValueFromCellTag(sv, "진료분야", op_DT(0).Jinpart)
            Call setValueFromCellTag(sv, "접수번호", op_DT(0).Jupnum)
            Call setValueFromCellTag(sv, "묶음번호", op_DT(0).Mcnum)
            Call setValueFromCellTag(sv, "심사차수", op_DT(0).Schasu)
            Call setValueFromCellTag(sv, "통보일자", op_DT(0).TYmd)
            Call setValueFromCellTag(sv, "단순심사", op_DT(0).Bunryu = "1")
            Call setValueFromCellTag(sv, "의학적심사", op_DT(0).Bunryu = "2")
            '3. 이의신청 내역 테이블
            Dim row_Index As Integer = 0
            Dim sumActionTotal As Double = 0.0
            ' detailRow is incremented before each write, so the first detail line lands on the
            ' row just below 내역위.
            Dim detailRow As Integer = .Rows("내역위").Index  '바뀔수도있음.
            SearchCancel = False
            For Each xOp As Op In op_DT
                If SearchCancel Then Exit For
                row_Index += 1


                ' The total adds both amounts of every line written. For example, lines of (10000,
                ' 0) and (2500, 500) give count 2 and total "13,000".
                sumActionTotal += xOp.Kumak1 + xOp.Kumak2

                detailRow += 1

                .CellX(detailRow, "순번").Value = row_Index
                .CellX(detailRow, "명세서일련번호").Value = xOp.Milyun
                .CellX(detailRow, "수진자명").Value = xOp.Suname
                .CellX(detailRow, "진료구분").Value = If(Trim(xOp.Weibgu) = "1", "입원", "외래")
                .CellX(detailRow, "I항").Value = Format(xOp.Kumak1, "#,###")
                .CellX(detailRow, "I항").HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                .CellX(detailRow, "II항").Value = Format(xOp.Kumak2, "#,###")
                .CellX(detailRow, "II항").HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                .CellX(detailRow, "줄번호").Value = xOp.Julnum
                .CellX(detailRow, "조정사유").Value = xOp.Etc1

                .CellX(detailRow, "사유").Value = getLineFromText(xOp.Sayu)
                .Rows(detailRow).Height = .GetPreferredRowHeight(detailRow)

                .CellX(detailRow, "첨부서류").Value = xOp.Chumbu

            Next xOp



            '4. 하단 건수금액부분
            Call setValueFromCellTag(sv, "건수", Format(row_Index, "#,###"))
            Call setValueFromCellTag(sv, "총액", Format(sumActionTotal, "#,###"))

            Dim strYmd As String = Trim(op_DT(0).BalYmd)
            ' A blank issue date is replaced by today's date in the same eight-digit form before
            ' it is split into year, month and day.
            If Trim(strYmd) = "" Then
                strYmd = Format(Now, "yyyyMMdd")
            End If

            Call setValueFromCellTag(sv, "년", Strings.Left(strYmd, 4))
            Call setValueFromCellTag(sv, "월", Mid(strYmd, 5, 2))
            Call setValueFromCellTag(sv, "일", Mid(strYmd, 7, 2))

            '5.오른쪽 하단 사업자
            Call setValueFromCellTag(sv, "신청인", WKSREC(saupNo).Daepyo)
            Call setValueFromCellTag(sv, "전화번호", WKSREC(saupNo).TelNo)
            Call setValueFromCellTag(sv, "주소", WKSREC(saupNo).Address)
        End With
    End Sub

#End Region


    '이의신청서 버튼 활성/비활성화
    Private Sub ButtonEnable(ByVal TF As Boolean)
        ' The delete, save and print buttons and the SprReq list are enabled or disabled together.
        BtnDel.Enabled = TF
        BtnSave.Enabled = TF
        BtnPrint.Enabled = TF
        BtnPrinter.Enabled = TF
        SprReq.Enabled = TF
    End Sub

#End Region

End Class
