' Loads one month of joined f0501/f0502 records and writes each as a pair of rows into sheet 0 of
' sprJungsan. The earlier-review values come from the f0502_s* columns and the settlement values
' from the f0502_j* columns. Both rows use the same column positions, so each amount can be
' compared vertically. The first row of a pair is drawn in one colour and the second in another,
' and a border under the second row closes the pair. Progress is passed to BarValue after each
' record.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Partial Public Class frmEDIBohoJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Fills the grid with two lines per joined record for one month. The earlier review goes on
    ''' the first line and the settlement review on the second. Ym must match the first six
    ''' characters of f0501_tymd. An empty result empties the grid, so it does not keep what it
    ''' showed before.
    ''' </summary>
    Private Sub TotalList(ByVal Ym As String)

        Dim dt As DataTable
        Dim SQL As String

        ' The comma join keeps only the pairs that match on all four keys, so one f0501 row
        ' appears once for every matching f0502 row. Sorting by jupsuno and then yeonno keeps the
        ' pairs for the same receipt number next to each other in the grid.
        SQL = " SELECT * FROM f0501, f0502 "
        SQL += vbCrLf + " WHERE f0501_jchasu = f0502_jchasu "
        SQL += vbCrLf + " AND f0501_tymd = f0502_tymd "
        SQL += vbCrLf + " AND f0501_jupsuno = f0502_jupsuno "
        SQL += vbCrLf + " AND f0501_chilyun = f0502_chilyun "
        ' Ym is placed inside a quoted SQL literal after its backslashes and single quotes are
        ' doubled. Left(...,6) compares only the first six characters of f0501_tymd, so every day
        ' whose value starts with Ym is included.
        SQL += vbCrLf + " AND Left(f0501_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        SQL += vbCrLf + " ORDER BY f0501_jupsuno ASC, f0502_yeonno ASC "

        dt = My_SELECT(myCon, SQL, "")

        ' The early exit also skips the loop and the BarValue calls, so progress is never reported
        ' for an empty month.
        If dt.Rows.Count = 0 Then
            sprJungsan.Sheets(0).RowCount = 0
            dt = Nothing
            Exit Sub
        End If

        Dim r As Long
        Dim lngCnt As Long
        Dim Row As Integer
        Dim strChungdanPane As String
        Dim strSimsaGubun As String


        With sprJungsan.Sheets(0)

            r = dt.Rows.Count
            ' Zeroing RowCount before resizing drops every old cell value. This matters because
            ' most cells below are written only when their value is positive, so a row that skips
            ' a cell must not keep an old month's value there. For example, three records give
            ' RowCount = 6.
            .RowCount = 0
            .RowCount = r * 2

            ' Row steps by two per record (earlier row, then settlement row), while lngCnt counts
            ' records for progress only.
            lngCnt = 0
            Row = 0
            Dim dr As DataRow
            For Each dr In dt.Rows

                ' DoEvents lets the form repaint and handle input between records, because the
                ' whole fill runs on the UI thread.
                Application.DoEvents()

                ' Concatenating with "" turns a DBNull field into an empty string before Trim, so
                ' missing values become "" instead of failing.
                strChungdanPane = Trim(dr("f0501_chungdanwi") & "")
                strSimsaGubun = Trim(dr("f0502_simsagubun") & "")

                ' Columns 0 to 2 are filled only on the first row of each pair. The second row
                ' leaves them blank so the identifiers are not printed twice.
                .Cells(Row, 0).Value = Trim(dr("f0501_jupsuno") & "")
                .Cells(Row, 1).Value = dbWeekSeek(strChungdanPane)
                .Cells(Row, 2).Value = Trim(dr("f0502_yeonno") & "")

                ' Code "1" gets a fixed label. Any other numeric code is shown as its value plus
                ' one with a suffix, for example "2" gives 2 + 1 = 3, so "3심". The + runs before
                ' the &, so the sum is built first. Blank or non-numeric codes leave column 3
                ' empty.
                Select Case Trim(strSimsaGubun)
                    Case "1"
                        .Cells(Row, 3).Value = "재심"
                    Case Else
                        If IsNumeric(strSimsaGubun) Then
                            .Cells(Row, 3).Value = CDbl(strSimsaGubun) + 1 & "심"
                        End If

                End Select
                '이전심결
                '이전한금액	(f0502_swhankumak)
                '본급감계	(f0502_sbhbonminus)
                '특별급감계	(f0502_spbonminus)
                '상병급감계	(f0502_ssbonminus)
                '가산금액	(f0502_saddkumak)
                '본급가산	(f0502_sbhbonadd)
                '특별급가산	(f0502_spbonadd)
                '상병급가산	(f0502_ssbonadd)
                '초진금액	(f0502_schongkumak)
                '본급금액	(f0502_sbonkumak)
                '대불금액	(f0502_sdaebulkumak)
                '장제금액	(f0502_sjangkumak)
                '청구금액	(f0502_schungkumak)
                '초진건수	f0502_schong
                '본급건수	(f0502_sbchung)
                '심사금액	(f0502_ssimsakumak)
                '수탁금액	(f0502_ssutakkumak)
                '약제마진금액	(f0502_sdrugmargin)
                '진료금액	(f0502_sschong)
                '건강초진	(f0502_sachongkumak)
                '본인본급	(f0502_sbhbonkumak)
                '건강본급	(f0502_spchongkumak)
                '일반본급	(f0502_spbonkumak)
                '건강청구	(f0502_spchungkumak)
                '건강본청구	(f0502_spbchungkumak)
                '재심불가진료	(f0502_swhakingunsu)

                .Cells(Row, 4).Value = "이전심결"

                ' Each amount cell is written only when Val reads a positive number, and it is
                ' shown with thousands separators, for example 1234567 becomes "1,234,567". Zero,
                ' negative or non-numeric fields leave the cell empty. Val reads only the leading
                ' numeric part of the text.
                If Val(dr("f0502_swhankumak")) > 0 Then .Cells(Row, 5).Value = Format(Val(dr("f0502_swhankumak")), "#,###") '이전한금액
                If Val(dr("f0502_sbhbonminus")) > 0 Then .Cells(Row, 6).Value = Format(Val(dr("f0502_sbhbonminus")), "#,###") '본급감계
                If Val(dr("f0502_spbonminus")) > 0 Then .Cells(Row, 7).Value = Format(Val(dr("f0502_spbonminus")), "#,###") '특별급감계
                If Val(dr("f0502_ssbonminus")) > 0 Then .Cells(Row, 8).Value = Format(Val(dr("f0502_ssbonminus")), "#,###") '상병급감계
                If Val(dr("f0502_saddkumak")) > 0 Then .Cells(Row, 9).Value = Format(Val(dr("f0502_saddkumak")), "#,###") '가산금액
                If Val(dr("f0502_sbhbonadd")) > 0 Then .Cells(Row, 10).Value = Format(Val(dr("f0502_sbhbonadd")), "#,###") '본급가산
                If Val(dr("f0502_spbonadd")) > 0 Then .Cells(Row, 11).Value = Format(Val(dr("f0502_spbonadd")), "#,###") '특별급가산
                If Val(dr("f0502_ssbonadd")) > 0 Then .Cells(Row, 12).Value = Format(Val(dr("f0502_ssbonadd")), "#,###") '상병급가산
                If Val(dr("f0502_schongkumak")) > 0 Then .Cells(Row, 13).Value = Format(Val(dr("f0502_schongkumak")), "#,###") '초진금액
                If Val(dr("f0502_sbonkumak")) > 0 Then .Cells(Row, 14).Value = Format(Val(dr("f0502_sbonkumak")), "#,###") '본급금액
                If Val(dr("f0502_sdaebulkumak")) > 0 Then .Cells(Row, 15).Value = Format(Val(dr("f0502_sdaebulkumak")), "#,###") '대불금액
                If Val(dr("f0502_sjangkumak")) > 0 Then .Cells(Row, 16).Value = Format(Val(dr("f0502_sjangkumak")), "#,###") '장제금액
                If Val(dr("f0502_schungkumak")) > 0 Then .Cells(Row, 17).Value = Format(Val(dr("f0502_schungkumak")), "#,###") '청구금액
                If Val(dr("f0502_schong")) > 0 Then .Cells(Row, 18).Value = Format(Val(dr("f0502_schong")), "#,###") '초진건수
                If Val(dr("f0502_sbchung")) > 0 Then .Cells(Row, 19).Value = Format(Val(dr("f0502_sbchung")), "#,###") '본급건수
                If Val(dr("f0502_ssimsakumak")) > 0 Then .Cells(Row, 20).Value = Format(Val(dr("f0502_ssimsakumak")), "#,###") '심사금액
                If Val(dr("f0502_ssutakkumak")) > 0 Then .Cells(Row, 21).Value = Format(Val(dr("f0502_ssutakkumak")), "#,###") '수탁금액
                If Val(dr("f0502_sdrugmargin")) > 0 Then .Cells(Row, 22).Value = Format(Val(dr("f0502_sdrugmargin")), "#,###") '약제마진금액
                If Val(dr("f0502_sschong")) > 0 Then .Cells(Row, 23).Value = Format(Val(dr("f0502_sschong")), "#,###") '진료금액
                If Val(dr("f0502_sachongkumak")) > 0 Then .Cells(Row, 24).Value = Format(Val(dr("f0502_sachongkumak")), "#,###") '건강초진
                If Val(dr("f0502_sbhbonkumak")) > 0 Then .Cells(Row, 25).Value = Format(Val(dr("f0502_sbhbonkumak")), "#,###") '본인본급
                If Val(dr("f0502_spchongkumak")) > 0 Then .Cells(Row, 26).Value = Format(Val(dr("f0502_spchongkumak")), "#,###") '건강본급
                If Val(dr("f0502_spbonkumak")) > 0 Then .Cells(Row, 27).Value = Format(Val(dr("f0502_spbonkumak")), "#,###") '일반본급
                If Val(dr("f0502_spchungkumak")) > 0 Then .Cells(Row, 28).Value = Format(Val(dr("f0502_spchungkumak")), "#,###") '건강청구
                If Val(dr("f0502_spbchungkumak")) > 0 Then .Cells(Row, 29).Value = Format(Val(dr("f0502_spbchungkumak")), "#,###") '건강본청구
                ' Column 30 is skipped on this row and is filled only on the settlement row.
                If Val(dr("f0502_swhakingunsu")) > 0 Then .Cells(Row, 31).Value = Format(Val(dr("f0502_swhakingunsu")), "#,###") '재심불가진료
                ' Unlike its neighbours, this cell is always written. Format(0, "#,###") yields an
                ' empty string, so a zero count still shows as blank.
                .Cells(Row, 32).Value = Format(Val(dr("f0502_sgunsu")), "#,###")
                ' A blank note is stored as a single space, so this cell always receives a value.
                ' Column 36 is written only on the first row of each pair.
                .Cells(Row, 36).Value = If(Trim(dr("f0502_chamgo") & "") <> "", Trim(dr("f0502_chamgo") & ""), Space(1))

                ' The colour covers column 4 through the last column, so the identifier columns 0
                ' to 3 keep their default colour.
                .Cells(Row, 4, Row, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 1, 253)
                ' The preferred height is measured after all cells of this row are filled, so this
                ' must stay after the writes above. Only the first row of each pair is resized.
                .Rows(Row).Height = .GetPreferredRowHeight(Row) * 1.1

                Row = Row + 1
                '정산심결	(f0502_j*)
                '금액,건수 계열
                '한금액	f0502_jwhankumak
                '급여	f0502_jbhbonminus
                '특별급여	f0502_jpbonminus
                '상병급여	f0502_jsbonminus
                '가산	f0502_jaddkumak
                '본급가산	f0502_jbhbonadd
                '특별급가산	f0502_jpbonadd
                '상병급가산	f0502_jsbonadd
                '초진금액	f0502_jchongkumak
                '본급금액	f0502_jbonkumak
                '대불금액	f0502_jdaebulkumak
                '장제금액	f0502_jjangkumak
                '청구금액	f0502_jchungkumak
                '초진건수	f0502_jchong
                '본급건수	f0502_jbchung
                '심사건수	f0502_jsimsakumak
                '수탁건수	f0502_jsutakkumak
                '약제마진금액	f0502_jdrugmargin
                '진료금액	f0502_jschong
                '건강초진금액	f0502_jachongkumak
                '본인본급금액	f0502_jbhbonkumak
                '건강청구금액	f0502_jpchongkumak
                '일반본급금액	f0502_jpbonkumak
                '건강청구금액	f0502_jpchungkumak
                '건강본청구금액	f0502_jpbchungkumak
                '심의불가건수	f0502_jungsanchaek
                '재심불가건수	f0502_jwhakingunsu
                '심의불가진료	f0502_jgunsu
                '정산금액	f0502_jungsankumak
                '의결약마	f0502_idrugmargin
                '보험급여	f0502_jungsangunsu
                .Cells(Row, 4).Value = "정산심결"


                ' The settlement fields go into the same columns 5 to 29 as the earlier-review
                ' fields. Keeping these indexes matched is what lines up the two rows of a pair.
                If Val(dr("f0502_jwhankumak")) > 0 Then .Cells(Row, 5).Value = Format(Val(dr("f0502_jwhankumak")), "#,###") '한금액
                If Val(dr("f0502_jbhbonminus")) > 0 Then .Cells(Row, 6).Value = Format(Val(dr("f0502_jbhbonminus")), "#,###") '본급감계
                If Val(dr("f0502_jpbonminus")) > 0 Then .Cells(Row, 7).Value = Format(Val(dr("f0502_jpbonminus")), "#,###") '특별급감계
                If Val(dr("f0502_jsbonminus")) > 0 Then .Cells(Row, 8).Value = Format(Val(dr("f0502_jsbonminus")), "#,###") '상병급감계
                If Val(dr("f0502_jaddkumak")) > 0 Then .Cells(Row, 9).Value = Format(Val(dr("f0502_jaddkumak")), "#,###") '가산금액
                If Val(dr("f0502_jbhbonadd")) > 0 Then .Cells(Row, 10).Value = Format(Val(dr("f0502_jbhbonadd")), "#,###") '본급가산
                If Val(dr("f0502_jpbonadd")) > 0 Then .Cells(Row, 11).Value = Format(Val(dr("f0502_jpbonadd")), "#,###") '특별급가산
                If Val(dr("f0502_jsbonadd")) > 0 Then .Cells(Row, 12).Value = Format(Val(dr("f0502_jsbonadd")), "#,###") '상병급가산
                If Val(dr("f0502_jchongkumak")) > 0 Then .Cells(Row, 13).Value = Format(Val(dr("f0502_jchongkumak")), "#,###") '초진금액
                If Val(dr("f0502_jbonkumak")) > 0 Then .Cells(Row, 14).Value = Format(Val(dr("f0502_jbonkumak")), "#,###") '본급금액
                If Val(dr("f0502_jdaebulkumak")) > 0 Then .Cells(Row, 15).Value = Format(Val(dr("f0502_jdaebulkumak")), "#,###") '대불금액
                If Val(dr("f0502_jjangkumak")) > 0 Then .Cells(Row, 16).Value = Format(Val(dr("f0502_jjangkumak")), "#,###") '장제금액
                If Val(dr("f0502_jchungkumak")) > 0 Then .Cells(Row, 17).Value = Format(Val(dr("f0502_jchungkumak")), "#,###") '청구금액
                If Val(dr("f0502_jchong")) > 0 Then .Cells(Row, 18).Value = Format(Val(dr("f0502_jchong")), "#,###") '초진건수
                If Val(dr("f0502_jbchung")) > 0 Then .Cells(Row, 19).Value = Format(Val(dr("f0502_jbchung")), "#,###") '본급건수
                If Val(dr("f0502_jsimsakumak")) > 0 Then .Cells(Row, 20).Value = Format(Val(dr("f0502_jsimsakumak")), "#,###") '심사금액
                If Val(dr("f0502_jsutakkumak")) > 0 Then .Cells(Row, 21).Value = Format(Val(dr("f0502_jsutakkumak")), "#,###") '수탁금액
                If Val(dr("f0502_jdrugmargin")) > 0 Then .Cells(Row, 22).Value = Format(Val(dr("f0502_jdrugmargin")), "#,###") '약제마진금액
                If Val(dr("f0502_jschong")) > 0 Then .Cells(Row, 23).Value = Format(Val(dr("f0502_jschong")), "#,###") '진료금액
                If Val(dr("f0502_jachongkumak")) > 0 Then .Cells(Row, 24).Value = Format(Val(dr("f0502_jachongkumak")), "#,###") '건강초진
                If Val(dr("f0502_jbhbonkumak")) > 0 Then .Cells(Row, 25).Value = Format(Val(dr("f0502_jbhbonkumak")), "#,###") '본인본급
                If Val(dr("f0502_jpchongkumak")) > 0 Then .Cells(Row, 26).Value = Format(Val(dr("f0502_jpchongkumak")), "#,###") '건강본급
                If Val(dr("f0502_jpbonkumak")) > 0 Then .Cells(Row, 27).Value = Format(Val(dr("f0502_jpbonkumak")), "#,###") '일반본급
                If Val(dr("f0502_jpchungkumak")) > 0 Then .Cells(Row, 28).Value = Format(Val(dr("f0502_jpchungkumak")), "#,###") '건강청구
                If Val(dr("f0502_jpbchungkumak")) > 0 Then .Cells(Row, 29).Value = Format(Val(dr("f0502_jpbchungkumak")), "#,###") '건강본청구
                ' Columns 30 and 33 to 35 get values only on this settlement row. Column 32 here
                ' follows the positive-only rule, unlike the first row.
                If Val(dr("f0502_jungsanchaek")) > 0 Then .Cells(Row, 30).Value = Format(Val(dr("f0502_jungsanchaek")), "#,###") '심의불가건수
                If Val(dr("f0502_jwhakingunsu")) > 0 Then .Cells(Row, 31).Value = Format(Val(dr("f0502_jwhakingunsu")), "#,###") '재심불가진료
                If Val(dr("f0502_jgunsu")) > 0 Then .Cells(Row, 32).Value = Format(Val(dr("f0502_jgunsu")), "#,###") '심의불가
                If Val(dr("f0502_jungsankumak")) > 0 Then .Cells(Row, 33).Value = Format(Val(dr("f0502_jungsankumak")), "#,###") '정산금액
                If Val(dr("f0502_idrugmargin")) > 0 Then .Cells(Row, 34).Value = Format(Val(dr("f0502_idrugmargin")), "#,###") '의결약마
                If Val(dr("f0502_jungsangunsu")) > 0 Then .Cells(Row, 35).Value = Format(Val(dr("f0502_jungsangunsu")), "#,###") '보험급여

                ' This second colour is what visually separates the settlement row from the
                ' earlier row above it.
                .Cells(Row, 4, Row, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 130, 0)

                ' The double blue border is applied across every column of the settlement row,
                ' with only the last of the four side flags set. It marks where each record's pair
                ' ends.
                Call BorderSet(sprJungsan.Sheets(0), Row, 0, Row, .ColumnCount - 1, New ComplexBorderSide(ComplexBorderSideStyle.DoubleLine, Color.Blue), False, False, False, True)
                Row = Row + 1

                ' lngCnt counts finished records, so BarValue receives values from 1 up to r, the
                ' total number of records.
                lngCnt += 1
                BarValue(lngCnt, r, "")

            Next dr

        End With


        ' Releases the local reference to the result table once every row has been copied into the
        ' grid.
        dt = Nothing

    End Sub

End Class
