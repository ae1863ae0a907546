' Fills the sprPrint grid with claim records grouped by gi_jungno. It builds a filtered query on a
' "gi" table whose name is joined from deR fields, sorts the result in memory, and writes one grid
' row per record. For each record it also reads license and code details from the matching "gs"
' table. Each time gi_jungno changes it calls HapgaePrint and ChongGaePrint for the finished
' group, and after the loop it calls HapgaePrint("", "") and LastGaesan. gData is shared state:
' each record overwrites its Chart/Yuhyung/Yulaek/ackGubun/giDup, and the detail query then reads
' them.
Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModCommon.clsStatic
Imports cspModCommon.csComboProperty
Imports cspModComSpread

Partial Public Class frmChungboPrint
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " 출  력   "


#Region " 차트번호순 출력 "

#Region " 청구서 출력 "

#Region " 청구내역 확인 "


    Private Sub BoKihoPrintShow()
        Dim DrR As DataRow                 '/ Record
        Dim DtR As DataTable = Nothing     '/ DataTable
        Dim SBSql As String = ""           '/ SQL문

        Dim Currow As Integer          '/ 현재 Row

        Dim OldJungNo As Long

        Dim StrChkJungno As String = ""

        ' Clears every row and sets the header and column visibility before anything is loaded.
        ' Column 5 holds the group label and stays hidden.
        With sprPrint.ActiveSheet
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
            .ColumnHeader.Cells(0, 0).Value = "차트번호"
            .Columns(1).Visible = True
            .Columns(2).Visible = True
            .Columns(5).Visible = False
            .Columns(6).Visible = True
            .Columns(7).Visible = True
        End With
        '/ -------------------------------- SQL문 설정 

        Try
            ' The table name is joined from deR parts. Each compared value goes through SqlText so
            ' quotes are escaped.
            SBSql = " SELECT *" &
                " FROM gi" & deR.dbSde & deR.dbGubun & deR.dbChasu & deR.dbYm &
                " WHERE gi_saup = '" & SqlText(gData.Saup) & "'" &
                " AND gi_weibgu = '" & SqlText(gData.Weibgu) & "' "

            ' Mid takes only the second character of dbYuhyung, so dbYuhyung "21" keeps the rows
            ' whose gi_sutak starts with "1".
            SBSql += " AND LEFT(gi_sutak, 1) = '" & SqlText(Mid(deR.dbYuhyung, 2, 1)) & "' "

            '/ 사업기호 
            If (Not deR.dbAllChart) And gData.StartSaupkiho <> "" Then
                ' Applies only when not printing all charts and a start value exists. Both bounds
                ' are inclusive and are compared as trimmed strings.
                SBSql += " AND TRIM(gi_saupkiho) >= '" & SqlText(Trim(gData.StartSaupkiho)) & "' AND TRIM(gi_saupkiho) <= '" & SqlText(Trim(gData.EndSaupkiho)) & "' "
            End If

            ' The option on the calling form drops the rows that have an empty gi_jungno.
            If _frmChungGu.optBo.Checked Then
                SBSql += "  AND gi_jungno <> '' "
            End If

            '/ 주간 옵션 설정시 
            If deR.dbWeibgu = "2" Then
                ' The week filter applies only when dbWeibgu is "2".
                SBSql += " AND gi_week = '" & SqlText(deR.dbWeek) & "' "
            End If

            If chkDaebul.Checked Then
                SBSql += " AND gi_daebulkum <> 0 "
            End If

            If chkBohun.Checked Then
                SBSql += " AND gi_gongsangchk IN ( '4', '7' ) "
            End If

            '/ 2008-09-04 카테고리 조건 추가 
            '/ 2008-10-29  2종 기초생활수급자인 경우만 따로 출력 
            If Trim(deR.dbCategory) <> "" Then
                ' For "110000" and "110020", a row with an empty gi_etc20 still matches through
                ' its gi_etc15 code ("Z002" or "Z007"). Every other category needs an exact
                ' gi_etc20 match.
                Select Case UCase(deR.dbCategory)
                    Case "110000"
                        SBSql += " AND (( gi_etc20 = '' AND gi_etc15 = 'Z002' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" & SqlText(deR.dbCategory) & "' )) "
                    Case "110020"
                        SBSql += " AND (( gi_etc20 = '' AND gi_etc15 = 'Z007' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" & SqlText(deR.dbCategory) & "' )) "
                    Case Else
                        SBSql += " AND gi_etc20 = '" & SqlText(deR.dbCategory) & "' "
                End Select
            End If


            ' Combo value "1" keeps gi_yulaek '0' and "2" keeps '9'. Any other value adds no
            ' filter.
            Select Case csCombo.SelectedValue(cmbYulaek, 0)
                Case "1"
                    SBSql += " And gi_yulaek = '0' "
                Case "2"
                    SBSql += " And gi_yulaek = '9' "
            End Select

            '/ ---------------------------- SQL문 DataSet

            DtR = My_SELECT(myCon, SBSql, deR.dbGDbName)

        Catch ex As Exception
            ' On failure the query text is logged and DtR stays Nothing, so the check below shows
            ' the no-data message.
            ErrLog2(SBSql, False)
        End Try
        '/ --------------------- 테이블이 존재하지 않거나, 조건작성에 따른 자료가 없을 경우 
        If DtR Is Nothing OrElse DtR.Rows.Count = 0 Then
            DtR = Nothing
            Msg("자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' An empty filter makes DataTable.Select return every row. deR.dbGongjae limits the rows
        ' to gi_gongjechk '1'.
        Dim StrFilter As String = ""
        If deR.dbGongjae Then
            StrFilter = "gi_gongjechk = '1' "
        End If

        ' Sorting by gi_jungno first keeps each group's rows next to each other. The group-change
        ' test in the loop depends on this.
        Dim SelRows() As DataRow = DtR.Select(StrFilter, " gi_jungno, gi_saupkiho, gi_sutak, gi_jy, gi_chart, gi_yuhyung, gi_ackgubun ")

        Currow = 0

        ' The bar advances once per selected row and is capped at Maximum.
        Bar.Value = 0
        Bar.Maximum = SelRows.Length

        ''/ -------------------------------- 전송 Detail Table 정보값 설정
        sprPrint.ActiveSheet.RowCount = 9999999
        ' RowCount was set very high so cells can be written anywhere. It is cut back to the used
        ' rows at the end.
        With sprPrint.ActiveSheet
            '/조회 정보
            For Each DrR In SelRows
                ' Lets the form repaint and update the progress bar during a long loop.
                Application.DoEvents()

                If Bar.Maximum > Bar.Value Then Bar.Value = Bar.Value + 1

                ' Rows with an empty gi_jungno are skipped entirely and do not change
                ' StrChkJungno.
                If String.IsNullOrEmpty(DrR("gi_jungno")) Then Continue For
                '/ 2007-11-14 세대합산 버튼 만듬 
                '/ if data is differ chart number, make out total table. 19/Nov/2003
                If StrChkJungno <> DrR("gi_jungno") Then
                    OldJungNo += 1
                End If

                ' When a new group starts and a previous one exists, the previous group's totals
                ' are written before the new record.
                If StrChkJungno <> DrR("gi_jungno") And StrChkJungno <> "" Then
                    OldJungNo = OldJungNo + 1
                    Call HapgaePrint(StrChkJungno, StrChkJungno)
                    Call ChongGaePrint()
                End If

                ' Currow is taken from the last row holding data, so each record lands below
                ' whatever is already on the sheet, including anything the group calls wrote. The
                ' Currow += 1 at the end of the loop is overwritten here.
                Currow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

                '/ insert jungno 
                ' The group label goes in column 5, as in KihoPrintShow.
                If StrChkJungno <> DrR("gi_jungno") Then
                    If Not String.IsNullOrEmpty(DrR("gi_jungno")) Then
                        ' The group label is written only on the first row of each gi_jungno.
                        .Cells(Currow, 5).Value = DrR("gi_jungno")
                    End If
                End If

                .Cells(Currow, 0).Value = DrR("gi_chart")

                ' Maps the gi_jongbl code to a label. An unknown code gives an empty cell, and a
                ' null or empty value leaves the cell untouched.
                If Not String.IsNullOrEmpty(DrR("gi_jongbl")) Then
                    If Trim(DrR("gi_jongbl")) = "1" Then
                        .Cells(Currow, 1).Value = "1종"
                    ElseIf Trim(DrR("gi_jongbl")) = "2" Then
                        .Cells(Currow, 1).Value = "2종"
                    ElseIf Trim(DrR("gi_jongbl")) = "4" Then
                        .Cells(Currow, 1).Value = "행려"
                    ElseIf Trim(DrR("gi_jongbl")) = "7" Then
                        .Cells(Currow, 1).Value = "2장애"
                    ElseIf Trim(DrR("gi_jongbl")) = "9" Then
                        .Cells(Currow, 1).Value = "외국인"
                    Else
                        .Cells(Currow, 1).Value = ""
                    End If
                End If

                If Not String.IsNullOrEmpty(DrR("gi_suname")) Then
                    .Cells(Currow, 2).Value = DrR("gi_suname")
                End If

                ' These gData values feed the gs detail query below. After the loop they still
                ' hold the last record's values.
                Me.gData.Chart = DrR("gi_chart")
                Me.gData.Yuhyung = DrR("gi_yuhyung")
                Me.gData.ackGubun = DrR("gi_ackgubun")
                Me.gData.Yulaek = DrR("gi_yulaek") & ""
                Me.gData.giDup = DrR("gi_dup")

                If Not String.IsNullOrEmpty(DrR("gi_saupkiho")) Then
                    .Cells(Currow, 3).Value = Trim(DrR("gi_saupkiho"))
                End If

                ' A gi_gongsangchk of "0" is shown as blank; any other value is shown trimmed.
                If Not String.IsNullOrEmpty(DrR("gi_gongsangchk")) Then
                    If Trim(DrR("gi_gongsangchk")) = "0" Then
                        .Cells(Currow, 4).Value = ""
                    Else
                        .Cells(Currow, 4).Value = Trim(DrR("gi_gongsangchk"))
                    End If
                End If

                .Columns(5).Visible = False

                If Not String.IsNullOrEmpty(DrR("gi_drugmargin")) Then
                    ' Amounts are shown rounded with thousands separators; for example, 12345.6
                    ' becomes "12,346".
                    .Cells(Currow, 6).Value = Format(Val(CDbl(DrR("gi_drugmargin"))), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_schong")) Then
                    .Cells(Currow, 7).Value = Format(Val(CDbl(DrR("gi_schong"))), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_chong")) Then
                    .Cells(Currow, 8).Value = Format(Val(CDbl(DrR("gi_chong"))), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_bon")) Then
                    .Cells(Currow, 9).Value = Format(Val(CDbl(DrR("gi_bon"))), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_chung")) Then
                    .Cells(Currow, 10).Value = Format(Val(CDbl(DrR("gi_chung"))), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_jangkikum")) Then
                    ' From here on, Val is applied directly to the field value without CDbl first.
                    .Cells(Currow, 11).Value = Format(Val(DrR("gi_jangkikum")), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_jiwon")) Then
                    .Cells(Currow, 12).Value = Format(Val(DrR("gi_jiwon")), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_daebulkum")) Then
                    .Cells(Currow, 13).Value = Format(Val(DrR("gi_daebulkum")), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_bchung")) Then
                    .Cells(Currow, 14).Value = Format(Val(DrR("gi_bchung")), "#,##0")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_chachungkum")) Then
                    .Cells(Currow, 15).Value = Format(Val(DrR("gi_chachungkum")), "#,##0")
                End If

                ' Appending "" turns a DBNull into an empty string before the emptiness test.
                If Not String.IsNullOrEmpty(DrR("gi_ilyun") & "") Then
                    .Cells(Currow, 16).Value = DrR("gi_ilyun")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_jupsuno")) Then
                    .Cells(Currow, 17).Value = Trim(DrR("gi_jupsuno"))
                End If

                If Not String.IsNullOrEmpty(DrR("gi_ilsu")) Then
                    .Cells(Currow, 18).Value = DrR("gi_ilsu")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_ibymd")) Then
                    .Cells(Currow, 20).Value = DrR("gi_ibymd")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_chymd")) Then
                    .Cells(Currow, 21).Value = DrR("gi_chymd")
                End If

                If Not String.IsNullOrEmpty(DrR("gi_teymd")) Then
                    .Cells(Currow, 22).Value = DrR("gi_teymd")
                End If

                '/ -------------------- 입내원일수 입력 
                .Cells(Currow, 28).Value = Trim(DrR("gi_inymd"))

                '/ -------------------- 구분 입력 
                .Cells(Currow, .Columns("구분").Index).Value = gData.ackGubun

                ' One detail query runs per record. It is keyed by the gData values just set and
                ' by the same sutak and week filters as the main query.
                Dim DtRItem As DataTable = Nothing
                Try
                    SBSql = " SELECT gs_skcode, gs_etc1, gs_etc2 FROM gs" & deR.dbSde & deR.dbGubun & deR.dbChasu & deR.dbYm & " "
                    SBSql += " WHERE gs_saup = '" & SqlText(gData.Saup) & "' AND gs_weibgu = '" & SqlText(gData.Weibgu) & "' "
                    SBSql += " AND gs_chart = '" & SqlText(gData.Chart) & "' AND gs_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
                    SBSql += " AND gs_yulaek = '" & SqlText(gData.Yulaek) & "' AND gs_ackgubun = '" & SqlText(gData.ackGubun) & "' "
                    SBSql += " AND LEFT(gs_sutak, 1) = '" & SqlText(Mid(deR.dbYuhyung, 2, 1)) & "' "
                    ' giDup is joined unquoted as a number, and only gs rows with gs_dup = 1 are
                    ' read.
                    SBSql += " AND gs_gidup = " & gData.giDup & "" & " AND gs_dup = 1 "
                    If deR.dbWeibgu = "2" Then
                        SBSql += " AND gs_week = '" & SqlText(deR.dbWeek) & "' "
                    End If

                    DtRItem = My_SELECT(myCon, SBSql, deR.dbGDbName)

                Catch ex As Exception
                    ErrLog2(SBSql, False)
                End Try

                ' Only the first matching detail row is used. If there is none, columns 19 and the
                ' two license columns stay empty.
                If DtRItem IsNot Nothing AndAlso DtRItem.Rows.Count > 0 Then
                    .Cells(Currow, 19).Value = Trim(DtRItem.Rows(0)("gs_skcode") & "")
                    .Cells(Currow, .Columns("면허종류").Index).Value = Trim(DtRItem.Rows(0)("gs_etc1") & "")
                    .Cells(Currow, .Columns("면허번호").Index).Value = Trim(DtRItem.Rows(0)("gs_etc2") & "")
                End If
                DtRItem = Nothing

                '/ -------- 정율/정액 입력 
                CellX(sprPrint.ActiveSheet, Currow, "정율/정액").Value = If(Trim(DrR("gi_yulaek") & "") = "9", "정율", "정액")

                ' Saved after the row is written, so the next record's comparison sees this
                ' record's group.
                StrChkJungno = DrR("gi_jungno")
                Currow += 1

            Next DrR
            '/ -------------- 출력시작  20/11/2003
            If OldJungNo > 0 Then
                Call HapgaePrint(StrChkJungno, StrChkJungno)
                Call ChongGaePrint()
                .Cells(Currow, 5).Value = StrChkJungno
            End If

            ' Runs after every group so the final household sum and the closing totals come last.
            Call HapgaePrint("", "") '/ 최종 세대합산을 위해서 
            Call LastGaesan()

            ' Columns 20–22 (gi_ibymd, gi_chymd, gi_teymd) are shown only when dbWeibgu is "1".
            If deR.dbWeibgu = "1" Then
                With sprPrint.ActiveSheet
                    .Columns(20).Visible = True
                    .Columns(21).Visible = True
                    .Columns(22).Visible = True
                End With
            Else
                With sprPrint.ActiveSheet
                    .Columns(20).Visible = False
                    .Columns(21).Visible = False
                    .Columns(22).Visible = False
                End With
            End If

            ' Trims the placeholder row count down to the last row that holds data.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string, and EscapeString then escapes
    ''' quotes and backslashes for use inside a MySQL string literal.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

#End Region
#End Region
#End Region

#End Region
End Class
