' Fills three sheets of sprF with records that share the same six lookup values, and keeps the
' visible sheet in step with the tab strip. F0607 rows go to sheet 1, F0606 to sheet 2 and F0608
' to sheet 3. Each loader builds a SELECT from values passed through SqlText and runs it with
' My_SELECT on myCon. On no match it returns False without touching its sheet; otherwise it
' returns True. The F0607 loader also reads detail lines from a gi/gn table pair in a database
' named by EDIResultDBNmsetting, and places them on and under each line.
Imports ComPublic.CommonSettingData
Imports ComPublic.CommonSettingFunction
Imports cspChungGu.modVARIABLE
Imports cspChungGu.modFunction
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar

Partial Public Class frmEDIBohoSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Puts one sheet-2 row per f0606 record, in query order.
    ''' </summary>
    Private Function F0606Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String,
                                 ByVal mIlyun As String, ByVal cNum As String) As Boolean
        Dim WK_SQL As String
        Dim f0606Dt As DataTable

        WK_SQL = " SELECT f0606_gyobu,  f0606_julnum, f0606_sayu, f0606_sayu, f0606_johaesu,  f0606_bigo FROM f0606 "
        WK_SQL = WK_SQL & vbCrLf & " WHERE f0606_schasu = '" & SqlText(Chasu) & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND f0606_jupnum = '" & SqlText(jupNum) & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND f0606_mcnum = '" & SqlText(mcNum) & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND f0606_chilyun = '" & SqlText(Chilyun) & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND f0606_cnum = '" & SqlText(cNum) & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND f0606_milyun = '" & SqlText(mIlyun) & "' "
        ' Sorting by f0606_gyobu, then line number, then f0606_dup sets the display order.
        WK_SQL = WK_SQL & vbCrLf & " ORDER BY f0606_gyobu ASC, f0606_julnum ASC, f0606_dup ASC "

        f0606Dt = My_SELECT(myCon, WK_SQL, "")
        ' On an empty result the sheet keeps whatever rows it already had.
        If f0606Dt.Rows.Count = 0 Then
            f0606Dt = Nothing
            Return False
        End If

        Dim Row As Integer = 0

        With sprF.Sheets(2)
            ' The row count is set once up front, because each record fills exactly one row.
            .RowCount = f0606Dt.Rows.Count
            For Each dtRow As DataRow In f0606Dt.Rows
                .Cells(Row, 0).Text = Trim(dtRow.Item("f0606_gyobu") & "")
                .Cells(Row, 1).Text = Trim(dtRow.Item("f0606_julnum") & "")
                .Cells(Row, 2).Text = Trim(dtRow.Item("f0606_sayu") & "")
                ' Column 2 keeps the raw reason code and column 3 shows the name SayuNameSeek
                ' finds for it.
                .Cells(Row, 3).Text = SayuNameSeek("0", Trim(dtRow.Item("f0606_sayu") & ""), "", "", False)
                .Cells(Row, 4).Text = dtRow.Item("f0606_johaesu")
                .Cells(Row, 5).Text = Trim(dtRow.Item("f0606_bigo") & "")

                ' Each row is resized to its preferred height so that its content fits.
                .Rows(Row).Height = .Rows(Row).GetPreferredHeight
                Row = Row + 1
            Next
        End With
        f0606Dt = Nothing
        Return True

    End Function
    ''' <summary>
    ''' Puts f0607 lines on sheet 1. For lines that ChasuChk accepts, it also copies the matching gn
    ''' detail lines into columns 3, 4 and 10 to 14, starting on the line's own row.
    ''' </summary>
    Private Function F0607Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String,
                                 ByVal mIlyun As String, ByVal cNum As String) As Boolean
        Dim WK_SQL As String
        Dim f0607Dt As DataTable
        Dim gnDt As DataTable
        Dim WK_SQL1 As String
        Dim Row As Integer
        Dim gi_TableNm As String = ""
        Dim gn_TableNm As String = ""
        Dim gi_Table As String = ""
        Dim gi_Saup As String = ""
        Dim gi_WeibGu As String = ""
        Dim dbGubun As String = ""
        Dim dbWeek As String = ""
        Dim Hanbang As String = ""
        Dim inDBNm As String = ""

        WK_SQL = " SELECT * FROM f0607 "
        WK_SQL = WK_SQL & vbCrLf & " WHERE f0607_schasu = '" & SqlText(Chasu) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND f0607_jupnum = '" & SqlText(jupNum) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND f0607_mcnum = '" & SqlText(mcNum) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND f0607_chilyun = '" & SqlText(Chilyun) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND f0607_cnum = '" & SqlText(cNum) & "'  "
        ' f0607_milyun may match either the text as given or its numeric value, so "00012" finds
        ' rows stored as "00012" or "12".
        WK_SQL = WK_SQL & vbCrLf & " AND ( f0607_milyun = '" & SqlText(mIlyun) & "' OR f0607_milyun = '" & Val(mIlyun) & "' ) "
        WK_SQL = WK_SQL & vbCrLf & " ORDER BY f0607_julnum ASC, f0607_dup ASC "

        f0607Dt = My_SELECT(myCon, WK_SQL, "")
        If f0607Dt.Rows.Count = 0 Then
            f0607Dt = Nothing
            Return False
        End If

        Row = 0

        With sprF.Sheets(1)
            For Each dtRow As DataRow In f0607Dt.Rows
                ' The row count grows one line at a time, because detail rows can push later lines
                ' further down.
                .RowCount = Row + 1
                .Cells(Row, 0).Text = Trim(dtRow("f0607_julnum") & "")
                .Cells(Row, 1).Text = Trim(dtRow("f0607_sayu") & "")

                .Cells(Row, 2).Text = SayuSeek("0", "F", Trim(dtRow("f0607_sayu") & ""), "")
                .Cells(Row, 3).Text = Trim(dtRow("f0607_ycode") & "")
                ' The "#,###" format shows 12345 as "12,345" and a zero as an empty cell;
                ' "#,##0.0###" keeps one to four decimals, so 1.5 shows as "1.5".
                .Cells(Row, 5).Text = Format(Val(dtRow("f0607_danga")), "#,###")
                .Cells(Row, 6).Text = Format(Val(dtRow("f0607_htoyak")), "#,##0.0###")
                .Cells(Row, 7).Text = Format(Val(dtRow("f0607_ilto")), "#,##0.0#")
                .Cells(Row, 8).Text = Format(Val(dtRow("f0607_chongto")), "#,###")
                .Cells(Row, 9).Text = Format(dtRow("f0607_kumak"), "#,###")

                .Cells(Row, 15).Text = Trim(dtRow("f0607_bigo") & "")

                ' ChasuChk judges each line by its own cnum. The variables passed to it are the
                ' ones used afterwards to pick the database, the tables and the week.
                Dim T_cnum As String = Trim(dtRow("f0607_cnum") & "")
                Dim Ym As String = ""
                Dim Sde As String = ""
                Dim dbChasu As String = ""

                ' Only lines for which ChasuChk returns True get the adjusted columns; Row moves on
                ' for every line.
                If ChasuChk(T_cnum, gi_Table, gi_Saup, gi_WeibGu, dbGubun, dbWeek, Hanbang, Ym, Sde, dbChasu) = True Then

                    ' Any exception in the lookup is swallowed, and the loop carries on with the
                    ' shared Row increment after the If.
                    Try

                        ' This database name goes to My_SELECT as its third argument; the other
                        ' queries pass "".
                        inDBNm = EDIResultDBNmsetting(gi_WeibGu, gi_Saup, Hanbang)

                        ' The first two characters of gi_Table are replaced by the prefix, so
                        ' "xx2301" gives "gi2301" and "gn2301".
                        gi_TableNm = "gi" & Mid(gi_Table, 3)
                        gn_TableNm = "gn" & Mid(gi_Table, 3)

                        ' gn_dup is compared unquoted with the line number, and gi_ilyun with
                        ' mIlyun padded to five digits ("12" gives "00012"). Only gi_yuhyung '05'
                        ' rows qualify.
                        WK_SQL1 = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,  " &
                                    vbCrLf & "    gn_ycode, gn_myung, gn_ilto, gn_chongto, gn_toyak, gn_kumak, gn_danga, gn_mdanga, gn_drugmargin " &
                                    vbCrLf & " FROM " & gi_TableNm & " left outer join " & gn_TableNm & " " &
                                    vbCrLf & "  ON  gi_week = gn_week  AND gi_saup = gn_saup AND gi_weibgu = gn_weibgu AND gi_chart = gn_chart  " &
                                    vbCrLf & " AND gi_yuhyung = gn_yuhyung AND gi_inymd = gn_inymd AND gi_ackgubun = gn_ackgubun AND gi_dup = gn_gidup " &
                                    vbCrLf & " WHERE gi_week = '" & SqlText(dbWeek) & "' " &
                                    vbCrLf & " AND gi_saup  = '" & SqlText(gi_Saup) & "' " &
                                    vbCrLf & " AND gi_weibgu  = '" & SqlText(gi_WeibGu) & "' " &
                                    vbCrLf & " AND gn_dup = " & Trim(dtRow("f0607_julnum") & "") & " " &
                                    vbCrLf & " AND gi_ilyun = '" & Format(Val(mIlyun), "00000") & "' " &
                                    vbCrLf & " AND gi_yuhyung = '05' "

                        gnDt = My_SELECT(myCon, WK_SQL1, inDBNm)
                        If gnDt.Rows.Count = 0 Then
                            ' Moves Row on before leaving the loop, so the next claimed line
                            ' gets its own row.
                            Row += 1
                            Continue For
                        End If

                        ' Trace: with Row = 2 and three detail rows, RowCount goes from 3 to 6.
                        ' Rows 2 to 4 are filled, so the first detail shares the f0607 line's row
                        ' and overwrites its column 3.
                        .RowCount += gnDt.Rows.Count
                        For Each gnDtRow As DataRow In gnDt.Rows
                            .Cells(Row, 3).Text = Trim(gnDtRow("gn_ycode") & "")
                            .Cells(Row, 4).Text = Trim(gnDtRow("gn_myung") & "")
                            .Cells(Row, 10).Text = Format(gnDtRow("gn_danga"), "#,###")
                            .Cells(Row, 11).Text = Format(gnDtRow("gn_toyak"), "#,##0.0###")
                            .Cells(Row, 12).Text = Format(gnDtRow("gn_ilto"), "#,##0.0#")
                            .Cells(Row, 13).Text = Format(gnDtRow("gn_chongto"), "#,###")
                            .Cells(Row, 14).Text = Format(gnDtRow("gn_kumak"), "#,###")
                            Row += 1
                        Next
                        ' Stepping back one row means the shared increment below lands just after
                        ' the last detail row; in the trace, 5 becomes 4 and then 5 again.
                        Row -= 1

                        gnDt = Nothing

                    Catch ex As Exception

                    End Try
                End If
                ' Lines without details, or rejected by ChasuChk, move on by one row.
                Row += 1

            Next
            ' Trims the spare row that the last "+= count" growth leaves empty.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
        f0607Dt = Nothing
        Return True

    End Function
    ''' <summary>
    ''' Puts one sheet-3 row per f0608 record, ordered like F0606Load, with the adjustment number
    ''' reformatted.
    ''' </summary>
    Private Function F0608Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String,
                                 ByVal mIlyun As String, ByVal cNum As String) As Boolean
        Dim WK_SQL As String
        Dim f0608Dt As DataTable

        WK_SQL = " SELECT * FROM f0608  "
        WK_SQL = WK_SQL & vbCrLf & " WHERE f0608_schasu = '" & SqlText(Chasu) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND f0608_jupnum = '" & SqlText(jupNum) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND f0608_mcnum = '" & SqlText(mcNum) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND f0608_chilyun = '" & SqlText(Chilyun) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND f0608_cnum = '" & SqlText(cNum) & "'  "
        WK_SQL = WK_SQL & vbCrLf & " AND ( f0608_milyun = '" & SqlText(mIlyun) & "' OR f0608_milyun = '" & Val(mIlyun) & "' ) "
        WK_SQL = WK_SQL & vbCrLf & " ORDER BY f0608_gyobu ASC, f0608_julnum ASC, f0608_dup ASC "

        f0608Dt = My_SELECT(myCon, WK_SQL, "")
        If f0608Dt.Rows.Count = 0 Then
            f0608Dt = Nothing
            Return False
        End If

        Dim Row As Long = 0
        With sprF.Sheets(3)
            .RowCount = f0608Dt.Rows.Count
            For Each dtRow As DataRow In f0608Dt.Rows
                ' The "-" is literal and digits are zero-padded, so "1234567890123" shows as
                ' "12345678-90123" and "42" as "00000000-00042".
                .Cells(Row, 0).Text = Format(Val(Trim(dtRow.Item("f0608_gyobu") & "")), "00000000-00000")
                .Cells(Row, 1).Text = Trim(dtRow.Item("f0608_julnum") & "")
                .Cells(Row, 2).Text = Trim(dtRow.Item("f0608_sayu") & "")
                .Cells(Row, 3).Text = SayuSeek("0", "F", Trim(dtRow.Item("f0608_sayu") & ""), "")
                ' A zero or non-numeric f0608_haesu shows as an empty cell under "#,###".
                .Cells(Row, 4).Text = Format(Val(dtRow.Item("f0608_haesu")), "#,###")
                .Cells(Row, 5).Text = Trim(dtRow.Item("f0608_bigo") & "")

                Row = Row + 1
            Next
        End With
        f0608Dt = Nothing
        Return True

    End Function
    ''' <summary>
    ''' Tab index i selects sheet i, so tab order must match sheet order. Before FormLoad is True,
    ''' tab changes leave the sheet alone.
    ''' </summary>
    Private Sub tabF060_SelectedTabChanged(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs) Handles tabF060.SelectedTabChanged
        If FormLoad = True Then
            sprF.ActiveSheetIndex = tabF060.SelectedTabIndex
        End If
    End Sub
    ''' <summary>
    ''' Only clicks on a column header sort sprList; clicks on data cells are ignored.
    ''' </summary>
    Private Sub sprList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellClick
        If e.ColumnHeader = True Then
            modComSpread.SpreadSort(sprList, e)
        End If
    End Sub
    ''' <summary>
    ''' Escapes quote and backslash characters with MySqlHelper so that values can sit inside
    ''' single-quoted literals. Nothing is treated as "".
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function
End Class
