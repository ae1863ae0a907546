' Fills the second sheet of the sprJungsan spread with the f0403 records whose f0403_tymd begins
' with a given six-character value, in a fixed key order. Each database record becomes two sheet
' rows: the first holds the key fields and the s-prefixed amounts, and the second holds the
' j-prefixed amounts and f0403_bigo. A progress bar is shown with BarShow before the loop,
' advanced once per record with BarValue, and closed with BarDispose afterwards. The empty-result
' path skips all three bar calls.
Imports System.Windows.Forms
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmEDIBohumJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Ym is compared with the first six characters of f0403_tymd, so only the leading six
    ''' characters of a stored value take part in the match.
    ''' </summary>
    Private Sub ChartList(ByVal Ym As String)

        Dim SQL As String

        ' Doubles each backslash and each single quote before Ym is spliced into the quoted SQL
        ' literal. For example, O'B becomes O''B and a\b becomes a\\b, so the value cannot end the
        ' string literal early.
        Ym = Replace(Replace(Ym, "\", "\\"), "'", "''")

        SQL = " SELECT * FROM f0403"
        SQL = SQL & ControlChars.CrLf & " WHERE LEFT(f0403_tymd, 6) = '" & Ym & "' "
        ' The sort on these four key columns sets the order of the record pairs on the sheet.
        SQL = SQL & ControlChars.CrLf & " ORDER BY f0403_jupsuno ASC, f0403_yeonno ASC, f0403_jilyun ASC, f0403_milyun ASC "

        Dim MyData As DataTable = My_SELECT(myCon, SQL, "")
        ' With no matching records the sheet is emptied and the method returns before the
        ' progress bar is shown.
        If MyData.Rows.Count = 0 Then
            sprJungsan.Sheets(1).RowCount = 0
            MyData = Nothing
            Exit Sub
        End If

        BarShow(sprJungsan, "")

        Dim lngCount As Long

        Dim intRow As Integer

        Dim lngMaxCount As Long

        lngCount = 0

        intRow = 0

        With sprJungsan.Sheets(1)
            lngMaxCount = MyData.Rows.Count
            ' Each record needs two sheet rows, so the sheet is sized once up front. For example,
            ' 3 records give 6 rows, and record k (counting from 0) lands on rows 2k and 2k+1.
            .RowCount = CInt(lngMaxCount * 2)

            For Each MyRow As DataRow In MyData.Rows

                ' Lets the form process pending messages on each pass so the window and progress
                ' bar can repaint during a long fill.
                System.Windows.Forms.Application.DoEvents()

                ' lngCount counts records rather than sheet rows; it only feeds the progress
                ' value.
                lngCount = lngCount + 1

                ' Columns 0 to 9 are written only on the first row of each pair. Appending ""
                ' turns a database null into an empty string before Trim runs.
                .Cells(intRow, 0).Value = Trim(MyRow("f0403_jupsuno") & "")
                .Cells(intRow, 1).Value = Trim(MyRow("f0403_yeonno") & "")
                .Cells(intRow, 2).Value = Trim(MyRow("f0403_jilyun") & "")
                .Cells(intRow, 3).Value = Trim(MyRow("f0403_milyun") & "")
                .Cells(intRow, 4).Value = Trim(MyRow("f0403_suname") & "")
                .Cells(intRow, 5).Value = Trim(MyRow("f0403_saupkiho") & "")
                ' The raw f0403_gubun value is not shown directly; the text returned by
                ' ChungResultMyungSeekt is placed in the cell.
                .Cells(intRow, 6).Value = ChungResultMyungSeekt(Trim(MyRow("f0403_gubun") & ""))
                .Cells(intRow, 7).Value = Trim(MyRow("f0403_jungno") & "")
                .Cells(intRow, 8).Value = JyMyungSeek(Trim(MyRow("f0403_jy") & ""))
                .Cells(intRow, 9).Value = Trim(MyRow("f0403_gaesiil") & "")
                ' Column 10 carries a fixed label that marks this as the first row of the pair;
                ' the second row gets its own label.
                .Cells(intRow, 10).Value = "이전심결"
                .Cells(intRow, 11).Value = Trim(MyRow("f0403_sspecailcode") & "")
                .Cells(intRow, 12).Value = Trim(MyRow("f0403_sdrgcode") & "")
                .Cells(intRow, 13).Value = Trim(MyRow("f0403_sgongsang") & "")
                .Cells(intRow, 14).Value = Trim(MyRow("f0403_skcode") & "")
                ' The "#,###" pattern adds group separators, so 1234567 shows as 1,234,567. A zero
                ' amount formats to an empty string, which leaves the cell blank instead of
                ' showing 0.
                .Cells(intRow, 15).Value = Format(MyRow("f0403_swhankumak"), "#,###")
                .Cells(intRow, 16).Value = Format(MyRow("f0403_sbhbonminus"), "#,###")
                .Cells(intRow, 17).Value = Format(MyRow("f0403_spbonminus"), "#,###")
                .Cells(intRow, 18).Value = Format(MyRow("f0403_ssbonminus"), "#,###")
                .Cells(intRow, 19).Value = Format(MyRow("f0403_saddkumak"), "#,###")
                .Cells(intRow, 20).Value = Format(MyRow("f0403_sbhbonadd"), "#,###")
                .Cells(intRow, 21).Value = Format(MyRow("f0403_spbonadd"), "#,###")
                .Cells(intRow, 22).Value = Format(MyRow("f0403_ssbonadd"), "#,###")
                .Cells(intRow, 23).Value = Format(MyRow("f0403_schojin"), "#,###")
                .Cells(intRow, 24).Value = Format(MyRow("f0403_sjaejin"), "#,###")
                .Cells(intRow, 25).Value = Format(MyRow("f0403_schongkumak"), "#,###")
                .Cells(intRow, 26).Value = Format(MyRow("f0403_sctkumak"), "#,###")
                .Cells(intRow, 27).Value = Format(MyRow("f0403_sjaeryokumak"), "#,###")
                .Cells(intRow, 28).Value = Format(MyRow("f0403_sachong"), "#,###")
                .Cells(intRow, 29).Value = Format(MyRow("f0403_sbchong"), "#,###")
                .Cells(intRow, 30).Value = Format(MyRow("f0403_sbonkumak"), "#,###")
                .Cells(intRow, 31).Value = Format(MyRow("f0403_sjiwon"), "#,###")
                .Cells(intRow, 32).Value = Format(MyRow("f0403_sjangkumak"), "#,###")
                .Cells(intRow, 33).Value = Format(MyRow("f0403_ssangkumak"), "#,###")
                .Cells(intRow, 34).Value = Format(MyRow("f0403_ssangchakumak"), "#,###")
                .Cells(intRow, 35).Value = Format(MyRow("f0403_schungkumak"), "#,###")
                .Cells(intRow, 36).Value = Format(MyRow("f0403_schong"), "#,###")
                .Cells(intRow, 37).Value = Format(MyRow("f0403_sbchung"), "#,###")
                .Cells(intRow, 38).Value = Format(MyRow("f0403_ssimsakumak"), "#,###")
                .Cells(intRow, 39).Value = Format(MyRow("f0403_ssutakkumak"), "#,###")
                ' Column 40 is skipped on this row; only the second row of the pair fills it, from
                ' f0403_jungsanchaek.
                .Cells(intRow, 41).Value = Format(MyRow("f0403_sdrugmargin"), "#,###")
                .Cells(intRow, 42).Value = Format(MyRow("f0403_sschong"), "#,###")
                .Cells(intRow, 43).Value = Format(MyRow("f0403_sachongkumak"), "#,###")
                .Cells(intRow, 44).Value = Format(MyRow("f0403_sbhbonkumak"), "#,###")
                .Cells(intRow, 45).Value = Format(MyRow("f0403_spchongkumak"), "#,###")
                .Cells(intRow, 46).Value = Format(MyRow("f0403_spbonkumak"), "#,###")
                .Cells(intRow, 47).Value = Format(MyRow("f0403_spchungkumak"), "#,###")
                .Cells(intRow, 48).Value = Format(MyRow("f0403_spbchungkumak"), "#,###")
                .Cells(intRow, 49).Value = Format(MyRow("f0403_schohaesu"), "#,###")
                .Cells(intRow, 50).Value = Format(MyRow("f0403_ssimchohaesu"), "#,###")
                .Cells(intRow, 51).Value = Format(MyRow("f0403_sjaehaesu"), "#,###")
                .Cells(intRow, 52).Value = Format(MyRow("f0403_ssimjaehaesu"), "#,###")
                .Cells(intRow, 53).Value = Format(MyRow("f0403_silsu"), "#,###")
                .Cells(intRow, 54).Value = Format(MyRow("f0403_skigan"), "#,###")
                .Cells(intRow, 55).Value = Format(MyRow("f0403_scherhaesu"), "#,###")

                ' Colours only columns 10 through the last column, so the shared key columns 0 to
                ' 9 keep the default colour.
                .Cells(intRow, 10, intRow, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 1, 253)

                ' Moves to the second row of the pair. Columns 0 to 9 stay empty on this row.
                intRow = intRow + 1

                ' The second row repeats columns 11 to 13 from the j-prefixed fields but leaves
                ' column 14 empty.
                .Cells(intRow, 10).Value = "정산심결"
                .Cells(intRow, 11).Value = Trim(Trim(MyRow("f0403_jspecailcode") & ""))
                .Cells(intRow, 12).Value = Trim(Trim(MyRow("f0403_jdrgcode") & ""))
                .Cells(intRow, 13).Value = Trim(Trim(MyRow("f0403_jgongsang") & ""))
                .Cells(intRow, 15).Value = Format(MyRow("f0403_jwhankumak"), "#,###")
                .Cells(intRow, 16).Value = Format(MyRow("f0403_jbhbonminus"), "#,###")
                .Cells(intRow, 17).Value = Format(MyRow("f0403_jpbonminus"), "#,###")
                .Cells(intRow, 18).Value = Format(MyRow("f0403_jsbonminus"), "#,###")
                .Cells(intRow, 19).Value = Format(MyRow("f0403_jaddkumak"), "#,###")
                .Cells(intRow, 20).Value = Format(MyRow("f0403_jbhbonadd"), "#,###")
                .Cells(intRow, 21).Value = Format(MyRow("f0403_jpbonadd"), "#,###")
                .Cells(intRow, 22).Value = Format(MyRow("f0403_jsbonadd"), "#,###")
                .Cells(intRow, 23).Value = Format(MyRow("f0403_jchojin"), "#,###")
                .Cells(intRow, 24).Value = Format(MyRow("f0403_jjaejin"), "#,###")
                .Cells(intRow, 25).Value = Format(MyRow("f0403_jchongkumak"), "#,###")
                .Cells(intRow, 26).Value = Format(MyRow("f0403_jctkumak"), "#,###")
                .Cells(intRow, 27).Value = Format(MyRow("f0403_jjaeryokumak"), "#,###")
                .Cells(intRow, 28).Value = Format(MyRow("f0403_jachong"), "#,###")
                .Cells(intRow, 29).Value = Format(MyRow("f0403_jbchong"), "#,###")
                .Cells(intRow, 30).Value = Format(MyRow("f0403_jbonkumak"), "#,###")
                .Cells(intRow, 31).Value = Format(MyRow("f0403_jjiwon"), "#,###")
                .Cells(intRow, 32).Value = Format(MyRow("f0403_jjangkumak"), "#,###")
                .Cells(intRow, 33).Value = Format(MyRow("f0403_jsangkumak"), "#,###")
                .Cells(intRow, 34).Value = Format(MyRow("f0403_jsangchakumak"), "#,###")
                .Cells(intRow, 35).Value = Format(MyRow("f0403_jchungkumak"), "#,###")
                .Cells(intRow, 36).Value = Format(MyRow("f0403_jchong"), "#,###")
                .Cells(intRow, 37).Value = Format(MyRow("f0403_jbchung"), "#,###")
                ' On the first row column 38 comes from f0403_ssimsakumak, while here it comes
                ' from f0403_jungsankumak. The two rows of a pair do not always read parallel
                ' field names.
                .Cells(intRow, 38).Value = Format(MyRow("f0403_jungsankumak"), "#,###")
                .Cells(intRow, 39).Value = Format(MyRow("f0403_jsutakkumak"), "#,###")
                .Cells(intRow, 40).Value = Format(MyRow("f0403_jungsanchaek"), "#,###")
                .Cells(intRow, 41).Value = Format(MyRow("f0403_jdrugmargin"), "#,###")
                .Cells(intRow, 42).Value = Format(MyRow("f0403_jschong"), "#,###")
                .Cells(intRow, 43).Value = Format(MyRow("f0403_jachongkumak"), "#,###")
                .Cells(intRow, 44).Value = Format(MyRow("f0403_jbhbonkumak"), "#,###")
                .Cells(intRow, 45).Value = Format(MyRow("f0403_jpchongkumak"), "#,###")
                .Cells(intRow, 46).Value = Format(MyRow("f0403_jpbonkumak"), "#,###")
                .Cells(intRow, 47).Value = Format(MyRow("f0403_jpchungkumak"), "#,###")
                .Cells(intRow, 48).Value = Format(MyRow("f0403_jpbchungkumak"), "#,###")
                .Cells(intRow, 49).Value = Format(MyRow("f0403_jchohaesu"), "#,###")
                .Cells(intRow, 50).Value = Format(MyRow("f0403_jsimchohaesu"), "#,###")
                .Cells(intRow, 51).Value = Format(MyRow("f0403_jjaehaesu"), "#,###")
                .Cells(intRow, 52).Value = Format(MyRow("f0403_jsimjaehaesu"), "#,###")
                .Cells(intRow, 53).Value = Format(MyRow("f0403_jilsu"), "#,###")
                .Cells(intRow, 54).Value = Format(MyRow("f0403_jkigan"), "#,###")
                .Cells(intRow, 55).Value = Format(MyRow("f0403_jcherhaesu"), "#,###")
                ' Column 56 is written only on this row. An empty or all-blank f0403_bigo is
                ' stored as a single space rather than an empty string.
                .Cells(intRow, 56).Value =
                    If(Trim(Trim(MyRow("f0403_bigo") & "")) <> "",
                       Trim(Trim(MyRow("f0403_bigo") & "")), Space(1))

                ' Gives the second row its own colour across the same column span as the first
                ' row.
                .Cells(intRow, 10, intRow, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 130, 0)

                ' Only the second row of each pair is resized, to 10 percent above its preferred
                ' height. For example, a preferred height of 20 becomes 22.
                .Rows(intRow).Height = CSng((.GetPreferredRowHeight(intRow) * 1.1))

                ' Reports progress per record rather than per sheet row, so the bar reaches its
                ' end when lngCount equals the record total.
                BarValue(CInt(lngCount), CInt(lngMaxCount), "")

                ' This second increment keeps intRow at 2 × lngCount after each record, which
                ' matches the row count set before the loop.
                intRow = intRow + 1

            Next

        End With

        ' Runs only on the path that called BarShow, since the empty-result branch returns before
        ' the bar is created.
        BarDispose()
        MyData = Nothing

    End Sub

End Class
