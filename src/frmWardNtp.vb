' Shows a patient's nursing task record for a chart and date range as a spreadsheet grid.
' ntpHeadingDisplay first builds the row headings from the ntpcode table. ntpLoad then adds a
' six-column block for each distinct date among the matching ntp rows. ntpDataLoad fills each
' shift's check and time cells from ntps. Rows 0 and 1 hold the date and shift headings, code rows
' start at row 2, and the last row holds the nurse for each shift.
Imports braneTec
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient

Public Class frmWardNtp

    ''' <summary>
    ''' Start and end dates, compared as strings against ntp_ymd and inclusive at both ends; ntpList
    ''' sets them before ntpLoad reads them.
    ''' </summary>
    Public Symd As String
    Public Eymd As String
    Public Chart As String

    Public Sub firstSetting()
        Call ComNameSeek()
    End Sub

    ''' <summary>
    ''' Stores the chart and range in the public fields first, because ntpLoad reads them rather
    ''' than taking parameters.
    ''' </summary>
    Public Sub ntpList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd

        Call ntpLoad()

    End Sub


    Private Sub ntpLoad()
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim intCol As Integer = 0

        Dim sSql As String = ""
        Dim dt As DataTable = Nothing
        Dim AutoNo As Double = 0
        Dim ntpYmd As String = ""
        Dim nShift As String = ""
        Dim sPreYmd As String = ""
        Dim oSheet As SheetView = Nothing


        sPreYmd = ""
        ' The headings must run first because they set RowCount, which the cell-type ranges and
        ' the nurse row below depend on; with no codes nothing is drawn at all.
        If ntpHeadingDisplay() = False Then Exit Sub

        sSql = " SELECT ntp_auto, ntp_ymd, ntp_shift, ntp_nurse FROM ntp "
        sSql = sSql & " WHERE ntp_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
        sSql = sSql & " AND ntp_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        sSql = sSql & " AND ntp_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        ' Date ordering keeps rows of the same date adjacent, so the sPreYmd check opens exactly
        ' one block per date; rows arriving unordered would open repeat blocks for a date.
        sSql = sSql & " ORDER BY ntp_ymd ASC, ntp_shift ASC "

        dt = My_SELECT(myCon, sSql, "")

        ' With no entries in the range, the grid keeps only the row headings built above.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        oSheet = sprWardNtp.ActiveSheet
        With oSheet
            For i = 0 To dt.Rows.Count - 1
                ' Keeps the form responsive between rows, since each row also runs a query in
                ' ntpDataLoad.
                Application.DoEvents()
                Dim strNurse As String = Trim(dt.Rows(i)("ntp_nurse") & "")
                AutoNo = CDbl(dt.Rows(i)("ntp_auto"))
                ntpYmd = Trim(dt.Rows(i)("ntp_ymd") & "")
                nShift = Trim(dt.Rows(i)("ntp_shift") & "")
                If Trim(sPreYmd) <> Trim(ntpYmd) Then
                    .ColumnCount += 6
                    j += 1
                    ' Blocks start after column 0: j=1 gives columns 1 to 6 and j=2 gives 7 to 12,
                    ' each shift taking a check column followed by a time column.
                    intCol = ((j - 1) * 6) + 1
                    AddSpanCells(oSheet, 0, intCol, 1, 6)
                    ' Splits an eight-digit yyyymmdd value into year, month and day fields with
                    ' Korean unit labels.
                    .Cells(0, intCol).Value = Format(myVal(ntpYmd), "0000년 00월 00일")
                    .Cells(0, intCol).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(0, intCol).VerticalAlignment = CellVerticalAlignment.Center

                    AddSpanCells(oSheet, 1, intCol, 1, 2)
                    .Cells(1, intCol).Value = "D"
                    .Cells(1, intCol).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(1, intCol).VerticalAlignment = CellVerticalAlignment.Center

                    AddSpanCells(oSheet, 1, intCol + 2, 1, 2)
                    .Cells(1, intCol + 2).Value = "E"
                    .Cells(1, intCol + 2).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(1, intCol + 2).VerticalAlignment = CellVerticalAlignment.Center

                    AddSpanCells(oSheet, 1, intCol + 4, 1, 2)
                    .Cells(1, intCol + 4).Value = "N"
                    .Cells(1, intCol + 4).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(1, intCol + 4).VerticalAlignment = CellVerticalAlignment.Center

                    ' Only each shift's check column becomes a checkbox, and the nurse row in that
                    ' column is switched back to text so the name can be shown there.
                    .Cells(2, intCol, .RowCount, intCol).CellType = New CheckBoxCellType
                    .Cells(.RowCount - 1, intCol).CellType = New TextCellType
                    .Cells(2, intCol + 1, .RowCount, intCol + 1).CellType = New TextCellType
                    .Cells(2, intCol + 2, .RowCount, intCol + 2).CellType = New TextCellType
                    .Cells(2, intCol + 3, .RowCount, intCol + 3).CellType = New TextCellType
                    .Cells(2, intCol + 4, .RowCount, intCol + 4).CellType = New TextCellType
                    .Cells(2, intCol + 5, .RowCount, intCol + 5).CellType = New TextCellType

                    .Columns(intCol).Width = 2.3F
                    .Columns(intCol + 1).Width = 4.5F
                    .Columns(intCol + 2).Width = 2.3F
                    .Columns(intCol + 3).Width = 4.5F
                    .Columns(intCol + 4).Width = 2.3F
                    .Columns(intCol + 5).Width = 4.5F

                    sPreYmd = Trim(ntpYmd)
                End If

                ' Shift codes are matched in upper case; a row with any other shift is skipped but
                ' has still opened its date block.
                Select Case UCase(nShift)
                    Case "D"
                        Call ntpDataLoad(AutoNo, ntpYmd, nShift, intCol)
                        .Cells(.RowCount - 1, intCol).Value = strNurse
                    Case "E"
                        Call ntpDataLoad(AutoNo, ntpYmd, nShift, intCol + 2)
                        .Cells(.RowCount - 1, intCol + 2).Value = strNurse
                    Case "N"
                        Call ntpDataLoad(AutoNo, ntpYmd, nShift, intCol + 4)
                        .Cells(.RowCount - 1, intCol + 4).Value = strNurse
                End Select

            Next i

            ' Cuts the column count to the end of the last block, dropping any columns beyond it.
            .ColumnCount = intCol + 6
            .RowHeader.Cells(.RowCount - 1, 0).Value = "간호사"
            .RowHeader.Cells(.RowCount - 1, 1).Value = "Sign"

            ' Drops trailing rows with no data, e.g. with data last in row 9 the sheet keeps 10
            ' rows.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

        End With

        oSheet = Nothing
        dt = Nothing

    End Sub

    Private Function ntpHeadingDisplay() As Boolean
        Dim rtnVal As Boolean
        Dim sSql As String
        Dim dt As DataTable
        Dim i As Integer
        Dim j As Integer
        Dim ntpCode As String
        Dim ntpcDup As Integer
        Dim sDiv As String
        Dim sDivName As String
        Dim Myung As String
        Dim iCount As Integer
        Dim nDiv As String = ""


        sSql = " SELECT ntpc_section, ntpc_sectionname, ntpc_dup, ntpc_code, ntpc_myung, ntpc_count FROM ntpcode "
        sSql = sSql & " ORDER BY ntpc_section ASC, ntpc_dup ASC "
        dt = My_SELECT(myCon, sSql, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            rtnVal = False
            Return rtnVal
        End If

        rtnVal = True

        ' Starts at 1 and is incremented before use, so the first code lands on row 2, under the
        ' two heading rows.
        j = 1

        With sprWardNtp.ActiveSheet
            ' One row per code plus the date row, the shift row and the nurse row at the end.
            .RowCount = dt.Rows.Count + 3

            .RowHeader.Columns(0).Width = 50.0F
            .RowHeader.Columns(1).Width = 50.0F
            .RowHeader.Columns(2).Width = 50.0F
            .RowHeader.Columns(3).Width = 50.0F
            .RowHeader.Columns(4).Width = 50.0F

            .RowHeader.Cells(0, 0).ColumnSpan = 5
            .RowHeader.Cells(0, 0).Value = "년    월    일"
            .RowHeader.Cells(1, 0).ColumnSpan = 5
            .RowHeader.Cells(1, 0).Value = "시  행  구  분"

            For i = 0 To dt.Rows.Count - 1
                sDiv = Trim(dt.Rows(i)("ntpc_section") & "")
                ntpcDup = CInt(dt.Rows(i)("ntpc_dup"))
                sDivName = Trim(dt.Rows(i)("ntpc_sectionname") & "")
                ntpCode = Trim(dt.Rows(i)("ntpc_code") & "")
                Myung = Trim(dt.Rows(i)("ntpc_myung") & "")
                iCount = CInt(dt.Rows(i)("ntpc_count"))

                j += 1

                ' The section label is written only on the first code of each section and spans
                ' that row's ntpc_count rows; this relies on the query ordering by section so a
                ' section's codes are contiguous.
                If Trim(nDiv) <> Trim(sDiv) Then
                    .RowHeader.Cells(j, 0).ColumnSpan = 2
                    .RowHeader.Cells(j, 0).RowSpan = iCount
                    .RowHeader.Cells(j, 0).Value = Trim(sDivName)
                    nDiv = Trim(sDiv)
                End If

                .RowHeader.Cells(j, 2).ColumnSpan = 3
                .RowHeader.Cells(j, 2).Value = Trim(Myung)
            Next i

            ' Sizes the two column-header rows' columns to their content after the headings are
            ' filled.
            .ColumnHeader.Columns(0).Width = .ColumnHeader.Columns(0).GetPreferredWidth()
            .ColumnHeader.Columns(1).Width = .ColumnHeader.Columns(1).GetPreferredWidth()
        End With

        dt = Nothing

        Return rtnVal
    End Function

    ''' <summary>
    ''' Col is the shift's check column and Col+1 its time column; ntpAuto links the ntps rows to
    ''' one ntp entry.
    ''' </summary>
    Private Sub ntpDataLoad(ByVal ntpAuto As Double, ByVal Ymd As String, ByVal nShift As String, ByVal Col As Long)
        Dim sSql As String
        Dim dt As DataTable
        Dim i As Integer
        Dim nDup As Integer
        Dim sChk As String
        Dim sTime As String
        Dim iRow As Integer


        sSql = " SELECT ntps_dup, ntps_check, ntps_time FROM ntps "
        sSql = sSql & " WHERE ntps_ntpauto = " & ntpAuto & " "
        sSql = sSql & " AND ntps_shift = '" & MySqlHelper.EscapeString(nShift & "") & "' "
        sSql = sSql & " ORDER BY ntps_dup ASC "
        dt = My_SELECT(myCon, sSql, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With sprWardNtp.ActiveSheet

            For i = 0 To dt.Rows.Count - 1
                nDup = CInt(dt.Rows(i)("ntps_dup"))
                sChk = Trim(dt.Rows(i)("ntps_check") & "")
                sTime = Trim(dt.Rows(i)("ntps_time") & "")

                ' A dup lands on its heading row only when ntps_dup equals the code's zero-based
                ' position in ntpHeadingDisplay's section-then-dup ordering, e.g. dup 0 goes to
                ' row 2.
                iRow = nDup + 2

                ' A check of "1" ticks the box and formats the time, so a numeric 930 shows as
                ' 09:30; any other value blanks the time and leaves the box as it was.
                If Trim(sChk) = "1" Then
                    .Cells(iRow, CInt(Col)).Value = CheckState.Checked
                    .Cells(iRow, CInt(Col + 1)).Value = Format(myVal(sTime), "00:00")
                Else
                    .Cells(iRow, CInt(Col + 1)).Value = ""
                End If
            Next i

            ' Reapplies text type to the nurse row across every column after each shift is filled,
            ' so that row never shows checkboxes.
            .Cells(.RowCount - 1, 0, .RowCount, .ColumnCount).CellType = New TextCellType

        End With

        dt = Nothing

    End Sub
End Class
