Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing

Imports cspControls.Extensions.TextBoxExtensions
Imports Point = System.Drawing.Point
Imports cspModCommon.modCommon
Imports System.Math
Imports cspControls
Imports cspModComSpread

Imports DevExpress.XtraEditors
Imports cspCalculateStructure
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

#Region "Private Sub Print_Insu()"
    ''' <summary>
    ''' 본인부담 호출
    ''' </summary>
    Private Sub ListPrint(ByVal sv As SheetView, ByVal MaxLine As Integer,
                          ByVal AddRow As Integer,
                          ByVal CodeCol As Integer, ByVal MyungCol As Integer, ByVal SumCol As Integer,
                          ByVal ChamgoCol As Integer, DetailValue As System.Collections.Generic.List(Of String), Optional isPDF As Boolean = False, Optional pdfFile As String = "")
        '청구
        Dim AddCount As Integer = 0, Row As Integer

        ' Each of these holds a cell found by its tag on the print form. Values go at that cell's
        ' own row plus the running Row offset, so all fields of one record move down together.
        Dim Code As Cell = Nothing, Myung As Cell = Nothing
        Dim Dv As Cell = Nothing,
            UnitPrice As Cell = Nothing,
            Total As Cell = Nothing,
            MeonheoKindCell As Cell = Nothing,
            MeonheoNoCell As Cell = Nothing,
            GiCount As Cell = Nothing,
            ReCount As Cell = Nothing, ReTotal As Cell = Nothing

        '상병
        Dim sv_Ds As New SheetView

        ' These four are looked up and filled only when Yuhyung is "08", where the record layout
        ' has period, days, unit and quantity fields.
        Dim GiganCell As Cell = Nothing,
            IlsuCell As Cell = Nothing,
            DanwiCell As Cell = Nothing,
            Giqty As Cell = Nothing

        Dim Change_Line As Integer = 1
        ' Page is the number of pages the sprSk block needs. After the records are printed it is
        ' compared with Change_Line, and any extra pages are printed with an empty record area.
        Dim Page As Integer = skPageCalculate()

        With sv
            ' Code and Myung are required anchors. If the form has no cell with either tag, the
            ' method returns before anything is printed.
            Code = .GetCellFromTag(Nothing, "코드")
            If Code Is Nothing Then Exit Sub

            Myung = .GetCellFromTag(Nothing, "약품명")
            If Myung Is Nothing Then Exit Sub

            Dv = .GetCellFromTag(Nothing, "1회투약량")
            UnitPrice = .GetCellFromTag(Nothing, "단가")
            ReCount = .GetCellFromTag(Nothing, "1일투여횟수")
            ReTotal = .GetCellFromTag(Nothing, "총투약일수")
            Total = .GetCellFromTag(Nothing, "금액")

            MeonheoKindCell = .GetCellFromTag(Nothing, "면허종류")

            MeonheoNoCell = .GetCellFromTag(Nothing, "면허번호")

            ' The four "08" fields are looked up only for that Yuhyung. For any other type they
            ' stay Nothing, and their writes below are skipped.
            If deR.dbYuhyung = "08" Then
                GiganCell = .GetCellFromTag(Nothing, "기간")
                IlsuCell = .GetCellFromTag(Nothing, "일수")
                DanwiCell = .GetCellFromTag(Nothing, "단위")
                Giqty = .GetCellFromTag(Nothing, "수량")
            End If

            ' This picks the same sheet that gcRead appends its notes to: sheet 1 for "08",
            ' otherwise sheet 0.
            sv_Ds = frmDetail2.sprYs.Sheets(If(deR.dbYuhyung = "08", 1, 0))

            Row = 0

            ' The loop walks the source rows down to the last one holding data. A row can be read
            ' twice when a page break pushes it onto the next page.
            For dsr As Integer = 0 To sv_Ds.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                Dim Lc As Integer
                Dim ttp As TextCellType
                If sv_Ds.Cells(dsr, 1).Tag = "참고사항" Then
                    ' Lc counts the extra 50-character lines a note needs. Assigning the Double to
                    ' an Integer rounds it, so a 120-character note gives Lc 2.
                    Lc = sv_Ds.Cells(dsr, 3).Value.ToString.Length / 50
                    ' If the note would run past MaxLine, dsr is stepped back before the jump. The
                    ' loop's Next then brings it back to this same row, which is printed on the
                    ' fresh page.
                    If Myung.Row.Index + Row + Lc > MaxLine Then
                        dsr = dsr - 1
                        GoTo Next_Page
                    Else
                        ' A note row writes its code and its label into the Code row. The note
                        ' text itself goes in the UnitPrice cell below.
                        .Cells(Code.Row.Index + Row, Code.Column.Index).Value = sv_Ds.Cells(dsr, 1).Value
                        .Cells(Code.Row.Index + Row, Myung.Column.Index).Value = sv_Ds.Cells(dsr, 2).Value

                        ttp = New TextCellType
                        ttp.Multiline = True
                        ttp.WordWrap = True

                        ' The note is placed in the UnitPrice cell as wrapped, multiline text,
                        ' aligned left and top, and spanned ChamgoCol columns wide.
                        .Cells(UnitPrice.Row.Index + Row, UnitPrice.Column.Index).CellType = ttp
                        .Cells(UnitPrice.Row.Index + Row, UnitPrice.Column.Index).HorizontalAlignment = CellHorizontalAlignment.Left
                        .Cells(UnitPrice.Row.Index + Row, UnitPrice.Column.Index).VerticalAlignment = CellVerticalAlignment.Top
                        ' A note longer than 50 characters spans AddRow + Lc*2 rows. With AddRow 1
                        ' and 120 characters, Lc is 2, so the span covers 5 rows. Row then moves 4
                        ' here and 1 more at the shared step below, so it matches the span.
                        If sv_Ds.Cells(dsr, 3).Value.ToString.Length > 50 Then
                            AddSpanCells(sv, UnitPrice.Row.Index + Row, UnitPrice.Column.Index, AddRow + (Lc * 2), ChamgoCol)
                        Else
                            AddSpanCells(sv, UnitPrice.Row.Index + Row, UnitPrice.Column.Index, AddRow, ChamgoCol)
                        End If

                        .Cells(UnitPrice.Row.Index + Row, UnitPrice.Column.Index).Value = sv_Ds.Cells(dsr, 3).Value
                        If sv_Ds.Cells(dsr, 3).Value.ToString.Length > 50 Then
                            Row = Row + (Lc * 2)
                        End If
                    End If
                ElseIf sv_Ds.Cells(dsr, 1).Tag = "HCODE" Then
                    ' For an HCODE row, the first three characters go to the Code cell and the
                    ' rest, from the fourth character on, to the name cell. For example, "ABCDEF"
                    ' prints "ABC" and "DEF".
                    .Cells(Code.Row.Index + Row, Code.Column.Index).Value = Strings.Left(CStr(sv_Ds.Cells(dsr, 1).Value), 3)
                    .Cells(Myung.Row.Index + Row, Myung.Column.Index).Value = Mid(CStr(sv_Ds.Cells(dsr, 1).Value), 4)
                ElseIf sv_Ds.Cells(dsr, 1).Tag = "소계" Then
                    ' A subtotal row prints a banner spanning SumCol columns from the Code cell,
                    ' with the amount taken from source column 9.
                    .AddSpanCell(Code.Row.Index + Row, Code.Column.Index, AddRow, SumCol)
                    .Cells(Code.Row.Index + Row, Code.Column.Index).Value = "* 소계 ==============================>"
                    .Cells(Total.Row.Index + Row, Total.Column.Index).Value = sv_Ds.Cells(dsr, 9).Value
                Else
                    .Cells(Code.Row.Index + Row, Code.Column.Index).Value = sv_Ds.Cells(dsr, 1).Value
                    .Cells(Myung.Row.Index + Row, Myung.Column.Index).Value = sv_Ds.Cells(dsr, 2).Value

                    ' The count comes from column 5 when it is not empty; otherwise column 6 is
                    ' used.
                    If ReCount IsNot Nothing Then .Cells(ReCount.Row.Index + Row, ReCount.Column.Index).Value = If((sv_Ds.Cells(dsr, 5).Value <> ""), sv_Ds.Cells(dsr, 5).Value, sv_Ds.Cells(dsr, 6).Value)
                    If ReTotal IsNot Nothing Then .Cells(ReTotal.Row.Index + Row, ReTotal.Column.Index).Value = sv_Ds.Cells(dsr, 7).Value
                    If Total IsNot Nothing Then .Cells(Total.Row.Index + Row, Total.Column.Index).Value = sv_Ds.Cells(dsr, 9).Value

                    ' For "08" the columns mean other things. Quantity is days times column 7, so
                    ' 5 and 3 give 15, and non-numeric text counts as 0. The total from column 10
                    ' replaces the column 9 value written just above.
                    If deR.dbYuhyung = "08" Then
                        If GiganCell IsNot Nothing Then .Cells(GiganCell.Row.Index + Row, GiganCell.Column.Index).Value = sv_Ds.Cells(dsr, 4).Value
                        If IlsuCell IsNot Nothing Then .Cells(IlsuCell.Row.Index + Row, IlsuCell.Column.Index).Value = sv_Ds.Cells(dsr, 5).Value
                        If DanwiCell IsNot Nothing Then .Cells(DanwiCell.Row.Index + Row, DanwiCell.Column.Index).Value = sv_Ds.Cells(dsr, 6).Value
                        If Giqty IsNot Nothing Then .Cells(Giqty.Row.Index + Row, Giqty.Column.Index).Value = Val(sv_Ds.Cells(dsr, 5).Value) * Val(sv_Ds.Cells(dsr, 7).Value)
                        If UnitPrice IsNot Nothing Then .Cells(UnitPrice.Row.Index + Row, UnitPrice.Column.Index).Value = sv_Ds.Cells(dsr, 9).Value
                        If Total IsNot Nothing Then .Cells(Total.Row.Index + Row, Total.Column.Index).Value = sv_Ds.Cells(dsr, 10).Value
                    Else
                        ' For other types, the unit price falls back from column 4 to column 8
                        ' when column 4 is empty. The licence kind and licence number come from
                        ' columns 12 and 13.
                        .Cells(UnitPrice.Row.Index + Row, UnitPrice.Column.Index).Value = If((sv_Ds.Cells(dsr, 4).Value <> ""), sv_Ds.Cells(dsr, 4).Value, sv_Ds.Cells(dsr, 8).Value)
                        If MeonheoKindCell IsNot Nothing Then .Cells(MeonheoKindCell.Row.Index + Row, MeonheoKindCell.Column.Index).Value = sv_Ds.Cells(dsr, 12).Value
                        If MeonheoNoCell IsNot Nothing Then .Cells(MeonheoNoCell.Row.Index + Row, MeonheoNoCell.Column.Index).Value = sv_Ds.Cells(dsr, 13).Value
                    End If

                End If

                ' Every row type, notes included, advances by AddRow. The page is printed once the
                ' name row plus the offset passes MaxLine.
                Row = Row + AddRow
                If Myung.Row.Index + Row > MaxLine Then
' Control also reaches this point by GoTo when a note does not fit, even though the test above was
' not met.
Next_Page:
                    ' The filled page is printed with the continuation text. Then every cell from
                    ' the Code row to MaxLine, from the Code column rightward, is blanked for the
                    ' next page.
                    PrintToPaper(sv, "** 다음장에 계속 ***", isPDF, pdfFile)
                    For sk As Integer = Code.Row.Index To MaxLine
                        For sc As Integer = Code.Column.Index To .ColumnCount - 1
                            .Cells(sk, sc).Value = ""
                        Next
                    Next
                    Row = 0
                    Call DetailSet_Clear(sv, DetailValue)

                    ' Spans are rebuilt every AddRow rows only for types 04, 05, 07 and 08, each
                    ' with its own set of columns. Any other Yuhyung rebuilds none.
                    Select Case deR.dbYuhyung
                        Case "04"
                            ' For example, with the name row at 10, MaxLine 40 and AddRow 2, cde
                            ' runs 0, 2, … 30. Spans then start at each anchor's row plus those
                            ' offsets.
                            For cde As Integer = 0 To MaxLine - Myung.Row.Index Step AddRow
                                .AddSpanCell(Code.Row.Index + cde, Code.Column.Index, AddRow, CodeCol)
                                .AddSpanCell(Myung.Row.Index + cde, Myung.Column.Index, AddRow, MyungCol)

                                If UnitPrice IsNot Nothing Then .AddSpanCell(UnitPrice.Row.Index + cde, UnitPrice.Column.Index, AddRow, 2)
                                If ReCount IsNot Nothing Then .AddSpanCell(ReCount.Row.Index + cde, ReCount.Column.Index, AddRow, 2)
                                If ReTotal IsNot Nothing Then .AddSpanCell(ReTotal.Row.Index + cde, ReTotal.Column.Index, AddRow, 2)
                                If Total IsNot Nothing Then .AddSpanCell(Total.Row.Index + cde, Total.Column.Index, AddRow, 2)
                                If MeonheoKindCell IsNot Nothing Then .AddSpanCell(MeonheoKindCell.Row.Index + cde, MeonheoKindCell.Column.Index, AddRow, 1)
                                If MeonheoNoCell IsNot Nothing Then .AddSpanCell(MeonheoNoCell.Row.Index + cde, MeonheoNoCell.Column.Index, AddRow, 2)
                            Next
                        Case "05"
                            For cde As Integer = 0 To MaxLine - Myung.Row.Index Step AddRow
                                .AddSpanCell(Code.Row.Index + cde, Code.Column.Index, AddRow, CodeCol)
                                .AddSpanCell(Myung.Row.Index + cde, Myung.Column.Index, AddRow, MyungCol)
                                If UnitPrice IsNot Nothing Then .AddSpanCell(UnitPrice.Row.Index + cde, UnitPrice.Column.Index, AddRow, 2)
                                If ReCount IsNot Nothing Then .AddSpanCell(ReCount.Row.Index + cde, ReCount.Column.Index, AddRow, 2)
                                If ReTotal IsNot Nothing Then .AddSpanCell(ReTotal.Row.Index + cde, ReTotal.Column.Index, AddRow, 2)
                                If Total IsNot Nothing Then .AddSpanCell(Total.Row.Index + cde, Total.Column.Index, AddRow, 2)
                                If MeonheoKindCell IsNot Nothing Then .AddSpanCell(MeonheoKindCell.Row.Index + cde, MeonheoKindCell.Column.Index, AddRow, 1)
                                If MeonheoNoCell IsNot Nothing Then .AddSpanCell(MeonheoNoCell.Row.Index + cde, MeonheoNoCell.Column.Index, AddRow, 2)
                            Next
                        Case "07"
                            For cde As Integer = 0 To MaxLine - Myung.Row.Index Step AddRow
                                .AddSpanCell(Code.Row.Index + cde, Code.Column.Index, AddRow, CodeCol)
                                .AddSpanCell(Myung.Row.Index + cde, Myung.Column.Index, AddRow, MyungCol)
                                If UnitPrice IsNot Nothing Then .AddSpanCell(UnitPrice.Row.Index + cde, UnitPrice.Column.Index, AddRow, 2)
                                If Dv IsNot Nothing Then .AddSpanCell(Dv.Row.Index + cde, Dv.Column.Index, AddRow, 2)
                                If ReCount IsNot Nothing Then .AddSpanCell(ReCount.Row.Index + cde, ReCount.Column.Index, AddRow, 2)
                                If ReTotal IsNot Nothing Then .AddSpanCell(ReTotal.Row.Index + cde, ReTotal.Column.Index, AddRow, 2)
                                ' Type 07 spans the per-dose cell and gives the total 4 columns.
                                ' It adds no licence spans.
                                If Total IsNot Nothing Then .AddSpanCell(Total.Row.Index + cde, Total.Column.Index, AddRow, 4)
                            Next
                        Case "08"
                            For cde As Integer = 0 To MaxLine - Myung.Row.Index Step AddRow
                                .AddSpanCell(Code.Row.Index + cde, Code.Column.Index, AddRow, CodeCol)
                                .AddSpanCell(Myung.Row.Index + cde, Myung.Column.Index, AddRow, MyungCol)
                                If UnitPrice IsNot Nothing Then .AddSpanCell(UnitPrice.Row.Index + cde, UnitPrice.Column.Index, AddRow, 3)
                                If GiganCell IsNot Nothing Then .AddSpanCell(GiganCell.Row.Index + cde, GiganCell.Column.Index, AddRow, 3)
                                If IlsuCell IsNot Nothing Then .AddSpanCell(IlsuCell.Row.Index + cde, IlsuCell.Column.Index, AddRow, 2)
                                If DanwiCell IsNot Nothing Then .AddSpanCell(DanwiCell.Row.Index + cde, DanwiCell.Column.Index, AddRow, 2)
                            Next
                    End Select

                    ' The whole record block is blanked again in one range call, after the spans
                    ' have been rebuilt.
                    .Cells(Code.Row.Index, Code.Column.Index, MaxLine, .ColumnCount - 1).Value = ""

                    ' Change_Line is the number of the page now being filled. skPrint writes that
                    ' page's share of the sprSk rows.
                    Change_Line = Change_Line + 1
                    skPrint(sv, Change_Line)
                End If
            Next

            ' For example, with Page 3 and Change_Line 1, RePage runs 1 and 2. The current sheet
            ' is printed, then pages 2 and 3 get their sprSk blocks on a blank record area. The
            ' sheet left at the end is not printed here.
            If Page > Change_Line Then
                For RePage As Integer = 1 To Page - Change_Line
                    PrintToPaper(sv, "** 다음장에 계속 ***", isPDF, pdfFile)
                    For sk As Integer = Code.Row.Index To MaxLine
                        For sc As Integer = Code.Column.Index To .ColumnCount - 1
                            .Cells(sk, sc).Value = ""
                        Next
                    Next

                    skPrint(sv, RePage + Change_Line)
                Next
            End If

        End With
    End Sub

#End Region

#Region "약제 계산 2021.05.04"
    ''' <summary>
    ''' The page count is a ceiling division of the sprSk rows by DDk, the rows per page: 5 for
    ''' types 07 and 08, 3 otherwise. A last row of 6 means 7 rows, which with DDk 3 gives 2
    ''' remainder 1, so 3 pages. An empty sheet gives 0.
    ''' </summary>
    Private Function skPageCalculate() As Integer
        Dim DDk As Integer = 3, Lr As Integer, Pc As Integer, Del As Integer

        Select Case Strings.Trim(deR.dbYuhyung)
            Case "07" '자재대
                DDk = 5
            Case "08" '재료대
                DDk = 5

            ' Case "05" sets the same DDk as the default case.
            Case "05" '상병명 추가 2023.06.19
                DDk = 3
            Case Else
                DDk = 3
        End Select

        Lr = sprSk.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        If Lr < 0 Then
            Pc = 0
        Else
            Pc = (Lr + 1) \ DDk
            Del = (Lr + 1) Mod DDk
            If Del > 0 Then
                Pc = Pc + 1
            End If
        End If

        Return Pc

    End Function

    Private Sub skPrint(ByVal sv As SheetView, ByVal Page As Integer)
        Dim DDk As Integer = 3, Lk As String, Lr As Integer, Line As Integer

        Select Case Strings.Trim(deR.dbYuhyung)
            Case "07" '자재대
                Lk = "7"
                DDk = 5
            Case "08" '재료대
                Lk = "8"
                DDk = 5

            Case "05" '상병명 추가 2023.06.19
                Lk = "5"
                DDk = 3
            Case Else
                Lk = "4"
                DDk = 3
        End Select

        Dim pg As Integer = (Page - 1) * DDk
        Line = 0
        Lr = sprSk.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        For dr = pg To pg + DDk - 1
            Line = Line + 1
            SkInsert(Lk, sv, Line, dr, (dr = 0), (dr > Lr))
        Next

    End Sub


