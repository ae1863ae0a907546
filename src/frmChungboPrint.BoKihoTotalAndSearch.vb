' Builds the result grid in sprPrint from the search conditions that _frmChungGu gathers into deR.
' ChungboPrintSearch resets the PrintKumak accumulators, checks the conditions and checks that the
' period's gi table exists, then picks either a per-group total (BoKihoTotal or KihoTotal) or a
' detail listing. BoKihoTotal runs one summed query row per gi_jungno, looks up each group's
' bo_myung in the bo table, and writes one grid row per group followed by a grand-total row.
' ChongGaePrint appends a subtotal row from PrintKumak and then calls Clear, so PrintKumak holds
' only the amounts gathered since the last subtotal or search.
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering

Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmChungboPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Makes a value fit to splice inside a single-quoted MySQL literal by doubling backslashes and
    ''' single quotes, for example O'K\1 becomes O''K\\1. Every user- or record-supplied value in
    ''' the queries below goes through it.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Groups the period's gi rows by gi_jungno and shows one row per group with its record count
    ''' and summed amounts. After the last group it adds a highlighted grand-total row.
    ''' ChungboPrintSearch calls it only when optBo is checked, so the query selects gi_jungno,
    ''' which matches the GROUP BY column and the column the row loop reads.
    ''' </summary>
    Private Sub BoKihoTotal()
        Dim gi As DataTable = Nothing
        Dim SQL As String = ""
        Dim sMsg As String = ""

        Dim i As Integer
        Dim iLastRow As Integer

        Dim BK_IlsuKumak As Long

        Dim bh_Chong As Double
        Dim bh_Chung As Double
        Dim bh_Bon As Double

        Dim bh_jaeg As Double
        Dim bh_jiw As Double

        Dim sjhspkum As Double

        Dim pckum As Double

        Dim daebulkum As Double
        Dim bhbonkum As Double
        Dim bchungkum As Double
        Dim chachungkum As Double

        Dim BK_DrugmarginKumak As Double
        Dim BK_SchongKumak As Double

        ' Running grand totals, built from the per-group values after the null-to-zero handling,
        ' so a group whose SUM is NULL adds nothing.
        Dim sum_Ilsu As Long
        Dim sum_Chong As Double
        Dim sum_Chung As Double
        Dim sum_Bon As Double
        Dim sum_jaeg As Double
        Dim sum_jiw As Double
        Dim sum_daebul As Double
        Dim sum_bchung As Double
        Dim sum_chachung As Double
        Dim sum_Drugmargin As Double
        Dim sum_Schong As Double

        Dim bo_DAT As DataTable = Nothing
        Dim boSql As String = ""

        With sprPrint.Sheets(0)
            ' Empties the grid before any query runs, so a failed or empty search leaves no rows
            ' from the previous search.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0

            .ColumnHeader.Cells(0, 0).Value = "차트번호"
            .Columns(1).Visible = True
            .Columns(2).Visible = True
            .Columns(5).Visible = False
            .Columns(6).Visible = True
            .Columns(7).Visible = True
        End With

        Try
            If _frmChungGu.optBo.Checked = True Then
                SQL = " SELECT gi_jungno, "
            Else
                SQL = " SELECT gi_saupkiho, "
            End If

            SQL += " SUM(gi_chong) AS chong, "
            SQL += " SUM(gi_chung) AS chung, "
            SQL += " SUM(gi_bon) AS bon, "
            SQL += " SUM(gi_jangkikum) AS kikum, "
            SQL += " SUM(gi_jiwon) AS jiwon, "
            SQL += " SUM(gi_daebulkum) AS daebul, "
            SQL += " SUM(gi_bchung) AS bchung, "
            SQL += " SUM(gi_chachungkum) AS chachung, "
            SQL += " COUNT(gi_chart) AS cnt, "
            SQL += " SUM(gi_drugmargin) AS drugmargin, "
            SQL += " SUM(gi_schong) AS schong "


            ' The table name is "gi" plus four deR parts joined together, the same name that
            ' ChungboPrintSearch checks with TableExist before calling here.
            SQL += " FROM gi" & deR.dbSde + deR.dbGubun + deR.dbChasu + deR.dbYm & " "
            SQL = SQL & " WHERE gi_saup = '" & SqlEscape(gData.Saup) & "' "
            SQL = SQL & " AND gi_weibgu = '" & SqlEscape(gData.Weibgu) & "' "
            ' Compares the first character of gi_sutak with the second character of deR.dbYuhyung.
            SQL = SQL & " AND LEFT(gi_sutak, 1) = '" & SqlEscape(Mid(deR.dbYuhyung, 2, 1)) & "' "
            SQL += " AND gi_jungno <> '' "

            ' The week filter applies only when deR.dbWeibgu is "2". For any other value, every
            ' week in the table is included.
            If deR.dbWeibgu = "2" Then
                SQL = SQL & " AND gi_week = '" & SqlEscape(deR.dbWeek) & "' "
            End If

            If chkBohun.Checked = True Then
                SQL += " AND gi_gongsangchk IN ( '4', '7' ) "
            End If

            ' The codes 110000 and 110020 also match rows whose gi_etc20 is empty, as long as
            ' gi_etc15 holds the paired Z code. Any other category must match gi_etc20 exactly.
            If Trim(deR.dbCategory) <> "" Then
                Select Case UCase(deR.dbCategory)
                    Case "110000"
                        SQL += " AND (( gi_etc20 = '' AND gi_etc15 = 'Z002' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" & SqlEscape(deR.dbCategory) & "' )) "
                    Case "110020"
                        SQL += " AND (( gi_etc20 = '' AND gi_etc15 = 'Z007' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" & SqlEscape(deR.dbCategory) & "' )) "
                    Case Else
                        SQL = SQL & " AND gi_etc20 = '" & SqlEscape(deR.dbCategory) & "' "
                End Select
            End If

            ' Combo value "1" keeps only gi_yulaek '0', and "2" keeps only '9'. Any other value
            ' adds no filter.
            Select Case cspModCommon.csCombo.SelectedValue(cmbYulaek, 0)
                Case "1"
                    SQL = SQL & " And gi_yulaek = '0' "
                Case "2"
                    SQL = SQL & " And gi_yulaek = '9' "
                Case Else
            End Select

            SQL += " GROUP BY gi_jungno "

            gi = modCommon.My_SELECT(myCon, SQL, deR.dbGDbName)
        Catch ex As Exception
            ' If the query fails, the SQL text is logged and the method stops, leaving the grid
            ' empty.
            modCommon.ErrLog2(SQL, False)
            Exit Sub
        End Try

        With gi
            ' An empty result shows the no-data message and ends the method before the grid is
            ' sized or filled.
            If gi.Rows.Count = 0 Then
                gi = Nothing
                Call modCommon.Msg("자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End With

        Bar.Value = 0 : Bar.Maximum = gi.Rows.Count
        ' Sets a very large row count so rows can be written by index without growing the sheet.
        ' The sheet is cut back to the rows actually used once the total row is written.
        sprPrint.ActiveSheet.RowCount = 9999999

        ' Starts at -1 because it is incremented before each write, so the first group lands on
        ' row 0.
        i = -1

        sum_Ilsu = 0
        sum_Chong = 0
        sum_Chung = 0
        sum_Bon = 0
        sum_jaeg = 0
        sum_jiw = 0
        sum_daebul = 0
        sum_chachung = 0
        sum_bchung = 0
        sum_Drugmargin = 0
        sum_Schong = 0

        For Each r As DataRow In gi.Rows
            Application.DoEvents()
            ' The cap keeps Bar.Value from going past Bar.Maximum, which was set to the group
            ' count.
            If Bar.Maximum > Bar.Value Then
                Bar.Value = Bar.Value + 1
            End If

            BK_IlsuKumak = 0

            bh_Chong = 0
            bh_Chung = 0
            bh_Bon = 0

            bh_jaeg = 0
            bh_jiw = 0
            bchungkum = 0
            daebulkum = 0
            chachungkum = 0

            bhbonkum = 0
            pckum = 0
            BK_DrugmarginKumak = 0
            BK_SchongKumak = 0

            Dim gigi_jungno As String = CStr(r.Item("gi_jungno"))

            ' Each group's display name is fetched with a separate query against the bo table in
            ' WSREC.DBDir. If the lookup fails or finds no row, sMsg is set to an empty string.
            With gi
                If Trim(gigi_jungno) <> "" Then
                    Try
                        boSql = " SELECT bo_myung FROM bo  "
                        boSql = boSql & " WHERE bo_kiho = '" & SqlEscape(gigi_jungno) & "' "
                        bo_DAT = modCommon.My_SELECT(myCon, boSql, WSREC.DBDir)
                    Catch ex As Exception
                        modCommon.ErrLog2(boSql, False)
                    End Try

                    If bo_DAT IsNot Nothing AndAlso bo_DAT.Rows.Count > 0 Then
                        sMsg = Trim(bo_DAT.Rows(0).Item("bo_myung"))
                    Else
                        sMsg = ""
                    End If
                    ' Cleared so the next group's null check does not see this group's table if
                    ' its own lookup throws.
                    bo_DAT = Nothing
                End If

                ' SUM returns NULL when a group has no non-null values. DBNull.ToString gives an
                ' empty string, so each of these checks turns that case into 0 rather than failing
                ' on the numeric conversion.
                If String.IsNullOrEmpty(r.Item("Cnt")) Then
                    BK_IlsuKumak = 0
                Else
                    BK_IlsuKumak = r.Item("Cnt")
                End If

                If String.IsNullOrEmpty(r.Item("Chong").ToString) Then
                    bh_Chong = 0
                Else
                    bh_Chong = r.Item("Chong")
                End If

                If String.IsNullOrEmpty(r.Item("Chung").ToString) Then
                    bh_Chung = 0
                Else
                    bh_Chung = r.Item("Chung")
                End If

                If String.IsNullOrEmpty(r.Item("Bon").ToString) Then
                    bh_Bon = 0
                Else
                    bh_Bon = CDbl(r.Item("Bon"))
                End If

                If String.IsNullOrEmpty(r.Item("Kikum").ToString) Then
                    bh_jaeg = 0
                Else
                    bh_jaeg = r.Item("Kikum")
                End If

                If String.IsNullOrEmpty(r.Item("Jiwon").ToString) Then
                    bh_jiw = 0
                Else
                    bh_jiw = CDbl(r.Item("Jiwon"))
                End If

                If String.IsNullOrEmpty(r.Item("DaeBul").ToString) Then
                    daebulkum = 0
                Else
                    daebulkum = CDbl(r.Item("DaeBul"))
                End If

                If String.IsNullOrEmpty(r.Item("BChung").ToString) Then
                    bchungkum = 0
                Else
                    bchungkum = r.Item("BChung")
                End If

                If String.IsNullOrEmpty(r.Item("Chachung").ToString) Then
                    chachungkum = 0
                Else
                    chachungkum = r.Item("Chachung")
                End If

                If String.IsNullOrEmpty(r.Item("drugmargin").ToString) Then
                    BK_DrugmarginKumak = 0
                Else
                    BK_DrugmarginKumak = r.Item("drugmargin")
                End If

                If String.IsNullOrEmpty(r.Item("schong").ToString) Then
                    BK_SchongKumak = 0
                Else
                    BK_SchongKumak = r.Item("schong")
                End If
            End With
            i += 1

            With sprPrint.ActiveSheet
                ' These header and visibility changes run again for every row, but they set the
                ' same values each time. The net effect, once any row exists, is that column 0's
                ' header is blank, columns 1 and 2 are hidden, and column 5 shows the count.
                .ColumnHeader.Cells(0, 0).Value = ""
                .Columns(1).Visible = False
                .Columns(2).Visible = False

                .Cells(i, 3).Value = gigi_jungno : .Cells(i, 4).Value = sMsg

                .ColumnHeader.Cells(0, 5).Value = "총건수"
                .Columns(5).Visible = True

                ' "#,###,##0" always prints at least one digit, so 1234567 shows as 1,234,567 and
                ' 0 shows as 0.
                .Cells(i, 5).Value = Format(Val(BK_IlsuKumak), "#,###,##0")
                .Cells(i, 5).HorizontalAlignment = CellHorizontalAlignment.Right

                .Cells(i, 6).Value = Format(Val(BK_DrugmarginKumak), "#,##0")
                .Cells(i, 7).Value = Format(Val(BK_SchongKumak), "#,##0")
                .Cells(i, 8).Value = Format(Val(bh_Chong), "#,##0")
                .Cells(i, 9).Value = Format(Val(bh_Bon), "#,##0")
                .Cells(i, 10).Value = Format(Val(bh_Chung), "#,##0")
                .Cells(i, 11).Value = Format(Val(bh_jaeg), "#,##0")
                .Cells(i, 12).Value = Format(Val(bh_jiw), "#,##0")
                .Cells(i, 13).Value = Format(Val(daebulkum), "#,##0")
                .Cells(i, 14).Value = Format(Val(bchungkum), "#,##0")
                .Cells(i, 15).Value = Format(Val(chachungkum), "#,##0")
            End With

            sum_Ilsu += BK_IlsuKumak
            sum_Chong += bh_Chong
            sum_Chung += bh_Chung
            sum_Bon += bh_Bon
            sum_jaeg += bh_jaeg
            sum_jiw += bh_jiw
            sum_daebul += daebulkum
            sum_bchung += bchungkum
            sum_chachung += chachungkum
            sum_Drugmargin += BK_DrugmarginKumak
            sum_Schong += BK_SchongKumak
        Next

        gi = Nothing

        ' The total row goes directly below the last group row. With three groups, i ends at 2,
        ' the total is written at row 3, and RowCount becomes 4.
        i += 1
        With sprPrint.ActiveSheet
            ' Bold font and a light-green background across columns 0 to 19 mark this row as the
            ' grand total.
            .Cells(i, 0, i, 19).Font = New Drawing.Font("돋움", 10, FontStyle.Bold)
            .Cells(i, 0, i, 19).BackColor = Color.FromArgb(207, 253, 206)
            .Cells(i, 4).Value = "총합계"
            .Cells(i, 5).Value = Format(Val(sum_Ilsu), "#,###,##0")
            .Cells(i, 5).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(i, 6).Value = Format(Val(sum_Drugmargin), "#,##0")
            .Cells(i, 7).Value = Format(Val(sum_Schong), "#,##0")
            .Cells(i, 8).Value = Format(Val(sum_Chong), "#,##0")
            .Cells(i, 9).Value = Format(Val(sum_Bon), "#,##0")
            .Cells(i, 10).Value = Format(Val(sum_Chung), "#,##0")
            .Cells(i, 11).Value = Format(Val(sum_jaeg), "#,##0")
            .Cells(i, 12).Value = Format(Val(sum_jiw), "#,##0")
            .Cells(i, 13).Value = Format(Val(sum_daebul), "#,##0")
            .Cells(i, 14).Value = Format(Val(sum_bchung), "#,##0")
            .Cells(i, 15).Value = Format(Val(sum_chachung), "#,##0")

            .RowCount = i + 1

        End With

    End Sub
    ''' <summary>
    ''' Entry point for a search. It resets the accumulators, stops if _frmChungGu.Jogun rejects the
    ''' conditions, and does nothing more if the gi table for deR's period is missing.
    ''' </summary>
    Public Sub ChungboPrintSearch()

        Me.Clear()

        If _frmChungGu.Jogun(deR) = False Then Exit Sub

        If modCommon.TableExist(myCon, "gumsaek", deR.dbGDbName, "gi" & deR.dbSde + deR.dbGubun + deR.dbChasu + deR.dbYm, False) Then
            ' Totals are built only for the two grouped options, and only when chkTotal is
            ' checked. Totals also need the matching "gt" table; if it is missing, nothing is
            ' shown. Any other option goes to PrintShow.
            If _frmChungGu.optBohoKiho.Checked = True Or _frmChungGu.optBo.Checked = True Then
                If chkTotal.Checked Then
                    If modCommon.TableExist(myCon, "gumsaek", deR.dbGDbName, "gt" & deR.dbSde + deR.dbGubun + deR.dbChasu + deR.dbYm, False) Then
                        If _frmChungGu.optBo.Checked Then
                            Call BoKihoTotal()
                        Else
                            Call KihoTotal()
                        End If
                    End If
                Else
                    If _frmChungGu.optBo.Checked Then
                        BoKihoPrintShow()
                    Else
                        KihoPrintShow()
                    End If
                End If
            Else
                Call PrintShow()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes a subtotal row on the first row after the last row holding data, using the values
    ''' accumulated in PrintKumak. It then resets them through Clear, so the next subtotal starts
    ''' from zero.
    ''' </summary>
    Private Sub ChongGaePrint()
        Dim iRow As Integer

        With sprPrint.ActiveSheet
            iRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .Cells(iRow, 0, iRow, 19).Font = New Drawing.Font("돋움", 10, FontStyle.Bold)
            .Cells(iRow, 0, iRow, 19).BackColor = Color.FromArgb(255, 255, 192)
            ' The business number and name fill a two-column span at the row's left only when
            ' saupMyung is non-blank. Clear does not reset these two fields.
            If Trim(PrintKumak.saupMyung) <> "" Then
                modComSpread.AddSpanSet(sprPrint.ActiveSheet, iRow, 0, 1, 2, PrintKumak.saupKiho & " " & PrintKumak.saupMyung, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                .Cells(iRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
            End If
            .Cells(iRow, 2).Value = "건수:"
            ' "#,###" prints nothing for 0, so a subtotal with no records shows an empty count
            ' cell instead of 0.
            .Cells(iRow, 3).Value = Format(Val(PrintKumak.ChongSu1), "#,###")
            .Cells(iRow, 3).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(iRow, 4).Value = "소 계"
            .Cells(iRow, 4).HorizontalAlignment = CellHorizontalAlignment.Center

            .Cells(iRow, 6).Value = Format(Val(PrintKumak.DrugmarginKumak), "#,##0")
            .Cells(iRow, 7).Value = Format(Val(PrintKumak.SchongKumak), "#,##0")
            .Cells(iRow, 8).Value = Format(Val(PrintKumak.ChongKumak1), "#,##0")
            .Cells(iRow, 9).Value = Format(Val(PrintKumak.BoninKumak1), "#,##0")
            .Cells(iRow, 10).Value = Format(Val(PrintKumak.ChungKumak1), "#,##0")
            .Cells(iRow, 11).Value = Format(Val(PrintKumak.Jangkikum), "#,##0")
            .Cells(iRow, 12).Value = Format(Val(PrintKumak.JiwonKumak), "#,##0")
            .Cells(iRow, 13).Value = Format(Val(PrintKumak.DaebulKumak), "#,##0")
            .Cells(iRow, 14).Value = Format(Val(PrintKumak.BChungKumak), "#,##0")
            .Cells(iRow, 15).Value = Format(Val(PrintKumak.ChachungKumak), "#,##0")
            .Cells(iRow, 18).Value = PrintKumak.Newonilsu
            .Cells(iRow, 23).Value = Format(Val(PrintKumak.bhBonKumak), "#,##0")
            .Cells(iRow, 24).Value = Format(Val(PrintKumak.pChongKumak), "#,##0")
            .Cells(iRow, 25).Value = Format(Val(PrintKumak.pBonKumak), "#,##0")
            .Cells(iRow, 26).Value = Format(Val(PrintKumak.pChungKumak), "#,##0")
            .Cells(iRow, 27).Value = Format(Val(PrintKumak.pBChungKumak), "#,##0")

            ' This column is found by its name instead of a fixed index, so it follows the column
            ' wherever it sits in the sheet.
            .Cells(iRow, .Columns("보험100/100총액").Index).Value = Format(Val(PrintKumak.uChongKumak), "#,##0")

        End With

        Call Clear()

    End Sub
    ''' <summary>
    ''' Zeroes every PrintKumak amount and count listed here. It runs at the start of each search
    ''' and after each subtotal row, which keeps amounts from one subtotal group out of the next.
    ''' </summary>
    Private Sub Clear()

        PrintKumak.DaebulKumak = 0
        PrintKumak.BoninKumak1 = 0
        PrintKumak.ChongKumak1 = 0
        PrintKumak.ChongSu1 = 0
        PrintKumak.ChungKumak1 = 0
        PrintKumak.JungaekSu1 = 0
        PrintKumak.JungyulaekSu1 = 0
        PrintKumak.JungyulSu1 = 0
        PrintKumak.JungyulSu2 = 0
        PrintKumak.BoninKumak2 = 0
        PrintKumak.ChongKumak2 = 0
        PrintKumak.ChongSu2 = 0
        PrintKumak.ChungKumak2 = 0
        PrintKumak.JungaekSu2 = 0
        PrintKumak.JungyulaekSu2 = 0
        PrintKumak.ChongTuilsu = 0
        PrintKumak.Jinchalhaesu = 0
        PrintKumak.Jangkikum = 0
        PrintKumak.ChachungKumak = 0
        PrintKumak.Newonilsu = 0
        PrintKumak.Tuakilsu = 0
        PrintKumak.ChongTuilsu = 0
        PrintKumak.JiwonKumak = 0
        PrintKumak.BChungKumak = 0
        PrintKumak.DrugmarginKumak = 0
        PrintKumak.SchongKumak = 0
        PrintKumak.bhBonKumak = 0
        PrintKumak.pChongKumak = 0
        PrintKumak.pBonKumak = 0
        PrintKumak.pChungKumak = 0
        PrintKumak.pBChungKumak = 0
        PrintKumak.uChongKumak = 0
    End Sub

End Class
