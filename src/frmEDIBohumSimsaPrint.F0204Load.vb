' Loads the f0204 records that match the labelled chasu and reception number into the third sheet
' of sprF. Each record becomes two rows: a blue "청구" row from the c-prefixed columns and a red
' "심결" row from the s-prefixed columns. btnSearch_Click lets the user pick a record in
' frmEDIReceiveSeek, fills the labels that F0204Load reads its keys from, then calls F0201Load and
' PrintSection. A progress bar opened with BarShow is advanced per record and closed with
' BarDispose.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Partial Public Class frmEDIBohumSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns False when the query finds no rows, leaving sheet 2 empty. Otherwise it returns True
    ''' after writing two rows per record, so 3 records yield 6 rows.
    ''' </summary>
    Private Function F0204Load() As Boolean

        Dim SqlStr As String
        Dim DtSet As DataTable
        Dim iRow As Integer, iCol As Integer
        Dim wData As String = ""
        Dim wJupsuNum As String = ""
        Dim wBtnNoG As String = ""
        Dim wBtnNoS As String = ""

        ' The query keys come from the labels rather than parameters, so callers must set
        ' lblJupsuNum and lblSChasu before calling this.
        wJupsuNum = lblJupsuNum.Text
        wData = lblSChasu.Text

        ' Sheet index 2 is the third sheet, which every cell write below targets.
        sprF.ActiveSheetIndex = 2

        Dim wRow As Integer = 0
        With sprF.Sheets(2)
            ' Clearing and zeroing the row count first means a reload never leaves rows from a
            ' previous search.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        SqlStr = " SELECT * FROM f0204 "
        ' Each key is escaped inside the literal: a backslash is doubled and a single quote is
        ' doubled, so O'Neil becomes O''Neil and a\b becomes a\\b.
        SqlStr += vbCrLf & " WHERE f0204_schasu = '" & Replace(Replace(wData, "\", "\\"), "'", "''") & "' "
        SqlStr += vbCrLf & " AND f0204_jupnum = '" & Replace(Replace(wJupsuNum, "\", "\\"), "'", "''") & "' "


        DtSet = My_SELECT(myCon, SqlStr, "")

        ' This early return happens before BarShow, so no progress bar is left open when nothing
        ' is found.
        If DtSet.Rows.Count = 0 Then
            DtSet = Nothing
            Return False
        End If

        ' This call is paired with BarDispose at the end; both sit on the non-empty path only.
        BarShow(sprF, "")
        Dim mRowCount As Integer = DtSet.Rows.Count
        Dim mRowInt As Integer = 0

        With sprF.Sheets(2)
            ' The count set here is replaced inside the loop, which grows RowCount one row ahead
            ' of each write.
            .RowCount = mRowCount
            For Each DtRow As DataRow In DtSet.Rows

                ' The mcnum value is written to column 0 of the 심결 row, while the 청구 row's column
                ' 0 gets jupnum.
                wBtnNoG = Trim(CStr(DtRow("f0204_mcnum") & ""))             '병원부호


                ' Rows must exist before Cells(wRow, n) is assigned, so the count is raised to
                ' wRow + 1 before each row is filled.
                .RowCount = wRow + 1

                .Cells(wRow, 0).Value = Trim(CStr(DtRow("f0204_jupnum") & "")) '내역서묶음번호
                .Cells(wRow, 2).Value = "청구" '데이타구분
                .Cells(wRow, 2).ForeColor = Color.Blue
                ' Val turns the field into a number and "#,###" groups thousands, so 1234567 shows
                ' as 1,234,567, while 0 shows as an empty string because # prints no zero digit.
                .Cells(wRow, 3).Value = Format(Val(DtRow("f0204_cgunsusogae")), "#,###") '진찰료 심결시 건수소계
                .Cells(wRow, 4).Value = Format(Val(DtRow("f0204_CchongSogae")), "#,###") '진찰료 심결시 금액소계
                .Cells(wRow, 5).Value = Format(Val(DtRow("f0204_cbonsogae")), "#,###") '투약료 심결시 건수소계
                .Cells(wRow, 6).Value = Format(Val(DtRow("f0204_cjangsogae")), "#,###") '주사료 심결시 금액소계
                .Cells(wRow, 7).Value = Format(Val(DtRow("f0204_cchungsogae")), "#,###") '처치료 심결시 금액소계
                .Cells(wRow, 8).Value = Format(Val(DtRow("f0204_cjiwon")), "#,###") '재활ㆍ이학 심결시 일/회수소계
                .Cells(wRow, 9).Value = Format(Val(DtRow("f0204_csangkumak")), "#,###") '흡입ㆍ마취 심결시 금액소계
                .Cells(wRow, 10).Value = Format(Val(DtRow("f0204_cchong")), "#,###") '검사료 심결시 금액소계
                .Cells(wRow, 11).Value = Format(Val(DtRow("f0204_cbchung")), "#,###") '방사선료 심결시 금액소계
                .Cells(wRow, 12).Value = Format(Val(DtRow("f0204_cdrugmargin")), "#,###") '약품비 심결시 금액소계
                .Cells(wRow, 13).Value = Format(Val(DtRow("f0204_cschong")), "#,###") '심결시 총 진료비소계
                .Cells(wRow, 14).Value = Format(Val(DtRow("f0204_cachongkumak")), "#,###") '일부 조정후 총 진료비소계
                .Cells(wRow, 15).Value = Format(Val(DtRow("f0204_jgunsu")), "#,###,###") '진료건수-(절단)
                .Cells(wRow, 16).Value = Format(Val(DtRow("f0204_jchongsogae")), "#,###") '진료소계
                .Cells(wRow, 17).Value = Format(Val(DtRow("f0204_ggunsu")), "#,###,###") '급여건수-(절단)
                .Cells(wRow, 18).Value = Format(Val(DtRow("f0204_gjosogae")), "#,###") '급여소계
                .Cells(wRow, 19).Value = Format(Val(DtRow("f0204_jdrugmargin")), "#,###")
                .Cells(wRow, 20).Value = Format(Val(DtRow("f0204_sbhbonminus")), "#,###") '본부본인일부부담금삭감총금액
                .Cells(wRow, 21).Value = Format(Val(DtRow("f0204_cbhbonkumak")), "#,###")
                .Cells(wRow, 22).Value = Format(Val(DtRow("f0204_pbonminus")), "#,###") '일부본인부담금총금액
                .Cells(wRow, 23).Value = Format(Val(DtRow("f0204_cpchongkumak")), "#,###") '선택진료총금액
                .Cells(wRow, 24).Value = Format(Val(DtRow("f0204_cpbonkumak")), "#,###") '선택본인진료확인총금액
                .Cells(wRow, 25).Value = Format(Val(DtRow("f0204_cpchungkumak")), "#,###") '선택진료상급종합총금액
                .Cells(wRow, 26).Value = Format(Val(DtRow("f0204_cpbchungkumak")), "#,###") '선택진료상급종본확인총금액
                ' Column 27 gets a single space when the field is blank after trimming, rather
                ' than a formatted number.
                .Cells(wRow, 27).Value = If(Trim(CStr(DtRow("f0204_sbonminus") & "")) <> "", Format(Val(DtRow("f0204_sbonminus")), "#,###"), Space(1)) '본인부담금할증금액

                ' wRow advances twice per record, once here and once after the 심결 row, which keeps
                ' the 청구/심결 pairs adjacent.
                wRow += 1

                '심사행 입력
                .RowCount = wRow + 1

                .Cells(wRow, 0).Value = wBtnNoG '내역서묶음번호
                .Cells(wRow, 1).Value = wBtnNoS '병원부호
                .Cells(wRow, 2).Value = "심결" '데이타구분
                .Cells(wRow, 2).ForeColor = Color.Red
                .Cells(wRow, 3).Value = Format(Val(DtRow("f0204_sgunsusogae")), "#,###") '진찰료 심결시 건수소계
                .Cells(wRow, 4).Value = Format(Val(DtRow("f0204_schongSogae")), "#,###") '진찰료 심결시 금액소계
                .Cells(wRow, 5).Value = Format(Val(DtRow("f0204_sbonsogae")), "#,###") '투약료 심결시 건수소계
                .Cells(wRow, 6).Value = Format(Val(DtRow("f0204_sjangsogae")), "#,###") '주사료 심결시 금액소계
                .Cells(wRow, 7).Value = Format(Val(DtRow("f0204_sbosogae")), "#,###") '처치료 심결시 금액소계
                .Cells(wRow, 8).Value = Format(Val(DtRow("f0204_sjiwon")), "#,###") '재활ㆍ이학 심결시 일/회수소계
                .Cells(wRow, 9).Value = Format(Val(DtRow("f0204_ssangkumak")), "#,###") '흡입ㆍ마취 심결시 금액소계
                .Cells(wRow, 10).Value = Format(Val(DtRow("f0204_schong")), "#,###") '검사료 심결시 금액소계
                .Cells(wRow, 11).Value = Format(Val(DtRow("f0204_sbchung")), "#,###") '방사선료 심결시 금액소계
                .Cells(wRow, 12).Value = Format(Val(DtRow("f0204_sdrugmargin")), "#,###") '약품비 심결시 금액소계
                .Cells(wRow, 13).Value = Format(Val(DtRow("f0204_sschong")), "#,###") '심결시 총 진료비소계
                .Cells(wRow, 14).Value = Format(Val(DtRow("f0204_sachongkumak")), "#,###") '일부 조정후 총 진료비소계

                .Cells(wRow, 15).Value = Format(Val(DtRow("f0204_sbonhwansogae")), "#,###") '한외투석 심결시 금액소계
                .Cells(wRow, 16).Value = Format(Val(DtRow("f0204_sbonaddsogae")), "#,###") '상계금 심결시 금액
                .Cells(wRow, 17).Value = Format(Val(DtRow("f0204_ssutaksogae")), "#,###") '수탁검사료 금액
                .Cells(wRow, 18).Value = Format(Val(DtRow("f0204_ssimsaSogae")), "#,###") '심결분 산정특례자 건수
                .Cells(wRow, 19).Value = Format(Val(DtRow("f0204_ssbchung")), "#,###")
                .Cells(wRow, 20).Value = Format(Val(DtRow("f0204_sbhbonadd")), "#,###") '본부본인일부부담금상계금액
                .Cells(wRow, 21).Value = Format(Val(DtRow("f0204_sbhbonkumak")), "#,###")
                .Cells(wRow, 22).Value = Format(Val(DtRow("f0204_pbonadd")), "#,###") '일부본인부담금상계금액
                .Cells(wRow, 23).Value = Format(Val(DtRow("f0204_spchongkumak")), "#,###") '선택진료총금액
                .Cells(wRow, 24).Value = Format(Val(DtRow("f0204_spbonkumak")), "#,###") '선택본인진료확인총금액
                .Cells(wRow, 25).Value = Format(Val(DtRow("f0204_spchungkumak")), "#,###") '선택진료상급종합총금액
                .Cells(wRow, 26).Value = Format(Val(DtRow("f0204_spbchungkumak")), "#,###") '선택진료상급종합총금액
                .Cells(wRow, 27).Value = If(Trim(CStr(DtRow("f0204_sbonadd") & "")) <> "", Format(Val(DtRow("f0204_sbonadd")), "#,###"), Space(1)) '본인부담금상계금액
                ' Applies an extra-thick solid blue border style to the 심결 row across every
                ' column, from 0 to ColumnCount - 1.
                BorderSet(sprF.Sheets(2), wRow, 0, wRow, .ColumnCount - 1, New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.SolidExtraThick, Color.Blue), False, False, False, True)
                wRow += 1
                mRowInt += 1

                ' mRowInt counts records rather than sheet rows, so with 5 records the bar reads 2
                ' of 5 after the second pair.
                BarValue(mRowInt, mRowCount, "")

            Next
        End With

        DtSet = Nothing
        BarDispose()

        Return True

    End Function


    ''' <summary>
    ''' Picks a reception record through frmEDIReceiveSeek and reloads and lays out the print view
    ''' for it.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

        Dim frmSeek As frmEDIReceiveSeek = New frmEDIReceiveSeek()
        ' DataLoad is given "f0201" and decides whether the dialog is shown; on False the form is
        ' only disposed.
        If frmSeek.DataLoad("f0201") = True Then
            frmSeek.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            frmSeek.ShowDialog()
            ' A blank EvNum after the dialog closes leaves the labels and the loaded data
            ' unchanged.
            If Trim(frmSeek.EvNum) <> "" Then
                ' The labels are filled before loading because F0204Load reads its chasu and
                ' reception number from lblSChasu and lblJupsuNum.
                lblSChasu.Text = frmSeek.EvNum
                lblTYmd.Text = Dtrim(frmSeek.EvYmd)
                lblJupsuNum.Text = frmSeek.EvJupNO
                F0201Load(frmSeek.EvNum, frmSeek.EvJupNO)
                PrintSection()

            End If
            ' EvNum is blanked on this path whether or not a record was chosen.
            frmSeek.EvNum = ""
            frmSeek = Nothing
        Else
            frmSeek.Dispose()
        End If

    End Sub

End Class
