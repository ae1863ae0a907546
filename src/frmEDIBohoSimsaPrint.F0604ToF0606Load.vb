' Loads rows from the f0604, f0605 and f0606 tables into the sheets of the FarPoint Spread control
' sprF, filtered by the sChasu and acNumber pair. Each loader clears its sheet, builds a SELECT
' with the two values escaped into string literals, and runs it through My_SELECT on myCon. An
' empty result returns False before any progress bar is shown. Otherwise BarShow opens the
' progress bar, BarValue advances it once per record, and BarDispose closes it before returning
' True. F0604Load fills sheet 2, while F0605Load and F0606Load share sheet 1 after calling
' sprReSet with their table name, so whichever runs last owns that sheet.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon
Imports cspModels
Imports cspModComSpread.modComSpread
Partial Public Class frmEDIBohoSimsaPrint
     Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Each f0604 record becomes a pair of sheet rows: a blue "청구" row followed by a red "심결" row.
    ''' Three records therefore produce six rows, indexes 0 to 5, and intRow always points to the
    ''' next free row.
    ''' </summary>
    Private Function F0604Load(ByVal sChasu As String, ByVal acNumber As String) As Boolean

        Dim RowData As DataTable
        Dim strSql As String
        Dim j, nCount2 As Long
        Dim intRow As Long
        Dim sMcnum, sChilyun As String

        ' Switches to sheet 2 and clears its cells, then drops RowCount to 0 so the loop can grow
        ' the sheet one row at a time.
        sprF.ActiveSheetIndex = 2
    With sprF.Sheets(2)
      .ClearRange(0, 0, .RowCount, .ColumnCount, True)
      .RowCount = 0
    End With

      strSql = " SELECT * FROM f0604 "
        ' Each value is placed inside a quoted literal after backslashes are doubled and then
        ' single quotes are doubled, so a\b'c becomes a\\b''c.
        strSql &= vbCrLf & " WHERE f0604_schasu = '" & Replace(Replace(sChasu, "\", "\\"), "'", "''") & "' "
        strSql &= vbCrLf & " AND f0604_jupnum = '" & Replace(Replace(acNumber, "\", "\\"), "'", "''") & "' "
        ' This ordering decides the order in which row pairs appear on the sheet.
        strSql &= vbCrLf & " ORDER BY f0604_mcnum ASC, f0604_chilyun ASC, f0604_cnum ASC "

        RowData = My_SELECT(myCon, strSql, "")

        ' On no match the sheet stays empty with RowCount 0, and no progress bar was opened, so
        ' none needs disposing.
        If RowData.Rows.Count = 0 Then
            RowData = Nothing
            F0604Load = False
            Exit Function
        End If

        Call BarShow(sprF, "")
        nCount2 = RowData.Rows.Count

        j = 0
        intRow = 0

        Dim sprSheet As SheetView = sprF.Sheets(2)

        For Each row As DataRow In RowData.Rows

            j = j + 1
            sMcnum = Trim(row.Item("f0604_mcnum") & "")
            sChilyun = Trim(row.Item("f0604_chilyun") & "")

            ' The sheet was reset to 0 rows, so RowCount must be raised before each row is
            ' written.
            sprSheet.RowCount = intRow + 1
            ' The first row of a pair carries acNumber and sChasu in columns 0 and 1; the second
            ' row puts f0604_mcnum and f0604_chilyun in those same columns instead.
            sprSheet.Cells(intRow, 0).Value = acNumber
            sprSheet.Cells(intRow, 1).Value = sChasu
            sprSheet.Cells(intRow, 2).Value = "청구"
            sprSheet.Cells(intRow, 2).ForeColor = Color.Blue

            ' "#,###" adds group separators and prints zero as an empty string, so 1234567 shows
            ' as "1,234,567" and 0 shows as blank.
            sprSheet.Cells(intRow, 3).Value = Format(Val(row.Item("f0604_cgunsusogae")), "#,###")
            sprSheet.Cells(intRow, 4).Value = Format(Val(row.Item("f0604_cchongSogae")), "#,###")
            sprSheet.Cells(intRow, 5).Value = Format(Val(row.Item("f0604_cbonsogae")), "#,###")
            sprSheet.Cells(intRow, 6).Value = Format(Val(row.Item("f0604_cjangkumak")), "#,###")
            sprSheet.Cells(intRow, 7).Value = Format(Val(row.Item("f0604_cbohosogae")), "#,###")
            sprSheet.Cells(intRow, 8).Value = Format(Val(row.Item("f0604_csangkumak")), "#,###")
            sprSheet.Cells(intRow, 9).Value = Format(Val(row.Item("f0604_cchong")), "#,###")
            sprSheet.Cells(intRow, 10).Value = Format(Val(row.Item("f0604_cbchung")), "#,###")
            sprSheet.Cells(intRow, 11).Value = Format(Val(row.Item("f0604_cdrugmargin")), "#,###")
            sprSheet.Cells(intRow, 12).Value = Format(Val(row.Item("f0604_cschong")), "#,###")
            sprSheet.Cells(intRow, 13).Value = Format(Val(row.Item("f0604_cachongkumak")), "#,###")
            sprSheet.Cells(intRow, 14).Value = Format(Val(row.Item("f0604_jgunsu")), "#,###")
            sprSheet.Cells(intRow, 15).Value = Format(Val(row.Item("f0604_jchongsogae")), "#,###")
            sprSheet.Cells(intRow, 16).Value = Format(Val(row.Item("f0604_ggunsu")), "#,###")
            sprSheet.Cells(intRow, 17).Value = Format(Val(row.Item("f0604_gjosogae")), "#,###")
            sprSheet.Cells(intRow, 18).Value = Format(Val(row.Item("f0604_jdrugmargin")), "#,###")
            sprSheet.Cells(intRow, 19).Value = Format(Val(row.Item("f0604_sbhbonminus")), "#,###")
            sprSheet.Cells(intRow, 20).Value = Format(Val(row.Item("f0604_cbhbonkumak")), "#,###")
            sprSheet.Cells(intRow, 21).Value = Format(Val(row.Item("f0604_pbonminus")), "#,###")
            sprSheet.Cells(intRow, 22).Value = Format(Val(row.Item("f0604_cpchongkumak")), "#,###")
            sprSheet.Cells(intRow, 23).Value = Format(Val(row.Item("f0604_cpbonkumak")), "#,###")
            sprSheet.Cells(intRow, 24).Value = Format(Val(row.Item("f0604_cpchungkumak")), "#,###")
            sprSheet.Cells(intRow, 25).Value = Format(Val(row.Item("f0604_cpbchungkumak")), "#,###")

            ' Column 27 shows the amount only when it is positive; zero or a negative value
            ' becomes a single space.
            sprSheet.Cells(intRow, 27).Value = If(
                                                Val(row.Item("f0604_sbonminus")) > 0,
                                                  Format(Val(row.Item("f0604_sbonminus")), "#,###"),
                                                  Space(1))
            ' Moves on to the second row of the pair.
            intRow = intRow + 1

            sprSheet.RowCount = intRow + 1
            sprSheet.Cells(intRow, 0).Value = sMcnum
            sprSheet.Cells(intRow, 1).Value = sChilyun
            sprSheet.Cells(intRow, 2).Value = "심결"
            sprSheet.Cells(intRow, 2).ForeColor = Color.Red

            sprSheet.Cells(intRow, 3).Value = Format(Val(row.Item("f0604_sgunsusogae")), "#,###")
            sprSheet.Cells(intRow, 4).Value = Format(Val(row.Item("f0604_schongsogae")), "#,###")
            sprSheet.Cells(intRow, 5).Value = Format(Val(row.Item("f0604_sbonsogae")), "#,###")
            sprSheet.Cells(intRow, 6).Value = Format(Val(row.Item("f0604_sjangkumak")), "#,###")
            sprSheet.Cells(intRow, 7).Value = Format(Val(row.Item("f0604_sbohosogae")), "#,###")
            sprSheet.Cells(intRow, 8).Value = Format(Val(row.Item("f0604_ssangkumak")), "#,###")
            sprSheet.Cells(intRow, 9).Value = Format(Val(row.Item("f0604_schong")), "#,###")
            sprSheet.Cells(intRow, 10).Value = Format(Val(row.Item("f0604_sbchung")), "#,###")
            sprSheet.Cells(intRow, 11).Value = Format(Val(row.Item("f0604_sdrugmargin")), "#,###")
            sprSheet.Cells(intRow, 12).Value = Format(Val(row.Item("f0604_sschong")), "#,###")
            sprSheet.Cells(intRow, 13).Value = Format(Val(row.Item("f0604_sachongkumak")), "#,###")
            sprSheet.Cells(intRow, 14).Value = Format(Val(row.Item("f0604_sbonhwankumak")), "#,###")
            sprSheet.Cells(intRow, 15).Value = Format(Val(row.Item("f0604_sbonaddkumak")), "#,###")
            sprSheet.Cells(intRow, 16).Value = Format(Val(row.Item("f0604_ssutakkumak")), "#,###")
            sprSheet.Cells(intRow, 17).Value = Format(Val(row.Item("f0604_ssimsakumak")), "#,###")
            sprSheet.Cells(intRow, 18).Value = Format(Val(row.Item("f0604_ssbchung")), "#,###")
            sprSheet.Cells(intRow, 19).Value = Format(Val(row.Item("f0604_sbhbonadd")), "#,###")
            sprSheet.Cells(intRow, 20).Value = Format(Val(row.Item("f0604_sbhbonkumak")), "#,###")
            sprSheet.Cells(intRow, 21).Value = Format(Val(row.Item("f0604_pbonadd")), "#,###")
            sprSheet.Cells(intRow, 22).Value = Format(Val(row.Item("f0604_spchongkumak")), "#,###")
            sprSheet.Cells(intRow, 23).Value = Format(Val(row.Item("f0604_spbonkumak")), "#,###")
            sprSheet.Cells(intRow, 24).Value = Format(Val(row.Item("f0604_spchungkumak")), "#,###")
            sprSheet.Cells(intRow, 25).Value = Format(Val(row.Item("f0604_spbchungkumak")), "#,###")

            ' Column 26 is written only on the "심결" row; the "청구" row leaves it empty.
            sprSheet.Cells(intRow, 26).Value = Format(Val(row.Item("f0604_sdaebulkumak")), "#,###")

            sprSheet.Cells(intRow, 27).Value = If(
                                                Val(row.Item("f0604_sbonadd")) > 0,
                                                 Format(Val(row.Item("f0604_sbonadd")), "#,###"),
                                                 Space(1))
            ' BorderSet applies a blue border style across every column of the pair's second row,
            ' which visually closes each record's pair.
            Call BorderSet(sprF.Sheets(2), intRow, 0, intRow, sprSheet.ColumnCount - 1, New FarPoint.Win.ComplexBorderSide(CType(12, FarPoint.Win.ComplexBorderSideStyle), Color.Blue), False, False, False, True)

            intRow = intRow + 1

            ' Progress is reported per record, with j running from 1 to nCount2, not per sheet
            ' row.
            Call BarValue(j, nCount2, "")
        Next

        sprSheet = Nothing
      RowData = Nothing
      Call BarDispose()
      F0604Load = True

  End Function

    ''' <summary>
    ''' Writes one sheet row per f0605 record. Columns 0 to 2 are written only when the grouping key
    ''' changes, so later rows in the same group leave them blank on the cleared sheet.
    ''' </summary>
    Private Function F0605Load(ByVal sChasu As String, ByVal acNumber As String) As Boolean
        Dim RowData As DataTable
        Dim strSql As String
        Dim j, nCount2 As Long
        Dim nRow As Integer
        Dim sMcnum As String = ""
        Dim sChilyun As String = ""
        Dim sCnum As String = ""
        Dim sMilyun As String = ""
        Dim sJulnum As String = ""
        Dim strF0605 As String = ""
        Dim strCurF0605 As String = ""


        sprF.ActiveSheetIndex = 1

    ' Only the cell contents are cleared here; the row count is set afterwards from the query
    ' result.
    With sprF.Sheets(1)
      .ClearRange(0, 0, .RowCount, .ColumnCount, True)
    End With

    Call sprReSet("f0605")

    strSql = " SELECT * FROM f0605 "
    strSql = strSql & vbCrLf & " WHERE f0605_schasu = '" & Replace(Replace(sChasu, "\", "\\"), "'", "''") & "' "
    strSql = strSql & vbCrLf & " AND f0605_jupnum = '" & Replace(Replace(acNumber, "\", "\\"), "'", "''") & "' "
    ' Sorting by the key fields keeps each group's rows adjacent. Without this order, the
    ' key-change check would repeat the group columns.
    strSql = strSql & vbCrLf & " ORDER BY f0605_mcnum ASC, f0605_chilyun ASC, f0605_cnum ASC, f0605_milyun ASC, f0605_julnum ASC "

    RowData = My_SELECT(myCon, strSql, "")

    If RowData.Rows.Count = 0 Then
      RowData = Nothing
      F0605Load = False
      Exit Function
    End If

    Call BarShow(sprF, "")
    nCount2 = RowData.Rows.Count

    j = 0
        nRow = 0
        With sprF.Sheets(1)

            ' One record maps to one row, so the sheet is sized once to the record count.
            .RowCount = nCount2
            For Each row As DataRow In RowData.Rows

                j = j + 1
                sMcnum = Trim(row.Item("f0605_mcnum") & "")
                sChilyun = Trim(row.Item("f0605_chilyun") & "")
                sCnum = Trim(row.Item("f0605_cnum") & "")
                sMilyun = Trim(row.Item("f0605_milyun") & "")
                sJulnum = row.Item("f0605_julnum")
                ' The key joins sChasu, acNumber, mcnum, chilyun, cnum and milyun. The first
                ' record's key differs from the starting empty string, so its columns 0 to 2 are
                ' filled; a following record with the same key fills only columns 3 to 7.
                strCurF0605 = sChasu & acNumber & sMcnum & sChilyun & sCnum & sMilyun

                ' Both sides are trimmed, so stray spaces around the joined values do not start a
                ' new group.
                If Trim(strF0605) <> Trim(strCurF0605) Then

                    .Cells(nRow, 0).Text = Trim(acNumber)
                    .Cells(nRow, 1).Text = Trim(sMcnum)
                    .Cells(nRow, 2).Text = Trim(sMilyun)

                    strF0605 = Trim(strCurF0605)
                End If

                .Cells(nRow, 3).Value = sJulnum
                .Cells(nRow, 4).Value = Trim(row.Item("f0605_sutakkiho") & "")
                .Cells(nRow, 5).Value = Format(Val(row.Item("f0605_sutakkumak")), "#,###")
                .Cells(nRow, 6).Value = Trim(row.Item("f0605_chcode") & "")
                ' An empty or whitespace-only note is written as a single space.
                .Cells(nRow, 7).Value = If(
                        Trim(row.Item("f0605_bigo") & "") <> "",
                        Trim(row.Item("f0605_bigo") & ""),
                        Space(1))

                ' Row height is set 10% above the height the content needs, so a preferred height
                ' of 20 becomes 22.
                .Rows(nRow).Height = .GetPreferredRowHeight(nRow) * 1.1

                ' The progress bar advances before nRow moves to the next row.
                Call BarValue(j, nCount2, "")
                nRow = nRow + 1
            Next
        End With

        RowData = Nothing
        Call BarDispose()

        F0605Load = True

    End Function





    ''' <summary>
    ''' Follows the same pattern as F0605Load, but also adds f0606_gyobu to the grouping key.
    ''' Columns 0 to 3 are written only on a key change, and rows are sorted by gyobu before julnum
    ''' so that each group stays contiguous.
    ''' </summary>
    Private Function F0606Load(ByVal sChasu As String, ByVal acNumber As String) As Boolean
        Dim RowData As DataTable
        Dim strSql As String
        Dim j, nCount2 As Long
        Dim nRow As Integer
        Dim sMcnum As String = ""
        Dim sChilyun As String = ""
        Dim sCnum As String = ""
        Dim sMilyun As String = ""
        Dim sGyobu As String = ""
        Dim strF0606 As String = ""
        Dim strCurF0606 As String = ""

        sprF.ActiveSheetIndex = 1

    With sprF.Sheets(1)
      .ClearRange(0, 0, .RowCount, .ColumnCount, True)
    End With

    ' Resets sheet 1 for the f0606 data, replacing whatever F0605Load left on the same sheet.
    Call sprReSet("f0606")

    strSql = " SELECT * FROM f0606 "
    strSql = strSql & vbCrLf & " WHERE f0606_schasu = '" & Replace(Replace(sChasu, "\", "\\"), "'", "''") & "' "
    strSql = strSql & vbCrLf & " AND f0606_jupnum = '" & Replace(Replace(acNumber, "\", "\\"), "'", "''") & "' "
    strSql = strSql & vbCrLf & " ORDER BY f0606_mcnum ASC, f0606_chilyun ASC, f0606_cnum ASC, f0606_milyun ASC, f0606_gyobu, f0606_julnum ASC "

    RowData = My_SELECT(myCon, strSql, "")

    If RowData.Rows.Count = 0 Then
      RowData = Nothing
      F0606Load = False
      Exit Function
    End If

    Call BarShow(sprF, "")
    nCount2 = RowData.Rows.Count

    j = 0
        nRow = 0

    With sprF.Sheets(1)
      .RowCount = nCount2
          For Each row As DataRow In RowData.Rows
            j = j + 1
            sMcnum = Trim(row.Item("f0606_mcnum") & "")
            sChilyun = Trim(row.Item("f0606_chilyun") & "")
            sCnum = Trim(row.Item("f0606_cnum") & "")
            sMilyun = Trim(row.Item("f0606_milyun") & "")
            sGyobu = Trim(row.Item("f0606_gyobu") & "")
            ' Concatenates the grouping fields without separators, then compares the result with
            ' the previous key to decide whether the group columns are written.
            strCurF0606 = sChasu & acNumber & sMcnum & sChilyun & sCnum & sMilyun & sGyobu


            If Trim(strF0606) <> Trim(strCurF0606) Then
                .Cells(nRow, 0).Value = Trim(acNumber)
                .Cells(nRow, 1).Value = sMcnum
                .Cells(nRow, 2).Value = sMilyun
                .Cells(nRow, 3).Value = sGyobu

                strF0606 = Trim(strCurF0606)
            End If

            .Cells(nRow, 4).Value = row.Item("f0606_julnum")
            .Cells(nRow, 5).Value = Trim(row.Item("f0606_sayu") & "")
            ' Column 6 receives the text that SayuNameSeek returns for the sayu code written in
            ' column 5.
            .Cells(nRow, 6).Value = SayuNameSeek("0", Trim(row.Item("f0606_sayu") & ""), "", "", False)
            ' A zero or non-numeric count prints as blank because of the "#,###" format.
            .Cells(nRow, 7).Value = Format(Val(row.Item("f0606_johaesu")), "#,###")
            .Cells(nRow, 8).Value = If(
                        Trim(row.Item("f0606_bigo") & "") <> "",
                        Trim(row.Item("f0606_bigo") & ""),
                        Space(1))

            ' Adds the same 10% height margin as F0605Load, based on this row's content.
            .Rows(nRow).Height = .GetPreferredRowHeight(nRow) * 1.1

            Call BarValue(j, nCount2, "")
            nRow = nRow + 1
          Next
        End With

        ' BarDispose is reached only on the non-empty path, matching the BarShow call above.
        RowData = Nothing
        Call BarDispose()

        F0606Load = True


  End Function

End Class
