Imports braneTec
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports MySql.Data.MySqlClient
''' <summary>
''' Lists the X-ray results of one chart for a date range in the sprXrayResult grid, one grid row
''' per matching detail record. Each visible row is followed by key columns taken from both the
''' header and the detail tables.
''' </summary>
Public Class frmXrayResultList
    ''' <summary>
    ''' Symd, Eymd and Chart hold the last criteria passed to xrayResultList, and xrayResult reads
    ''' them when it builds its queries.
    ''' </summary>
    Public Symd As String
    Public Eymd As String
    Public Chart As String

    ''' <summary>
    ''' ComNameSeek runs before the grid is used, and column 10 is hidden here. xrayResult never
    ''' fills column 10.
    ''' </summary>
    Public Sub firstSetting()
        ComNameSeek()

        sprXrayResult.ActiveSheet.Columns(10).Visible = False
    End Sub
    ''' <summary>
    ''' Saves the chart and the date range into the fields, then rebuilds the grid from them.
    ''' </summary>
    Public Sub xrayResultList(sChart As String, sSymd As String, sEymd As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd
        xrayResult()
    End Sub
    Private Sub xrayResult()
        Dim sSql$
        Dim dataTable As DataTable
        Dim ch1 As String

        Dim sSql2$
        Dim dataTable2 As DataTable
        Dim gSr As gdRecord
        Dim cSr As chRecord

        Dim RowI As Integer

        Dim BefoCh1 As String
        Dim BefoYmd As String
        Dim BefoGubun As String

        ' Clears every existing row first, so a search with no results leaves an empty grid
        ' instead of the previous list.
        With sprXrayResult.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        sSql = " SELECT * FROM gd05 "
        sSql &= " WHERE gd_chart = '" & MySqlHelper.EscapeString(Chart & "") & "'   "
        sSql &= " AND gd_gubun = '05' "
        sSql &= " AND gd_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        sSql &= " AND gd_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        sSql &= " AND gd_dc <> '1' "
        ' Rows sort by date, in the direction WSREC.listAscending picks, then by
        ' inpatient/outpatient code. The grouping below depends on rows with the same date
        ' arriving together.
        sSql &= " ORDER BY gd_ymd " & IIf(WSREC.listAscending, "ASC", "DESC") & ", gd_weibgu ASC, gd_gubun ASC "
        dataTable = My_SELECT(myCon, sSql, "")
        ' No header rows means the grid stays empty, because it was already cleared above.
        If dataTable.Rows.Count = 0 Then
            dataTable = Nothing
            Exit Sub
        End If

        BefoCh1 = ""
        BefoYmd = ""
        BefoGubun = ""
        RowI = -1

        With sprXrayResult.ActiveSheet
            For Each oRow As DataRow In dataTable.Rows
                Application.DoEvents()
                gSr = gdReadFromRs(oRow)

                ' Detail rows sit in a separate table for each month, named "ch" plus the first
                ' six characters of the header date. TableCreate runs only when that prefix
                ' differs from the previous row's, which the date ordering makes rare.
                ch1 = "ch" + Strings.Left(gSr.Ymd, 6)
                If Trim(BefoCh1) <> Strings.Left(gSr.Ymd, 6) Then
                    TableCreate(myCon, "support", WSREC.DBDir, ch1)
                    BefoCh1 = Strings.Left(gSr.Ymd, 6)
                End If

                sSql2 = " SELECT * FROM " & ch1 & " "
                sSql2 &= " WHERE ch_gdauto = " & gSr.Auto & " "
                sSql2 &= " AND ch_jrauto = " & gSr.jrAuto & " "
                sSql2 &= " AND ch_chart = '" & MySqlHelper.EscapeString(gSr.Chart & "") & "' "
                sSql2 &= " AND ch_ymd = '" & MySqlHelper.EscapeString(gSr.Ymd & "") & "' "
                sSql2 &= " AND ch_gubun = '05' "
                sSql2 &= " AND ch_sebugubun = '" & MySqlHelper.EscapeString(gSr.sebuGubun & "") & "' "
                sSql2 &= " AND ( ch_mcodegubun = 'J' or ch_mcodegubun = 'M' ) "
                sSql2 &= " AND ch_dc <> '1' "
                sSql2 &= " ORDER BY ch_dup1 ASC "
                dataTable2 = My_SELECT(myCon, sSql2, "")
                If dataTable2.Rows.Count = 0 Then
                    dataTable2 = Nothing
                    Continue For
                End If

                For Each oRow2 As DataRow In dataTable2.Rows
                    Application.DoEvents()
                    cSr = chReadFromRs(oRow2)

                    ' The grid grows in blocks of 100 rows. Starting at RowCount 0, the first row
                    ' (RowI 0) gives 100 rows, and RowI 99 gives 200.
                    RowI = RowI + 1
                    If .RowCount <= RowI + 1 Then .RowCount += 100

                    ' The date is written only on the first row of each date. Clearing BefoGubun
                    ' makes the inpatient/outpatient label and the exam date appear again under a
                    ' new date.
                    If Trim(BefoYmd) <> Trim(gSr.Ymd) Then
                        .Cells(RowI, 0).Value = Dtrim(gSr.Ymd)
                        BefoYmd = Trim(gSr.Ymd)
                        BefoGubun = ""
                    End If
                    If Trim(BefoGubun) <> Trim(gSr.Weibgu) Then

                        ' A code of "1" shows as inpatient (입원), and any other value shows as
                        ' outpatient (외래).
                        If Trim(gSr.Weibgu) = "1" Then
                            .Cells(RowI, 1).Value = "입원"
                        Else
                            .Cells(RowI, 1).Value = "외래"
                        End If
                        .Cells(RowI, 2).Value = Dtrim(cSr.Gumymd)

                        BefoGubun = Trim(gSr.Weibgu)
                    End If
                    ' The check columns are set only when the flag is "1". Other values leave the
                    ' cell untouched.
                    If Trim(cSr.Chk) = "1" Then .Cells(RowI, 3).Value = True
                    If Trim(cSr.SaveChk) = "1" Then .Cells(RowI, 4).Value = True
                    .Cells(RowI, 5).Value = cSr.ysCode
                    .Cells(RowI, 6).Value = cSr.Myung

                    If Trim(cSr.mCodeGubun) = "M" Then
                        ' Rows whose code type is "M" get a different text colour from column 5 to
                        ' the last column.
                        .Cells(RowI, 5, RowI, .ColumnCount - 1).ForeColor = ColorTranslator.FromOle(&H80FF)
                    End If
                    .Cells(RowI, 7).Value = cSr.Ilto
                    .Cells(RowI, 8).Value = cSr.Chongto

                    ' The reading-complete text appears only when subMyung is numeric and exactly
                    ' 10 characters long, and that value is shown as the serial number.
                    If IsNumeric(cSr.subMyung) And Len(cSr.subMyung) = 10 Then
                        .Cells(RowI, 9).Value = "판독완료(연번호 :" + cSr.subMyung + ")"
                    End If

                    .Cells(RowI, 11).Value = cSr.Username

                    ' Columns 12 to 23 store the header and detail keys, so other code can find
                    ' the records behind a grid row.
                    .Cells(RowI, 12).Value = gSr.Saup
                    .Cells(RowI, 13).Value = gSr.Weibgu
                    .Cells(RowI, 14).Value = gSr.Yuhyung
                    .Cells(RowI, 15).Value = gSr.Jinchal

                    .Cells(RowI, 16).Value = gSr.Ymd
                    .Cells(RowI, 17).Value = gSr.Gubun
                    .Cells(RowI, 18).Value = gSr.sebuGubun
                    .Cells(RowI, 19).Value = gSr.Auto

                    .Cells(RowI, 20).Value = cSr.Auto
                    .Cells(RowI, 21).Value = cSr.jrAuto
                    .Cells(RowI, 22).Value = cSr.jyAuto

                    .Cells(RowI, 23).Value = cSr.Dup1

                Next
                dataTable2 = Nothing
            Next
            ' Cuts the padded grid down to the rows actually filled. If no detail rows matched,
            ' RowI stays -1 and the grid ends with zero rows.
            .RowCount = RowI + 1

            For RowI = 0 To .RowCount - 1
                .SetRowHeight(RowI, CInt(.GetPreferredRowHeight(RowI)))
            Next
        End With

        dataTable = Nothing

    End Sub

    ''' <summary>
    ''' Returns the trimmed mc_etc1 value of the first mc row for the code whose mc_jungji is empty
    ''' or later than Ymd, with mc_hmcode not '97'. If no row matches, it returns an empty string.
    ''' </summary>
    Private Function pacsModalitySeek(mcCode As String, Ymd As String) As String
        Dim sSql$
        Dim dataTable As DataTable

        sSql = " SELECT mc_etc1 AS modality, LEFT(mc_etc2, 2) AS buwi FROM mc "
        sSql &= " WHERE mc_code = '" & MySqlHelper.EscapeString(mcCode & "") & "' "
        sSql &= " AND ( mc_jungji = '' "
        sSql &= " OR mc_jungji > '" & MySqlHelper.EscapeString(Ymd & "") & "' ) "
        sSql &= " AND mc_hmcode <> '97' "

        dataTable = My_SELECT(myCon, sSql, "")
        If dataTable.Rows.Count = 0 Then
            pacsModalitySeek = ""
        Else
            pacsModalitySeek = Trim(dataTable.Select()(0).Item("Modality") & "")
        End If
    End Function
End Class
