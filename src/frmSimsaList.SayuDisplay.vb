' Fills one sheet of the sprList spreadsheet with line items read by joining slTable and srTable,
' grouped and sorted by reason code, category code, chart, type and item. The rows are walked in
' that sorted order. A reason or category label is written only when its value changes, and the
' amounts are added into both group sums and overall sums. When a category group ends, a colored
' subtotal row is written and an entry is added to SimList. After the loop, the collected reason
' codes are passed to TongCmbMyungItemAdd and a grand-total row is appended.
Option Explicit On

Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon


Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Index selects the sheet to fill. sCode limits the query to one reason code, while "99" or a
    ''' blank value shows every reason.
    ''' </summary>
    Private Sub SayuDisplay(ByVal Index As Integer, ByVal sCode As String)

        Dim dt As DataTable
        Dim strSql As String

        Dim sChart As String = ""
        Dim sYuhyung As String = ""
        Dim sOrderCode As String = ""
        Dim sHcode As String = ""

        Dim RowCount As Long, I As Long
        Dim nCount As Long
        Dim nDanga As Double, nKumak As Double, nJojung As Double, nJogasan As Double

        Dim nYulJojung As Single, nBoninbu As Single
        Dim nSsKumak As Double, nSsJojung As Double, nSsJogasan As Double, nSsIlsu As Double
        Dim nTsKumak As Double, nTsJojung As Double, nTsJogasan As Double, nTsIlsu As Double
        Dim nEncTypeFlag As Boolean

        ' strSayuName holds the last reason code written. arrSayu gains one entry per reason
        ' change, and intSayuIndex points at its newest entry.
        Dim strSayuName As String = ""
        Dim arrSayu() As String = Nothing
        Dim intSayuIndex As Integer = -1
        Dim strTongKey As String = ""


        Dim strKyung As String = ""
        Dim strJin As String = ""
        Dim strYungi As String = ""

        ' SimList is cleared first so that it only holds subtotals from this run, even when the
        ' method exits early.
        SimList.Clear()

        ' The method exits before touching the sheet when the summary table is absent, so rows
        ' from an earlier display stay visible.
        If TableExist(myCon, "", "test", slTable, False) = False Then
            Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Bar.Value = 0
        Bar.Text = ""

        '스프레드 초기화
        If sprList.Sheets(Index).RowCount > 0 Then
            sprList.Sheets(Index).RemoveRows(0, sprList.Sheets(Index).RowCount)
        End If

        ' The row count is set far above any expected size so cells can be written at any index
        ' before the final count is known; it is trimmed after the loop.
        sprList.Sheets(Index).RowCount = 9999999

        ' The GROUP BY also includes sl_ackgubun and sl_gidup, which are not selected, so one
        ' chart and item can appear on several rows with the same visible values.
        strSql = " SELECT sr_sayu, sr_sayumyung, sr_hcode, sl_chart, sl_yuhyung, sl_suname, " & Decryptsql("sl_jumin", "sl_jumin") & ", sr_yscode, sr_ycode, sr_myung, sr_danga, SUM(sr_kumak) AS kumak, "
        strSql += vbLf & " SUM(sr_jojung) AS jojung, SUM(sr_jogasan) AS jogasan, sl_enctype "
        strSql += vbLf & " FROM " & slTable & ", " & srTable & " "
        strSql += vbLf & " WHERE sl_saup = sr_saup "
        strSql += vbLf & " AND sl_weibgu = sr_weibgu "
        strSql += vbLf & " AND sl_gubun = sr_gubun "
        strSql += vbLf & " AND sl_jupsuno = sr_jupsuno "
        strSql += vbLf & " AND sl_chart = sr_chart "
        strSql += vbLf & " AND sl_yuhyung = sr_yuhyung "
        strSql += vbLf & " AND sl_ackgubun = sr_ackgubun "
        strSql += vbLf & " AND sl_gidup = sr_gidup "

        ' sCode is escaped with MySqlHelper.EscapeString before it is placed inside the quoted
        ' literal.
        If Trim(sCode) <> "99" And Trim(sCode) <> "" Then
            strSql = strSql & vbLf & " AND sr_sayu = '" & MySqlHelper.EscapeString(sCode) & "' "
        End If

        strSql += vbLf & " GROUP BY sr_sayu, sr_sayumyung, sr_hcode, sl_chart, sl_yuhyung, sl_ackgubun, "
        strSql += vbLf & "          sl_gidup, sr_yscode, sr_ycode, sr_myung, sr_danga "
        ' The ORDER BY matches the GROUP BY, so rows with the same reason and category are
        ' contiguous, which the change detection in the loop depends on.
        strSql += vbLf & " ORDER BY sr_sayu, sr_sayumyung, sr_hcode, sl_chart, sl_yuhyung, sl_ackgubun, "
        strSql += vbLf & "          sl_gidup, sr_yscode, sr_ycode, sr_myung, sr_danga "

        dt = My_SELECT(myCon, strSql, "test")

        ' On an empty result the sheet is emptied and the graph option is unchecked.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            sprList.Sheets(Index).RowCount = 0
            TongChkGraphChecked(False)
            Exit Sub
        End If

        RowCount = dt.Rows.Count
        nSsKumak = 0
        nSsJojung = 0
        nSsJogasan = 0
        nSsIlsu = 0
        nTsKumak = 0
        nTsJojung = 0
        nTsJogasan = 0
        nTsIlsu = 0

        I = -1
        nEncTypeFlag = False
        For Each row As DataRow In dt.Rows

            ' DoEvents lets the progress bar repaint during a long loop.
            Application.DoEvents()

            nCount += 1

            I = I + 1
            nKumak = 0 : nJojung = 0 : nJogasan = 0 : nYulJojung = 0

            '명칭
            With sprList.Sheets(Index)


                If Trim(strSayuName) <> Trim(row("sr_sayu")) Then

                    .Cells(I, 0).Value = Trim(row("sr_sayu"))
                    .Cells(I, 1).Value = Trim(row("sr_sayumyung"))
                    intSayuIndex += 1
                    ReDim Preserve arrSayu(intSayuIndex)
                    arrSayu(intSayuIndex) = Trim(row("sr_sayu"))

                    strSayuName = Trim(row("sr_sayu"))

                End If

                ' Codes not listed in the Select leave column 2 empty, so sOrderCode becomes an
                ' empty string for that group.
                If Trim(sHcode) <> Trim(row("sr_hcode")) Then

                    Select Case Trim(row("sr_hcode"))

                        Case "01"
                            .Cells(I, 2).Value = "진  찰  료"
                        Case "02"
                            .Cells(I, 2).Value = "입  원  료"
                        Case "03"
                            .Cells(I, 2).Value = "투  약  료"
                        Case "04"
                            .Cells(I, 2).Value = "주  사  료"
                        Case "05"
                            .Cells(I, 2).Value = "마  취  료"
                        Case "06"
                            .Cells(I, 2).Value = "이학요법료"
                        Case "07"
                            .Cells(I, 2).Value = "정신요법료"
                        Case "08"
                            .Cells(I, 2).Value = "처치수술료"
                        Case "09"
                            .Cells(I, 2).Value = "검  사  료"
                        Case "10"
                            .Cells(I, 2).Value = "방사선  료"
                        Case "11", "C"
                            .Cells(I, 2).Value = "C   T   료"
                        Case "12", "M"
                            .Cells(I, 2).Value = "M  R  I 료"
                        Case "14"
                            .Cells(I, 2).Value = "장기  요양"
                    End Select

                    sHcode = Trim(row("sr_hcode"))
                    ' sOrderCode keeps the displayed category label, which later names the SimList
                    ' entry for this group.
                    sOrderCode = Trim(.Cells(I, 2).Value?.ToString)

                End If


                ' With chkDup checked, chart, type and name repeat on every row; otherwise they
                ' are written only when chart or type differs from the previous row.
                If chkDup.CheckState = CheckState.Checked Then

                    .Cells(I, 3).Value = Trim(row("sl_chart"))
                    .Cells(I, 4).Value = Trim(row("sl_yuhyung"))
                    .Cells(I, 5).Value = Trim(row("sl_suname"))

                Else

                    If Trim(sChart) <> Trim(row("sl_chart")) Or
                       Trim(sYuhyung) <> Trim(row("sl_yuhyung")) Then

                        .Cells(I, 3).Value = Trim(row("sl_chart"))
                        .Cells(I, 4).Value = Trim(row("sl_yuhyung"))
                        .Cells(I, 5).Value = Trim(row("sl_suname"))

                        sChart = Trim(row("sl_chart"))
                        sYuhyung = Trim(row("sl_yuhyung"))
                    End If

                End If

                .Cells(I, 6).Value = Trim(row("sr_yscode"))
                .Cells(I, 7).Value = Trim(row("sr_ycode"))
                .Cells(I, 8).Value = Trim(row("sr_myung"))

                '점수
                nDanga = row("sr_danga")
                nKumak = row("Kumak")
                nJojung = row("Jojung")
                nJogasan = row("JoGasan")

                ' nYulJojung is the adjustment per unit price. For example, jojung 30000 with
                ' danga 1500 gives 20.00. The zero check avoids a division by zero.
                If nDanga = 0 Then
                    nYulJojung = 0
                Else
                    nYulJojung = nJojung / nDanga
                End If

                '정신요양은 조정율 0으로 처리 2020.02.18
                If Trim(row("sr_sayu")) = "A" Then
                    nYulJojung = 0
                End If

                ' nBoninbu is the adjustment as a percentage of the amount. For example, kumak
                ' 200000 and jojung 30000 give 15.00%.
                If nKumak > 0 Then
                    nBoninbu = nJojung / nKumak * 100
                Else
                    nBoninbu = 0
                End If

                '금액
                .Cells(I, 9).Value = Format(row("sr_danga"), "#,##0")   '점수
                .Cells(I, 10).Value = Format(nKumak, "#,##0")       '금액
                .Cells(I, 11).Value = Format(nJojung, "#,##0")      '금액
                .Cells(I, 12).Value = Format(nJogasan, "#,##0")      '금액
                .Cells(I, 13).Value = Format(nBoninbu, "##0.00") & "%" '본인부담율
                .Cells(I, 14).Value = Format(nYulJojung, "#,##0.00")      '조정율

                ' The Ss sums cover only the current category group and are reset at its end,
                ' while the Ts sums run over all rows. The Ilsu sums add up the per-row ratios
                ' rather than recomputing a ratio from totals.
                nSsKumak = nSsKumak + nKumak    '환산금액
                nSsJojung = nSsJojung + nJojung
                nSsJogasan = nSsJogasan + nJogasan
                nSsIlsu = nSsIlsu + nYulJojung

                nTsKumak = nTsKumak + nKumak    '총환산금액
                nTsJojung = nTsJojung + nJojung
                nTsJogasan = nTsJogasan + nJogasan
                nTsIlsu = nTsIlsu + nYulJojung

            End With


            ' A category group ends at the last row or when the next row has a different sr_hcode
            ' or a different reason.
            If dt.Rows.IndexOf(row) = dt.Rows.Count - 1 Then
                nEncTypeFlag = True
            Else
                Dim indexNum As Integer = dt.Rows.IndexOf(row) + 1
                If indexNum > dt.Rows.Count Then
                    nEncTypeFlag = True
                Else
                    ' sHcode and strSayuName already hold the current row's values, so this test
                    ' detects whether the next row starts a new category or reason.
                    If Trim(sHcode) <> Trim(dt.Rows(indexNum)("sr_hcode")) Or
                       Trim(strSayuName) <> Trim(dt.Rows(indexNum)("sr_sayu")) Then
                        nEncTypeFlag = True
                    End If
                End If
            End If

            If nEncTypeFlag = True Then

                ' If the group's adjustment sum is not above zero, no subtotal row is written, and
                ' the running sums are reset either way.
                If nSsJojung > 0 Then
                    ' The subtotal takes its own sheet row directly after the group's last data
                    ' row.
                    I = I + 1

                    With sprList.Sheets(Index)
                        .Cells(I, 8).Value = " 합 계 〓〓〓〓〓〓〓〓▶"

                        .Cells(I, 10).Value = Format(nSsKumak, "#,##0")
                        .Cells(I, 11).Value = Format(nSsJojung, "#,##0")
                        .Cells(I, 12).Value = Format(nSsJogasan, "#,##0")

                        ' The subtotal percentage is recomputed from the group sums. For example,
                        ' 50000 over 400000 gives 12.50%.
                        If nSsKumak > 0 Then
                            nBoninbu = nSsJojung / nSsKumak * 100
                        Else
                            nBoninbu = 0
                        End If
                        .Cells(I, 13).Value = Format(nBoninbu, "##0.00") & "%"
                        .Cells(I, 14).Value = Format(nSsIlsu, "#,##0.00")

                        With .Cells(I, 1, I, 14)
                            .ForeColor = Color.FromArgb(192, 64, 0)
                            .BackColor = Color.FromArgb(222, 242, 247)
                        End With


                        strKyung = Format(nSsJojung, "#,##0")
                        strJin = Format(nSsJogasan, "#,##0")
                        strYungi = Format(nBoninbu, "##0.00")
                        ' The SimList entry carries the category label, the adjustment sum, the
                        ' jogasan sum, the percentage text without the % sign, and the current
                        ' reason code.
                        SimList.Add(New Simsa(sOrderCode, strKyung, strJin, strYungi, arrSayu(intSayuIndex), "", ""))

                    End With
                End If
                ' The group sums are cleared even when no subtotal row was written, so a skipped
                ' group's amounts never carry into the next group's subtotal.
                nSsKumak = 0
                nSsJojung = 0
                nSsJogasan = 0
                nSsIlsu = 0
                nEncTypeFlag = False

            End If

            ' Progress is the share of result rows processed, rounded by CLng. For example, 1 of 3
            ' rows shows 33.
            Bar.Value = CLng(nCount / RowCount * 100)
            Bar.Text = Bar.Value & " %"


        Next

        ' These calls run before the grand total is written. arrSayu has at least one entry here
        ' because the first row always starts a reason.
        TongChkGraphChecked(True)
        TongCmbMyungItemAdd(arrSayu)

        dt = Nothing


        If nTsKumak > 0 Then

            I = I + 1

            With sprList.Sheets(Index)
                .Cells(I, 8).Value = " 총합계 〓〓〓〓〓〓〓〓▶"

                .Cells(I, 10).Value = Format(nTsKumak, "#,##0")
                .Cells(I, 11).Value = Format(nTsJojung, "#,##0")
                .Cells(I, 12).Value = Format(nTsJogasan, "#,##0")

                If nTsKumak > 0 Then
                    ' Column 13 of the grand total shows the overall adjustment as a percentage of
                    ' the overall amount, held in nYulJojung. Column 14 shows the sum of the
                    ' per-row ratios.
                    nYulJojung = nTsJojung / nTsKumak * 100
                Else
                    nBoninbu = 0
                End If
                .Cells(I, 13).Value = Format(nYulJojung, "##0.00") & "%"
                .Cells(I, 14).Value = Format(nTsIlsu, "#,##0.00")

                With .Cells(I, 0, I, 14)
                    .ForeColor = Color.White
                    .BackColor = Color.FromArgb(0, 3, 123)
                End With

            End With

        End If

        sprList.Sheets(Index).RowCount = I + 1

    End Sub


End Class