#End Region

    ''' <summary>
    ''' Because sv is ByRef, the caller's variable is replaced by the sheet PrintFormLoad returns.
    ''' </summary>
    Private Sub NewPage(ByRef sv As SheetView)

        sv = PrintFormLoad()

    End Sub

    ''' <summary>
    ''' Nothing happens while no chart is shown. "4" is passed only when NewMoni is off, and that
    ''' branch of DataDelete does not read Chki.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If lblChart.Text = "" Then Exit Sub

        If NewMoni Then
            DataDelete(gData, "1")
        Else
            DataDelete(gData, "4")
        End If
    End Sub

    ''' <summary>
    ''' With NewMoni, "1" deletes one date's data (Ymd passed, reset flag False) and "2" deletes all
    ''' of it (empty Ymd, flag True). Both run GtReSet, then SimsaEndUpdate, then GumDataDelete. Any
    ''' other Chki deletes nothing but still clears the form and reloads the list.
    ''' </summary>
    Public Sub DataDelete(ogData As modChunggu.GumData, Optional Chki As String = "")
        If NewMoni Then '2024년 2월 추가

            ' The active list row is saved before the clear so that the same position can be
            ' selected and reopened after the reload.
            Dim Seq As Integer = sprMyungdan.ActiveSheet.ActiveRowIndex

            If Chki = "1" Then

                If Msg(ogData.Suname & " 님의 " & ogData.Ymd & "  청구데이타를 삭제하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = System.Windows.Forms.DialogResult.OK Then

                    GtReSet(ogData, False)

                    SimsaEndUpdate(ogData, "1", 0, ogData.Ymd, True)

                    GumDataDelete(ogData, False)

                End If

            ElseIf Chki = "2" Then

                If Msg(ogData.Suname & " 님의 청구데이타를 삭제하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = System.Windows.Forms.DialogResult.OK Then

                    GtReSet(ogData, True)

                    SimsaEndUpdate(ogData, "1", 0, "", True)
                    GumDataDelete(ogData, True)

                End If

            End If

            ' The form is cleared with "1" only after a single-date delete.
            If Chki = "1" Then
                SimsaClear("1")

            Else
                SimsaClear("")

            End If

            ' And evaluates both sides, so the row count is read after GumseakListLoad has run,
            ' whatever it returns.
            If GumseakListLoad("일련번호", -1) And
                (sprMyungdan.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) >= 0) Then
                GTQuery()
                sprMyungdan.ActiveSheet.SetActiveCell(Seq, 0)
                ' The double-click handler is called directly with made-up event arguments. This
                ' reopens the record at the saved row, which after a delete may be a different
                ' patient or be past the end of the list.
                sprMyungdan_CellDoubleClick(sprMyungdan, New CellClickEventArgs(Nothing, Seq, 0, 0, 0, MouseButtons.Left, False, False))

            End If

        Else

            ' Without NewMoni there is a single confirmation, and the saved row is not reselected
            ' after the list reloads.
            If Msg(ogData.Suname & " 님의 청구데이타를 삭제하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = System.Windows.Forms.DialogResult.OK Then

                GtReSet(ogData, False)

                SimsaEndUpdate(ogData, "1", 0, "", True)
                GumDataDelete(ogData, False)
                SimsaClear("")
                If GumseakListLoad("일련번호", -1) And
                (sprMyungdan.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) >= 0) Then
                    GTQuery()
                End If

            End If

        End If

    End Sub

    '<필참>2023.03.28
    Private Sub SimsaEndUpdate_Gi(chk As String, Optional Ymd As String = "")
        ' The update sets gi_okchk to chk and records the user on gi rows, in the table named with
        ' the dbGFile suffix. For Weibgu "2", a non-empty Ymd only switches on the date filter;
        ' the value compared is gData.Ymd. Otherwise the rows are matched on ackgubun and on the
        ' unquoted numeric giDup.
        Dim sSql As String
        sSql = "UPDATE gi" & deR.dbGFile & "  SET "
        sSql += vbCrLf + "  gi_okchk =   '" & chk & "'  ,  "
        sSql += vbCrLf + "  gi_username   = '" & cUsrR.ID & "'"
        sSql += vbCrLf + " WHERE gi_saup = '" & SqlText(deR.dbSaup) & "' " & ""
        sSql += vbCrLf + "  AND gi_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        sSql += vbCrLf + "  AND gi_chart = '" & SqlText(gData.Chart) & "'  "
        sSql += vbCrLf + "  AND gi_yuhyung = '" & SqlText(gData.Yuhyung) & "'  "
        If deR.dbWeibgu = "2" Then
            If Ymd <> "" Then
                sSql += vbCrLf + "  AND gi_inymd = '" & SqlText(gData.Ymd) & "' "
            End If
            sSql += vbCrLf + "  AND gi_week = '" & SqlText(deR.dbWeek) & "' "

        Else
            sSql += vbCrLf + "  AND gi_ackgubun = '" & SqlText(gData.ackGubun) & "'  "
            sSql += vbCrLf + "  AND gi_dup = " & gData.giDup & " "
        End If

        My_EXECUTE(myCon, sSql, deR.dbGDbName)

    End Sub

End Class
