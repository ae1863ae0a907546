' Fills one sheet of the sprList spread with review adjustment detail read from the joined slTable
' and srTable tables. It writes one row per grouped code line, a subtotal row after each chart and
' a grand total row at the end. ChartDisplay builds the SQL, adding sl_ym to the select, grouping
' and ordering when chkDup is checked, then walks the result in order. It keeps per-chart running
' totals that are reset at each chart break and overall totals that are not. Each written subtotal
' is also appended to the form's SimList, TongChkGraphChecked is told whether any data was found,
' and Bar shows progress.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports cspModComRecord.modComRecord

Imports cspChungGu.modCalculateFunc
Imports cspChungGu.modPublic
Imports cspChungGu.modCombo
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspModels

Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Index selects the sheet of sprList that is cleared and refilled; the same sheet receives
    ''' every cell write and the final row count.
    ''' </summary>
    Private Sub ChartDisplay(Index As Integer)

        Dim rs As DataTable
        Dim SqlQuery As String
        Dim rowCnt As Long, rows As Long
        Dim RowIdx As Integer
        Dim sChart As String = Nothing, sYuhyung As String = Nothing

        Dim danga As Double

        Dim kyul_TotalCha As Double, kyul_TotalMin As Double, kyul_TotalMax As Double
        Dim kyul_Total1 As Double

        Dim jul_TotalMin As Double
        Dim jul_Total1 As Double, jul_Total2 As Double, jul_Total3 As Double

        Dim sumKumak As Double
        Dim sumQty As Double
        Dim sumDanga As Double
        Dim sumQty2 As Single
        Dim sumDanga2 As Single

        Dim s_irate As Single
        Dim ts1_irate As Single

        Dim isLastRow As Boolean

        Dim JooyangHyupja As String = ""
        Dim nameName As String = ""      '//성명
        Dim sStr1 As String = "", sStr2 As String = "", sStr3 As String = ""

        ' SimList is emptied before the table check, so an early exit leaves no subtotals from a
        ' previous call.
        SimList.Clear()


        ' If the table named by slTable does not exist, a message is shown and the sheet is left
        ' untouched.
        If cspModCommon.modCommon.TableExist(cspModCommon.modCommon.myCon, "", "test", slTable, False) = False Then
            Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        With sprList.Sheets(Index)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)

            ' The row count is raised to a large bound so cells can be written by index without
            ' growing the sheet; it is cut back to the rows actually used at the end.
            .RowCount = 9999999

            If chkDup.CheckState = CheckState.Checked Then
                .Columns(.Columns("해당월").Index).Visible = True
            Else
                .Columns(.Columns("해당월").Index).Visible = False
            End If

        End With
        Bar.Value = 0
        Bar.Text = ""

        ' With chkDup checked the month is selected, grouped and sorted as well, so each chart's
        ' lines are split per month and the month column is shown.
        If chkDup.CheckState = CheckState.Checked Then
            SqlQuery = " SELECT sl_ym,"
        Else
            SqlQuery = " SELECT "
        End If

        SqlQuery = SqlQuery & vbLf & " sl_chart, sl_yuhyung, sl_suname, " & cspModCommon.modCommon.Decryptsql("sl_jumin", "sl_jumin") & ", sr_yscode, sr_ycode, sr_myung, sr_danga, SUM(sr_kumak) AS kumak, "

        'SQL문자 쿼리문 2012.01.16
        SqlQuery = SqlQuery + vbLf + " SUM(sr_jojung) AS jojung, SUM(sr_jogasan) AS jogasan, sr_sayu, sr_sayumyung, sl_enctype "

        ' The two tables are joined in the WHERE clause on eight matching key columns, so only
        ' detail rows with a matching header row contribute to the sums.
        SqlQuery = SqlQuery & vbLf & " FROM " & slTable & ", " & srTable & " "

        SqlQuery = SqlQuery & vbLf & " WHERE sl_saup = sr_saup "
        SqlQuery = SqlQuery & vbLf & " AND sl_weibgu = sr_weibgu "
        SqlQuery = SqlQuery & vbLf & " AND sl_gubun = sr_gubun "
        SqlQuery = SqlQuery & vbLf & " AND sl_jupsuno = sr_jupsuno "
        SqlQuery = SqlQuery & vbLf & " AND sl_chart = sr_chart "
        SqlQuery = SqlQuery & vbLf & " AND sl_yuhyung = sr_yuhyung "
        SqlQuery = SqlQuery & vbLf & " AND sl_ackgubun = sr_ackgubun "
        SqlQuery = SqlQuery & vbLf & " AND sl_gidup = sr_gidup "

        If chkDup.CheckState = CheckState.Checked Then
            SqlQuery = SqlQuery & vbLf & " GROUP BY sl_ym, "
        Else
            SqlQuery = SqlQuery & vbLf & " GROUP BY "
        End If
        SqlQuery = SqlQuery & vbLf & "          sl_chart, sl_yuhyung, sl_ackgubun, sl_gidup, sr_yscode, sr_ycode, sr_myung, sr_danga, sr_sayu, sr_sayumyung "
        ' Sorting by sl_chart first keeps all rows of a chart adjacent, which the chart-break
        ' look-ahead in the loop relies on; with chkDup the month comes right after the chart, so
        ' one subtotal covers all months of a chart.
        SqlQuery = SqlQuery & vbLf & " ORDER BY sl_chart, " & If(chkDup.CheckState = CheckState.Checked, "sl_ym, ", "") & "sl_yuhyung, sl_ackgubun, sl_gidup, sr_yscode, sr_ycode, sr_myung, sr_danga, sr_sayu, sr_sayumyung "


        rs = My_SELECT(cspModCommon.modCommon.myCon, SqlQuery, "test")

        ' With no result rows the sheet is emptied and the graph option is switched off before
        ' leaving.
        If rs.Rows.Count = 0 Then
            rs = Nothing
            sprList.Sheets(Index).RowCount = 0
            TongChkGraphChecked(False)
            Exit Sub
        End If

        rowCnt = rs.Rows.Count
        kyul_TotalCha = 0
        kyul_TotalMin = 0
        kyul_TotalMax = 0
        kyul_Total1 = 0

        jul_Total1 = 0
        jul_Total2 = 0
        jul_Total3 = 0
        jul_TotalMin = 0

        ' RowIdx is the last sheet row written; starting at -1 puts the first line on row 0, and
        ' it also advances for subtotal rows, so sheet rows run ahead of result rows.
        RowIdx = -1
        isLastRow = False

        For Each TnRow As DataRow In rs.Rows
            Application.DoEvents()
            rows = rows + 1

            RowIdx = RowIdx + 1

            sumKumak = 0
            sumQty = 0
            sumDanga = 0
            sumQty2 = 0

            With sprList.Sheets(Index)

                If chkDup.CheckState = CheckState.Checked Then
                    .Cells(RowIdx, .Columns("해당월").Index).Value = Format(Val(Trim(TnRow("sl_ym"))), "0000-00")
                    .Cells(RowIdx, .Columns("차트번호").Index).Value = Trim(TnRow("sl_chart"))
                    .Cells(RowIdx, .Columns("유형").Index).Value = Trim(TnRow("sl_yuhyung"))
                    .Cells(RowIdx, .Columns("성명").Index).Value = Trim(TnRow("sl_suname"))

                    JooyangHyupja = Trim(TnRow("sl_chart"))
                    nameName = Trim(TnRow("sl_suname"))
                    sChart = Trim(TnRow("sl_chart"))

                Else

                    ' Without chkDup the chart, type and name cells are filled only on the first
                    ' row of a new chart or type; sChart and sYuhyung start as Nothing, which Trim
                    ' turns into an empty string, so the first row prints them.
                    If Trim(sChart) <> Trim(TnRow("sl_chart")) Or Trim(sYuhyung) <> Trim(TnRow("sl_yuhyung")) Then


                        .Cells(RowIdx, .Columns("차트번호").Index).Value = Trim(TnRow("sl_chart"))
                        .Cells(RowIdx, .Columns("유형").Index).Value = Trim(TnRow("sl_yuhyung"))
                        .Cells(RowIdx, .Columns("성명").Index).Value = Trim(TnRow("sl_suname"))

                        JooyangHyupja = Trim(TnRow("sl_chart"))
                        nameName = Trim(TnRow("sl_suname"))

                        sChart = Trim(TnRow("sl_chart"))
                        sYuhyung = Trim(TnRow("sl_yuhyung"))

                    End If

                End If

                .Cells(RowIdx, .Columns("약수가코드").Index).Value = Trim(TnRow("sr_yscode"))
                .Cells(RowIdx, .Columns("전산코드").Index).Value = Trim(TnRow("sr_ycode"))
                .Cells(RowIdx, .Columns("명칭").Index).Value = Trim(TnRow("sr_myung"))

                danga = TnRow("sr_danga")
                sumKumak = TnRow("Kumak")
                sumQty = TnRow("Jojung")
                sumDanga = TnRow("JoGasan")


                ' The adjusted quantity is the adjusted amount divided by the unit price, e.g.
                ' 2,500 adjusted at a price of 500 gives 5.00; a zero price gives 0 instead of
                ' dividing, and reason code A forces 0 as well.
                If danga = 0 Then
                    sumQty2 = 0
                Else
                    sumQty2 = CSng(sumQty / danga)
                End If


                If Trim(TnRow("sr_sayu")) = "A" Then
                    sumQty2 = 0
                End If


                ' The cut rate is the adjusted amount as a percentage of the claimed amount, e.g.
                ' 2,500 of 10,000 gives 25.00%; a zero or negative claim gives 0.
                If sumKumak > 0 Then
                    sumDanga2 = CSng(sumQty / sumKumak * 100)
                Else
                    sumDanga2 = 0
                End If

                .Cells(RowIdx, .Columns("단가").Index).Value = Format(TnRow("sr_danga"), "#,##0")
                .Cells(RowIdx, .Columns("청구금액").Index).Value = Format(sumKumak, "#,##0")
                .Cells(RowIdx, .Columns("조정금액").Index).Value = Format(sumQty, "#,##0")
                .Cells(RowIdx, .Columns("실조정금액").Index).Value = Format(sumDanga, "#,##0")
                .Cells(RowIdx, .Columns("삭감율").Index).Value = Format(sumDanga2, "##0.00") + "%"
                .Cells(RowIdx, .Columns("조정량").Index).Value = Format(sumQty2, "#,##0.00")
                .Cells(RowIdx, .Columns("사유").Index).Value = Trim(TnRow("sr_sayu"))
                .Cells(RowIdx, .Columns("조정사유명").Index).Value = Trim(TnRow("sr_sayumyung"))


                kyul_TotalCha = kyul_TotalCha + sumKumak
                kyul_TotalMin = kyul_TotalMin + sumQty
                kyul_TotalMax = kyul_TotalMax + sumDanga
                ' Both quantity totals are Double, so fractional quantities are kept in the
                ' running totals.
                kyul_Total1 = kyul_Total1 + sumQty2

                ' The jul_ totals are never reset, so they accumulate across every chart for the
                ' grand total row.
                jul_Total1 = jul_Total1 + sumKumak
                jul_Total2 = jul_Total2 + sumQty
                jul_Total3 = jul_Total3 + sumDanga
                jul_TotalMin = jul_TotalMin + sumQty2

            End With

            ' A chart ends when this is the final result row or the next row has a different
            ' sl_chart than sChart, which holds the current row's chart in both modes.
            If rs.Rows.IndexOf(TnRow) = rs.Rows.Count - 1 Then
                isLastRow = True
            Else
                Dim nextIndex As Integer = rs.Rows.IndexOf(TnRow) + 1
                If nextIndex > rs.Rows.Count Then
                    isLastRow = True
                Else
                    If Trim(sChart) <> Trim(rs.Rows(nextIndex)("sl_chart")) Then
                        isLastRow = True
                    End If
                End If
            End If


            If isLastRow = True Then

                ' A subtotal row is written only when the chart's adjusted total is positive. The
                ' running totals are reset after every chart.
                If kyul_TotalMin > 0 Then

                    RowIdx = RowIdx + 1

                    With sprList.Sheets(Index)

                        .Cells(RowIdx, .Columns("명칭").Index).Value = " 합 계 〓〓〓〓〓〓〓〓▶"
                        .Cells(RowIdx, .Columns("청구금액").Index).Value = Format(kyul_TotalCha, "#,##0")
                        .Cells(RowIdx, .Columns("조정금액").Index).Value = Format(kyul_TotalMin, "#,##0")
                        .Cells(RowIdx, .Columns("실조정금액").Index).Value = Format(kyul_TotalMax, "#,##0")

                        ' The subtotal rate is taken from the chart's summed amounts rather than
                        ' averaging row rates, e.g. 3,000 adjusted of 20,000 claimed gives 15.00%.
                        If kyul_TotalCha > 0 Then
                            s_irate = CSng(kyul_TotalMin / kyul_TotalCha * 100)
                        Else
                            s_irate = 0
                        End If

                        .Cells(RowIdx, .Columns("삭감율").Index).Value = Format(s_irate, "##0.00") + "%"
                        .Cells(RowIdx, .Columns("조정량").Index).Value = Format(kyul_Total1, "#,##0.00")

                        ' The subtotal row is coloured across the span from the chart number
                        ' column to the reason name column.
                        .Cells(RowIdx, .Columns("차트번호").Index, RowIdx, .Columns("조정사유명").Index).ForeColor = Color.FromArgb(192, 64, 0)
                        .Cells(RowIdx, .Columns("차트번호").Index, RowIdx, .Columns("조정사유명").Index).BackColor = Color.FromArgb(222, 242, 247)

                        'SimList
                        sStr1 = Format(kyul_TotalMin, "#,##0")
                        sStr2 = Format(kyul_TotalMax, "#,##0")
                        sStr3 = Format(s_irate, "##0.00")

                        ' The amounts and rate pass through their formatted text before CSng, so
                        ' SimList holds the display rounding: whole-number amounts and a
                        ' two-decimal rate, e.g. a rate of 33.3333 is stored as 33.33.
                        SimList.Add(New Simsa(JooyangHyupja, CSng(sStr1), CSng(sStr2), CSng(sStr3), nameName, "", ""))

                    End With

                End If

                kyul_TotalCha = 0
                kyul_TotalMin = 0
                kyul_TotalMax = 0
                kyul_Total1 = 0

                ' isLastRow is cleared here because the look-ahead only ever sets it to True.
                isLastRow = False

            End If

            ' Progress is the share of result rows processed, e.g. 50 of 200 rows shows 25 %.
            Bar.Value = CInt(rows / rowCnt * 100)
            Bar.Text = Bar.Value & " %"

        Next


        ' The graph option is switched on whenever rows were found, even if no subtotal row was
        ' written.
        TongChkGraphChecked(True)

        rs = Nothing

        ' The grand total row is written only when the total claimed amount over all charts is
        ' positive.
        If jul_Total1 > 0 Then

            RowIdx = RowIdx + 1

            With sprList.Sheets(Index)

                .Cells(RowIdx, .Columns("명칭").Index).Value = " 총합계 〓〓〓〓〓〓〓〓▶"
                .Cells(RowIdx, .Columns("청구금액").Index).Value = Format(jul_Total1, "#,##0")
                .Cells(RowIdx, .Columns("조정금액").Index).Value = Format(jul_Total2, "#,##0")
                .Cells(RowIdx, .Columns("실조정금액").Index).Value = Format(jul_Total3, "#,##0")

                If jul_Total1 > 0 Then
                    ' The overall rate uses the grand totals, e.g. 5,000 adjusted of 40,000
                    ' claimed gives 12.50%.
                    ts1_irate = CSng(jul_Total2 / jul_Total1 * 100)
                Else
                    s_irate = 0
                End If

                .Cells(RowIdx, .Columns("삭감율").Index).Value = Format(ts1_irate, "##0.00") + "%"
                .Cells(RowIdx, .Columns("조정량").Index).Value = Format(jul_TotalMin, "#,##0.00")

                ' The grand total row is coloured from the 구분 column to the reason name column, a
                ' wider span than the subtotal rows.
                .Cells(RowIdx, .Columns("구분").Index, RowIdx, .Columns("조정사유명").Index).ForeColor = Color.White
                .Cells(RowIdx, .Columns("구분").Index, RowIdx, .Columns("조정사유명").Index).BackColor = Color.FromArgb(0, 3, 123)


            End With


        End If


        ' The sheet is trimmed to the last row written, which includes the subtotal and grand
        ' total rows.
        sprList.Sheets(Index).RowCount = RowIdx + 1

    End Sub

End Class
