Option Strict Off
Option Explicit On

Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDISutakJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub frmEDISutakJungsanPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With cmbGubun
            .Items.Clear()
            .Items.Add("01 환자별 리스트")
            .Items.Add("02 정산내역 리스트")
            .Items.Add("03 본인부담률 변경내역 리스트")
            ' Starting on the first item means the "01" patient list is chosen unless the user
            ' picks another, because the Start handler reads the two-digit prefix of this text.
            .SelectedIndex = 0
        End With
        Me.Text = "원외처방 약제비 정산심사내역서 출력 [ " & modChunggu.cUsrR.ID & " ]"
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the chosen list's sheet with the settlement review notices (f0703~f0705) of the notice
    ''' month (dtpYm). Line keys are those of the settlement screen (frmEDISutakJungsan). A cell
    ''' list is "column name|format" (without a format the text as it is).
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim Ym As String = Format(dtpYm.Value, "yyyyMM")
        ' {0} is replaced with the line table's name, so String.Format(Key, "f0704") yields
        ' "f0703_jchasu = f0704_jchasu" and so on for all seven key columns. Each line row is then
        ' joined to its own f0703 header, which supplies f0703_suname.
        Dim Key As String = " AND f0703_jchasu = {0}_jchasu AND f0703_tymd = {0}_tymd AND f0703_jupsuno = {0}_jupsuno AND f0703_chilyun = {0}_chilyun " &
                            " AND f0703_yeonno = {0}_yeonno AND f0703_jilyun = {0}_jilyun AND f0703_milyun = {0}_milyun "
        ' These suffixes become the format part of a cell spec: Amt shows 1234567 as "1,234,567"
        ' and zero as blank, Qty4 shows 2.5 as "2.5", and Qty2 keeps one or two decimals.
        Dim Amt As String = "|#,###", Qty4 As String = "|#,##0.0###", Qty2 As String = "|#,##0.0#"
        ' Start stays disabled while a sheet is filled, so a second query cannot begin in the
        ' middle of a fill.
        btnStart.Enabled = False
        ' The case is chosen by the "01" to "03" prefix of the combo text, so each item must keep
        ' its prefix. The sheet passed to SheetFill is that prefix minus one.
        Select Case Microsoft.VisualBasic.Left(cmbGubun.Text, 2)
            Case "01"
                SheetFill(0, " SELECT * FROM f0703 WHERE LEFT(f0703_tymd, 6) = @Ym ORDER BY f0703_tymd, f0703_jupsuno, f0703_yeonno, f0703_jilyun, f0703_milyun ", Ym,
                          {"f0703_jupsuno", "f0703_yeonno", "f0703_jilyun", "f0703_milyun", "f0703_suname", "f0703_saupkiho", "f0703_jungno",
                           "f0703_swhankumak" & Amt, "f0703_swhankumak2" & Amt, "f0703_sbhbonminus" & Amt, "f0703_saddkumak" & Amt, "f0703_schungkumak" & Amt,
                           "f0703_sbchung" & Amt, "f0703_ssimsakumak" & Amt, "f0703_jwhankumak" & Amt, "f0703_jwhankumak2" & Amt, "f0703_jbhbonminus" & Amt,
                           "f0703_jaddkumak" & Amt, "f0703_jchungkumak" & Amt, "f0703_jbchung" & Amt, "f0703_jungsankumak" & Amt, "f0703_jungsanchaek" & Amt})
            Case "02"
                SheetFill(1, " SELECT * FROM f0704, f0703 WHERE LEFT(f0704_tymd, 6) = @Ym " & String.Format(Key, "f0704") &
                          " ORDER BY f0704_tymd, f0704_jupsuno, f0704_yeonno, f0704_jilyun, f0704_milyun, f0704_gyobu, f0704_julno ", Ym,
                          {"f0704_jupsuno", "f0703_suname", "f0704_gyobu|00000000-00000", "f0704_julno", "f0704_ssayu", "f0704_ssebusayu", "f0704_sycode",
                           "f0704_shtoyak" & Qty4, "f0704_silto" & Qty2, "f0704_schongto|##0", "f0704_sjokumak" & Amt, "f0704_simsakumak" & Amt,
                           "f0704_jsayu", "f0704_jsebusayu", "f0704_jycode", "f0704_jhtoyak" & Qty4, "f0704_jilto" & Qty2, "f0704_jchongto|##0",
                           "f0704_jjokumak" & Amt, "f0704_jungsankumak" & Amt, "f0704_phamkiho", "f0704_phammyung", "f0704_bigo"})
            Case "03"
                SheetFill(2, " SELECT * FROM f0705, f0703 WHERE LEFT(f0705_tymd, 6) = @Ym " & String.Format(Key, "f0705") &
                          " ORDER BY f0705_tymd, f0705_jupsuno, f0705_yeonno, f0705_jilyun, f0705_milyun, f0705_gyobu, f0705_julno ", Ym,
                          {"f0705_jupsuno", "f0703_suname", "f0705_gyobu|00000000-00000", "f0705_julno", "f0705_ssayu", "f0705_sycode",
                           "f0705_shtoyak" & Qty4, "f0705_silto" & Qty2, "f0705_schongto|##0", "f0705_skumak" & Amt,
                           "f0705_jsayu", "f0705_jycode", "f0705_jhtoyak" & Qty4, "f0705_jilto" & Qty2, "f0705_jchongto|##0", "f0705_jkumak" & Amt,
                           "f0705_phamkiho", "f0705_phammyung", "f0705_bigo"})
        End Select
        btnStart.Enabled = True
    End Sub

    Private Sub SheetFill(ByVal Sheet As Integer, ByVal Sql As String, ByVal Ym As String, ByVal Cols() As String)
        sprJungsan.ActiveSheetIndex = Sheet
        ' The month travels in an anonymous object whose property is named Ym, which is the same
        ' name as the @Ym marker in the query.
        Dim dt As DataTable = My_SELECT(myCon, Sql, WSREC.DBDir, New With {Ym})
        With sprJungsan.Sheets(Sheet)
            ' Old cells are cleared before the row count changes, so a month without data leaves
            ' an empty sheet instead of the last results.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = dt.Rows.Count
            For r As Integer = 0 To dt.Rows.Count - 1
                For c As Integer = 0 To Cols.Length - 1
                    ' "f0704_gyobu|00000000-00000" splits into the field name and the format,
                    ' while an entry without "|" gives a single element, so the text goes into the
                    ' cell as it is.
                    Dim f() As String = Cols(c).Split("|"c)
                    Dim v As String = Trim(dt.Rows(r)(f(0)) & "")
                    ' myVal turns the text into a number before formatting, so "42" with
                    ' "00000000-00000" becomes "00000000-00042".
                    .Cells(r, c).Value = If(f.Length > 1, Format(myVal(v), f(1)), v)
                Next
                ' Each row gets 10% more than its preferred height, so wrapped text is not
                ' clipped.
                .Rows(r).Height = .GetPreferredRowHeight(r) * 1.1
            Next
        End With
    End Sub

    ''' <summary>
    ''' Printing fits the sheet in view to one landscape page width; Excel saves them all.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click, btnExcel.Click
        ' The result is -1 when the sheet holds no data, and in that case neither printing nor
        ' export starts.
        If sprJungsan.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
            Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Dim Title As String = "원외처방 약제비 정산심사내역(" & sprJungsan.ActiveSheet.SheetName & ")"
        ' The same handler serves both buttons, and the sender decides whether to export or to
        ' print.
        If sender Is btnExcel Then
            If Msg("엑셀로 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
            SaveExcel(Title, sprJungsan, True)
            Exit Sub
        End If
        If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        Dim sprHead As New FarPoint.Win.Spread.FpSpread
        ' The sheet shown on screen is put in a separate spread, so the print settings and the
        ' print job cover only that sheet.
        sprHead.Sheets.Add(sprJungsan.ActiveSheet)
        With sprHead.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True : .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show : .ShowBorder = True
            .Margin.Top = 40
            Dim rules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            ' The scale may drop from 1 to 0.3 in steps of 0.01, so wide sheets shrink until they
            ' fit one page across.
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.3F, 0.01F))
            ' One page wide and up to 1000 pages tall means the columns are squeezed to fit the
            ' width while the rows run on over further pages.
            .SmartPrintRules = rules : .SmartPrintPagesWide = 1 : .SmartPrintPagesTall = 1000 : .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal
            ' In the header codes, /c, /l and /r align the text center, left and right, /n starts
            ' a new line, /p and /pc give the page number and the page count, and /fn, /fz, /fb
            ' and /fu set the font, size, bold and underline.
            .Header = "/c/fn""돋움""/fz""16""/fb1/fu1" & Title & "/n /n/fz""10""/fb0/fu0/l출력일자 : " & Format(Today, "yyyy-MM-dd") &
                      "/c통보월 : " & Format(dtpYm.Value, "yyyy-MM") & "/rPage: /p///pc /n /n"
        End With
        sprHead.SafePrint(sprHead, 0)
    End Sub
End Class
