' Fills one tab of the sprList spread from a query joining slTable and srTable, one line per
' summed item, plus highlighted total rows. A single pass over the ordered result does the work:
' heading cells are written only when a key changes, unless chkDup is checked, and a look-ahead at
' the next row decides when an hcode subtotal and a jinchal room total are written. The same pass
' collects per-chart sums into SimList and builds the arrGubun and arrMyung label arrays. After
' the loop these go to the graph and combo helpers, and a grand total closes the sheet.
Imports braneTec
Imports cspControls
Imports cspModCommon
Imports FarPoint.Win.Spread

Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm



    ''' <summary>
    ''' 점검 진행
    ''' </summary>
    ''' <param name="Index">Tab Index</param>
    ''' <param name="sCode">파일구분</param>
    Private Sub JinchalDisplay(ByVal Index As Integer, ByVal sCode As String)

        Dim slRs As DataTable
        Dim sSql As String
        ' Recnu counts source rows and drives the progress bar. sRecNu is the sheet row being
        ' written; it starts at -1 and also advances for every total row, so it ends up larger
        ' than Recnu.
        Dim slRecCnt, Recnu, sRecNu As Long

        Dim oldChart As String = ""
        Dim sCodeKijun As String = ""
        Dim sCodeYudo As String = ""
        Dim oldYuhyung As String = ""

        Dim msDanga As Double
        Dim mdbKumak As Double
        Dim mdbJogasan As Double

        Dim msKumak As Single
        Dim msJoRate As Single
        Dim mdbJoAmt As Double
        Dim mdbKumak1 As Double
        Dim mdbDanga As Double
        Dim mdbJohap As Double
        Dim msKumak1 As Double
        Dim msJohap As Single
        Dim mdbSubset1 As Double
        Dim mdbSubset2 As Double
        Dim mdbSubset3 As Double
        Dim msSubset As Double
        Dim msTotJohap As Single
        Dim mdbTotKumak As Double
        Dim mdbTotDanga As Double
        Dim mdbTotJohap As Double
        Dim msTotDanga As Double
        Dim msAllJohap As Single
        Dim mbDayChange As Boolean
        Dim mbGroup1Change As Boolean
        ' lngGubun and lngMyung hold the last filled index of arrGubun and arrMyung. At -1 the
        ' array is still empty, and the arrays grow by ReDim Preserve.
        Dim lngGubun As Integer = -1
        Dim arrGubun() As String = Nothing
        Dim lngMyung As Integer = -1
        Dim arrMyung() As String = Nothing
        Dim depChart As String = ""
        Dim depSuname As String = ""
        ' These running sums belong to the chart held in depChart. They are flushed into a Simsa
        ' entry whenever the chart changes and once more after the loop.
        Dim joGubunSum As Single = 0
        Dim joMyungSum As Single = 0
        Dim jinchalJoSum As Single = 0


        ' SimList is rebuilt from scratch on every call, so entries from an earlier display never
        ' mix with this one.
        SimList.Clear()

        If TableExist(myCon, "", "test", slTable, False) = False Then
            Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If sprList.Sheets(Index).RowCount > 0 Then
            sprList.Sheets(Index).RemoveRows(0, sprList.Sheets(Index).RowCount)
        End If
        ' The sheet is sized far beyond any real need so rows can be written freely while
        ' grouping. The last line of the method trims RowCount back to sRecNu + 1.
        sprList.Sheets(Index).RowCount = 9999999
        Bar.Value = 0
        Bar.Text = ""

        ' Item rows are summed over the GROUP BY keys, so each result row carries kumak, jojung
        ' and jogasan totals for one item and unit price within a chart.
        sSql = " SELECT sl_jinchal, sr_hcode, sl_chart, sl_yuhyung, sl_suname, " & Decryptsql("sl_jumin", "sl_jumin") & ", sr_yscode, "
        sSql &= vbLf & " sr_ycode, sr_myung, sr_danga, sl_jinchalmyung, SUM(sr_kumak) AS kumak, "
        sSql &= vbLf & " SUM(sr_jojung) AS jojung, SUM(sr_jogasan) AS jogasan, sl_enctype "
        sSql &= vbLf & " FROM " & slTable & ", " & srTable & " "

        sSql &= vbLf & " WHERE sl_saup = sr_saup "
        sSql &= vbLf & " AND sl_weibgu = sr_weibgu "
        sSql &= vbLf & " AND sl_gubun = sr_gubun "
        sSql &= vbLf & " AND sl_jupsuno = sr_jupsuno "
        sSql &= vbLf & " AND sl_chart = sr_chart "
        sSql &= vbLf & " AND sl_yuhyung = sr_yuhyung "
        sSql &= vbLf & " AND sl_jinchal = sr_jinchal "
        sSql &= vbLf & " AND sl_ackgubun = sr_ackgubun "
        sSql &= vbLf & " AND sl_gidup = sr_gidup "

        ' "00", "99" and blank select every jinchal code; any other value filters on sr_jinchal.
        ' Backslashes and single quotes are doubled before the value is embedded in the SQL text.
        If Trim(sCode) <> "00" And Trim(sCode) <> "" And Trim(sCode) <> "99" Then
            sSql &= vbLf & " AND sr_jinchal = '" & sCode.Replace("\", "\\").Replace("'", "''") & "' "
        End If
        sSql &= vbLf & " GROUP BY sr_jinchal, sr_hcode, sl_chart, sl_yuhyung, sl_ackgubun, sl_gidup, sr_yscode, "
        sSql &= vbLf & "          sr_ycode, sr_myung, sr_danga "
        ' The grouping logic in the loop depends on this order. Rows with the same sr_jinchal,
        ' then sr_hcode, then chart must arrive together, or headings and totals would repeat or
        ' split.
        sSql &= vbLf & " ORDER BY sr_jinchal, sr_hcode, sl_chart, sl_yuhyung, sl_ackgubun, sl_gidup, sr_yscode, "
        sSql &= vbLf & "          sr_ycode, sr_myung, sr_danga "

        slRs = My_SELECT(myCon, sSql, "test")

        ' On an empty result the sheet is emptied and the graph option is unchecked, so no stale
        ' chart remains.
        If slRs.Rows.Count = 0 Then
            slRs = Nothing
            sprList.Sheets(Index).RowCount = 0
            TongChkGraphChecked(False)
            Exit Sub
        End If


        slRecCnt = slRs.Rows.Count
        mdbKumak1 = 0
        mdbDanga = 0
        mdbJohap = 0
        msKumak1 = 0

        mdbSubset1 = 0
        mdbSubset2 = 0
        mdbSubset3 = 0
        msSubset = 0

        mdbTotKumak = 0
        mdbTotDanga = 0
        mdbTotJohap = 0
        msTotDanga = 0

        sRecNu = -1


        mbDayChange = False
        mbGroup1Change = False

        For Each slrow As DataRow In slRs.Rows

            ' DoEvents keeps the form and the progress bar repainting during a long fill.
            Application.DoEvents()
            Recnu = Recnu + 1
            sRecNu = sRecNu + 1

            mdbKumak = 0
            mdbJoAmt = 0
            mdbJogasan = 0
            msKumak = 0

            With sprList.Sheets(Index)

                ' A new chart closes the previous chart's sums. This check runs before the current
                ' row updates arrMyung and arrGubun, so their last entries still describe the
                ' previous row's labels when the Simsa entry is created.
                If sRecNu <> 0 And depChart <> Trim(slrow("sl_chart")) Then
                    SimList.Add(New Simsa(arrMyung(lngMyung), joGubunSum, joMyungSum, jinchalJoSum, arrGubun(lngGubun), depChart, depSuname))
                    joGubunSum = 0
                    joMyungSum = 0
                    jinchalJoSum = 0
                End If

                ' With chkDup checked, every row shows its jinchal name and appends a label to
                ' arrGubun, so arrGubun gets one entry per row, duplicates included. A blank name
                ' is stored as "미 등 록".
                If chkDup.CheckState = CheckState.Checked Then
                    .Cells(sRecNu, 0).Value = Trim(slrow("sl_jinchalmyung"))
                    lngGubun += 1
                    ReDim Preserve arrGubun(lngGubun)
                    arrGubun(lngGubun) = If(Trim(slrow("sl_jinchalmyung")) = "", "미 등 록", Trim(slrow("sl_jinchalmyung")))
                    sCodeKijun = Trim(slrow("sl_jinchal"))
                Else
                    ' Unchecked, the jinchal name is written only on the first row of each jinchal
                    ' code. Clearing sCodeYudo, oldChart and oldYuhyung forces the hcode heading
                    ' and patient cells to show again under the new group.
                    If Not Trim(sCodeKijun) = Trim(slrow("sl_jinchal")) Then
                        .Cells(sRecNu, 0).Value = Trim(slrow("sl_jinchalmyung"))
                        lngGubun += 1
                        ReDim Preserve arrGubun(lngGubun)
                        arrGubun(lngGubun) = If(Trim(slrow("sl_jinchalmyung")) = "", "미 등 록", Trim(slrow("sl_jinchalmyung")))
                        sCodeKijun = Trim(slrow("sl_jinchal"))
                        sCodeYudo = ""
                        oldChart = ""
                        oldYuhyung = ""
                    ElseIf Not Trim(sCodeKijun) = Trim(slrow("sl_jinchal")) Or lngGubun = -1 Then
                        lngGubun += 1
                        ReDim Preserve arrGubun(lngGubun)
                        arrGubun(lngGubun) = "미 등 록"
                        sCodeKijun = Trim(slrow("sl_jinchal"))
                    End If
                End If

                ' A new hcode writes its category label into column 1 and appends it to arrMyung
                ' and the combo. Codes not listed in the Select Case leave the label cell unset.
                ' Clearing oldChart and oldYuhyung repeats the patient cells under each new
                ' category.
                If Not Trim(sCodeYudo) = Trim(slrow("sr_hcode")) Then
                    Select Case Trim(slrow("sr_hcode"))
                        Case "01"
                            .Cells(sRecNu, 1).Value = "진  찰  료"
                        Case "02"
                            .Cells(sRecNu, 1).Value = "입  원  료"
                        Case "03"
                            .Cells(sRecNu, 1).Value = "투  약  료"
                        Case "04"
                            .Cells(sRecNu, 1).Value = "주  사  료"
                        Case "05"
                            .Cells(sRecNu, 1).Value = "마  취  료"
                        Case "06"
                            .Cells(sRecNu, 1).Value = "이학요법료"
                        Case "07"
                            .Cells(sRecNu, 1).Value = "정신요법료"
                        Case "08"
                            .Cells(sRecNu, 1).Value = "처치수술료"
                        Case "09"
                            .Cells(sRecNu, 1).Value = "검  사  료"
                        Case "10"
                            .Cells(sRecNu, 1).Value = "방사선  료"
                        Case "11", "C"
                            .Cells(sRecNu, 1).Value = "C   T   료"
                        Case "12", "M"
                            .Cells(sRecNu, 1).Value = "M  R  I 료"
                        Case "14"
                            .Cells(sRecNu, 1).Value = "장기  요양"
                    End Select
                    TongCmbMyungItemAdd({.Cells(sRecNu, 1).Value?.ToString()})
                    lngMyung += 1
                    ReDim Preserve arrMyung(lngMyung)
                    arrMyung(lngMyung) = .Cells(sRecNu, 1).Value?.ToString()
                    sCodeYudo = Trim(slrow("sr_hcode"))
                    oldChart = ""
                    oldYuhyung = ""
                End If

                If chkDup.CheckState = CheckState.Checked Then
                    .Cells(sRecNu, 2).Value = Trim(slrow("sl_chart"))
                    .Cells(sRecNu, 3).Value = Trim(slrow("sl_yuhyung"))
                    .Cells(sRecNu, 4).Value = Trim(slrow("sl_suname"))
                    depChart = Trim(slrow("sl_chart"))
                    depSuname = Trim(slrow("sl_suname"))
                Else
                    ' When chkDup is unchecked, the chart, yuhyung and name are shown only when
                    ' chart or yuhyung differs from the previous shown row. depChart tracks the
                    ' chart that the per-chart sums belong to.
                    If Not Trim(oldChart) = Trim(slrow("sl_chart")) Or Not Trim(oldYuhyung) = Trim(slrow("sl_yuhyung")) Then
                        .Cells(sRecNu, 2).Value = Trim(slrow("sl_chart"))
                        .Cells(sRecNu, 3).Value = Trim(slrow("sl_yuhyung"))
                        .Cells(sRecNu, 4).Value = Trim(slrow("sl_suname"))
                        oldChart = Trim(slrow("sl_chart"))
                        oldYuhyung = Trim(slrow("sl_yuhyung"))
                        depChart = Trim(slrow("sl_chart"))
                        depSuname = Trim(slrow("sl_suname"))
                    End If
                End If

                .Cells(sRecNu, 5).Value = Trim(slrow("sr_yscode"))
                .Cells(sRecNu, 6).Value = Trim(slrow("sr_ycode"))
                .Cells(sRecNu, 7).Value = Trim(slrow("sr_myung"))
                msDanga = slrow("sr_danga")
                mdbKumak = slrow("Kumak")
                mdbJoAmt = slrow("Jojung")
                mdbJogasan = slrow("JoGasan")

                ' msKumak is the adjusted amount divided by the unit price, and msJoRate is that
                ' adjustment as a percentage of the summed amount. Example: danga 1,000, kumak
                ' 50,000 and jojung 5,000 give msKumak 5 and msJoRate 10.00. A zero divisor yields
                ' 0 instead of a division error.
                If msDanga = 0 Then
                    msKumak = 0
                Else
                    msKumak = mdbJoAmt / msDanga
                End If

                If mdbKumak > 0 Then
                    msJoRate = CType(mdbJoAmt / mdbKumak * 100, Single)
                Else
                    msJoRate = 0
                End If

                .Cells(sRecNu, 8).Value = Format(slrow("sr_danga"), "#,##0")
                .Cells(sRecNu, 9).Value = Format(mdbKumak, "#,##0")
                .Cells(sRecNu, 10).Value = Format(mdbJoAmt, "#,##0")
                .Cells(sRecNu, 11).Value = Format(mdbJogasan, "#,##0")
                .Cells(sRecNu, 12).Value = Format(msJoRate, "##0.00") & "%"
                .Cells(sRecNu, 13).Value = Format(msKumak, "#,##0.00")

                ' The per-chart sums add the displayed, rounded values, not the raw ones. Format
                ' turns 1234.6 into "1,235", and CType parses it back as 1235, so the graph data
                ' matches what the grid shows.
                joGubunSum += CType(Format(mdbJoAmt, "#,##0"), Double)
                joMyungSum += CType(Format(mdbJogasan, "#,##0"), Double)
                jinchalJoSum += CType(Format(msJoRate, "##0.00"), Double)

                ' Three tiers of accumulators run side by side. Subset holds the current hcode
                ' subtotal, Kumak1/Danga/Johap/msKumak1 hold the current jinchal room total, and
                ' the Tot variables hold the grand total. Each tier is reset only when its own
                ' total row is written.
                mdbSubset1 = mdbSubset1 + mdbKumak
                mdbSubset2 = mdbSubset2 + mdbJoAmt
                mdbSubset3 = mdbSubset3 + mdbJogasan
                ' msSubset, msKumak1 and msTotDanga are Double, so fractional quantities are kept
                ' in the totals.
                msSubset = msSubset + msKumak
                '----------------------------------------------------------
                mdbKumak1 = mdbKumak1 + mdbKumak
                mdbDanga = mdbDanga + mdbJoAmt
                mdbJohap = mdbJohap + mdbJogasan
                msKumak1 = msKumak1 + msKumak
                '-----------------------------------------------------------
                mdbTotKumak = mdbTotKumak + mdbKumak
                mdbTotDanga = mdbTotDanga + mdbJoAmt
                mdbTotJohap = mdbTotJohap + mdbJogasan
                msTotDanga = msTotDanga + msKumak
            End With
            '------------------------------------------------------------
            If slRs.Rows.IndexOf(slrow) = slRs.Rows.Count - 1 Then
                mbGroup1Change = True
                mbDayChange = True
            Else
                If slRs.Rows.IndexOf(slrow) + 1 > slRs.Rows.Count Then
                    mbGroup1Change = True
                    mbDayChange = True
                Else
                    Dim nextRow As DataRow = slRs.Rows(slRs.Rows.IndexOf(slrow) + 1)
                    If Not Trim(sCodeYudo) = Trim(nextRow("sr_hcode")) Then
                        mbDayChange = True
                    End If
                    If Not Trim(sCodeKijun) = Trim(nextRow("sl_jinchal")) Then
                        mbGroup1Change = True
                        mbDayChange = True
                    End If
                End If
            End If
            '------------------------------------------------------------
            If mbDayChange = True Then
                sRecNu = sRecNu + 1
                With sprList.Sheets(Index)
                    .Cells(sRecNu, 7).Value = " 합 계 〓〓〓〓〓〓〓〓▶"
                    .Cells(sRecNu, 9).Value = Format(mdbSubset1, "#,##0")
                    .Cells(sRecNu, 10).Value = Format(mdbSubset2, "#,##0")
                    .Cells(sRecNu, 11).Value = Format(mdbSubset3, "#,##0")

                    If mdbSubset1 > 0 Then
                        msTotJohap = CType(mdbSubset2 / mdbSubset1 * 100, Single)
                    Else
                        msTotJohap = 0
                    End If

                    .Cells(sRecNu, 12).Value = Format(msTotJohap, "##0.00") & "%"
                    .Cells(sRecNu, 13).Value = Format(msSubset, "#,##0.00")

                    .Cells(sRecNu, 2, sRecNu, .ColumnCount - 1).ForeColor = Color.FromArgb(192, 64, 0)
                    .Cells(sRecNu, 2, sRecNu, .ColumnCount - 1).BackColor = Color.FromArgb(222, 242, 247)
                End With

                mdbSubset1 = 0
                mdbSubset2 = 0
                mdbSubset3 = 0
                msSubset = 0
                mbDayChange = False
            End If

            ' The room total follows the subtotal on the next sheet row and uses the room-level
            ' accumulators, with the same zero guard on the rate.
            If mbGroup1Change = True Then
                sRecNu = sRecNu + 1
                With sprList.Sheets(Index)
                    .Cells(sRecNu, 7).Value = " 진료실합계 〓〓〓〓〓▶"
                    .Cells(sRecNu, 9).Value = Format(mdbKumak1, "#,##0")
                    .Cells(sRecNu, 10).Value = Format(mdbDanga, "#,##0")
                    .Cells(sRecNu, 11).Value = Format(mdbJohap, "#,##0")

                    If mdbKumak1 > 0 Then
                        msJohap = CType(mdbDanga / mdbKumak1 * 100, Single)
                    Else
                        msJohap = 0
                    End If
                    .Cells(sRecNu, 12).Value = Format(msJohap, "##0.00") & "%"
                    .Cells(sRecNu, 13).Value = Format(msKumak1, "#,##0.00")

                    .Cells(sRecNu, 2, sRecNu, .ColumnCount - 1).ForeColor = Color.Red
                    .Cells(sRecNu, 2, sRecNu, .ColumnCount - 1).BackColor = Color.FromArgb(232, 252, 224)
                End With

                mdbKumak1 = 0
                mdbDanga = 0
                mdbJohap = 0
                msKumak1 = 0
                mbGroup1Change = False
            End If

            ' Progress is the share of source rows handled. For example, 50 of 200 rows shows 25
            ' %.
            Bar.Value = CLng(Recnu / slRecCnt * 100)
            Bar.Text = Bar.Value & " %"

        Next

        ' This flushes the last chart's sums, which no later chart change would trigger. depChart
        ' is empty only if no row ever set it.
        If Not depChart = "" Then
            SimList.Add(New Simsa(arrMyung(lngMyung), joGubunSum, joMyungSum, jinchalJoSum, arrGubun(lngGubun), depChart, depSuname))
        End If
        ' Only after the loop are the full label arrays handed to the graph combo and the item
        ' combo, and the graph option enabled.
        TongGraph1.cmbGubunItemAdd(arrGubun)
        TongCmbMyungItemAdd(arrMyung)
        TongChkGraphChecked(True)

        slRs = Nothing
        ' The grand total row is added only when the summed amounts are positive. Unlike the other
        ' totals, it is coloured from column 0 across the whole row.
        If mdbTotKumak > 0 Then

            sRecNu = sRecNu + 1

            With sprList.Sheets(Index)
                .Cells(sRecNu, 7).Value = " 총합계 〓〓〓〓〓〓〓〓▶"
                .Cells(sRecNu, 9).Value = Format(mdbTotKumak, "#,##0")
                .Cells(sRecNu, 10).Value = Format(mdbTotDanga, "#,##0")
                .Cells(sRecNu, 11).Value = Format(mdbTotJohap, "#,##0")
                If mdbTotKumak > 0 Then
                    msAllJohap = CType(mdbTotDanga / mdbTotKumak * 100, Single)
                Else
                    msTotJohap = 0
                End If

                .Cells(sRecNu, 12).Value = Format(msAllJohap, "##0.00") & "%"
                .Cells(sRecNu, 13).Value = Format(msTotDanga, "#,##0.00")

                .Cells(sRecNu, 0, sRecNu, .ColumnCount - 1).ForeColor = Color.White
                .Cells(sRecNu, 0, sRecNu, .ColumnCount - 1).BackColor = Color.FromArgb(0, 3, 123)
            End With

        End If
        ' This cuts the oversized sheet down to exactly the rows written, counting all total rows.
        sprList.Sheets(Index).RowCount = sRecNu + 1

    End Sub

End Class
