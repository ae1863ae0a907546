' Fills one sheet of sprList from the aggregate table named by syTable, grouped by treatment
' category (ss_hcode). Each category gets a subtotal row after its rows, and a grand total row
' ends the sheet. One pass over the sorted rows drives three outputs at once: the grid rows, the
' category label list Mlist that is handed to TongCmbMyungItemAdd, and SimList. SimList gets one
' Simsa for each run of rows sharing the same ss_yscode and ss_ycode. SimList is cleared first,
' and TongChkGraphChecked is called with False when no rows are found and with True once the list
' is built.
Imports cspModCommon.modCommon
Imports System.Runtime.InteropServices
Imports cspCalculate
Imports cspCalculateStructure
Imports braneTec.clsPublic
Imports braneTec.modMain
Imports FarPoint.Win.Spread
Imports cspDrawPrint.clsDrawPrint
Imports cspControls.clsControls
Imports ComPublic.clsPublic

Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Index selects the sheet of sprList to fill. The sheet row is tracked in sw, which advances
    ''' for each data row and also for each subtotal row, so data rows and total rows interleave
    ''' without gaps.
    ''' </summary>
    Private Sub ysTotalDisplay(Index As Integer)
        Dim ar As DataTable
        Dim sSql As String
        Dim i As Long
        Dim nowSw As String = ""
        Dim Sw1 As Double, Sw2 As Double, Sw3 As Double, Sw4 As Double, Sw5 As Single

        Dim tSw1 As Double, tSw2 As Double, tSw3 As Double, tSw4 As Double, tJoRate As Single
        Dim tSh1 As Double, tSh2 As Double, tSh3 As Double, tSh4 As Double, hJoRate As Single

        ' VarCnt starts at -1 so the first ReDim Preserve leaves Mlist with exactly one element.
        Dim VarCnt As Integer = -1
        Dim Mlist() As String = Nothing
        Dim NewMlist As String

        Dim m_yscode As String = ""
        Dim m_ycode As String = ""
        Dim m_myung As String = ""
        Dim p_myung As String = ""

        Dim M_danga As Single
        Dim M_cheong_money As Single = 0
        Dim M_jo_money As Single = 0
        Dim M_jo_rate As Single = 0

        Dim rc As Long, sw As Long

        SimList.Clear()
        ' SimList has already been cleared at this point, but the sheet is left untouched when the
        ' aggregate table is absent.
        If Not TableExist(myCon, "", "test", syTable, False) Then
            Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        With sprList.Sheets(Index)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            ' The sheet is sized far beyond any expected row count so cells can be written by
            ' index without growing it. The RowCount assignment at the end trims it to the rows
            ' actually used.
            .RowCount = 9999999
            .Columns(.Columns("해당월").Index).Visible = False
        End With
        Bar.Value = 0
        Bar.Text = ""
        sSql = " SELECT * FROM " + syTable + " "
        ' The loop depends on this sort order. All rows of one category are contiguous, and within
        ' a category all rows of one code pair are contiguous. So each category gets one label and
        ' one subtotal, and each pair is flushed to SimList once per category.
        sSql = sSql + ControlChars.Lf + " ORDER BY ss_hcode, ss_yscode, ss_ycode, ss_danga "

        ar = My_SELECT(myCon, sSql, "test")
        ' With no rows the sheet is emptied and the graph option is unchecked before leaving.
        If ar.Rows.Count = 0 Then
            ar = Nothing
            sprList.Sheets(Index).RowCount = 0
            TongChkGraphChecked(False)
            Exit Sub
        End If
        rc = ar.Rows.Count

        tSw1 = 0
        tSw2 = 0
        tSw3 = 0
        tSw4 = 0

        tSh1 = 0
        tSh2 = 0
        tSh3 = 0
        tSh4 = 0
        sw = -1
        Dim bEnd As Boolean = False
        For Each rw As DataRow In ar.Rows
            ' DoEvents lets the progress bar repaint while a long result set is processed.
            Application.DoEvents()
            i = i + 1
            sw += 1

            Sw2 = 0
            Sw3 = 0
            Sw4 = 0
            M_danga = 0
            ' p_myung keeps the label in force before this row. A pair flushed on the first row of
            ' a new category is therefore filed under the category it belonged to.
            p_myung = m_myung

            With sprList.Sheets(Index)
                ' A change of ss_hcode starts a new category. Its label is written only in the 구분
                ' cell of that category's first row and is appended to Mlist.
                If Trim(nowSw) <> Trim(rw("ss_hcode")) Then
                    NewMlist = Trim(rw("ss_hcode"))
                    Select Case NewMlist
                        Case "01"
                            .Cells(sw, .Columns("구분").Index).Value = "진  찰  료"
                        Case "02"
                            .Cells(sw, .Columns("구분").Index).Value = "입  원  료"
                        Case "03"
                            .Cells(sw, .Columns("구분").Index).Value = "투  약  료"
                        Case "04"
                            .Cells(sw, .Columns("구분").Index).Value = "주  사  료"
                        Case "05"
                            .Cells(sw, .Columns("구분").Index).Value = "마  취  료"
                        Case "06"
                            .Cells(sw, .Columns("구분").Index).Value = "이학요법료"
                        Case "07"
                            .Cells(sw, .Columns("구분").Index).Value = "정신요법료"
                        Case "08"
                            .Cells(sw, .Columns("구분").Index).Value = "처치수술료"
                        Case "09"
                            .Cells(sw, .Columns("구분").Index).Value = "검  사  료"
                        Case "10"
                            .Cells(sw, .Columns("구분").Index).Value = "방사선  료"
                        Case "C", "11"
                            .Cells(sw, .Columns("구분").Index).Value = "C   T   료"
                        Case "M", "12"
                            .Cells(sw, .Columns("구분").Index).Value = "M  R  I 료"
                        Case "14"
                            .Cells(sw, .Columns("구분").Index).Value = "장기  요양"
                    End Select
                    m_myung = Trim(.Cells(sw, .Columns("구분").Index).Value?.ToString)

                    nowSw = Trim(rw("ss_hcode"))
                    VarCnt = VarCnt + 1
                    ReDim Preserve Mlist(VarCnt)
                    Mlist(VarCnt) = m_myung
                End If

                If chkDup.CheckState = CheckState.Checked Then
                    .Cells(sw, .Columns("해당월").Index).Value = ""
                End If

                .Cells(sw, .Columns("차트번호").Index).Value = ""
                .Cells(sw, .Columns("유형").Index).Value = ""
                .Cells(sw, .Columns("성명").Index).Value = ""

                .Cells(sw, .Columns("약수가코드").Index).Value = Trim(rw("ss_yscode"))
                .Cells(sw, .Columns("전산코드").Index).Value = Trim(rw("ss_ycode"))

                ' When the code pair differs from the one being accumulated, the previous pair's
                ' totals go to SimList and accumulation restarts for the new pair. The sw <> 0
                ' test skips this on the very first row, where nothing has been accumulated yet.
                If (Trim(rw("ss_yscode")) <> m_yscode Or m_ycode <> Trim(rw("ss_ycode"))) And sw <> 0 Then
                    SimList.Add(New Simsa(p_myung, M_cheong_money, M_jo_money, M_jo_rate, m_yscode, m_ycode, ""))

                    m_yscode = Trim(rw("ss_yscode"))
                    m_ycode = Trim(rw("ss_ycode"))

                    M_cheong_money = 0
                    M_jo_money = 0
                    M_jo_rate = 0
                End If

                .Cells(sw, .Columns("명칭").Index).Value = Trim(rw("ss_myung"))

                Sw1 = rw("ss_danga")
                Sw2 = rw("ss_kumak")
                Sw3 = rw("ss_jkumak")
                Sw4 = rw("ss_jogasan")

                ' The adjusted quantity is the adjusted amount divided by the unit price. For
                ' example, ss_jkumak 1500 at ss_danga 500 gives 3.00. A zero price gives 0 instead
                ' of dividing.
                If Sw1 = 0 Then
                    M_danga = 0
                Else
                    M_danga = Sw3 / Sw1
                End If

                ' The cut rate is the adjusted amount as a percentage of the claimed amount. For
                ' example, 1500 of 20000 gives 7.50%. A claimed amount of zero or less gives 0.
                If Sw2 > 0 Then
                    Sw5 = Sw3 / Sw2 * 100
                Else
                    Sw5 = 0
                End If

                .Cells(sw, .Columns("단가").Index).Value = Format(Sw1, "#,##0")
                .Cells(sw, .Columns("청구금액").Index).Value = Format(Sw2, "#,##0")
                .Cells(sw, .Columns("조정금액").Index).Value = Format(Sw3, "#,##0")
                .Cells(sw, .Columns("실조정금액").Index).Value = Format(Sw4, "#,##0")
                .Cells(sw, .Columns("삭감율").Index).Value = Format(Sw5, "##0.00") + "%"
                .Cells(sw, .Columns("조정량").Index).Value = Format(M_danga, "#,##0.00")
                .Cells(sw, .Columns("사유").Index).Value = " "
                .Cells(sw, .Columns("조정사유명").Index).Value = " "

                ' After the flush above, the tracked pair matches this row on every row but the
                ' first, so the Else branch only seeds the tracked codes and accumulators there.
                ' Values are added as formatted strings converted back to numbers, so each row is
                ' rounded before summing; for example, 1234.6 counts as 1235.
                If Trim(rw("ss_yscode")) = m_yscode And m_ycode = Trim(rw("ss_ycode")) Then
                    M_cheong_money = M_cheong_money + Format(Sw3, "#,##0")
                    M_jo_money = M_jo_money + Format(Sw4, "#,##0")
                    M_jo_rate = M_jo_rate + Format(Sw5, "##0.00")
                Else
                    If sw = 0 Then
                        m_yscode = Trim(rw("ss_yscode"))
                        m_ycode = Trim(rw("ss_ycode"))
                    End If

                    M_cheong_money = Format(Sw3, "#,##0")
                    M_jo_money = Format(Sw4, "#,##0")
                    M_jo_rate = Format(Sw5, "##0.00")
                End If

                '소계 구하자 .
                tSw1 = tSw1 + Sw2
                tSw2 = tSw2 + Sw3
                tSw3 = tSw3 + Sw4
                ' tSw4 and tSh4 keep the running adjusted quantity with its fractions.
                tSw4 = tSw4 + M_danga

                ' tSh1 to tSh4 are never reset inside the loop, so they hold the totals across all
                ' categories for the grand total row.
                tSh1 = tSh1 + Sw2
                tSh2 = tSh2 + Sw3
                tSh3 = tSh3 + Sw4
                tSh4 = tSh4 + M_danga

            End With
            ' bEnd marks the last row of a category: either the last row overall or a row whose
            ' next row has a different ss_hcode.
            If ar.Rows.IndexOf(rw) = ar.Rows.Count - 1 Then
                bEnd = True
            Else
                Dim nNext As Integer = ar.Rows.IndexOf(rw) + 1
                If nNext > ar.Rows.Count Then
                    bEnd = True
                Else
                    If Trim(nowSw) <> Trim(ar.Rows(nNext).Item("ss_hcode")) Then
                        bEnd = True
                    End If
                End If
            End If

            If bEnd Then

                '합계
                If tSw1 > 0 Then
                    ' The subtotal row is written only when the category's claimed total is
                    ' positive. The category totals are reset for the next one in either case.
                    sw = sw + 1
                    With sprList.Sheets(Index)
                        .Cells(sw, .Columns("명칭").Index).Value = " 합 계 〓〓〓〓〓〓〓〓▶"
                        .Cells(sw, .Columns("청구금액").Index).Value = Format(tSw1, "#,##0")
                        .Cells(sw, .Columns("조정금액").Index).Value = Format(tSw2, "#,##0")
                        .Cells(sw, .Columns("실조정금액").Index).Value = Format(tSw3, "#,##0")

                        If tSw1 > 0 Then
                            ' The category rate is recomputed from the summed amounts rather than
                            ' from the row rates. For example, 3000 adjusted of 60000 claimed
                            ' gives 5.00%.
                            tJoRate = tSw2 / tSw1 * 100
                        Else
                            tJoRate = 0
                        End If

                        .Cells(sw, .Columns("삭감율").Index).Value = Format(tJoRate, "##0.00") + "%"

                        .Cells(sw, .Columns("조정량").Index).Value = Format(tSw4, "#,##0.00")

                        .Cells(sw, .Columns("차트번호").Index, sw, .Columns("조정사유명").Index).ForeColor = Color.FromArgb(192, 64, 0)
                        .Cells(sw, .Columns("차트번호").Index, sw, .Columns("조정사유명").Index).BackColor = Color.FromArgb(222, 242, 247)

                    End With
                End If
                tSw1 = 0
                tSw2 = 0
                tSw3 = 0
                tSw4 = 0

                bEnd = False
            End If
            ' i counts processed rows, so the bar shows the share done; row 50 of 200 shows 25.
            Bar.Value = (i / rc) * 100
            Bar.Text = CStr(Bar.Value) + " %"
        Next
        ' After the loop, the last pair's totals have not been flushed yet, so they are added here
        ' with their own codes.
        TongChkGraphChecked(True)
        TongCmbMyungItemAdd(Mlist)
        ' The last pair is filed under m_myung, the label of the final category.
        SimList.Add(New Simsa(m_myung, M_cheong_money, M_jo_money, M_jo_rate, m_yscode, m_ycode, ""))

        ar = Nothing

        ' The grand total row appears only when the overall claimed total is positive. Its rate
        ' comes from the overall sums in the same way as a subtotal rate.
        If tSh1 > 0 Then

            sw = sw + 1

            With sprList.Sheets(Index)

                .Cells(sw, .Columns("명칭").Index).Value = " 총합계 〓〓〓〓〓〓〓〓▶"
                .Cells(sw, .Columns("청구금액").Index).Value = Format(tSh1, "#,##0")
                .Cells(sw, .Columns("조정금액").Index).Value = Format(tSh2, "#,##0")
                .Cells(sw, .Columns("실조정금액").Index).Value = Format(tSh3, "#,##0")

                If tSh1 > 0 Then
                    hJoRate = tSh2 / tSh1 * 100
                Else
                    tJoRate = 0
                End If
                .Cells(sw, .Columns("삭감율").Index).Value = Format(hJoRate, "##0.00") + "%"
                .Cells(sw, .Columns("조정량").Index).Value = Format(tSh4, "#,##0.00")

                ' The colouring of this row starts at the 구분 column, whereas subtotal rows start
                ' at 차트번호.
                .Cells(sw, .Columns("구분").Index, sw, .Columns("조정사유명").Index).ForeColor = Color.White
                .Cells(sw, .Columns("구분").Index, sw, .Columns("조정사유명").Index).BackColor = Color.FromArgb(0, 3, 123)

            End With
        End If
        ' sw is the index of the last row written, so keeping sw + 1 rows drops the unused
        ' pre-sized rows.
        sprList.Sheets(Index).RowCount = sw + 1
    End Sub
End Class
