' Double-clicking a row in the list grid reads the key record stored in that row's first-cell tag.
' It then loads three tables for that key: one f0703 row into labels and a summary grid, and the
' sorted f0704 and f0705 detail rows into sheets 0 and 1 of the detail grid. All three loads use
' the same seven-column key filter, with each value escaped through SqlEsc and quoted inline.
' nClear runs before any load, and each load exits on its own when it finds no rows. Switching
' tabs moves the detail grid to the matching sheet, and the print button opens a print form seeded
' with the selected month.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Partial Public Class frmEDISutakJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Key carried in the Tag of each list row's first cell; the queries here filter on JChasu,
    ''' TYmd, JupsuNo, Chilyun, YeonNO, jIlyun and mIlyun.
    ''' </summary>
    Private Structure F070Record
        Dim TYmd As String
        Dim JupsuNo As String
        Dim Chilyun As String
        Dim YeonNO As String
        Dim ChungguNO As String
        Dim JChasu As String
        Dim jIlyun As String
        Dim mIlyun As String
        Dim Suname As String
    End Structure

    ''' <summary>
    ''' Appending "" turns Nothing into an empty string. Backslashes are doubled before quotes, so
    ''' a\'b becomes a\\''b; doing quotes first would give the same text here, because the two
    ''' replacements touch different characters.
    ''' </summary>
    Private Function SqlEsc(ByVal value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Reads the grid's active row rather than e.Row, so the key comes from whichever row is active
    ''' when the event fires.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        Dim fR As New F070Record

        '스프레드값 읽음
        With sprList.Sheets(0)
            ' An empty grid returns before any cell is touched, which would otherwise fail on a
            ' missing row.
            If .RowCount = 0 Then Return
            If TypeOf .Cells(.ActiveRowIndex, 0).Tag Is F070Record Then
                fR = .Cells(.ActiveRowIndex, 0).Tag
            End If
            ' With no F070Record tag, fR keeps its default and JupsuNo is Nothing; VB treats
            ' Nothing = "" as True, so this returns before nClear and the previous display stays
            ' on screen.
            If fR.JupsuNo = "" Then Return
        End With

        ' Clearing only happens once a usable key is found, and it must come before the loads so
        ' stale values from the last selection do not mix with the new ones.
        nClear()

        '스프레드값 표시
        F0703Display(fR)
        ' Each display method exits alone when its table has no rows, so an empty f0703 result
        ' does not stop the f0704 or f0705 grids from filling.
        F0704Display(fR)
        F0705Display(fR)
    End Sub
    Private Sub F0703Display(fR As F070Record)

        '기본값 표시
        Dim wSql As String = " SELECT * FROM f0703 "
        wSql += " WHERE f0703_jchasu = '" & SqlEsc(fR.JChasu) & "' "
        wSql += " AND f0703_tymd = '" & SqlEsc(fR.TYmd) & "' "
        wSql += " AND f0703_jupsuno = '" & SqlEsc(fR.JupsuNo) & "' "
        wSql += " AND f0703_chilyun = '" & SqlEsc(fR.Chilyun) & "' "
        wSql += " AND f0703_yeonno = '" & SqlEsc(fR.YeonNO) & "' "
        wSql += " AND f0703_jilyun = '" & SqlEsc(fR.jIlyun) & "' "
        wSql += " AND f0703_milyun = '" & SqlEsc(fR.mIlyun) & "' "
        Dim mySdr As DataTable
        ' Only the first returned row is used below, so several matching rows would show just one.
        mySdr = My_SELECT(myCon, wSql, WSREC.DBDir)
        ' No header row leaves every label and summary cell as it was after nClear.
        If mySdr.Rows.Count = 0 Then
            mySdr = Nothing
            Exit Sub
        End If
        Dim m As DataRow
        m = mySdr.Rows(0)
        mySdr = Nothing

        ' These two labels take their text from the clicked record's key rather than from the
        ' database row.
        lblJilyun.Text = fR.jIlyun
        lblMilyun.Text = fR.mIlyun
        lblSuname.Text = Trim(m("f0703_suname") & "")
        lblSaupKiho.Text = Trim(m("f0703_saupkiho") & "")
        lblJungno.Text = Trim(m("f0703_jungno") & "")

        Dim strJongBl As String = Trim(m("f0703_jongbl") & "")
        ' Codes other than 1, 2, 4, 6, 8 and 9 match no case and leave lblJongbl's text unchanged.
        Select Case strJongBl
            Case "1"
                lblJongbl.Text = "1종"
            Case "2"
                lblJongbl.Text = "2종"
            Case "4"
                lblJongbl.Text = "행려"
            Case "6"
                lblJongbl.Text = "2종장애 2차진료"
            Case "8"
                lblJongbl.Text = "2종장애 1차진료"
            Case "9"
                lblJongbl.Text = "노숙자 및 외국인 근로자"
        End Select

        Dim strGubun As String = Trim(m("f0703_gubun") & "")
        ' Any gubun other than 1, 2 or 3 leaves lblGubun's text unchanged.
        Select Case strGubun
            Case "1"
                lblGubun.Text = "환급"
            Case "2"
                lblGubun.Text = "환수"
            Case "3"
                lblGubun.Text = "환수+환급"
        End Select

        txtBigo.Text = Trim(m("f0703_bigo") & "")

        ' Column 1 holds the s-prefixed amounts and column 3 the j-prefixed ones. "#,###" gives
        ' 1234567 as "1,234,567" and a zero as an empty string, so a zero amount shows as a blank
        ' cell.
        With sprF0703.Sheets(0)
            .Cells(0, 1).Value = Format(m("f0703_swhankumak"), "#,###")
            .Cells(1, 1).Value = Format(m("f0703_swhankumak2"), "#,###")
            .Cells(2, 1).Value = Format(m("f0703_sbhbonminus"), "#,###")
            .Cells(3, 1).Value = Format(m("f0703_saddkumak"), "#,###")
            .Cells(4, 1).Value = Format(m("f0703_schungkumak"), "#,###")
            .Cells(5, 1).Value = Format(m("f0703_sbchung"), "#,###")
            .Cells(6, 1).Value = Format(m("f0703_ssimsakumak"), "#,###")

            .Cells(0, 3).Value = Format(m("f0703_jwhankumak"), "#,###")
            .Cells(1, 3).Value = Format(m("f0703_jwhankumak2"), "#,###")
            .Cells(2, 3).Value = Format(m("f0703_jbhbonminus"), "#,###")
            .Cells(3, 3).Value = Format(m("f0703_jaddkumak"), "#,###")
            .Cells(4, 3).Value = Format(m("f0703_jchungkumak"), "#,###")
            .Cells(5, 3).Value = Format(m("f0703_jbchung"), "#,###")
            ' Row 7 is filled only in column 3; column 1 has no eighth value.
            .Cells(6, 3).Value = Format(m("f0703_jungsankumak"), "#,###")
            .Cells(7, 3).Value = Format(m("f0703_jungsanchaek"), "#,###")
        End With
    End Sub
    Private Sub F0704Display(fR As F070Record)
        Dim strGyobu As String = ""
        Dim gI As Integer
        Dim strOld As String = ""

        '기본값 표시
        Dim wSql As String
        wSql = " SELECT f0704_gyobu, f0704_julno, f0704_ssayu, f0704_ssebusayu, f0704_sycode, f0704_shtoyak, " & _
                " f0704_silto, f0704_schongto, f0704_sjokumak, f0704_simsakumak, f0704_jsayu, f0704_jsebusayu, " & _
                " f0704_jycode, f0704_jhtoyak, f0704_jilto, f0704_jchongto, f0704_jjokumak, f0704_jungsankumak, " & _
                " f0704_phamkiho, f0704_phammyung, f0704_phamjupsuno, f0704_phamjupsuyear, f0704_phammilyun, f0704_bigo " & _
                " FROM f0704 "
        wSql += " WHERE f0704_jchasu = '" & SqlEsc(fR.JChasu) & "' "
        wSql += " AND f0704_tymd = '" & SqlEsc(fR.TYmd) & "' "
        wSql += " AND f0704_jupsuno = '" & SqlEsc(fR.JupsuNo) & "' "
        wSql += " AND f0704_chilyun = '" & SqlEsc(fR.Chilyun) & "' "
        wSql += " AND f0704_yeonno = '" & SqlEsc(fR.YeonNO) & "' "
        wSql += " AND f0704_jilyun = '" & SqlEsc(fR.jIlyun) & "' "
        wSql += " AND f0704_milyun = '" & SqlEsc(fR.mIlyun) & "' "
        ' Sorting by gyobu first is what lets the loop below spot a new group by comparing each
        ' row with the one before it.
        wSql += " ORDER BY f0704_gyobu ASC, f0704_julno ASC "

        Dim mySdr As DataTable
        mySdr = My_SELECT(myCon, wSql, WSREC.DBDir)
        If mySdr.Rows.Count = 0 Then
            mySdr = Nothing
            Exit Sub
        End If

        With spr.Sheets(0)
            ' Rows are sized to the result up front and written through gI, which starts at 0 and
            ' steps once per data row.
            .RowCount = mySdr.Rows.Count

            For Each m As DataRow In mySdr.Rows
                strGyobu = Trim(m("f0704_gyobu") & "")
                ' Only the first row of each gyobu group writes column 0. The pattern splits the
                ' numeric value after eight digits, so 1234567890123 shows as "12345678-90123".
                If Trim(strOld) <> Trim(strGyobu) Then
                    .Cells(gI, 0).Value = Format(myVal(strGyobu), "00000000-00000")
                    strOld = Trim(strGyobu)
                End If
                .Cells(gI, 1).Value = Trim(m("f0704_julno") & "")
                .Cells(gI, 2).Value = Trim(m("f0704_ssayu") & "")
                .Cells(gI, 3).Value = Trim(m("f0704_ssebusayu") & "")
                .Cells(gI, 4).Value = Trim(m("f0704_sycode") & "")
                ' "#,##0.00##" keeps two to four decimals: 1.5 shows as "1.50" and 0.12345 as
                ' "0.1235".
                .Cells(gI, 5).Value = Format(m("f0704_shtoyak"), "#,##0.00##")
                .Cells(gI, 6).Value = Format(m("f0704_silto"), "#,##0.00")
                ' "##0" prints a zero as "0", unlike the "#,###" amount columns, which leave it
                ' blank.
                .Cells(gI, 7).Value = Format(m("f0704_schongto"), "##0")
                .Cells(gI, 8).Value = Format(m("f0704_sjokumak"), "#,###")
                .Cells(gI, 9).Value = Format(m("f0704_simsakumak"), "#,###")
                .Cells(gI, 10).Value = Trim(m("f0704_jsayu") & "")
                .Cells(gI, 11).Value = Trim(m("f0704_jsebusayu") & "")
                .Cells(gI, 12).Value = Trim(m("f0704_jycode") & "")
                .Cells(gI, 13).Value = Format(m("f0704_jhtoyak"), "#,##0.00##")
                .Cells(gI, 14).Value = Format(m("f0704_jilto"), "#,##0.00")
                .Cells(gI, 15).Value = Format(m("f0704_jchongto"), "##0")
                .Cells(gI, 16).Value = Format(m("f0704_jjokumak"), "#,###")
                .Cells(gI, 17).Value = Format(m("f0704_jungsankumak"), "#,###")
                .Cells(gI, 18).Value = Trim(m("f0704_phamkiho") & "")
                .Cells(gI, 19).Value = Trim(m("f0704_phammyung") & "")
                .Cells(gI, 20).Value = Trim(m("f0704_phamjupsuno") & "")
                .Cells(gI, 21).Value = Trim(m("f0704_phamjupsuyear") & "")
                .Cells(gI, 22).Value = Trim(m("f0704_phammilyun") & "")
                .Cells(gI, 23).Value = Trim(m("f0704_bigo") & "")

                ' Sheet 0 rows get 10 percent extra height over the preferred height, while sheet
                ' 1 uses the preferred height as is.
                .Rows(gI).Height = .Rows(gI).GetPreferredHeight * 1.1
                gI += 1
            Next
        End With
        mySdr = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern as F0704Display, but the f0705 rows go to sheet 1, with fewer columns and no
    ''' sub-reason fields.
    ''' </summary>
    Private Sub F0705Display(fR As F070Record)
        Dim strGyobu As String = ""
        Dim gI As Integer
        Dim strOld As String = ""

        '기본값 표시
        Dim wSql As String
        wSql = " SELECT f0705_gyobu, f0705_julno, f0705_ssayu, f0705_sycode, f0705_shtoyak, f0705_silto, " & _
               " f0705_schongto, f0705_skumak, f0705_jsayu, f0705_jycode, f0705_jhtoyak, f0705_jilto, " & _
               " f0705_jchongto, f0705_jkumak, f0705_phamkiho, f0705_phammyung, f0705_phamjupsuno, f0705_phamjupsuyear, " & _
               " f0705_phammilyun, f0705_bigo " & _
               " FROM f0705 "
        wSql += " WHERE f0705_jchasu = '" & SqlEsc(fR.JChasu) & "' "
        wSql += " AND f0705_tymd = '" & SqlEsc(fR.TYmd) & "' "
        wSql += " AND f0705_jupsuno = '" & SqlEsc(fR.JupsuNo) & "' "
        wSql += " AND f0705_chilyun = '" & SqlEsc(fR.Chilyun) & "' "
        wSql += " AND f0705_yeonno = '" & SqlEsc(fR.YeonNO) & "' "
        wSql += " AND f0705_jilyun = '" & SqlEsc(fR.jIlyun) & "' "
        wSql += " AND f0705_milyun = '" & SqlEsc(fR.mIlyun) & "' "
        wSql += " ORDER BY f0705_gyobu ASC, f0705_julno ASC "

        Dim mySdr As DataTable
        mySdr = My_SELECT(myCon, wSql, WSREC.DBDir)
        If mySdr.Rows.Count = 0 Then
            mySdr = Nothing
            Exit Sub
        End If

        ' Sheet 1 of the same spr grid; its index must stay aligned with the second tab for
        ' tabF070_SelectedTabChanged.
        With spr.Sheets(1)
            .RowCount = mySdr.Rows.Count

            For Each m As DataRow In mySdr.Rows
                strGyobu = Trim(m("f0705_gyobu") & "")
                If Trim(strOld) <> Trim(strGyobu) Then
                    .Cells(gI, 0).Value = Format(myVal(strGyobu), "00000000-00000")
                    strOld = Trim(strGyobu)
                End If

                .Cells(gI, 1).Value = Trim(m("f0705_julno") & "")
                .Cells(gI, 2).Value = Trim(m("f0705_ssayu") & "")
                .Cells(gI, 3).Value = Trim(m("f0705_sycode") & "")
                ' "#,##0.0###" keeps one to four decimals, so 2 shows as "2.0", a different
                ' precision from the f0704 sheet.
                .Cells(gI, 4).Value = Format(m("f0705_shtoyak"), "#,##0.0###")
                .Cells(gI, 5).Value = Format(m("f0705_silto"), "#,##0.0#")
                ' The s-side total uses "#,##0" with thousands grouping, while the j-side total at
                ' column 12 uses "##0" without it.
                .Cells(gI, 6).Value = Format(m("f0705_schongto"), "#,##0")
                .Cells(gI, 7).Value = Format(m("f0705_skumak"), "#,###")
                .Cells(gI, 8).Value = Trim(m("f0705_jsayu") & "")
                .Cells(gI, 9).Value = Trim(m("f0705_jycode") & "")
                .Cells(gI, 10).Value = Format(m("f0705_jhtoyak"), "#,##0.0###")
                .Cells(gI, 11).Value = Format(m("f0705_jilto"), "#,##0.0#")
                .Cells(gI, 12).Value = Format(m("f0705_jchongto"), "##0")
                .Cells(gI, 13).Value = Format(m("f0705_jkumak"), "#,###")
                .Cells(gI, 14).Value = Trim(m("f0705_phamkiho") & "")
                .Cells(gI, 15).Value = Trim(m("f0705_phammyung") & "")
                .Cells(gI, 16).Value = Trim(m("f0705_phamjupsuno") & "")
                .Cells(gI, 17).Value = Trim(m("f0705_phamjupsuyear") & "")
                .Cells(gI, 18).Value = Trim(m("f0705_phammilyun") & "")
                .Cells(gI, 19).Value = Trim(m("f0705_bigo") & "")

                .Rows(gI).Height = .Rows(gI).GetPreferredHeight
                gI += 1
            Next
        End With
        mySdr = Nothing
    End Sub

    Private Sub tabF070_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabF070.SelectedTabChanged
        ' Tab events raised before FormLoadChk is set are ignored, so setting up the tabs during
        ' loading does not move the grid.
        If FormLoadChk = False Then Exit Sub
        ' The tab index is used directly as the sheet index, so tab 0 shows the f0704 sheet and
        ' tab 1 the f0705 sheet; tabs and sheets must keep the same order.
        spr.ActiveSheetIndex = tabF070.SelectedTabIndex
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' When FormActing returns True, a message says the medical-aid settlement review print is
        ' already in use, and no second print form is opened.
        If FormActing("frmEDISutakJungsanPrint", True) = True Then
            Msg("의료급여 정산심사내역서 출력은 이미 사용 중입니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Dim f As New frmEDISutakJungsanPrint
        ' The month is copied into the new form before Show, so the print form starts on this
        ' screen's selected month.
        f.dtpYm.Value = dtpYm.Value
        f.Show()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        ' Only clicks on column headers sort the list; clicks on body cells do nothing here.
        If e.ColumnHeader <> True Then Exit Sub
        SpreadSort(sprList, e)
    End Sub

    Private Sub sprJungsanList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJungsanList.CellClick

    End Sub
End Class
