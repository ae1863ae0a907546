' Fills the second sheet of sprF with rows from table f0206 or f0205 that match the values in
' lblJupsuNum and lblSChasu. Each loader clears the sheet, calls sprReSet with its table name and
' runs a query with escaped values. It returns False when no rows come back. Otherwise it sizes
' the sheet to the result and writes one sheet row per data row, driving the progress bar through
' BarShow, BarValue and BarDispose. After the first row of a run sharing jupnum, mcnum, chilyun
' and milyun, the first four columns are left empty, so each group's key shows once.
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohumSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True once rows are loaded and False when the query finds none; in the False case the
    ''' sheet is already cleared and reset.
    ''' </summary>
    Private Function F0206Load() As Boolean
        Dim SQL As String
        Dim sdt As DataTable

        Dim lno As Integer

        ' These hold the previous row's four key values; starting empty makes the first row write
        ' its key unless all four of its values are empty or null.
        Dim rShno As String = ""
        Dim rMCNum As String = ""
        Dim RChilYun As String = ""
        Dim RMilYun As String = ""


        Dim mJupsu As String = ""
        Dim mChasu As String = ""

        mJupsu = CType(lblJupsuNum, TextBox).Text
        ' Only the chasu value is trimmed; the jupsu text is used exactly as typed.
        mChasu = Trim(CType(lblSChasu, TextBox).Text)


        sprF.ActiveSheetIndex = 1
        With sprF.Sheets(1)
            ' Clearing leftover data matters because key cells skipped below must stay empty
            ' rather than show a previous load.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With

        Call sprReSet("f0206")

        SQL = " SELECT * FROM f0206 "
        ' EscapeString escapes quote characters so the values stay inside the single-quoted
        ' literals.
        SQL += ControlChars.CrLf & " WHERE f0206_schasu = '" & MySqlHelper.EscapeString(mChasu) & "' "
        SQL += ControlChars.CrLf & " AND f0206_jupnum = '" & MySqlHelper.EscapeString(mJupsu) & "' "

        sdt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, SQL, "")


        ' Returning here happens before BarShow, so there is no progress bar to dispose.
        If sdt.Rows.Count = 0 Then
            sdt = Nothing
            Return False
        End If


        'PB--
        Call cspModCommon.modCommon.BarShow(sprF, "")

        Dim tCntB As Integer = sdt.Rows.Count
        Dim tCntN As Integer = 0

        lno = 0

        With sprF.Sheets(1)
            ' RowCount equals the result count and lno rises once per row, so every cell index
            ' stays in range.
            .RowCount = tCntB


            For Each dr As DataRow In sdt.Rows
                ' Appending "" turns DBNull into an empty string for comparison; rows keyed
                ' A/1/x/y, A/1/x/y, A/2/x/y write key columns on sheet rows 0 and 2 only.
                If rShno <> dr("f0206_jupnum") & "" Or RChilYun <> dr("f0206_chilyun") & "" _
                                               Or RMilYun <> dr("f0206_milyun") & "" Or rMCNum <> dr("f0206_mcnum") & "" Then
                    If IsDBNull(dr("f0206_jupnum")) = False Then .Cells(lno, 0).Value = dr("f0206_jupnum")
                    If IsDBNull(dr("f0206_mcnum")) = False Then .Cells(lno, 1).Value = dr("f0206_mcnum")
                    If IsDBNull(dr("f0206_chilyun")) = False Then .Cells(lno, 2).Value = dr("f0206_chilyun")
                    If IsDBNull(dr("f0206_milyun")) = False Then .Cells(lno, 3).Value = dr("f0206_milyun")
                End If

                If IsDBNull(dr("f0206_gyobu")) = False Then .Cells(lno, 4).Value = dr("f0206_gyobu")

                If IsDBNull(dr("f0206_julnum")) = False Then .Cells(lno, 5).Value = dr("f0206_julnum")
                If IsDBNull(dr("f0206_sayu")) = False Then
                    .Cells(lno, 6).Value = dr("f0206_sayu")
                    ' Column 7 shows the name SayuNameSeek returns for the code placed in column
                    ' 6.
                    .Cells(lno, 7).Value = modEDIResult.SayuNameSeek("0", CStr(dr("f0206_sayu")), "", "", False)
                End If

                If IsDBNull(dr("f0206_johaesu")) = False Then .Cells(lno, 8).Value = dr("f0206_johaesu")
                ' Blank or whitespace-only bigo becomes a single space.
                .Cells(lno, 9).Value = If(Trim(dr("f0206_bigo") & "") <> "", dr("f0206_bigo"), Space(1))
                ' Height is 10% above the preferred height, so 20 becomes 22.
                .Rows(lno).Height = .GetPreferredRowHeight(lno) * 1.1

                ' The keys are saved after writing so the next row compares against this one.
                rShno = dr("f0206_jupnum") & ""
                rMCNum = dr("f0206_mcnum") & ""
                RChilYun = dr("f0206_chilyun") & ""
                RMilYun = dr("f0206_milyun") & ""


                lno += 1
                tCntN += 1

                Call cspModCommon.modCommon.BarValue(tCntN, tCntB, "")
            Next

        End With

        sdt = Nothing

        Call cspModCommon.modCommon.BarDispose()
        Return True
    End Function


    ''' <summary>
    ''' Same flow as F0206Load on table f0205, with different detail columns and two of them
    ''' formatted as numbers.
    ''' </summary>
    Private Function F0205Load() As Boolean

        Dim SQL As String = ""
        Dim sdt As DataTable

        Dim lno As Integer

        Dim rShno As String = ""
        Dim rMCNum As String = ""
        Dim RChilYun As String = ""
        Dim RMilYun As String = ""


        Dim mJupsu As String = ""
        Dim mChasu As String = ""

        mJupsu = CType(lblJupsuNum, TextBox).Text
        mChasu = Trim(CType(lblSChasu, TextBox).Text)


        sprF.ActiveSheetIndex = 1
        With sprF.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With

        Call sprReSet("f0205")

        SQL = " SELECT * FROM f0205 "
        SQL += ControlChars.CrLf & " WHERE f0205_schasu = '" & MySqlHelper.EscapeString(mChasu) & "' "
        SQL += ControlChars.CrLf & " AND f0205_jupnum = '" & MySqlHelper.EscapeString(mJupsu) & "' "


        sdt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, SQL, "")


        If sdt.Rows.Count = 0 Then
            sdt = Nothing
            Return False
        End If


        'PB--
        Call cspModCommon.modCommon.BarShow(sprF, "")

        Dim tCntB As Integer = sdt.Rows.Count
        Dim tCntN As Integer = 0

        lno = 0

        With sprF.Sheets(1)
            .RowCount = tCntB


            For Each dr As DataRow In sdt.Rows
                If rShno <> dr("f0205_jupnum") & "" Or RChilYun <> dr("f0205_chilyun") & "" _
                                               Or RMilYun <> dr("f0205_milyun") & "" Or rMCNum <> dr("f0205_mcnum") & "" Then
                    If IsDBNull(dr("f0205_jupnum")) = False Then .Cells(lno, 0).Value = dr("f0205_jupnum")
                    If IsDBNull(dr("f0205_mcnum")) = False Then .Cells(lno, 1).Value = dr("f0205_mcnum")
                    If IsDBNull(dr("f0205_chilyun")) = False Then .Cells(lno, 2).Value = dr("f0205_chilyun")
                    If IsDBNull(dr("f0205_milyun")) = False Then .Cells(lno, 3).Value = dr("f0205_milyun")
                End If

                If IsDBNull(dr("f0205_julnum")) = False Then .Cells(lno, 4).Value = dr("f0205_julnum")
                If IsDBNull(dr("f0205_sutakkiho")) = False Then .Cells(lno, 5).Value = dr("f0205_sutakkiho")
                ' Val then "#,###" turns 1234567 into "1,234,567"; a zero amount formats as an
                ' empty string.
                If IsDBNull(dr("f0205_sutakkumak")) = False Then .Cells(lno, 6).Value = Format(Val(dr("f0205_sutakkumak")), "#,###")
                If IsDBNull(dr("f0205_chcode")) = False Then .Cells(lno, 7).Value = dr("f0205_chcode")
                ' Because bigo goes through Val, text without a leading number becomes 0 and shows
                ' empty, while "12abc" shows "12".
                .Cells(lno, 8).Value = If(Trim(dr("f0205_bigo") & "") <> "", Format(Val(dr("f0205_bigo")), "#,###"), Space(1))
                .Rows(lno).Height = .GetPreferredRowHeight(lno) * 1.1

                rShno = dr("f0205_jupnum") & ""
                rMCNum = dr("f0205_mcnum") & ""
                RChilYun = dr("f0205_chilyun") & ""
                RMilYun = dr("f0205_milyun") & ""


                lno += 1
                tCntN += 1

                Call cspModCommon.modCommon.BarValue(tCntN, tCntB, "")
            Next

        End With

        sdt = Nothing

        Call cspModCommon.modCommon.BarDispose()

        Return True
    End Function


End Class
