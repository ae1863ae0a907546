Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread

Partial Public Class frmChungboPrint
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " 변수 선언 "
#End Region

#Region " 총 집계 "
    ''' <summary>
    ''' Builds a per-workplace summary from the gt table for the period: one sheet row per
    ''' gt_saupkiho with its count and amount sums, then a highlighted grand total row. The grand
    ''' totals are added up in code from the same rows shown on the sheet.
    ''' </summary>
    Private Sub KihoTotal()
        Dim Dt As DataTable = Nothing, SqlStr As String = "", sView As SheetView = sprPrint.ActiveSheet
        Dim iRow As Int32, sSaup As String = "", sSName As String = ""
        Dim lChong As Double, mChung As Double, mBon As Double, mKikum As Double, lCntA As Long
        Dim mJiwon As Double, lDaebul As Double, mBChung As Double, mChachung As Double
        Dim tlCnt As Long = 0, tmChong As Double = 0, tmChung As Double = 0, tmBon As Double = 0, tmKikum As Double = 0
        Dim tmJiwon As Double = 0, tlDaebul As Double = 0, tmBChung As Double = 0
        Dim tmChachung As Double = 0

        ' Switches the sheet to summary layout: the chart-level columns 1, 2, 6 and 7 are hidden
        ' and column 5 is shown and relabelled as the case count. Setting sView to Nothing only
        ' drops this local reference; later writes go through sprPrint.ActiveSheet.
        If sView.RowCount > 0 Then sView.RemoveRows(0, sView.RowCount)
        sView.RowCount = 0

        sView.ColumnHeader.Cells(0, 0).Value = " "
        sView.Columns(1).Visible = False
        sView.Columns(2).Visible = False
        sView.Columns(5).Visible = True
        sView.Columns(6).Visible = False
        sView.Columns(7).Visible = False
        sView.ColumnHeader.Cells(0, 5).Value = "총건수"
        sView = Nothing

        Try

            ' Each gt row holds four parts per amount (noon, yul, aek, old), which are added
            ' before summing. For example, a row with 100, 200, 0 and 50 contributes 350 to chong.
            SqlStr = " SELECT gt_saupkiho , SUM(gt_noonchong + gt_yulchong + gt_aekchong + gt_oldchong) AS chong, " _
                    & " SUM(gt_noonchung + gt_yulchung + gt_aekchung + gt_oldchung) AS chung, " _
                    & " SUM(gt_noonbon + gt_yulbon + gt_aekbon + gt_oldbon) AS bon, " _
                    & " SUM(gt_noonkikum + gt_yulkikum + gt_aekkikum + gt_oldkikum) AS kikum, " _
                    & " SUM(gt_nooncnt + gt_yulcnt + gt_aekcnt + gt_oldcnt) AS cnt, " _
                    & " SUM(gt_jiwon) AS jiwon, " _
                    & " SUM(gt_sang) AS daebul, " _
                    & " SUM(gt_chachung) AS chachung, " _
                    & " SUM(gt_bchung) AS bchung "

            ' The table name is built from the same sde, gubun, chasu and ym parts as the gi and
            ' gs tables, so each period has its own gt table.
            SqlStr &= " FROM gt" & deR.dbSde & deR.dbGubun & deR.dbChasu & deR.dbYm & " "

            SqlStr &= " WHERE gt_saup = '" & gData.Saup & "' "
            SqlStr &= " AND gt_weibgu = '" & gData.Weibgu & "' "
            SqlStr &= " AND LEFT(gt_sutak, 1) = '" & Mid(deR.dbYuhyung, 2, 1) & "' "

            ' A weekly claim (dbWeibgu "2") is limited to the selected week.
            If deR.dbWeibgu = "2" Then
                SqlStr &= " AND gt_week = '" & deR.dbWeek & "' "
            End If

            If Not Trim(deR.dbCategory) = "" Then
                Select Case UCase(deR.dbCategory)
                    Case Is = "110000"
                        SqlStr &= " AND (( gi_etc20 = '' AND gi_etc15 = 'Z002' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" & deR.dbCategory & "' )) "
                    Case Is = "110020"
                        SqlStr &= " AND (( gi_etc20 = '' AND gi_etc15 = 'Z007' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" & deR.dbCategory & "' )) "
                    Case Else
                        SqlStr &= " AND gi_etc20 = '" & deR.dbCategory & "' "
                End Select
            End If

            Select Case cspModCommon.csCombo.SelectedValue(cmbYulaek, 0)
                Case "1"
                    SqlStr &= " And gi_yulaek = '0' "
                Case "2"
                    SqlStr &= " And gi_yulaek = '9' "
            End Select
            ' Grouping gives one result row per gt_saupkiho. There is no ORDER BY, so the sheet
            ' rows follow whatever order the server returns.
            SqlStr &= " GROUP BY gt_saupkiho "
            Dt = My_SELECT(myCon, SqlStr, deR.dbGDbName)

        Catch ex As Exception
            Call ErrLog2(SqlStr, False)
            Call Msg(ex.Message, MessageBoxButtons.OK, 1, "")
            Exit Sub
        End Try

        ' On failure or no rows the method stops after the message, and the sheet keeps the empty
        ' layout set above.
        If Dt Is Nothing OrElse Dt.Rows.Count = 0 Then
            Dt = Nothing
            Call Msg("자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Bar.Value = 0
        Bar.Maximum = Dt.Rows.Count

        ' Rows are preallocated so cells can be written at any index. The count is cut back to the
        ' rows used when the total row is written.
        sprPrint.ActiveSheet.RowCount = 9999999
        ' Starting at -1 lets the increment before each write put the first workplace on row 0.
        iRow = -1

        tlCnt = 0
        tmChong = 0
        tmChung = 0
        tmBon = 0
        tmKikum = 0
        tmJiwon = 0
        tlDaebul = 0
        tmChachung = 0
        tmBChung = 0

        For Each Ro As DataRow In Dt.Rows

            Application.DoEvents()

            If Bar.Maximum > Bar.Value Then
                Bar.Value = Bar.Value + 1
            End If

            ' Every per-row value is reset so a null sum cannot carry over the previous
            ' workplace's value.
            lCntA = 0
            lChong = 0
            mChung = 0
            mBon = 0
            mKikum = 0
            mJiwon = 0
            lDaebul = 0
            mBChung = 0
            mChachung = 0

            sSaup = Trim(Ro.Item("gt_saupkiho"))
            ' For yuhyung "07" from period 201307 on, the name is looked up with YongbupNameSeek
            ' under "09". The yyyyMM text compares correctly as a string because both sides have
            ' six digits: "201306" is less than "201307", so that period uses SaupkihoNameSeek.
            If Trim(deR.dbYuhyung) = "07" And Trim(deR.dbYm) >= "201307" Then
                sSName = YongbupNameSeek(myCon, "09", sSaup, "", False)
            Else
                sSName = SaupkihoNameSeek(myCon, sSaup, "")
            End If

            lCntA = 0
            ' A SUM with no non-null input returns NULL, and its ToString is empty, so the value
            ' stays 0. The DataRow lookup finds the lower-case alias cnt because the column name
            ' match ignores case when there is only one candidate.
            If Not String.IsNullOrEmpty(Ro.Item("Cnt").ToString) Then lCntA = Ro.Item("Cnt")

            lChong = 0
            If Not String.IsNullOrEmpty(Ro.Item("Chong").ToString) Then lChong = Ro.Item("Chong")

            mChung = 0
            If Not String.IsNullOrEmpty(Ro.Item("Chung").ToString) Then mChung = Ro.Item("Chung")

            mBon = 0
            If Not String.IsNullOrEmpty(Ro.Item("Bon").ToString) Then mBon = Ro.Item("Bon")

            mKikum = 0
            If Not String.IsNullOrEmpty(Ro.Item("Kikum").ToString) Then mKikum = Ro.Item("Kikum")

            mJiwon = 0
            If Not String.IsNullOrEmpty(Ro.Item("Jiwon").ToString) Then mJiwon = Ro.Item("Jiwon")

            lDaebul = 0
            If Not String.IsNullOrEmpty(Ro.Item("DaeBul").ToString) Then lDaebul = Ro.Item("DaeBul")

            mBChung = 0
            If Not String.IsNullOrEmpty(Ro.Item("BChung").ToString) Then mBChung = Ro.Item("BChung")

            mChachung = 0
            If Not String.IsNullOrEmpty(Ro.Item("Chachung").ToString) Then mChachung = Ro.Item("Chachung")

            iRow = iRow + 1

            With sprPrint.ActiveSheet
                .Cells(iRow, 3).Value = sSaup
                .Cells(iRow, 4).Value = sSName
                .Cells(iRow, 5).Value = Format(Val(lCntA), "#,##0")
                .Cells(iRow, 5).HorizontalAlignment = CellHorizontalAlignment.Right
                .Cells(iRow, 8).Value = Format(Val(lChong), "#,##0")
                .Cells(iRow, 9).Value = Format(Val(mBon), "#,##0")
                .Cells(iRow, 10).Value = Format(Val(mChung), "#,##0")
                .Cells(iRow, 11).Value = Format(Val(mKikum), "#,##0")
                .Cells(iRow, 12).Value = Format(Val(mJiwon), "#,##0")
                .Cells(iRow, 13).Value = Format(Val(lDaebul), "#,##0")
                .Cells(iRow, 14).Value = Format(Val(mBChung), "#,##0")
                .Cells(iRow, 15).Value = Format(Val(mChachung), "#,##0")
            End With
            ' Running totals for the grand total row, taken from the values just written so the
            ' total matches the listed rows.
            tlCnt += lCntA
            tmChong += lChong
            tmChung += mChung
            tmBon += mBon
            tmKikum += mKikum
            tmJiwon += mJiwon
            tlDaebul += lDaebul
            tmBChung += mBChung
            tmChachung += mChachung
        Next

        Dt = Nothing

        With sprPrint.ActiveSheet
            ' The grand total goes on the row right after the last workplace. RowCount then trims
            ' the preallocated rows to end at this row.
            iRow = iRow + 1
            .Cells(iRow, 0, iRow, 19).Font = New Font("돋움", 10, FontStyle.Bold)
            .Cells(iRow, 0, iRow, 19).BackColor = Color.FromArgb(207, 253, 206)

            .Cells(iRow, 4).Value = "총합계"

            .Cells(iRow, 5).Value = Format(Val(tlCnt), "#,##0")
            .Cells(iRow, 5).HorizontalAlignment = CellHorizontalAlignment.Right

            .Cells(iRow, 8).Value = Format(Val(tmChong), "#,##0")
            .Cells(iRow, 9).Value = Format(Val(tmBon), "#,##0")
            .Cells(iRow, 10).Value = Format(Val(tmChung), "#,##0")
            .Cells(iRow, 11).Value = Format(Val(tmKikum), "#,##0")
            .Cells(iRow, 12).Value = Format(Val(tmJiwon), "#,##0")
            .Cells(iRow, 13).Value = Format(Val(tlDaebul), "#,##0")
            .Cells(iRow, 14).Value = Format(Val(tmBChung), "#,##0")
            .Cells(iRow, 15).Value = Format(Val(tmChachung), "#,##0")
            .RowCount = iRow + 1
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Writes the grand total row on the first empty row after the listed data, using whatever
    ''' PrintKumak holds. KihoPrintShow calls this right after HapgaePrint with empty codes, which
    ''' fills PrintKumak with the sums for the whole list.
    ''' </summary>
    Private Sub LastGaesan()

        With sprPrint.ActiveSheet
            Dim Row As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .Cells(Row, 0, Row, 20).Font = New Font("돋움", 10, FontStyle.Bold)
            .Cells(Row, 0, Row, 20).BackColor = Color.FromArgb(207, 253, 206)
            .Cells(Row, 1).Value = "총건수:"
            ' With the "#,###" pattern a count of 0 formats as an empty cell, while 1234 becomes
            ' "1,234".
            .Cells(Row, 2).Value = Format(Val(PrintKumak.ChongSu1), "#,###")
            .Cells(Row, 2).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(Row, 4).Value = "합 계"
            .Cells(Row, 4).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(Row, 6).Value = Format(Val(PrintKumak.DrugmarginKumak), "#,##0")
            .Cells(Row, 7).Value = Format(Val(PrintKumak.SchongKumak), "#,##0")
            .Cells(Row, 8).Value = Format(Val(PrintKumak.ChongKumak1), "#,##0")
            .Cells(Row, 9).Value = Format(Val(PrintKumak.BoninKumak1), "#,##0")
            .Cells(Row, 10).Value = Format(Val(PrintKumak.ChungKumak1), "#,##0")
            .Cells(Row, 11).Value = Format(Val(PrintKumak.Jangkikum), "#,##0")
            .Cells(Row, 12).Value = Format(Val(PrintKumak.JiwonKumak), "#,##0")
            .Cells(Row, 13).Value = Format(Val(PrintKumak.DaebulKumak), "#,##0")
            .Cells(Row, 14).Value = Format(Val(PrintKumak.BChungKumak), "#,##0")
            .Cells(Row, 15).Value = Format(Val(PrintKumak.ChachungKumak), "#,##0")
            ' The inpatient day sum is written unformatted, as HapgaePrint stored it.
            .Cells(Row, 18).Value = PrintKumak.Newonilsu
        End With

    End Sub

    ''' <summary>
    ''' Prints sheet 0 in landscape with a header that names the workplace, the inpatient or
    ''' outpatient choice, the selected claim type and the period. It optionally shows the print
    ''' dialog first.
    ''' </summary>
    Private Sub ListPrint(Optional ByVal prtDialog As Boolean = False)
        Dim pbNum As String, pbJusogi As String, pbDate As String = ""
        Dim iBun As String = ""

        ' Only the first checked option in this chain sets the label. If none is checked,
        ' dbYuhyungMyung keeps its previous value.
        If _frmChungGu.optBoBohum.Checked = True Then
            deR.dbYuhyungMyung = "보 험"
        ElseIf _frmChungGu.optBoBoho.Checked = True Then
            deR.dbYuhyungMyung = "의료급여"
        ElseIf _frmChungGu.optBoSanjae.Checked = True Then
            deR.dbYuhyungMyung = "산 재"
        ElseIf _frmChungGu.optBoSanHu.Checked = True Then
            deR.dbYuhyungMyung = "산재후유증상"
        ElseIf _frmChungGu.optBo100.Checked = True Then
            deR.dbYuhyungMyung = "100%"
        ElseIf _frmChungGu.optBoIlban.Checked = True Then
            deR.dbYuhyungMyung = "일 반"
        ElseIf _frmChungGu.optBoLDRG4.Checked = True Then
            deR.dbYuhyungMyung = "장기요양(보험)"
        ElseIf _frmChungGu.optBoLDRG5.Checked = True Then
            deR.dbYuhyungMyung = "장기요양(의급)"
        ElseIf _frmChungGu.optBoDrg.Checked = True Then
            deR.dbYuhyungMyung = "DRG"
        ElseIf _frmChungGu.optBoDrgBohoon.Checked = True Then
            deR.dbYuhyungMyung = "DRG(보훈무자격)"
        ElseIf _frmChungGu.optBoTusuk.Checked = True Then
            deR.dbYuhyungMyung = "의료급여투석정액"
        ElseIf _frmChungGu.optBoNosuk.Checked = True Then
            deR.dbYuhyungMyung = "외국인/노숙자"
        ElseIf _frmChungGu.optBoBohoon.Checked = True Then
            deR.dbYuhyungMyung = "보훈(무자격)"
        ElseIf _frmChungGu.optBoBohoonLDRG.Checked = True Then
            deR.dbYuhyungMyung = "보훈(무자격-장기요양)"
        ElseIf _frmChungGu.optBoNpboho.Checked = True Then
            deR.dbYuhyungMyung = "정신과보호"
        ElseIf _frmChungGu.optBoNpNoon.Checked = True Then
            deR.dbYuhyungMyung = "정신과낮병동"
        ElseIf _frmChungGu.optBoJabo.Checked = True Then
            deR.dbYuhyungMyung = "자 보"
        ElseIf _frmChungGu.optBoJaboLDRG.Checked = True Then
            deR.dbYuhyungMyung = "장기요양(자보)"
        ElseIf _frmChungGu.optBoWDRG4.Checked = True Then
            deR.dbYuhyungMyung = "완화의료(보험)"
        ElseIf _frmChungGu.optBoWDRG5.Checked = True Then
            deR.dbYuhyungMyung = "완화의료(의급)"
        ElseIf _frmChungGu.optBoHomeHospice4.Checked = True Then
            deR.dbYuhyungMyung = "가정형완화의료(보험)"
        ElseIf _frmChungGu.optBoHomeHospice5.Checked = True Then
            deR.dbYuhyungMyung = "가정형완화의료(의급)"
        ElseIf _frmChungGu.optBohoKiho.Checked = True Then
            deR.dbYuhyungMyung = "의급기호별"
        ElseIf _frmChungGu.optBo.Checked = True Then
            deR.dbYuhyungMyung = "시설기호별"
        ElseIf _frmChungGu.optJaboKiho.Checked = True Or _frmChungGu.optBOJaboLDRGKiho.Checked = True Then
            deR.dbYuhyungMyung = "자보기호별"
        ElseIf _frmChungGu.OptSjKiho.Checked = True Or _frmChungGu.optBoSanjae.Checked = True Then
            deR.dbYuhyungMyung = "산재기호별"
        ElseIf _frmChungGu.optBoHerbs.Checked Then
            deR.dbYuhyungMyung = "한방첩약시범사업"
        End If

        ' The date is taken as eight digits, and Format(Val(pbDate), "0000-00-00") inserts hyphens
        ' after the fourth and sixth digits.
        pbDate = Format(Date.Now, "yyyyMMdd")

        ' If neither optIb nor optWe is checked, iBun stays empty and the header shows "<  >".
        Select Case True
            Case _frmChungGu.optIb.Checked = True : iBun = "입원"
            Case _frmChungGu.optWe.Checked = True : iBun = "외래"
        End Select

        Dim strData As String

        ' These strings use Spread header codes: /l, /c and /r set alignment, /fn and /fz set font
        ' name and size, /n starts a new line and /p prints the page number.
        pbNum = "/l/fz""15"" /n"

        '출력관련
        pbJusogi = "/c/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1" & _
                    "<   보    관    용    출    력    >/n/n"
        ' The period is printed as the raw dbYm text. The page number is right-aligned on the same
        ' header line.
        strData = "/l/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2 출력일자 : " & Format(Val(pbDate), "0000-00-00") _
                    & "/c/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2 * " & _frmChungGu.cmbSaup.Text & Space(17) _
                    & " < " & iBun & " > " & Space(17) & " < " & deR.dbYuhyungMyung & " > " & Space(17) _
                    & "* 해당기간 :  " & deR.dbYm & "/r/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2 #Page :/p/n"

        With sprPrint.Sheets(0).PrintInfo

            .Orientation = PrintOrientation.Landscape
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = True
            .Margin.Top = 50
            .PrintType = PrintType.All

            ' Columns are first best-fitted. Then the scale may shrink from 1.0 down to 0.3 in
            ' 0.01 steps, so the sheet fits one page wide across up to 1000 pages tall.
            Dim Rules As SmartPrintRulesCollection = New SmartPrintRulesCollection
            Dim smartPrintColumnRules As SmartPrintRule = New BestFitColumnRule(ResetOption.All)
            Rules.Add(smartPrintColumnRules)
            Dim smartPrintScaleRule As SmartPrintRule = New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F)
            Rules.Add(smartPrintScaleRule)

            .SmartPrintRules = Rules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True

            .Centering = Centering.Horizontal

            ' The header is the title line, then a size-15 empty line, then the information line.
            .Header = pbJusogi & pbNum & strData
            ' ShowPrintDialog is only ever set to True here, never reset, so a True set earlier on
            ' this PrintInfo stays in effect.
            If prtDialog = True Then .ShowPrintDialog = True

        End With

        Call sprPrint.SafePrint(sprPrint, 0)

    End Sub

End Class
