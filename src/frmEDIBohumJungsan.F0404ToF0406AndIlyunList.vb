' Loads the f0404, f0405 and f0406 detail tables and the f0403 list for one settlement key into
' the form's spread grids, and handles clicks on those grids. IlyunListLoad fills sprList with one
' row per f0403 record and repeats the five key values as trailing columns. Double-clicking a row
' reads those columns back and calls the display methods, which each query by the same seven-part
' key and write into their own sheet of sprF040. Every query is built by string concatenation,
' with each value passed through SqlText first. The tab strip picks sprF040's sheet by index, so
' tab order must follow sheet order: 0 for f0404, 1 for f0406, 2 for f0405.
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIBohumJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Prepares a value for placement inside a single-quoted SQL literal. Appending "" turns
    ''' Nothing into an empty string. Backslashes are doubled first and quotes second, so a'b\c
    ''' becomes a''b\\c.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Shows the f0404 rows matching all seven key parts on sheet 0 of sprF040, one grid row per
    ''' record, ordered by f0404_julno.
    ''' </summary>
    Private Sub F0404Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal YeonNO As String, ByVal jIlyun As String, ByVal mIlyun As String)
        Dim myDt As DataTable

        Dim sSql As String = " SELECT * FROM f0404 "
        sSql = sSql + ControlChars.CrLf + " WHERE f0404_jchasu = '" & SqlText(jChasu) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0404_tymd = '" & SqlText(Tymd) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0404_jupsuno = '" & SqlText(jupsuNO) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0404_chilyun = '" & SqlText(Chilyun) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0404_yeonno = '" & SqlText(YeonNO) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0404_jilyun = '" & SqlText(jIlyun) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0404_milyun = '" & SqlText(mIlyun) & "' "
        sSql = sSql + ControlChars.CrLf + " ORDER BY f0404_julno ASC "

        ' The whole result is read before the grid is touched. The check below decides whether the
        ' sheet is written at all.
        myDt = modCommon.My_SELECT(modCommon.myCon, sSql, "")

        ' With no matching rows the sheet is left as it was. The double-click handler calls nClear
        ' before this, so any reset of the grid happens there.
        If myDt.Rows.Count = 0 Then
            myDt = Nothing
            Exit Sub
        End If


        Dim julno, ssayu, ssebusayu, sgasan, sycode As String
        Dim sdanga As Double
        Dim silto, shtoyak As Single
        Dim schongto As Long
        Dim sjokumak, simsakumak As Double

        Dim jsayu, jsebusayu, jycode As String
        Dim jdanga, jjokumak, jungsankumak As Double
        Dim jilto, jhtoyak As Single
        Dim jchongto As Long

        Dim bigo As String

        Dim mdanga, sMdrug, sJdrug As Double
        Dim jmdanga, jIdrug, jjdrug As Double

        Dim myCount As Integer

        With sprF040.Sheets(0)
            ' Sizes the sheet to the result first, so the loop can address rows 0 to Count-1 by
            ' myCount without adding rows.
            .RowCount = myDt.Rows.Count

            myCount = 0
            For Each myRow As DataRow In myDt.Rows
                julno = Trim(myRow.Item("f0404_julno") & "")
                ssayu = Trim(myRow.Item("f0404_ssayu") & "")
                ssebusayu = Trim(myRow.Item("f0404_ssebusayu") & "")
                sgasan = Trim(myRow.Item("f0404_sgasan") & "")
                sycode = Trim(myRow.Item("f0404_sycode") & "")
                ' Numeric columns are converted straight from the DataRow without the & "" guard
                ' used for text. A DBNull in any of them makes the conversion throw, so these
                ' columns must hold values for every matching row.
                sdanga = myRow.Item("f0404_sdanga")
                silto = myRow.Item("f0404_silto")
                schongto = myRow.Item("f0404_schongto")
                shtoyak = myRow.Item("f0404_shtoyak")
                sjokumak = myRow.Item("f0404_sjokumak")
                simsakumak = myRow.Item("f0404_simsakumak")
                jsayu = Trim(myRow.Item("f0404_jsayu") & "")
                jsebusayu = Trim(myRow.Item("f0404_jsebusayu") & "")
                jycode = Trim(myRow.Item("f0404_jycode") & "")
                jdanga = myRow.Item("f0404_jdanga")
                jilto = myRow.Item("f0404_jilto")
                jchongto = myRow.Item("f0404_jchongto")
                jhtoyak = myRow.Item("f0404_jhtoyak")
                jjokumak = myRow.Item("f0404_jjokumak")
                jungsankumak = myRow.Item("f0404_jungsankumak")
                bigo = Trim(myRow.Item("f0404_bigo") & "")

                '2021 11/2차 의약품 마진율 관리
                mdanga = myRow.Item("f0404_smdanga")
                sMdrug = myRow.Item("f0404_sdrugmargin")
                sJdrug = myRow.Item("f0404_sjdrugmargin")

                jmdanga = myRow.Item("f0404_jmdanga")
                jIdrug = myRow.Item("f0404_jidrugmargin")
                jjdrug = myRow.Item("f0404_jjdrugmargin")

                ' Column layout: 0 to 13 hold the s-prefixed values, including the three margin
                ' fields in 11 to 13. Columns 14 to 24 hold the j-prefixed values, and 25 holds
                ' bigo.
                .Cells(myCount, 0).Text = Trim(julno)
                .Cells(myCount, 1).Text = Trim(ssayu)
                .Cells(myCount, 2).Text = Trim(ssebusayu)
                .Cells(myCount, 3).Text = Trim(sgasan)
                .Cells(myCount, 4).Text = Trim(sycode)
                ' "#,##0.00##" keeps two to four decimals. For example, 1234.5 shows as 1,234.50
                ' and 1.23456 shows as 1.2346.
                .Cells(myCount, 5).Text = Format(sdanga, "#,##0.00##")
                .Cells(myCount, 6).Text = Format(silto, "#,##0.00")
                .Cells(myCount, 7).Text = Format(schongto, "##0")
                .Cells(myCount, 8).Text = Format(shtoyak, "#,##0.00")
                ' "#,###" has no 0 placeholder, so a zero amount shows as an empty cell and
                ' 1234567 shows as 1,234,567.
                .Cells(myCount, 9).Text = Format(sjokumak, "#,###")
                .Cells(myCount, 10).Text = Format(simsakumak, "#,###")
                .Cells(myCount, 11).Text = Format(mdanga, "#,###")
                .Cells(myCount, 12).Text = Format(sMdrug, "#,###")
                .Cells(myCount, 13).Text = Format(sJdrug, "#,###")
                .Cells(myCount, 14).Text = Trim(jsayu)
                .Cells(myCount, 15).Text = Trim(jsebusayu)
                .Cells(myCount, 16).Text = Format(jdanga, "#,##0.00##")
                .Cells(myCount, 17).Text = Format(jilto, "#,##0.00")
                .Cells(myCount, 18).Text = Format(jchongto, "##0")
                .Cells(myCount, 19).Text = Format(jhtoyak, "#,##0.00")
                .Cells(myCount, 20).Text = Format(jjokumak, "#,###")
                .Cells(myCount, 21).Text = Format(jungsankumak, "#,###")
                .Cells(myCount, 22).Text = Format(jmdanga, "#,###")
                .Cells(myCount, 23).Text = Format(jIdrug, "#,###")
                .Cells(myCount, 24).Text = Format(jjdrug, "#,###")
                .Cells(myCount, 25).Text = Trim(bigo)
                ' Adds 10 percent to the preferred height of each row, so a row the grid measures
                ' at 20 is set to 22.
                .Rows(myCount).Height = .GetPreferredRowHeight(myCount) * 1.1
                myCount = myCount + 1

            Next
        End With

        myDt = Nothing
    End Sub

    ''' <summary>
    ''' Shows the f0405 rows for the seven-part key on sheet 2 of sprF040 by binding the query
    ''' result directly. The select list sets both the columns and their order.
    ''' </summary>
    Private Sub F0405Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal YeonNO As String, ByVal jIlyun As String, ByVal mIlyun As String)
        Dim myDt As DataTable
        Dim sSql As String
        ' The amount is formatted with zero decimals inside the query, so the sheet receives it as
        ' text rather than as a number.
        sSql = " SELECT f0405_julno, f0405_sutakkiho, format( f0405_sutakkumak, 0), f0405_jcode,  f0405_bigo FROM f0405 "
        sSql = sSql + ControlChars.CrLf + " WHERE f0405_jchasu = '" & SqlText(jChasu) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0405_tymd = '" & SqlText(Tymd) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0405_jupsuno = '" & SqlText(jupsuNO) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0405_chilyun = '" & SqlText(Chilyun) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0405_yeonno = '" & SqlText(YeonNO) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0405_jilyun = '" & SqlText(jIlyun) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0405_milyun = '" & SqlText(mIlyun) & "' "
        sSql = sSql + ControlChars.CrLf + " ORDER BY f0405_julno ASC "

        myDt = modCommon.My_SELECT(modCommon.myCon, sSql, "")

        If myDt.Rows.Count = 0 Then
            myDt = Nothing
            Exit Sub
        End If

        With sprF040.Sheets(2)
            ' Binding replaces the sheet's rows with the table's rows, so RowCount after this line
            ' equals the number of records.
            .DataSource = myDt

            ' Applies the same 10 percent height padding as the other sheets, one bound row at a
            ' time.
            For ix As Integer = 0 To .RowCount - 1
                .Rows(ix).Height = .GetPreferredRowHeight(ix) * 1.1
            Next
        End With

        myDt = Nothing
    End Sub

    ''' <summary>
    ''' Shows the f0406 rows for the seven-part key on sheet 1 of sprF040, one grid row per record,
    ''' ordered by f0406_julno. It follows the same fill pattern as F0404Display.
    ''' </summary>
    Private Sub F0406Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal YeonNO As String, ByVal jIlyun As String, ByVal mIlyun As String)
        Dim myDt As DataTable

        Dim sSql As String = " SELECT * FROM f0406 "
        sSql = sSql + ControlChars.CrLf + " WHERE f0406_jchasu = '" & SqlText(jChasu) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0406_tymd = '" & SqlText(Tymd) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0406_jupsuno = '" & SqlText(jupsuNO) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0406_chilyun = '" & SqlText(Chilyun) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0406_yeonno = '" & SqlText(YeonNO) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0406_jilyun = '" & SqlText(jIlyun) & "' "
        sSql = sSql + ControlChars.CrLf + " AND f0406_milyun = '" & SqlText(mIlyun) & "' "
        sSql = sSql + ControlChars.CrLf + " ORDER BY f0406_julno ASC "

        myDt = modCommon.My_SELECT(modCommon.myCon, sSql, "")

        If myDt.Rows.Count = 0 Then
            myDt = Nothing
            Exit Sub
        End If


        Dim julno, ssayu, shcode, sycode As String
        Dim sdanga As Double
        Dim silto, shtoyak As Single
        Dim schongto As Long
        Dim skumak As Double
        Dim jsayu, jhcode, jycode As String
        Dim jdanga As Double
        Dim jhtoyak, jilto As Single
        Dim jchongto As Long
        Dim jkumak As Double

        Dim bigo As String

        Dim myCount As Integer

        ' Sheet 1 belongs to f0406. Column layout: 0 to 8 hold the s-prefixed values, 9 to 16 hold
        ' the j-prefixed values, and 17 holds bigo.
        With sprF040.Sheets(1)
            .RowCount = myDt.Rows.Count

            myCount = 0
            For Each myRow As DataRow In myDt.Rows
                julno = Trim(myRow.Item("f0406_julno") & "")
                ssayu = Trim(myRow.Item("f0406_ssayu") & "")
                shcode = Trim(myRow.Item("f0406_shcode") & "")
                sycode = Trim(myRow.Item("f0406_sycode") & "")
                ' As in F0404Display, these numeric columns convert directly, so a DBNull in any
                ' of them throws.
                sdanga = myRow.Item("f0406_sdanga")
                shtoyak = myRow.Item("f0406_shtoyak")
                silto = myRow.Item("f0406_silto")
                schongto = myRow.Item("f0406_schongto")
                skumak = myRow.Item("f0406_skumak")
                jsayu = Trim(myRow.Item("f0406_jsayu") & "")
                jhcode = Trim(myRow.Item("f0406_jhcode") & "")
                jycode = Trim(myRow.Item("f0406_jycode") & "")
                jdanga = myRow.Item("f0406_jdanga")
                jhtoyak = myRow.Item("f0406_jhtoyak")
                jilto = myRow.Item("f0406_jilto")
                jchongto = myRow.Item("f0406_jchongto")
                jkumak = myRow.Item("f0406_jkumak")
                bigo = Trim(myRow.Item("f0406_bigo") & "")

                .Cells(myCount, 0).Text = Trim(julno)
                .Cells(myCount, 1).Text = Trim(ssayu)
                .Cells(myCount, 2).Text = Trim(shcode)
                .Cells(myCount, 3).Text = Trim(sycode)
                ' Unit prices here use "#,###", which drops decimals and blanks a zero price. This
                ' differs from the f0404 sheet, where prices keep two to four decimals.
                .Cells(myCount, 4).Text = Format(sdanga, "#,###")
                ' "#,##0.0###" keeps one to four decimals, so 2 shows as 2.0 and 0.12345 shows as
                ' 0.1235.
                .Cells(myCount, 5).Text = Format(shtoyak, "#,##0.0###")
                .Cells(myCount, 6).Text = Format(silto, "#,##0.0#")
                .Cells(myCount, 7).Text = Format(schongto, "#,###")
                .Cells(myCount, 8).Text = Format(skumak, "#,###")
                .Cells(myCount, 9).Text = Trim(jsayu)
                .Cells(myCount, 10).Text = Trim(jhcode)
                .Cells(myCount, 11).Text = Trim(jycode)
                .Cells(myCount, 12).Text = Format(jdanga, "#,###")
                .Cells(myCount, 13).Text = Format(jhtoyak, "#,##0.0###")
                .Cells(myCount, 14).Text = Format(jilto, "#,##0.0#")
                .Cells(myCount, 15).Text = Format(jchongto, "#,###")
                .Cells(myCount, 16).Text = Format(jkumak, "#,###")
                .Cells(myCount, 17).Text = Trim(bigo)
                .Rows(myCount).Height = .GetPreferredRowHeight(myCount) * 1.1
                myCount = myCount + 1

            Next
        End With

        myDt = Nothing
    End Sub

    ''' <summary>
    ''' Lists the f0403 records for a five-part key in sprList. Each row carries what the
    ''' double-click handler needs to load the detail sheets for that record.
    ''' </summary>
    Private Sub IlyunListLoad(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal YeonNO As String)
        Dim myDt As DataTable
        ' The CASE expressions turn stored codes into display labels. A code not listed here has
        ' no ELSE branch, so its column comes back NULL and shows as an empty cell.
        Dim SSQL As String = " SELECT case when f0403_gubun ='1' then '환급'"
        SSQL += ControlChars.CrLf + " when f0403_gubun = '2' then '환수'"
        SSQL += ControlChars.CrLf + " when f0403_gubun = '3' then '환수+환급' end gubun,"
        SSQL += ControlChars.CrLf + " case when f0403_hyungtae = '1' then '입원'"
        SSQL += ControlChars.CrLf + " when f0403_hyungtae = '2' then '외래'"
        SSQL += ControlChars.CrLf + " when f0403_hyungtae = '3' then '정신과입원'"
        SSQL += ControlChars.CrLf + " when f0403_hyungtae = '4' then '정신과외래'"
        SSQL += ControlChars.CrLf + " when f0403_hyungtae = '5' then '정신과낮병동'"
        SSQL += ControlChars.CrLf + " when f0403_hyungtae = '8' then '한방입원'"
        SSQL += ControlChars.CrLf + " when f0403_hyungtae = '9' then '한방외래'"
        SSQL += ControlChars.CrLf + " when f0403_hyungtae = 'A' then '장기요양' end hyungtae,"
        ' f0403_jilyun and f0403_milyun land in columns 2 and 3. sprList_CellDoubleClick reads
        ' those indices back as the last two key parts.
        SSQL += ControlChars.CrLf + "       f0403_jilyun, f0403_milyun, f0403_suname, "
        SSQL += ControlChars.CrLf + " case when  f0403_jy ='0' then '정액'  "
        SSQL += ControlChars.CrLf + " when  f0403_jy ='1' then '장기정액' "
        SSQL += ControlChars.CrLf + " when  f0403_jy ='2' then '장기행위' "
        SSQL += ControlChars.CrLf + " when  f0403_jy ='9' then '정율' end jy,  "
        ' Echoes the five key values as literal columns 6 to 10. Every row then holds its full
        ' key, and the double-click handler reads the key from the grid instead of from form
        ' state.
        SSQL += ControlChars.CrLf + "'" & SqlText(jChasu) & "',  '" & SqlText(Tymd) & "', '" & SqlText(jupsuNO) & "', '" & SqlText(Chilyun) & "', '" & SqlText(YeonNO) & "' "

        SSQL += ControlChars.CrLf + " FROM f0403 "
        SSQL = SSQL + ControlChars.CrLf + " WHERE f0403_jchasu = '" & SqlText(jChasu) & "' "
        SSQL = SSQL + ControlChars.CrLf + " AND f0403_tymd = '" & SqlText(Tymd) & "' "
        SSQL = SSQL + ControlChars.CrLf + " AND f0403_jupsuno = '" & SqlText(jupsuNO) & "' "
        SSQL = SSQL + ControlChars.CrLf + " AND f0403_chilyun = '" & SqlText(Chilyun) & "' "
        SSQL = SSQL + ControlChars.CrLf + " AND f0403_yeonno = '" & SqlText(YeonNO) & "' "
        ' Rows are grouped by gubun, then hyungtae, then jilyun and milyun. The order uses the raw
        ' codes, not the labels shown.
        SSQL = SSQL + ControlChars.CrLf + " ORDER BY f0403_gubun ASC, f0403_hyungtae ASC, f0403_jilyun ASC, f0403_milyun ASC "

        myDt = modCommon.My_SELECT(modCommon.myCon, SSQL, "")

        If myDt.Rows.Count = 0 Then
            myDt = Nothing
            Exit Sub
        End If

        With sprList.Sheets(0)
            .DataSource = myDt
        End With

        myDt = Nothing
    End Sub

    ''' <summary>
    ''' Loads the detail sheets for the sprList row that was double-clicked. It rebuilds the
    ''' seven-part key from columns 2, 3 and 6 to 10, which IlyunListLoad's select list lays out.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick

        ' A double-click on a header has no data row behind it. Single header clicks are handled
        ' by sprList_CellClick for sorting.
        If e.ColumnHeader = True Then Exit Sub

        Dim jChasu As String
        Dim Tymd As String
        Dim jupsuNO As String
        Dim Chilyun As String
        Dim YeonNO As String

        Dim jIlyun As String
        Dim mIlyun As String

        With sprList.Sheets(0)
            jIlyun = Trim(.Cells(e.Row, 2).Text)
            mIlyun = Trim(.Cells(e.Row, 3).Text)
            jChasu = Trim(.Cells(e.Row, 6).Text)
            ' Dashes are removed so a dashed date display matches the digits-only form used in the
            ' WHERE clauses. Unlike the other parts, this value is not trimmed.
            Tymd = Replace(.Cells(e.Row, 7).Text, "-", "")
            jupsuNO = Trim(.Cells(e.Row, 8).Text)
            Chilyun = Trim(.Cells(e.Row, 9).Text)
            YeonNO = Trim(.Cells(e.Row, 10).Text)

            ' A blank receipt number means the row carries no usable key, so nothing is cleared or
            ' reloaded. Otherwise nClear runs before all four display calls, and each display
            ' method fills only its own grid.
            If Trim(jupsuNO) <> "" Then
                Call nClear()
                Call F0403Display(jChasu, Tymd, jupsuNO, Chilyun, YeonNO, jIlyun, mIlyun)
                Call F0404Display(jChasu, Tymd, jupsuNO, Chilyun, YeonNO, jIlyun, mIlyun)
                Call F0405Display(jChasu, Tymd, jupsuNO, Chilyun, YeonNO, jIlyun, mIlyun)
                Call F0406Display(jChasu, Tymd, jupsuNO, Chilyun, YeonNO, jIlyun, mIlyun)
            End If
        End With
    End Sub

    Private Sub tabF040_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabF040.SelectedTabChanged

        ' Assumes tab index and sheet index line up one to one with sprF040's sheets.
        Me.sprF040.ActiveSheetIndex = tabF040.SelectedTabIndex

    End Sub

    Private Sub sprJungsanList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJungsanList.CellClick
    End Sub

    Private Sub dtpYm_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYm.KeyDown
        ' Pressing Enter in the month picker reloads the list through JupsuListLoad.
        If e.KeyCode = Keys.Enter Then
            Call JupsuListLoad()
        End If
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        ' A header click sorts sprList through the shared helper. Clicks on data cells are left to
        ' the double-click handler.
        If e.ColumnHeader Then
            Call modComSpread.SpreadSort(sprList, e)
        End If
    End Sub
End Class
