' Fills a spreadsheet sheet with claim and adjustment amounts summed per item, grouped by sr_hcode
' category, with a subtotal row after each category and a grand-total row at the end. It runs one
' aggregate query over slTable joined to srTable. The query is optionally filtered by a reason
' code and optionally split by month when chkDup is checked. It then walks the sorted result once,
' writing detail rows and filling SimList in parallel. Category labels are collected into an array
' that is handed to TongCmbMyungItemAdd after the loop. The sheet is oversized before filling and
' trimmed to the rows actually written at the end.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports System.Collections.Generic
Imports cspModCommon.modCommon
Imports cspVarSetup.modVariables
Imports cspControls.cMessageDlg
Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Index picks the sheet of sprList to fill. sCode filters on sr_sayu unless it is blank or
    ''' "99", in which case all reasons are included.
    ''' </summary>
    Private Sub ysCodeDisplay(ByVal Index As Integer, ByVal sCode As String)
        Dim CopyRow As Long
        Dim SImsaCode() As String

        Dim irow As Long
        Dim sSql As String
        Dim dt As DataTable

        Dim cntchk As Integer = -1                  ' 코드갯수 확인변수 
        Dim tempcode As String
        Dim RowCnt As Long
        Dim Kumak As Double
        Dim JoJung As Double
        Dim Joruk As Double
        Dim Y_Nal As Double             '유형별 소계 
        Dim TK_Nal As Double            '유형별 소계 
        Dim TJ_Nal As Double            '유형별 소계 
        Dim Tjoruk As Double            '유형별 소계 
        Dim t_Nal As Double             '총합계
        Dim t_Kumak As Double           '총합계
        Dim t_JoJung As Double          '총합계
        Dim t_Joruk As Double            '총합계
        Dim sHcode As String = ""
        Dim Danga As Double
        Dim GetSudanHo As Boolean
        Dim iSu As Integer


        Dim dJoRate As Single
        Dim fJoruk As Single
        Dim Temp1 As String = ""
        Dim Temp2 As String = ""
        Dim Temp3 As String = ""
        Dim Temp4 As Single
        Dim Sum5 As Single
        Dim curSayu As String = ""

        ' SimList is rebuilt from scratch on every call, so it only ever reflects the latest
        ' query.
        SimList.Clear()

        ' If the slTable table is missing, the user is told there is no aggregated data and
        ' nothing else changes, so the sheet and SimList keep what was cleared or left.
        If Not TableExist(myCon, "", "test", slTable, False) = True Then
            Call Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If


        With Me.sprList.Sheets(Index)
            ' The row count is set far above any expected result so that rows can be written by
            ' index without resizing. It is cut back to CopyRow + 1 at the end.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 9999999
            ' The month column is shown under the same chkDup condition that adds sl_ym to the
            ' SELECT, GROUP BY and ORDER BY, keeping the column and the data in step.
            If chkDup.CheckState = CheckState.Checked Then
                .Columns(.Columns("해당월").Index).Visible = True
            Else
                .Columns(.Columns("해당월").Index).Visible = False
            End If
        End With


        Bar.Value = 0
        Bar.Text = ""

        If chkDup.CheckState = CheckState.Checked Then
            sSql = " SELECT sl_ym, "
        Else
            sSql = " SELECT "
        End If
        sSql = sSql + vbLf + " sr_hcode, sr_yscode, sr_ycode, sr_myung, "
        sSql = sSql + vbLf + " sr_danga, SUM(sr_kumak) AS kumak, SUM(sr_jojung) AS jojung, "
        sSql = sSql + vbLf + " SUM(sr_jogasan) AS jogasan "
        sSql = sSql + vbLf + " FROM " + slTable + ", " + srTable + " "
        sSql = sSql + vbLf + " WHERE sl_saup = sr_saup "
        sSql = sSql + vbLf + " AND sl_weibgu = sr_weibgu "
        sSql = sSql + vbLf + " AND sl_gubun = sr_gubun "
        sSql = sSql + vbLf + " AND sl_jupsuno = sr_jupsuno "
        sSql = sSql + vbLf + " AND sl_chart = sr_chart "
        sSql = sSql + vbLf + " AND sl_yuhyung = sr_yuhyung "
        sSql = sSql + vbLf + " AND sl_ackgubun = sr_ackgubun "
        sSql = sSql + vbLf + " AND sl_gidup = sr_gidup "
        If Trim(sCode) <> "99" And Trim(sCode) <> "" Then
            ' Backslashes are doubled and single quotes are doubled before the reason code is
            ' placed inside the quoted literal.
            sSql = sSql + vbLf + " AND sr_sayu = '" & Replace(Replace(sCode, "\", "\\"), "'", "''") & "' "
        End If

        If chkDup.CheckState = CheckState.Checked Then
            sSql = sSql + vbLf + " GROUP BY sl_ym, sr_hcode, sr_yscode, sr_ycode, sr_myung, sr_danga "
        Else
            sSql = sSql + vbLf + " GROUP BY  sr_hcode, sr_yscode, sr_ycode, sr_myung, sr_danga "
        End If
        ' Ordering by sr_hcode first keeps each category's rows contiguous. The subtotal logic
        ' below depends on this, because it closes a group whenever the next row's sr_hcode
        ' differs.
        sSql = sSql + vbLf + " ORDER BY sr_hcode, " + If(chkDup.CheckState = CheckState.Checked, "sl_ym, ", "") + "sr_yscode, sr_ycode, sr_myung, sr_danga "


        dt = My_SELECT(myCon, sSql, "test")
        ' With no rows, the sheet is emptied, TongChkGraphChecked is called with False, and no
        ' totals or labels are produced.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            sprList.Sheets(Index).RowCount = 0
            Call TongChkGraphChecked(False)
            Exit Sub
        End If
        RowCnt = dt.Rows.Count

        TK_Nal = 0
        TJ_Nal = 0
        Y_Nal = 0
        Tjoruk = 0
        t_Nal = 0
        t_Kumak = 0
        t_JoJung = 0
        t_Joruk = 0
        CopyRow = -1
        GetSudanHo = False

        For Each row As DataRow In dt.Rows
            ' DoEvents lets the form repaint and update the progress bar while long results are
            ' written.
            System.Windows.Forms.Application.DoEvents()
            irow = irow + 1

            CopyRow = CopyRow + 1

            Kumak = 0
            JoJung = 0
            Joruk = 0
            fJoruk = 0
            With sprList.Sheets(Index)

                ' sHcode starts empty, so the first row opens a group, as does every later row
                ' whose sr_hcode changes. Codes not listed in the Select Case leave the label cell
                ' empty, and an empty label is then stored for that group.
                If Trim(sHcode) <> Trim(row.Item("sr_hcode")) Then

                    tempcode = Trim(row.Item("sr_hcode"))
                    Select Case tempcode
                        Case "01"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "진  찰  료"
                        Case "02"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "입  원  료"
                        Case "03"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "투  약  료"
                        Case "04"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "주  사  료"
                        Case "05"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "마  취  료"
                        Case "06"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "이학요법료"
                        Case "07"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "정신요법료"
                        Case "08"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "처치수술료"
                        Case "09"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "검  사  료"
                        Case "10"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "방사선  료"
                        Case "C", "11"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "C   T   료"
                        Case "M", "12"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "M  R  I 료"
                        Case "14"
                            .Cells(CopyRow, .Columns("구분").Index).Value = "장기  요양"
                    End Select

                    cntchk = cntchk + 1
                    ' SImsaCode gains one entry per group, and cntchk always indexes the current
                    ' group. The SimList entries added below are tagged with that group's label.
                    ReDim Preserve SImsaCode(cntchk)
                    SImsaCode(cntchk) = Trim(.Cells(CopyRow, .Columns("구분").Index).Value?.ToString())
                    sHcode = Trim(row.Item("sr_hcode"))
                End If


                If chkDup.CheckState = CheckState.Checked Then
                    .Cells(CopyRow, .Columns("해당월").Index).Value = Format(Val(Trim(row.Item("sl_ym"))), "0000-00")
                End If

                .Cells(CopyRow, .Columns("차트번호").Index).Value = ""
                .Cells(CopyRow, .Columns("유형").Index).Value = ""
                .Cells(CopyRow, .Columns("약수가코드").Index).Value = Trim(row.Item("sr_yscode"))
                .Cells(CopyRow, .Columns("전산코드").Index).Value = Trim(row.Item("sr_ycode"))
                .Cells(CopyRow, .Columns("명칭").Index).Value = Trim(row.Item("sr_myung"))
                Danga = CDbl(row.Item("sr_danga"))
                Kumak = CDbl(row.Item("Kumak"))
                JoJung = CDbl(row.Item("Jojung"))
                Joruk = CDbl(row.Item("JoGasan"))
                ' The adjusted quantity is the adjustment divided by the unit price. For example,
                ' an adjustment of 12,000 at a price of 4,000 gives 3.00. A zero price yields 0
                ' instead of dividing.
                If Danga = 0 Then
                    fJoruk = 0
                Else
                    fJoruk = JoJung / Danga
                End If
                ' The rate is the adjustment as a percent of the claim. For example, 5,000 on
                ' 50,000 gives "10.00%". A claim of zero or less shows 0.
                If Kumak > 0 Then
                    dJoRate = JoJung / Kumak * 100
                Else
                    dJoRate = 0
                End If

                .Cells(CopyRow, .Columns("단가").Index).Value = Format(row.Item("sr_danga"), "#,##0")
                .Cells(CopyRow, .Columns("청구금액").Index).Value = Format(Kumak, "#,##0")
                .Cells(CopyRow, .Columns("조정금액").Index).Value = Format(JoJung, "#,##0")
                .Cells(CopyRow, .Columns("실조정금액").Index).Value = Format(Joruk, "#,##0")
                .Cells(CopyRow, .Columns("삭감율").Index).Value = Format(dJoRate, "##0.00") & "%"
                .Cells(CopyRow, .Columns("조정량").Index).Value = Format(fJoruk, "#,##0.00")
                .Cells(CopyRow, .Columns("사유").Index).Value = " "
                .Cells(CopyRow, .Columns("조정사유명").Index).Value = " "

                curSayu = Trim(row.Item("sr_yscode"))
                Temp1 = Format(JoJung, "#,##0")
                Temp2 = Format(Joruk, "#,##0")
                Temp3 = Format(dJoRate, "##0.00")

                SimList.Add(New Simsa(SImsaCode(cntchk), Temp1, Temp2, Temp3, curSayu, "", ""))


                ' The first four sums are per-group and are reset after each subtotal. The t_ sums
                ' run over all rows: t_Nal adds claim amounts, t_Kumak adds adjustments, t_JoJung
                ' adds Joruk, and t_Joruk adds quantities.
                TK_Nal = TK_Nal + Kumak
                TJ_Nal = TJ_Nal + JoJung
                Y_Nal = Y_Nal + Joruk
                ' Tjoruk and t_Joruk keep the fractional part of each adjusted quantity, so the
                ' "0.00" format shows the summed fractions.
                Tjoruk = Tjoruk + fJoruk
                t_Nal = t_Nal + Kumak
                t_Kumak = t_Kumak + JoJung
                t_JoJung = t_JoJung + Joruk
                t_Joruk = t_Joruk + fJoruk
            End With

            ' A group closes on the last row of the result, or when the next row's sr_hcode
            ' differs from the current group's.
            If dt.Rows.IndexOf(row) = dt.Rows.Count - 1 Then    '마지막 데이터 
                GetSudanHo = True                                    '합계용 수단 
            Else
                iSu = dt.Rows.IndexOf(row) + 1                      '조회갯수가 클경우 
                If iSu > dt.Rows.Count Then
                    GetSudanHo = True

                ElseIf Not Trim(sHcode) = Trim(dt.Rows(iSu)("sr_hcode")) Then
                    GetSudanHo = True
                End If


            End If

            If GetSudanHo Then

                ' A subtotal row is written only when the group had a positive adjustment total.
                ' The group sums are reset either way, so a group with no adjustment simply gets
                ' no subtotal row.
                If TJ_Nal > 0 Then
                    CopyRow = CopyRow + 1

                    With sprList.Sheets(Index)
                        .Cells(CopyRow, .Columns("명칭").Index).Value = " 합 계 〓〓〓〓〓〓〓〓▶"
                        .Cells(CopyRow, .Columns("청구금액").Index).Value = Format(TK_Nal, "#,##0")
                        .Cells(CopyRow, .Columns("조정금액").Index).Value = Format(TJ_Nal, "#,##0")
                        .Cells(CopyRow, .Columns("실조정금액").Index).Value = Format(Y_Nal, "#,##0")
                        If TK_Nal > 0 Then
                            ' For example, a subtotal of 8,000 adjusted on 40,000 claimed shows
                            ' "20.00%".
                            Temp4 = TJ_Nal / TK_Nal * 100
                        Else
                            Temp4 = 0
                        End If
                        .Cells(CopyRow, .Columns("삭감율").Index).Value = Format(Temp4, "##0.00") & "%"
                        .Cells(CopyRow, .Columns("조정량").Index).Value = Format(Tjoruk, "#,##0.00")

                        ' Colouring spans every column from 차트번호 to 조정사유명 of the subtotal row.
                        .Cells(CopyRow, .Columns("차트번호").Index, CopyRow, .Columns("조정사유명").Index).ForeColor = Color.FromArgb(192, 64, 0)
                        .Cells(CopyRow, .Columns("차트번호").Index, CopyRow, .Columns("조정사유명").Index).BackColor = Color.FromArgb(222, 242, 247)
                    End With
                End If
                TK_Nal = 0
                TJ_Nal = 0
                Y_Nal = 0
                Tjoruk = 0
                GetSudanHo = False
            End If
            ' Progress is the share of source rows processed, so 50 of 200 shows 25 %. Inserted
            ' subtotal rows do not count toward it.
            Bar.Value = CInt(irow / RowCnt * 100)
            Bar.Text = Bar.Value & " %"

        Next
        Call TongChkGraphChecked(True)
        ' The array handed on holds one label per group in display order. A label can appear more
        ' than once if codes "C" and "11", or "M" and "12", both occur.
        Call TongCmbMyungItemAdd(SImsaCode)
        dt = Nothing
        ' The grand-total row is added only when the summed claims are positive.
        If t_Nal > 0 Then
            CopyRow = CopyRow + 1

            With sprList.Sheets(Index)
                .Cells(CopyRow, .Columns("명칭").Index).Value = " 총합계 〓〓〓〓〓〓〓〓▶"
                .Cells(CopyRow, .Columns("청구금액").Index).Value = Format(t_Nal, "#,##0")
                .Cells(CopyRow, .Columns("조정금액").Index).Value = Format(t_Kumak, "#,##0")
                .Cells(CopyRow, .Columns("실조정금액").Index).Value = Format(t_JoJung, "#,##0")

                If t_Nal > 0 Then
                    ' The overall rate is total adjustments over total claims. For example, 30,000
                    ' on 600,000 gives "5.00%".
                    Sum5 = t_Kumak / t_Nal * 100
                Else
                    Temp4 = 0
                End If
                .Cells(CopyRow, .Columns("삭감율").Index).Value = Format(Sum5, "##0.00") & "%"
                .Cells(CopyRow, .Columns("조정량").Index).Value = Format(t_Joruk, "#,##0.00")
                .Cells(CopyRow, .Columns("구분").Index, CopyRow, .Columns("조정사유명").Index).ForeColor = Color.White
                .Cells(CopyRow, .Columns("구분").Index, CopyRow, .Columns("조정사유명").Index).BackColor = Color.FromArgb(0, 3, 123)
            End With
        End If
        ' The row count is trimmed to the last written row, removing the unused rows reserved at
        ' the start.
        sprList.Sheets(Index).RowCount = CopyRow + 1

        Exit Sub
    End Sub


End Class
