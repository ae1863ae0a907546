Option Strict Off

Partial Public Class frmEDISutakAddSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " CLASS/STRUCTURE "

    ''' <summary>
    ''' Carries the seven key values that every query in F0803Display, F0804Display and F0805Display
    ''' filters on: JChasu, TYmd, JupsuNo, Chilyun, YeonNO, jIlyun and mIlyun. ChungguNO and Suname
    ''' are not read by these queries. Each field is pasted into a quoted SQL literal as it stands,
    ''' and a Nothing field concatenates as an empty string.
    ''' </summary>
    Private Structure F080Record
        Dim TYmd As String              ' 처리일자
        Dim JupsuNo As String           ' 접수번호
        Dim Chilyun As String           ' 순번
        Dim YeonNO As String            ' 연번
        Dim ChungguNO As String         ' 청구번호
        Dim JChasu As String            ' 지급차수
        Dim jIlyun As String            ' 진료기간(시작)
        Dim mIlyun As String            ' 진료기간(끝)
        Dim Suname As String            ' 수납기관명
    End Structure

#End Region

    '' 심사내역을 선택하면...
    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        ' The selected row's record comes from the Tag of column 0 of the active row. It is then
        ' passed by value to all three display methods.
        Dim wsList As FarPoint.Win.Spread.SheetView
        Dim fR As F080Record = Nothing

        wsList = sprList.Sheets(0)
        ' An empty list leaves ActiveRowIndex without a row to read, so the handler stops here.
        If wsList.RowCount = 0 Then Exit Sub

        ' The TypeOf test keeps a tag of any other type, or a missing tag, from being unboxed into
        ' the structure.
        If TypeOf wsList.Cells(wsList.ActiveRowIndex, 0).Tag Is F080Record Then
            fR = wsList.Cells(wsList.ActiveRowIndex, 0).Tag
        End If

        ' When no record was found, fR keeps its default value with every field Nothing. VB
        ' compares Nothing as equal to "", so this check also exits in that case.
        If fR.JupsuNo = "" Then Exit Sub

        ' Clearing the screen first matters because each display below returns early when its
        ' query finds no rows. In that case its controls stay as nClear left them.
        wsList = Nothing

        '화면 Clear
        nClear()

        '-- F0803(총괄표) Display
        F0803Display(fR)
        '-- F0804(상세심사표) Display
        F0804Display(fR)
        '-- F0805(상세심사표) Display
        F0805Display(fR)

    End Sub

    '' F0803(총괄표) Display
    Private Sub F0803Display(ByVal fR As F080Record)
        ' Reads the summary row that matches the record on all seven key columns and shows it in
        ' the labels and in column 1 of sprF0803.
        Dim wSql As String
        Dim Tdt As DataTable = Nothing
        Dim wDR As DataRow = Nothing

        Dim wJongbl As String

        wSql = " SELECT  * FROM f0803 "
        wSql = wSql + " WHERE f0803_jchasu = '" & fR.JChasu & "' "
        wSql = wSql + " AND f0803_tymd = '" & fR.TYmd & "' "
        wSql = wSql + " AND f0803_jupsuno = '" & fR.JupsuNo & "' "
        wSql = wSql + " AND f0803_chilyun = '" & fR.Chilyun & "' "
        wSql = wSql + " AND f0803_yeonno = '" & fR.YeonNO & "' "
        wSql = wSql + " AND f0803_jilyun = '" & fR.jIlyun & "' "
        wSql = wSql + " AND f0803_milyun = '" & fR.mIlyun & "' "
        Tdt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, wSql, cspModCommon.modCommon.WSREC.DBDir)

        ' With no matching row, none of the labels or grid cells below are written.
        If Tdt.Rows.Count = 0 Then
            Tdt = Nothing : Exit Sub
        End If

        ' Only the first row is used if more than one matches.
        wDR = Tdt.Rows(0)
        Tdt = Nothing

        wSql = "  "

        '-- 상단 Data
        lblJilyun.Text = fR.jIlyun
        ' Both period labels take their values from the selected record, which already equals the
        ' row on these two columns.
        lblMilyun.Text = fR.mIlyun
        ' Appending "" turns a DBNull column into an empty string before Trim, so a NULL value
        ' shows as a blank label.
        lblSuname.Text = Trim(wDR("f0803_suname") & "")
        lblSaupKiho.Text = Trim(wDR("f0803_saupkiho") & "")
        lblJungno.Text = Trim(wDR("f0803_jungno") & "")
        wJongbl = Trim(wDR("f0803_jongbl") & "")
        ' Only the six listed codes set the label. Any other code, such as "3", leaves lblJongbl
        ' with its previous text.
        Select Case wJongbl
            Case "1" : lblJongbl.Text = "1종"
            Case "2" : lblJongbl.Text = "2종"
            Case "4" : lblJongbl.Text = "행려"
            Case "6" : lblJongbl.Text = "2종장애 2차진료"
            Case "8" : lblJongbl.Text = "2종장애 1차진료"
            Case "9" : lblJongbl.Text = "노숙자 및 외국인 근로자"
        End Select


        txtBigo.Text = Trim(wDR("f0803_bigo") & "")

        ' Rows 0 to 6 of column 1 receive the amounts. "#,###" turns 1234567 into "1,234,567" and
        ' shows a zero amount as an empty cell.
        With sprF0803.Sheets(0)
            '-- 생계급여금액
            .Cells(0, 1).Value = Format(wDR("f0803_whankumak"), "#,###")
            '-- 만1세미만 본인부담경감
            .Cells(1, 1).Value = Format(wDR("f0803_whankumak2"), "#,###")
            '-- 본인부담 경감액
            .Cells(2, 1).Value = Format(wDR("f0803_bhbonminus"), "#,###")
            '-- 추가급여(2종포함)
            .Cells(3, 1).Value = Format(wDR("f0803_addkumak"), "#,###")
            '-- 의료급여금액(보장기관)
            .Cells(4, 1).Value = Format(wDR("f0803_chungkumak"), "#,###")
            '-- 보장기관분담금(본인부담포함)
            .Cells(5, 1).Value = Format(wDR("f0803_bchung"), "#,###")
            '' 심사상담료 금액
            .Cells(6, 1).Value = Format(wDR("f0803_simsakumak"), "#,###")

        End With

    End Sub

    '' F0804(상세심사표) Display
    Private Sub F0804Display(ByVal fR As F080Record)
        ' Fills sheet 0 of spr with every f0804 line for the record, sorted by gyobu and then
        ' julno.
        Dim wSql As String
        Dim Tdt As DataTable = Nothing
        Dim wDR As DataRow = Nothing

        Dim wData As String

        ' wRow starts at 0, the first sheet row, and moves down by one for each DataRow.
        Dim wRow As Integer
        ' Holds the last gyobu number written. It starts empty, so the first row's number is
        ' always written unless that number is empty too.
        Dim wgy As String = ""


        wSql = " SELECT f0804_gyobu, f0804_julno, f0804_sayu, f0804_sebusayu, f0804_ycode, f0804_htoyak, " &
               " f0804_ilto, f0804_chongto, f0804_addkumak, f0804_phamkiho, f0804_phammyung, f0804_phamjupsuno, " &
               " f0804_phamjupsuyear, f0804_phammilyun, f0804_bigo FROM f0804 "

        wSql = wSql & " WHERE f0804_jchasu = '" & fR.JChasu & "' "
        wSql = wSql & " AND f0804_tymd = '" & fR.TYmd & "' "
        wSql = wSql & " AND f0804_jupsuno = '" & fR.JupsuNo & "' "
        wSql = wSql & " AND f0804_chilyun = '" & fR.Chilyun & "' "
        wSql = wSql & " AND f0804_yeonno = '" & fR.YeonNO & "' "
        wSql = wSql & " AND f0804_jilyun = '" & fR.jIlyun & "' "
        wSql = wSql & " AND f0804_milyun = '" & fR.mIlyun & "' "

        '******************************************
        '* 2013-04-08
        wSql = wSql & " ORDER BY f0804_gyobu ASC, f0804_julno ASC "

        Tdt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, wSql, cspModCommon.modCommon.WSREC.DBDir)

        ' With no rows, sheet 0 keeps its current row count and contents.
        If Tdt.Rows.Count = 0 Then
            Tdt = Nothing : Exit Sub
        End If


        With spr.Sheets(0)
            ' Setting the row count to the result size keeps every index from 0 to Count-1 in
            ' range and drops extra rows left from a longer earlier list.
            .RowCount = Tdt.Rows.Count

            For Each wDR In Tdt.Rows
                wData = Trim(wDR("f0804_gyobu") & "")

                '-- 교부번호
                If Trim(wgy) <> Trim(wData) Then
                    ' The number is written only on the first row of each run of equal values,
                    ' which works because the ORDER BY groups them. The format gives thirteen
                    ' digit places with a dash after eight, so 1234567890123 becomes
                    ' "12345678-90123".
                    .Cells(wRow, 0).Value = Format(cspModCommon.modCommon.myVal(wData), "00000000-00000")
                    wgy = Trim(wData)
                End If

                '-- 기록번호
                .Cells(wRow, 1).Value = Trim(wDR("f0804_julno") & "")
                '-- 사유
                .Cells(wRow, 2).Value = Trim(wDR("f0804_sayu") & "")
                '-- 세부사유
                .Cells(wRow, 3).Value = Trim(wDR("f0804_sebusayu") & "")
                '-- 요양기관기호
                .Cells(wRow, 4).Value = Trim(wDR("f0804_ycode") & "")
                '-- 횟수요양일수
                .Cells(wRow, 5).Value = Format(wDR("f0804_htoyak"), "#,##0.00##")
                '-- 1일당요양비
                .Cells(wRow, 6).Value = Format(wDR("f0804_ilto"), "#,##0.00")
                '-- 총요양비
                .Cells(wRow, 7).Value = Format(wDR("f0804_chongto"), "##0")
                '-- 추가급여
                .Cells(wRow, 8).Value = Format(wDR("f0804_addkumak"), "#,###")
                '-- 약품기호
                .Cells(wRow, 9).Value = Trim(wDR("f0804_phamkiho") & "")
                '-- 약품명칭
                .Cells(wRow, 10).Value = Trim(wDR("f0804_phammyung") & "")
                '-- 접수번호
                .Cells(wRow, 11).Value = Trim(wDR("f0804_phamjupsuno") & "")
                '-- 접수년도
                .Cells(wRow, 12).Value = Trim(wDR("f0804_phamjupsuyear") & "")
                '-- 일련번호
                .Cells(wRow, 13).Value = Trim(wDR("f0804_phammilyun") & "")
                '-- 비고
                .Cells(wRow, 14).Value = Trim(wDR("f0804_bigo") & "")

                ' Each row is resized to fit its content, which matters for long text such as drug
                ' names and notes.
                .Rows(wRow).Height = .Rows(wRow).GetPreferredHeight

                wRow = wRow + 1
            Next
        End With

        Tdt = Nothing

    End Sub


    '' F0805(상세심사표) Display
    Private Sub F0805Display(ByVal fR As F080Record)
        ' Does the same as F0804Display for f0805, but fills sheet 1 of spr with one column fewer
        ' and with different number formats.
        Dim wSql As String
        Dim Tdt As DataTable = Nothing
        Dim wDR As DataRow = Nothing

        Dim wData As String

        Dim wRow As Integer
        Dim wgy As String = ""

        wSql = " SELECT f0805_gyobu, f0805_julno, f0805_sayu, f0805_ycode, f0805_htoyak, f0805_ilto, " &
               " f0805_chongto, f0805_kumak, f0805_phamkiho, f0805_phammyung, f0805_phamjupsuno, f0805_phamjupsuyear, " &
               " f0805_phammilyun, f0805_bigo FROM f0805 "
        wSql = wSql & " WHERE f0805_jchasu = '" & fR.JChasu & "' "
        wSql = wSql & " AND f0805_tymd = '" & fR.TYmd & "' "
        wSql = wSql & " AND f0805_jupsuno = '" & fR.JupsuNo & "' "
        wSql = wSql & " AND f0805_chilyun = '" & fR.Chilyun & "' "
        wSql = wSql & " AND f0805_yeonno = '" & fR.YeonNO & "' "
        wSql = wSql & " AND f0805_jilyun = '" & fR.jIlyun & "' "
        wSql = wSql & " AND f0805_milyun = '" & fR.mIlyun & "' "

        '******************************************
        '* 2013-04-08
        wSql = wSql & " ORDER BY f0805_gyobu ASC, f0805_julno ASC "

        Tdt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, wSql, cspModCommon.modCommon.WSREC.DBDir)

        If Tdt.Rows.Count = 0 Then
            Tdt = Nothing : Exit Sub
        End If


        ' Sheet 1 is the one shown when tab index 1 is selected, through
        ' tabF080_SelectedTabChanged.
        With spr.Sheets(1)
            .RowCount = Tdt.Rows.Count

            For Each wDR In Tdt.Rows
                wData = Trim(wDR("f0805_gyobu") & "")

                '-- 교부번호
                If Trim(wgy) <> Trim(wData) Then
                    .Cells(wRow, 0).Value = Format(cspModCommon.modCommon.myVal(wData), "00000000-00000")
                    wgy = Trim(wData)
                End If

                '-- 기록번호
                .Cells(wRow, 1).Value = Trim(wDR("f0805_julno") & "")
                '-- 사유
                .Cells(wRow, 2).Value = Trim(wDR("f0805_sayu") & "")
                '-- 요양기관기호
                .Cells(wRow, 3).Value = Trim(wDR("f0805_ycode") & "")
                '-- 횟수요양일수
                .Cells(wRow, 4).Value = Format(wDR("f0805_htoyak"), "#,##0.0###")
                '-- 1일당요양비
                .Cells(wRow, 5).Value = Format(wDR("f0805_ilto"), "#,##0.0#")
                '-- 총요양비
                .Cells(wRow, 6).Value = Format(wDR("f0805_chongto"), "##0")
                '-- 대상진료금액(금액)
                .Cells(wRow, 7).Value = Format(wDR("f0805_kumak"), "#,###")
                '-- 약품기호
                .Cells(wRow, 8).Value = Trim(wDR("f0805_phamkiho") & "")
                '-- 약품명칭
                .Cells(wRow, 9).Value = Trim(wDR("f0805_phammyung") & "")
                '-- 접수번호
                .Cells(wRow, 10).Value = Trim(wDR("f0805_phamjupsuno") & "")
                '-- 접수년도
                .Cells(wRow, 11).Value = Trim(wDR("f0805_phamjupsuyear") & "")
                '-- 일련번호
                .Cells(wRow, 12).Value = Trim(wDR("f0805_phammilyun") & "")
                '-- 비고
                .Cells(wRow, 13).Value = Trim(wDR("f0805_bigo") & "")


                ' Each row is made 10% taller than its preferred height, so a preferred height of
                ' 20 becomes 22.
                .Rows(wRow).Height = .Rows(wRow).GetPreferredHeight * 1.1


                wRow = wRow + 1
            Next
        End With

        Tdt = Nothing

    End Sub

    '' 출력
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim wfrmPrint As frmEDISutakAddSimsaPrint

        ' When FormActing reports the print form as already in use, a message is shown and no
        ' second instance is created.
        If cspModCommon.modCommon.FormActing("frmEDISutakAddSimsaPrint", True) Then
            cspModCommon.modCommon.Msg("의료급여 정산심사내역서 출력은 이미 사용 중입니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The new form gets this form's year-month so it opens on the same period. Show leaves
        ' both forms usable at once.
        wfrmPrint = New frmEDISutakAddSimsaPrint
        wfrmPrint.dtpYm.Value = dtpYm.Value
        wfrmPrint.Show()

    End Sub

    '' 종료
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    '' TAB이 변경됨에 따라...
    Private Sub tabF080_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabF080.SelectedTabChanged
        ' The sheet index follows the tab index directly, so tab 0 shows sheet 0 (F0804) and tab 1
        ' shows sheet 1 (F0805). The tab order must match the sheet order.
        spr.ActiveSheetIndex = tabF080.SelectedTabIndex
    End Sub

    '' SPREAD LIST에서 Click발생시키는 Event
    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        ' Only a click on a column header sorts the list. Clicks on data cells do nothing here,
        ' and opening a record is left to the double-click handler.
        If e.ColumnHeader Then cspModComSpread.modComSpread.SpreadSort(sprList, e)
    End Sub

    '' SPREAD LIST에서 Click발생시키는 Event
    Private Sub sprJungsanList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJungsanList.CellClick
    End Sub
End Class
