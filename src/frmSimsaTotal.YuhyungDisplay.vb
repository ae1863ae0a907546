' Builds an on-screen summary report from the claim table named by stTable, grouping claim,
' review, adjustment, held and patient refund/addition amounts by st_gubun and by the st_weibgu
' inpatient/outpatient flag. Each grouped row goes into sprList and is also passed to
' GetSimsaListValue. A subtotal row is inserted each time st_gubun is about to change. A
' grand-total row closes the sheet. Two sets of accumulators run side by side: one reset after
' every subtotal, and one kept across the whole result for the grand total.
Imports cspModCommon

Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub YuhyungDisplay() '월별 지사 입원 및 외래별 집계표 출력
        Dim dt As DataTable
        Dim strSQL As String = ""
        Dim strGubun As String = ""
        Dim lngTrow As Long, lngRow As Long
        Dim lngCol As Long
        Dim PchungGuminval As Double
        Dim PchungGain As Double
        Dim PchungJoungGain As Double

        Dim SC As Double
        Dim BK As Double
        Dim JO As Double
        Dim BB As Double
        Dim BA As Double
        Dim BR As Double
        Dim SBK As Double
        Dim SBB As Double
        Dim kC As Double
        Dim KB As Double
        Dim KJ As Double
        Dim KBB As Double
        Dim KBA As Double
        Dim KBR As Double
        Dim JjoungL As Single
        Dim sJojungL As Single
        Dim PJo As Single
        Dim JB As Double
        Dim KiJeom As Boolean

        Dim Pc_kumakGain, Rpc_kumakGain As Double
        Dim Pc_kumakGain1, Rpc_kumakGain1 As Double
        Dim Pc_kumakGain2, Rpc_kumakGain2 As Double

        Dim strGubunNm As String = ""
        Dim sw_Kum As String

        ' simList is emptied at the start of every run, before any rows are produced.
        simList.Clear()

        TongChkGraphChecked(False)

        ' When the summary table does not exist, the user gets a message and the grid keeps
        ' whatever it already showed.
        If modCommon.TableExist(myCon, "", "test", stTable, False) = False Then
            modCommon.Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If sprList.ActiveSheet.RowCount > 0 Then
            sprList.ActiveSheet.RemoveRows(0, sprList.ActiveSheet.RowCount)
        End If

        ' The row count is raised far beyond any real need so cells can be written at any index
        ' while filling; it is cut back to the rows actually used once filling is done.
        sprList.ActiveSheet.RowCount = 9999999

        Bar.Value = 0
        Bar.Text = ""

        ' jojung is the sum of the two st_rsogae columns. Ordering by st_gubun first is required,
        ' because the subtotal check below only compares each row with the one after it.
        strSQL = " SELECT st_gubun, st_weibgu, SUM(st_chung) AS chung, SUM(st_pchungkumak) AS pchungkumak, SUM(st_rsimsa) AS simsa, SUM(st_r_pchungkumak) AS rpchungkumak, "
        strSQL += vbLf & " SUM(st_rsogae1 + st_rsogae2) AS jojung, SUM(st_bonminus) AS bonminus, "
        strSQL += vbLf & " SUM(st_bonadd) AS bonadd, SUM(st_boryu) AS boryu "
        strSQL += vbLf & " FROM " & stTable & " "
        strSQL += vbLf & " GROUP BY st_gubun, st_weibgu "
        strSQL += vbLf & " ORDER BY st_gubun, st_weibgu "

        dt = modCommon.My_SELECT(myCon, strSQL, "test")

        ' An empty result leaves the grid with zero rows.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            sprList.ActiveSheet.RowCount = 0
            Exit Sub
        End If

        ' The total number of grouped rows serves as the denominator for the progress bar.
        lngTrow = dt.Rows.Count
        SC = 0
        JO = 0
        JB = 0
        BR = 0
        SBK = 0
        SBB = 0
        kC = 0
        KJ = 0
        KB = 0
        KBA = 0
        KBB = 0
        KBR = 0
        ' Starts at -1 so the first increment puts the first data row at index 0.
        lngRow = -1
        KiJeom = False
        Pc_kumakGain1 = 0
        Rpc_kumakGain1 = 0
        Pc_kumakGain2 = 0
        Rpc_kumakGain2 = 0

        For Each row As DataRow In dt.Rows
            ' Lets the form repaint, including the progress bar, during long fills.
            Application.DoEvents()
            ' lngCol counts only data rows, never subtotal rows, so progress reaches 100 on the
            ' last data row.
            lngCol += 1 : lngRow += 1

            PchungGuminval = 0
            PchungGain = 0
            PchungJoungGain = 0
            BA = 0
            BK = 0
            BB = 0
            Pc_kumakGain = 0
            Rpc_kumakGain = 0

            With sprList.ActiveSheet
                ' The group name is written only on the first row of each st_gubun group; later
                ' rows in the same group leave column 0 blank. strGubunNm still carries the name
                ' for the list call below.
                If Trim(strGubun) <> Trim(row("st_gubun")) Then
                    .Cells(lngRow, 0).Value = stGubunNameSeek(Trim(row("st_gubun")))
                    strGubunNm = stGubunNameSeek(Trim(row("st_gubun")))
                    strGubun = Trim(row("st_gubun"))
                End If

                ' Only "1" means inpatient; any other value is labelled outpatient.
                If Trim(row("st_weibgu")) = "1" Then
                    .Cells(lngRow, .Columns("구분").Index).Value = "입 원"
                    sw_Kum = "입 원"
                Else
                    .Cells(lngRow, .Columns("구분").Index).Value = "외 래"
                    sw_Kum = "외 래"
                End If

                ' The lower-case SQL aliases are read with different casing, which works because
                ' DataTable column lookup by name is case-insensitive.
                PchungGuminval = CDbl(row("Chung")) '청구금액  
                PchungGain = CDbl(row("Simsa")) '심사금액
                PchungJoungGain = CDbl(row("Jojung")) '조정금액
                BK = CDbl(row("BonMinus")) '본인환급
                BB = CDbl(row("BonAdd")) '본인추가
                BA = CDbl(row("Boryu")) '보류
                Pc_kumakGain = CDbl(row("pchungkumak"))
                Rpc_kumakGain = CDbl(row("rpchungkumak"))
                ' The adjustment ratio excludes held amounts. For example, a claim of 1,000,000,
                ' held 200,000 and adjustment 40,000 gives 40,000 / 800,000 * 100 = 5.00%. A zero
                ' or negative base yields 0 instead of dividing by zero.
                If PchungGuminval - BA > 0 Then
                    JjoungL = PchungJoungGain / (PchungGuminval - BA) * 100
                Else
                    JjoungL = 0
                End If

                .Cells(lngRow, .Columns("청구액").Index).Value = Format(PchungGuminval, "#,##0")
                .Cells(lngRow, .Columns("100/100미만청구액").Index).Value = Format(Pc_kumakGain, "#,##0")
                .Cells(lngRow, .Columns("심사결정액").Index).Value = Format(PchungGain, "#,##0")
                .Cells(lngRow, .Columns("100/100미만심사결정액").Index).Value = Format(Rpc_kumakGain, "#,##0")
                .Cells(lngRow, .Columns("조정금액").Index).Value = Format(PchungJoungGain, "#,##0")
                .Cells(lngRow, .Columns("조정비율").Index).Value = Format(JjoungL, "##0.00") & "%"
                .Cells(lngRow, .Columns("심사보류액").Index).Value = Format(BA, "#,##0")
                .Cells(lngRow, .Columns("본인환급금").Index).Value = Format(BK, "#,##0")
                .Cells(lngRow, .Columns("본인추가금").Index).Value = Format(BB, "#,##0")

                GetSimsaListValue(strGubunNm, sw_Kum, Format(PchungGuminval, "#,##0"), Format(PchungGain, "#,##0"), Format(PchungJoungGain, "#,##0"), Format(JjoungL, "##0.00"), Format(BA, "#,##0"), Format(BK, "#,##0"), Format(BB, "#,##0"), "")

                ' The S*, JO, JB, BR and *1 sums cover the current group only. kC, KJ, KB, KBB,
                ' KBR, KBA and the *2 sums cover all rows. KBB holds refunds and KBR holds
                ' additions.
                SC = SC + PchungGuminval
                JO = JO + PchungGain
                JB = JB + PchungJoungGain
                SBK = SBK + BK
                SBB = SBB + BB
                BR = BR + BA
                kC = kC + PchungGuminval
                KJ = KJ + PchungGain
                KB = KB + PchungJoungGain
                KBB = KBB + BK
                KBR = KBR + BB
                KBA = KBA + BA
                Pc_kumakGain1 = Pc_kumakGain1 + Pc_kumakGain
                Rpc_kumakGain1 = Rpc_kumakGain1 + Rpc_kumakGain
                Pc_kumakGain2 = Pc_kumakGain2 + Pc_kumakGain
                Rpc_kumakGain2 = Rpc_kumakGain2 + Rpc_kumakGain
            End With

            ' A break is flagged on the last row, or when the next row starts a different
            ' st_gubun.
            If dt.Rows.IndexOf(row) = dt.Rows.Count - 1 Then '마지막 행인경우 
                KiJeom = True
            Else
                Dim liNext As Integer = dt.Rows.IndexOf(row) + 1
                If liNext > dt.Rows.Count Then
                    KiJeom = True
                ElseIf Trim(strGubun) <> Trim(dt.Rows(liNext)("st_gubun")) Then
                    KiJeom = True
                End If
            End If

            If KiJeom = True Then
                lngRow += 1
                ' The subtotal ratio is recomputed from the group's summed amounts rather than
                ' averaged from row ratios, so large rows weigh more.
                If SC - BR > 0 Then
                    sJojungL = JB / (SC - BR) * 100
                Else
                    sJojungL = 0
                End If

                With sprList.ActiveSheet
                    .Cells(lngRow, .Columns("구분").Index).Value = "합 계"

                    .Cells(lngRow, .Columns("청구액").Index).Value = Format(SC, "#,##0")
                    .Cells(lngRow, .Columns("100/100미만청구액").Index).Value = Format(Pc_kumakGain1, "#,##0")
                    .Cells(lngRow, .Columns("심사결정액").Index).Value = Format(JO, "#,##0")
                    .Cells(lngRow, .Columns("100/100미만심사결정액").Index).Value = Format(Rpc_kumakGain1, "#,##0")
                    .Cells(lngRow, .Columns("조정금액").Index).Value = Format(JB, "#,##0")
                    .Cells(lngRow, .Columns("조정비율").Index).Value = Format(sJojungL, "##0.00") & "%"
                    .Cells(lngRow, .Columns("심사보류액").Index).Value = Format(BR, "#,##0")
                    .Cells(lngRow, .Columns("본인환급금").Index).Value = Format(SBK, "#,##0")
                    .Cells(lngRow, .Columns("본인추가금").Index).Value = Format(SBB, "#,##0")

                    GetSimsaListValue(strGubunNm, "합 계", Format(SC, "#,##0"), Format(JO, "#,##0"), Format(JB, "#,##0"), Format(sJojungL, "##0.00"), Format(BR, "#,##0"), Format(SBK, "#,##0"), Format(SBB, "#,##0"), "")
                    ' Only columns 1–8 are coloured, leaving the group-name column unchanged. The
                    ' grand total below colours columns 0–8.
                    .Cells(lngRow, 1, lngRow, 8).ForeColor = Color.FromArgb(192, 64, 0)
                    .Cells(lngRow, 1, lngRow, 8).BackColor = Color.FromArgb(222, 242, 247)
                End With
                ' Clearing the per-group sums here keeps the next group's subtotal from including
                ' this group's rows. The grand-total sums are left alone.
                SC = 0
                JO = 0
                JB = 0
                BR = 0
                SBK = 0
                SBB = 0
                Pc_kumakGain1 = 0
                Rpc_kumakGain1 = 0
                KiJeom = False
            End If

            ' For example, after 3 of 12 grouped rows the bar shows 25 %.
            Bar.Value = CLng((lngCol / lngTrow) * 100)
            Bar.Text = Bar.Value & " %"
        Next row
        TongChkGraphChecked(True)
        dt = Nothing

        ' The grand-total row is written only when the overall claim sum is positive. Unlike rows
        ' and subtotals, it is not passed to GetSimsaListValue.
        If kC > 0 Then
            lngRow += 1
            If kC - KBA > 0 Then
                PJo = KB / (kC - KBA) * 100
            Else
                PJo = 0
            End If

            With sprList.ActiveSheet
                .Cells(lngRow, .Columns("구분").Index).Value = "총합계"
                .Cells(lngRow, .Columns("청구액").Index).Value = Format(kC, "#,##0")
                .Cells(lngRow, .Columns("100/100미만청구액").Index).Value = Format(Pc_kumakGain2, "#,##0")
                .Cells(lngRow, .Columns("심사결정액").Index).Value = Format(KJ, "#,##0")
                .Cells(lngRow, .Columns("100/100미만심사결정액").Index).Value = Format(Rpc_kumakGain2, "#,##0")
                .Cells(lngRow, .Columns("조정금액").Index).Value = Format(KB, "#,##0")
                .Cells(lngRow, .Columns("조정비율").Index).Value = Format(PJo, "##0.00") & "%"
                .Cells(lngRow, .Columns("심사보류액").Index).Value = Format(KBA, "#,##0")
                .Cells(lngRow, .Columns("본인환급금").Index).Value = Format(KBB, "#,##0")
                .Cells(lngRow, .Columns("본인추가금").Index).Value = Format(KBR, "#,##0")

                .Cells(lngRow, 0, lngRow, 8).ForeColor = Color.White
                .Cells(lngRow, 0, lngRow, 8).BackColor = Color.FromArgb(0, 3, 123)
            End With
        End If

        ' Cuts the oversized sheet back to the last written row, which is the grand total when
        ' present and otherwise the final subtotal.
        sprList.ActiveSheet.RowCount = lngRow + 1

    End Sub

End Class
