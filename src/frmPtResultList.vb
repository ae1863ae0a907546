' Fills the prescription grid with one patient's detail lines for a date range. ptResultList
' stores the chart number and the start and end dates in public fields, then calls ptResult.
' ptResult reads the header rows from gd04. For each header, it queries the monthly ch table named
' after that header's date and writes one grid row per detail row. ptResultChk tells the caller
' whether any header row was found.
Imports braneTec
Imports cspModCommon
Imports cspModComRecord

Public Class frmPtResultList


    Public Symd As String
    Public Eymd As String
    Public Chart As String
    Public ptResultChk As Boolean = False

    Public Sub firstSetting()
        Call ComNameSeek()
    End Sub

    Public Sub ptResultList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd

        Call ptResult()

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a quoted SQL literal; for
    ''' example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub ptResult()
        Dim ss As String = ""
        Dim oldTable As String = ""
        Dim oldYmd As String = ""
        Dim oldWeibgu As String = ""
        Dim work As gdRecord
        Dim work1 As chRecord
        Dim iCount As Integer
        Dim newTable As String

        ' Empties the grid first, so repeated calls replace the old list rather than append to it.
        With sprPtResult.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        '-- gd(해더)
        Dim s As String = " SELECT * FROM gd04 "
        s += " WHERE gd_chart = '" & SqlText(Chart) & "' "
        s += " AND gd_gubun = '04' "
        s += " AND gd_ymd >= '" & SqlText(Symd) & "' "
        s += " AND gd_ymd <= '" & SqlText(Eymd) & "' "
        s += " AND gd_dc <> '1' "
        ' Rows are grouped by date and then by gd_weibgu; the label suppression in the loop
        ' depends on that grouping.
        s += " ORDER BY gd_ymd " & If(WSREC.listAscending, "ASC", "DESC") &
                        ", gd_weibgu ASC, gd_gubun ASC "

        Dim dt As DataTable = My_SELECT(myCon, s, "")
        ' With no headers, the grid stays empty and the flag is False.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            ptResultChk = False
            Exit Sub
        End If

        ' Starts at -1 so that the first increment targets row 0.
        iCount = -1
        With sprPtResult.ActiveSheet
            For Each dr1 As DataRow In dt.Rows
                Application.DoEvents()
                ' Set as soon as any header exists, even if none of its detail queries return
                ' rows.
                ptResultChk = True


                '-- gd
                work = gdReadFromRs(dr1)

                ' The detail table is "ch" plus the first six characters of the header date, so
                ' there is one table per month.
                newTable = "ch" & Strings.Left(work.Ymd, 6)
                ' TableCreate runs only when the month differs from the previous header's month,
                ' which is once per run of same-month headers.
                If Trim(oldTable) <> Strings.Left(work.Ymd, 6) Then
                    Call TableCreate(myCon, "support", WSREC.DBDir, newTable)
                    oldTable = Strings.Left(work.Ymd, 6)
                End If
                ss = " SELECT * FROM " & newTable & " "
                ' The Auto and jrAuto values are inserted without quotes, as numbers.
                ss += " WHERE ch_gdauto = " & work.Auto & " "
                ss += " AND ch_jrauto = " & work.jrAuto & " "
                ss += " AND ch_chart = '" & SqlText(work.Chart) & "' "
                ss += " AND ch_ymd = '" & SqlText(work.Ymd) & "' "
                ss += " AND ch_gubun = '04' "
                ss += " AND ch_sebugubun = '" & SqlText(work.sebuGubun) & "' "
                ss += " AND ( ch_mcodegubun = 'J' or ch_mcodegubun = 'M' ) "
                ss += " AND ch_dc <> '1' "
                ss += " ORDER BY ch_dup1 ASC "
                Dim dr As DataTable = My_SELECT(myCon, ss, "")
                If dr.Rows.Count = 0 Then
                    dr = Nothing
                    Continue For
                End If

                For Each dr2 As DataRow In dr.Rows
                    Application.DoEvents()
                    '-- ch2
                    work1 = chReadFromRs(dr2)

                    iCount += 1                                                             '입력행수 1추가
                    ' The grid grows in blocks of 100 rows ahead of the write position; the extra
                    ' rows are trimmed after the loop.
                    If .RowCount <= iCount + 1 Then                                         '입력행수 +1보다 적으면
                        .RowCount += 100                                                    '입력행수 +100으로
                    End If

                    '2번째라인부터 처방이 동일하면
                    If Trim(oldYmd) <> Trim(work.Ymd) Then
                        ' The date appears only on the first row of each new date, and oldWeibgu
                        ' is reset so the visit type is shown again for that date.
                        .Cells(iCount, 0).Value = Format(myVal(work.Ymd), "0000-00-00")                     '처방일자
                        oldYmd = Trim(work.Ymd)
                        oldWeibgu = ""
                    End If
                    If Trim(oldWeibgu) <> Trim(work.Weibgu) Then
                        ' A value of "1" shows 입원; any other value shows 외래.
                        If Trim(work.Weibgu) = "1" Then
                            .Cells(iCount, 1).Value = "입원"
                        Else
                            .Cells(iCount, 1).Value = "외래"
                        End If
                        oldWeibgu = Trim(work.Weibgu)
                    End If
                    ' The checkbox cell is set only when Chk is "1"; otherwise it stays empty.
                    If Trim(work1.Chk) = "1" Then
                        .Cells(iCount, 2).Value = True
                    End If
                    .Cells(iCount, 3).Value = work1.ysCode
                    .Cells(iCount, 4).Value = work1.Myung
                    .Cells(iCount, 5).Value = work1.Ilto
                    .Cells(iCount, 6).Value = work1.Haesu
                    .Cells(iCount, 7).Value = work1.Chongto
                    .Cells(iCount, 8).Value = work1.Chamgo
                    .Cells(iCount, 11).Value = work1.Username
                    If Trim(work1.mCodeGubun) = "M" Then
                        ' Colours every column of the row when the detail line is of type M.
                        .Cells(iCount, 0, iCount, .ColumnCount - 1).ForeColor = ColorTranslator.FromOle(33023)
                    End If
                Next
                dr = Nothing
            Next
            ' Cuts the row count back to the last row holding data, removing the unused padding.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With

        dt = Nothing
    End Sub

End Class
