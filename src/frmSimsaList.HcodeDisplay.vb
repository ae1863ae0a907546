' Builds the review-adjustment listing on one spread sheet. HcodeDisplay checks that the summary
' table exists, then queries claim lines from slTable joined to srTable, grouped and sorted by
' category code. It writes one sheet row per grouped line. Per-category and overall totals build
' up in local variables and are written as colored subtotal and grand-total rows. The chkDup
' checkbox decides whether the billing month is grouped, sorted and shown. SimList is cleared at
' the start and gets one Simsa entry per subtotal row written, while Bar reports the share of rows
' processed.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar
Imports cspDrawPrint.DrawPrintCls
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon

Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    '집계파일 명
    ''' <summary>
    ''' Fills sheet Index with claim lines for category sCode ("99" or blank means every category),
    ''' writes a subtotal row after each category and a grand total row at the end. SimList ends
    ''' with one entry per written subtotal.
    ''' </summary>
    Private Sub HcodeDisplay(ByVal Index As Integer, ByVal sCode As String)

        Dim nCount As Long
        Dim sSql As String
        Dim Dt As DataTable
        Dim nRead As Single


        Dim nRead2 As Single

        ' Old_sChart and Old_sYubyeolcode remember the last chart and type written, so that
        ' without chkDup a patient's identity cells are filled only on their first row.
        Dim Old_sChart As String = ""

        Dim Old_sYubyeolcode As String = ""
        Dim Old_sPrice As Double
        Dim Old_Keumak As Double
        Dim Old_JoJung As Double
        Dim Old_GaSan As Double

        ' These per-category totals are reset after each category break.
        Dim Tot_nSysang As Double
        Dim Tot_nJoJung As Double
        Dim Tot_GaSan As Double
        Dim Tot_JoJungRyang As Double

        Dim sYul As Single

        ' These totals are never reset, so they feed the grand total row across all categories.
        Dim Tot_nSysang2 As Double
        Dim Tot_nJoJung2 As Double
        Dim Tot_Gasan2 As Double
        Dim Tot_JoJungRyang2 As Double

        Dim bLast As Boolean

        ' s사유 holds the category code of the current block, not a reason code, and drives both the
        ' label cell and the subtotal break test.
        Dim sGubun As String = ""
        Dim s사유 As String = ""
        Dim s청구 As String = ""
        Dim s조정 As String = ""
        Dim s삭감율 As String = ""

        Dim nStru As Long
        Dim nTot_Stru As Long


        ' SimList is cleared before the table check, so an early exit still leaves it empty.
        SimList.Clear()
        '테이블 확인

        If TableExist(myCon, "", "test", slTable, False) = False Then
            Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        With sprList.Sheets(Index)
            ' The sheet is emptied and then given a very large row count so rows can be written by
            ' index without growing it. The row count is cut back to the rows actually used at the
            ' end.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 9999999
            If chkDup.CheckState = CheckState.Checked Then
                .Columns(.Columns("해당월").Index).Visible = True
            Else
                .Columns(.Columns("해당월").Index).Visible = False
            End If
        End With

        Bar.Value = 0
        Bar.Text = ""



        ' The month column sl_ym is selected, grouped and sorted only when chkDup is checked, so
        ' that each month becomes its own line.
        If chkDup.CheckState = CheckState.Checked Then
            sSql = " SELECT sl_ym, " & _
                      " sr_hcode, "
        Else
            sSql = " SELECT  " & _
                       " sr_hcode, "
        End If


        ' Amounts are summed per group, and the resulting aliases kumak, jojung and jogasan are
        ' read back below.
        sSql = sSql & vbLf & " sl_chart, sl_yuhyung, sl_suname, " & Decryptsql("sl_jumin", "sl_jumin") & ", sr_yscode, sr_ycode, sr_myung, sr_danga, SUM(sr_kumak) AS kumak, "

        sSql = sSql & vbLf & " SUM(sr_jojung) AS jojung, SUM(sr_jogasan) AS jogasan, sr_sayu, sr_sayumyung, sl_enctype "

        sSql = sSql & vbLf & " FROM " & slTable & ", " & srTable & " "

        ' The two tables are matched on every key column, so each sr line joins only to its own sl
        ' header.
        sSql = sSql & vbLf & " WHERE sl_saup = sr_saup "
        sSql = sSql & vbLf & " AND sl_weibgu = sr_weibgu "
        sSql = sSql & vbLf & " AND sl_gubun = sr_gubun "

        sSql = sSql & vbLf & " AND sl_jupsuno = sr_jupsuno "
        sSql = sSql & vbLf & " AND sl_chart = sr_chart "
        sSql = sSql & vbLf & " AND sl_yuhyung = sr_yuhyung "
        sSql = sSql & vbLf & " AND sl_ackgubun = sr_ackgubun "
        sSql = sSql & vbLf & " AND sl_gidup = sr_gidup "

        ' Both "99" and a blank code mean no category filter. Any other code is escaped with
        ' MySqlHelper before being concatenated into the query.
        If Trim(sCode) <> "99" And Trim(sCode) <> "" Then
            sSql = sSql & vbLf & " AND sr_hcode = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sCode) & "' "
        End If

        If chkDup.CheckState = CheckState.Checked Then
            sSql = sSql & vbLf & " GROUP BY sl_ym, sr_hcode,  "
        Else
            sSql = sSql & vbLf & " GROUP BY  sr_hcode,  "

        End If

        sSql = sSql & vbLf & " sl_chart, sl_yuhyung, sl_ackgubun, sl_gidup, sr_yscode,  sr_ycode, sr_myung, sr_danga, sr_sayu, sr_sayumyung "
        ' sr_hcode comes first in the sort so that each category's lines are contiguous. The
        ' subtotal break test below relies on this order.
        sSql = sSql & vbLf & " ORDER BY sr_hcode, " & If(chkDup.CheckState = CheckState.Checked, "sl_ym, ", "") & "sl_chart, sl_yuhyung, sl_ackgubun, sl_gidup, sr_yscode, sr_ycode, sr_myung, sr_danga, sr_sayu, sr_sayumyung "



        Dt = My_SELECT(myCon, sSql, "test")

        ' With no rows, the sheet is set to zero rows, TongChkGraphChecked is called with False
        ' and nothing else is written.
        If Dt.Rows.Count = 0 Then
            Dt = Nothing
            sprList.Sheets(Index).RowCount = 0
            TongChkGraphChecked(False)
            Exit Sub
        End If

        nTot_Stru = Dt.Rows.Count
        Tot_nSysang = 0
        Tot_nJoJung = 0
        Tot_GaSan = 0
        Tot_JoJungRyang = 0

        Tot_nSysang2 = 0
        Tot_nJoJung2 = 0
        Tot_Gasan2 = 0
        Tot_JoJungRyang2 = 0
        ' nCount starts at -1 because it is incremented before each write, which makes the first
        ' row index 0.
        nCount = -1
        bLast = False

        For Each row As DataRow In Dt.Rows


            ' DoEvents lets the form repaint, including the progress bar, during long loops.
            Application.DoEvents()

            nStru = nStru + 1
            nCount = nCount + 1
            Old_Keumak = 0
            Old_JoJung = 0
            Old_GaSan = 0
            sYul = 0

            With sprList.Sheets(Index)
                ' The category label is written only on the first row of a new code. Codes not
                ' listed in the Select Case leave the label cell empty.
                If Trim(s사유) <> Trim(row("sr_hcode")) Then
                    Select Case Trim(row("sr_hcode"))
                        Case "01"
                            .Cells(nCount, .Columns("구분").Index).Value = "진  찰  료"
                        Case "02"
                            .Cells(nCount, .Columns("구분").Index).Value = "입  원  료"
                        Case "03"
                            .Cells(nCount, .Columns("구분").Index).Value = "투  약  료"
                        Case "04"
                            .Cells(nCount, .Columns("구분").Index).Value = "주  사  료"
                        Case "05"
                            .Cells(nCount, .Columns("구분").Index).Value = "마  취  료"
                        Case "06"
                            .Cells(nCount, .Columns("구분").Index).Value = "이학요법료"
                        Case "07"
                            .Cells(nCount, .Columns("구분").Index).Value = "정신요법료"
                        Case "08"
                            .Cells(nCount, .Columns("구분").Index).Value = "처치수술료"
                        Case "09"
                            .Cells(nCount, .Columns("구분").Index).Value = "검  사  료"
                        Case "10"
                            .Cells(nCount, .Columns("구분").Index).Value = "방사선  료"
                        Case "C", "11"
                            .Cells(nCount, .Columns("구분").Index).Value = "C   T   료"
                        Case "M", "12"
                            .Cells(nCount, .Columns("구분").Index).Value = "M  R  I 료"
                        Case "14"
                            .Cells(nCount, .Columns("구분").Index).Value = "장기  요양"

                    End Select

                    ' sGubun keeps the label just written so the category's SimList entry can use
                    ' it.
                    sGubun = Trim(.Cells(nCount, .Columns("구분").Index).Value?.ToString)
                    s사유 = Trim(row("sr_hcode"))
                End If

                If chkDup.CheckState = CheckState.Checked Then
                    .Cells(nCount, .Columns("해당월").Index).Value = Format(Val(Trim(row("sl_ym"))), "0000-00")
                    .Cells(nCount, .Columns("차트번호").Index).Value = Trim(row("sl_chart"))
                    .Cells(nCount, .Columns("유형").Index).Value = Trim(row("sl_yuhyung"))
                    .Cells(nCount, .Columns("성명").Index).Value = Trim(row("sl_suname"))

                Else
                    ' The identity cells are repeated only when chart or type changes, and
                    ' Old_sChart is not reset between categories.
                    If Trim(Old_sChart) <> Trim(row("sl_chart")) Or Trim(Old_sYubyeolcode) <> Trim(row("sl_yuhyung")) Then
                        .Cells(nCount, .Columns("차트번호").Index).Value = Trim(row("sl_chart"))
                        .Cells(nCount, .Columns("유형").Index).Value = Trim(row("sl_yuhyung"))
                        .Cells(nCount, .Columns("성명").Index).Value = Trim(row("sl_suname"))

                        Old_sChart = Trim(row("sl_chart"))
                        Old_sYubyeolcode = Trim(row("sl_yuhyung"))
                    End If
                End If


                .Cells(nCount, .Columns("약수가코드").Index).Value = Trim(row("sr_yscode"))
                .Cells(nCount, .Columns("전산코드").Index).Value = Trim(row("sr_ycode"))
                .Cells(nCount, .Columns("명칭").Index).Value = Trim(row("sr_myung"))


                ' Row values are read into Doubles so that the ratios below use floating-point
                ' division.
                Old_sPrice = row("sr_danga")
                Old_Keumak = row("Kumak")
                Old_JoJung = row("Jojung")
                Old_GaSan = row("JoGasan")
                ' The adjusted quantity is the adjusted amount divided by the unit price. For
                ' example, 3,000 adjusted at a unit price of 1,500 gives 2.00, and a zero price
                ' gives 0 rather than a division error.
                If Old_sPrice = 0 Then
                    sYul = 0
                Else
                    sYul = Old_JoJung / Old_sPrice
                End If


                ' Lines with reason "A" always report a zero adjusted quantity and add nothing to
                ' the quantity totals.
                If Trim(row("sr_sayu")) = "A" Then sYul = 0

                ' The line's cut rate is the adjusted amount as a percentage of the billed amount.
                ' For example, 3,000 of 60,000 shows as 5.00%, and a non-positive billed amount
                ' shows 0.
                If Old_Keumak > 0 Then
                    nRead2 = Old_JoJung / Old_Keumak * 100
                Else
                    nRead2 = 0
                End If


                .Cells(nCount, .Columns("단가").Index).Value = Format(Val(row("sr_danga")), "#,##0")
                .Cells(nCount, .Columns("청구금액").Index).Value = Format(Old_Keumak, "#,##0")
                .Cells(nCount, .Columns("조정금액").Index).Value = Format(Old_JoJung, "#,##0")
                .Cells(nCount, .Columns("실조정금액").Index).Value = Format(Old_GaSan, "#,##0")
                .Cells(nCount, .Columns("삭감율").Index).Value = Format(nRead2, "##0.00") & "%"
                .Cells(nCount, .Columns("조정량").Index).Value = Format(sYul, "#,##0.00")
                .Cells(nCount, .Columns("사유").Index).Value = Trim(row("sr_sayu"))
                .Cells(nCount, .Columns("조정사유명").Index).Value = Trim(row("sr_sayumyung"))

                ' Each line adds to both the current category totals and the overall totals.
                Tot_nSysang = Tot_nSysang + Old_Keumak
                Tot_nJoJung = Tot_nJoJung + Old_JoJung
                Tot_GaSan = Tot_GaSan + Old_GaSan
                Tot_JoJungRyang = Tot_JoJungRyang + sYul

                Tot_nSysang2 = Tot_nSysang2 + Old_Keumak
                Tot_nJoJung2 = Tot_nJoJung2 + Old_JoJung
                Tot_Gasan2 = Tot_Gasan2 + Old_GaSan
                Tot_JoJungRyang2 = Tot_JoJungRyang2 + sYul
            End With


            '// 항목별 합계를 구한다.
            If Dt.Rows.IndexOf(row) = Dt.Rows.Count - 1 Then
                bLast = True
            Else
                Dim li As Integer = Dt.Rows.IndexOf(row) + 1
                If li > Dt.Rows.Count Then
                    bLast = True
                Else
                    If Trim(s사유) <> Trim(Dt.Rows(li)("sr_hcode")) Then
                        bLast = True
                    End If
                End If
            End If

            If bLast = True Then
                ' A subtotal row and a SimList entry are written only when the category's adjusted
                ' sum is positive. Otherwise the totals are just reset.
                If Tot_nJoJung > 0 Then
                    nCount = nCount + 1
                    With sprList.Sheets(Index)
                        .Cells(nCount, .Columns("명칭").Index).Value = " 합 계 〓〓〓〓〓〓〓〓▶"
                        .Cells(nCount, .Columns("청구금액").Index).Value = Format(Tot_nSysang, "#,##0")
                        .Cells(nCount, .Columns("조정금액").Index).Value = Format(Tot_nJoJung, "#,##0")
                        .Cells(nCount, .Columns("실조정금액").Index).Value = Format(Tot_GaSan, "#,##0")

                        If Tot_nSysang > 0 Then
                            ' The subtotal rate uses the summed amounts, not an average of the
                            ' per-line rates. For example, 5,000 adjusted of 200,000 billed gives
                            ' 2.50%.
                            nRead = (Tot_nJoJung / Tot_nSysang) * 100
                        Else
                            nRead = 0
                        End If

                        .Cells(nCount, .Columns("삭감율").Index).Value = Format(nRead, "##0.00") & "%"

                        .Cells(nCount, .Columns("조정량").Index).Value = Format(Tot_JoJungRyang, "#,##0.00")
                        .Cells(nCount, .Columns("구분").Index, nCount, .Columns("조정사유명").Index).ForeColor = Color.FromArgb(192, 64, 0)
                        .Cells(nCount, .Columns("구분").Index, nCount, .Columns("조정사유명").Index).BackColor = Color.FromArgb(222, 242, 247)
                        ' The SimList entry stores the label, the formatted adjusted total, the
                        ' actual-adjustment total and the rate without a percent sign.
                        s청구 = Format(Tot_nJoJung, "#,##0")
                        s조정 = Format(Tot_GaSan, "#,##0")
                        s삭감율 = Format(nRead, "##0.00")
                        SimList.Add(New Simsa(sGubun, s청구, s조정, s삭감율, "", "", ""))
                    End With

                End If
                ' Resetting here starts the next category's totals from zero, whether or not a
                ' subtotal row was written.
                Tot_nSysang = 0
                Tot_nJoJung = 0
                Tot_GaSan = 0
                Tot_JoJungRyang = 0
                bLast = False
            End If
            ' Progress is the number of rows processed over the row total. For example, 50 of 200
            ' gives 25, shown as "25 %".
            Bar.Value = CLng((nStru / nTot_Stru) * 100)
            Bar.Text = Bar.Value & " %"
        Next

        Dt = Nothing

        ' TongChkGraphChecked is called with True only after a run that returned rows.
        TongChkGraphChecked(True)

        ' The grand total row appears only when the overall billed sum is positive. It is styled
        ' white on dark blue to set it apart from the subtotals.
        If Tot_nSysang2 > 0 Then
            With sprList.Sheets(Index)
                nCount = nCount + 1
                .Cells(nCount, .Columns("명칭").Index).Value = " 총합계 〓〓〓〓〓〓〓〓▶"
                .Cells(nCount, .Columns("청구금액").Index).Value = Format(Tot_nSysang2, "#,##0")
                .Cells(nCount, .Columns("조정금액").Index).Value = Format(Tot_nJoJung2, "#,##0")
                .Cells(nCount, .Columns("실조정금액").Index).Value = Format(Tot_Gasan2, "#,##0")

                If Tot_nSysang2 > 0 Then
                    nRead2 = (Tot_nJoJung2 / Tot_nSysang2) * 100
                Else
                    nRead = 0
                End If
                .Cells(nCount, .Columns("삭감율").Index).Value = Format(nRead2, "##0.00") & "%"
                .Cells(nCount, .Columns("조정량").Index).Value = Format(Tot_JoJungRyang2, "#,##0.00")
                .Cells(nCount, .Columns("구분").Index, nCount, .Columns("조정사유명").Index).ForeColor = Color.White
                .Cells(nCount, .Columns("구분").Index, nCount, .Columns("조정사유명").Index).BackColor = Color.FromArgb(0, 3, 123)
            End With

            nCount = nCount + 1
        End If

        ' The preallocated row count is cut back to the rows written, measured from the final
        ' nCount.
        sprList.Sheets(Index).RowCount = nCount + 1

    End Sub

End Class
