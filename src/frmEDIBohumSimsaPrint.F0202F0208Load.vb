' Loads review-result records into the form's spreadsheet for the claim number and round shown in
' two labels, and also handles form load and printer choice. F0202Load reads f0202 and writes each
' record as a pair of grid rows on sheet 0: a blue "청구" row of claimed amounts above a red "심결"
' row of reviewed amounts. F0208Load reads f0208 joined to f0202 and writes one grid row per
' record on sheet 3. It writes the identifying columns only when a composite key changes. Both
' loaders clear their sheet first and drive the progress bar through BarShow, BarValue and
' BarDispose. Both return False when the query finds nothing, which leaves the sheet empty.
Option Strict Off
Option Explicit On

Imports cspChungGu.frmEDIResult
Imports cspChungGu.modEDIResult
Imports cspChungGu.modEDIResultReport
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms

Partial Public Class frmEDIBohumSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True once every f0202 row for the current round and claim number is written to sheet
    ''' 0. Returns False when there are none.
    ''' </summary>
    Private Function F0202Load() As Boolean
        Dim SQL As String = ""
        Dim szSchasu_f As String = ""
        Dim sheetRow As Integer
        Dim recCount As Integer = 0
        Dim iCurRec As Integer = 0
        Dim szJupsuno As String = ""

        ' The claim number is used exactly as the label holds it, while the round is trimmed
        ' first.
        szJupsuno = lblJupsuNum.Text
        szSchasu_f = Trim(lblSChasu.Text)

        sprF.ActiveSheetIndex = 0
        With sprF.Sheets(0)
            ' Clearing and then setting RowCount to 0 drops rows from an earlier load, so an empty
            ' result leaves a blank sheet rather than stale data.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' The bar is shown before the query runs, so the empty-result branch below must dispose it
        ' as well.
        BarShow(sprF, "")

        SQL = " SELECT * FROM f0202 "
        ' Both label values are passed through MySqlHelper.EscapeString before being placed inside
        ' the quoted literals.
        SQL = SQL & vbCrLf & " WHERE f0202_schasu = '" & MySqlHelper.EscapeString(szSchasu_f) & "' "
        SQL = SQL & vbCrLf & " AND f0202_jupnum = '" & MySqlHelper.EscapeString(szJupsuno) & "' "
        SQL = SQL & vbCrLf & " ORDER BY f0202_milyun ASC "

        Dim ds As DataTable = My_SELECT(myCon, SQL, "")

        With ds
            ' No rows: dispose the bar shown above, report False and leave the sheet at zero rows.
            If .Rows.Count = 0 Then
                ds = Nothing
                BarDispose()
                F0202Load = False
                Exit Function
            Else
                recCount = .Rows.Count
                iCurRec = 0
                sheetRow = 0
                With sprF.Sheets(0)
                    ' Each record takes two grid rows, so 3 records give 6 rows, and record n
                    ' (counting from 0) fills rows 2n and 2n+1.
                    .RowCount = recCount * 2
                    For Each dr As DataRow In ds.Rows

                        With sprF.Sheets(0)
                            ' iCurRec counts records, not grid rows, so the progress bar runs from
                            ' 1 to recCount.
                            iCurRec = iCurRec + 1
                            ' Appending "" turns a DBNull field into an empty string before Trim.
                            .Cells(sheetRow, 0).Value = Trim(dr("f0202_jupnum") & "") '주민번호 '1
                            .Cells(sheetRow, 1).Value = Trim(dr("f0202_milyun") & "") '밀린데이타 구분 '2
                            .Cells(sheetRow, 2).Value = Trim(dr("f0202_suname") & "") '수진자명
                            .Cells(sheetRow, 3).Value = Trim(dr("f0202_jungno") & "") '증번호
                            .Cells(sheetRow, 4).Value = hyungNameSeek(Trim(dr("f0202_jinyuhyung") & "")) '종별
                            ' Val then "#,###" groups thousands, so 1234567 shows as "1,234,567".
                            ' Because the pattern has no required digit, a zero shows as an empty
                            ' cell.
                            .Cells(sheetRow, 5).Value = Format(Val(dr("f0202_naewonilsu")), "#,###") '일수
                            ' Column 6 tells the two rows of a pair apart: "청구" in blue here and
                            ' "심결" in red on the second row.
                            .Cells(sheetRow, 6).Value = "청구"
                            .Cells(sheetRow, 6).ForeColor = Color.Blue
                            .Cells(sheetRow, 7).Value = Format(Val(dr("f0202_cchongkumak")), "#,###") '청구총금액
                            .Cells(sheetRow, 8).Value = Format(Val(dr("f0202_cboninkumak")), "#,###") '청구본인일부금액
                            .Cells(sheetRow, 9).Value = Format(Val(dr("f0202_cjangkumak")), "#,###") '청구장내약금액
                            .Cells(sheetRow, 10).Value = Format(Val(dr("f0202_cchungkumak")), "#,###") '청구전액금액
                            .Cells(sheetRow, 11).Value = Format(Val(dr("f0202_cjiwon")), "#,###") '청구지원금액
                            .Cells(sheetRow, 12).Value = Format(Val(dr("f0202_csangkumak")), "#,###") '청구상한금액초과금
                            .Cells(sheetRow, 13).Value = Format(Val(dr("f0202_cchong")), "#,###") '청구총진료비총액
                            .Cells(sheetRow, 14).Value = Format(Val(dr("f0202_cachong")), "#,###") '청구급여진료비총액
                            .Cells(sheetRow, 15).Value = Format(Val(dr("f0202_cbchong")), "#,###") '청구비급여진료비총액
                            .Cells(sheetRow, 16).Value = Format(Val(dr("f0202_cbchung")), "#,###") '청구전액본인부담금
                            .Cells(sheetRow, 17).Value = Format(Val(dr("f0202_cdrugmargin")), "#,###") '청구의약분업제도실시에따른관리료차액
                            .Cells(sheetRow, 18).Value = Format(Val(dr("f0202_cschong")), "#,###") '청구환자부담총액
                            .Cells(sheetRow, 19).Value = Format(Val(dr("f0202_cachongkumak")), "#,###") '청구급여비용총액
                            .Cells(sheetRow, 20).Value = Format(Val(dr("f0202_cctkumak")), "#,###") '청구상한액제외금액
                            .Cells(sheetRow, 21).Value = Format(Val(dr("f0202_cjaeryokumak")), "#,###") '재요양금액
                            .Cells(sheetRow, 22).Value = Format(Val(dr("f0202_jo1kumak")), "#,###") '조1금액
                            .Cells(sheetRow, 23).Value = Format(Val(dr("f0202_bonhwankumak")), "#,###") '본인부담환급금액
                            .Cells(sheetRow, 24).Value = Format(Val(dr("f0202_chojin")), "#,###") '조진금액
                            .Cells(sheetRow, 25).Value = Format(Val(dr("f0202_chojinhaesu")), "#,###") '조진해수
                            .Cells(sheetRow, 26).Value = Format(Val(dr("f0202_jaejinhaesu")), "#,###") '재진해수
                            .Cells(sheetRow, 27).Value = Format(Val(dr("f0202_bhbonminus")), "#,###") '본인부담경감금액
                            .Cells(sheetRow, 28).Value = Format(Val(dr("f0202_cbhbonkumak")), "#,###") '청구본인부담경감해수
                            .Cells(sheetRow, 29).Value = Format(Val(dr("f0202_pbonminus")), "#,###") '본인부담전체금액
                            .Cells(sheetRow, 30).Value = Format(Val(dr("f0202_cpchongkumak")), "#,###") '청구장애인본인부담총금액
                            .Cells(sheetRow, 31).Value = Format(Val(dr("f0202_cpbonkumak")), "#,###") '청구장애인본인부담금액
                            .Cells(sheetRow, 32).Value = Format(Val(dr("f0202_cpchungkumak")), "#,###") '청구장애인본인전액부담금액
                            .Cells(sheetRow, 33).Value = Format(Val(dr("f0202_cpbchungkumak")), "#,###") '청구장애인본인부담상한초과금액
                            ' A blank field shows as a single space rather than going through Val.
                            ' Non-blank text is formatted like the other amounts.
                            .Cells(sheetRow, 34).Value = If(Trim(dr("f0202_sbonminus") & "") <> "", Format(Val(dr("f0202_sbonminus")), "#,###"), Space(1)) '심사본인부담경감 금액

                            ' Move to the second row of the pair, which reuses the same 35 columns
                            ' for the review-side fields.
                            sheetRow = sheetRow + 1

                            .Cells(sheetRow, 0).Value = Trim(dr("f0202_McNum") & "") '증번호
                            .Cells(sheetRow, 1).Value = Trim(dr("f0202_ChiLyun") & "") '상병일련번호
                            .Cells(sheetRow, 2).Value = Trim(dr("f0202_saupkiho") & "") '사업장기호
                            ' The stored code is turned into display text by CodeMyungSeek, using
                            ' the "공상" code group.
                            .Cells(sheetRow, 3).Value = CodeMyungSeek("공상", Trim(dr("f0202_gongsang") & ""), False, "", False) '공상
                            .Cells(sheetRow, 4).Value = Trim(dr("f0202_gaesiil") & "") '개시일
                            .Cells(sheetRow, 5).Value = Format(Val(dr("f0202_toyakilsu")), "#,###") '투약일수
                            .Cells(sheetRow, 6).Value = "심결"
                            .Cells(sheetRow, 6).ForeColor = Color.Red
                            .Cells(sheetRow, 7).Value = Format(Val(dr("f0202_schongkumak")), "#,###") '심사총금액
                            .Cells(sheetRow, 8).Value = Format(Val(dr("f0202_sboninkumak")), "#,###") '심사본인일부금액
                            .Cells(sheetRow, 9).Value = Format(Val(dr("f0202_sjangkumak")), "#,###") '심사장내약금액
                            .Cells(sheetRow, 10).Value = Format(Val(dr("f0202_sbokumak")), "#,###") '심사보훈금액
                            .Cells(sheetRow, 11).Value = Format(Val(dr("f0202_sjiwon")), "#,###") '심사지원금액
                            .Cells(sheetRow, 12).Value = Format(Val(dr("f0202_ssangkumak")), "#,###") '심사상한금액초과금
                            .Cells(sheetRow, 13).Value = Format(Val(dr("f0202_schong")), "#,###") '심사총진료비총액
                            .Cells(sheetRow, 14).Value = Format(Val(dr("f0202_ssbchung")), "#,###") '심사선별급여진료비총액
                            .Cells(sheetRow, 15).Value = Format(Val(dr("f0202_ssutakkumak")), "#,###") '심사수탁금액
                            .Cells(sheetRow, 16).Value = Format(Val(dr("f0202_sbchung")), "#,###") '심사전액본인부담금
                            .Cells(sheetRow, 17).Value = Format(Val(dr("f0202_sdrugmargin")), "#,###") '심사의약분업제도실시에따른관리료차액
                            .Cells(sheetRow, 18).Value = Format(Val(dr("f0202_sschong")), "#,###") '심사환자부담총액
                            .Cells(sheetRow, 19).Value = Format(Val(dr("f0202_sachongkumak")), "#,###") '심사급여비용총액
                            .Cells(sheetRow, 20).Value = Format(Val(dr("f0202_ssimsakumak")), "#,###") '심사상한액제외금액
                            .Cells(sheetRow, 21).Value = Format(Val(dr("f0202_sjaeryokumak")), "#,###") '재요양금액
                            .Cells(sheetRow, 22).Value = Format(Val(dr("f0202_jo2kumak")), "#,###") '조2금액
                            .Cells(sheetRow, 23).Value = Format(Val(dr("f0202_bonaddkumak")), "#,###") '본인부담추가징수금액
                            .Cells(sheetRow, 24).Value = Format(Val(dr("f0202_jaejin")), "#,###") '재진금액
                            .Cells(sheetRow, 25).Value = Format(Val(dr("f0202_chogasanhaesu")), "#,###") '초가산해수
                            .Cells(sheetRow, 26).Value = Format(Val(dr("f0202_jaegasanhaesu")), "#,###") '재가산해수
                            .Cells(sheetRow, 27).Value = Format(Val(dr("f0202_bhbonadd")), "#,###") '본인부담추가징수금액
                            .Cells(sheetRow, 28).Value = Format(Val(dr("f0202_sbhbonkumak")), "#,###") '심사본인부담경감해수
                            .Cells(sheetRow, 29).Value = Format(Val(dr("f0202_pbonadd")), "#,###") '본인부담전체금액
                            .Cells(sheetRow, 30).Value = Format(Val(dr("f0202_spchongkumak")), "#,###") '심사장애인본인부담총금액
                            .Cells(sheetRow, 31).Value = Format(Val(dr("f0202_spbonkumak")), "#,###") '심사장애인본인부담금액
                            .Cells(sheetRow, 32).Value = Format(Val(dr("f0202_spchungkumak")), "#,###") '심사장애인본인전액부담금액
                            .Cells(sheetRow, 33).Value = Format(Val(dr("f0202_spbchungkumak")), "#,###") '심사장애인본인부담상한초과금액
                            .Cells(sheetRow, 34).Value = If(Trim(dr("f0202_sbonadd") & "") <> "", Format(Val(dr("f0202_sbonadd")), "#,###"), Space(1)) '심사본인부담추가 금액

                            ' Draws a blue double line on the second row across every column from
                            ' 0 to ColumnCount - 1, which marks the end of each record's pair.
                            BorderSet(sprF.Sheets(0), sheetRow, 0, sheetRow, .ColumnCount - 1, New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), False, False, False, True)
                            ' Progress is advanced once per record, after both of its rows are
                            ' written.
                            BarValue(iCurRec, recCount, "")
                            sheetRow = sheetRow + 1
                        End With
                    Next
                End With

            End If

        End With
        ' Reached only on the non-empty path; the empty path already disposed the bar and exited.
        BarDispose()

        ds = Nothing

        F0202Load = True
    End Function

    ''' <summary>
    ''' Sets up the list selector when the form opens and marks the form as loaded.
    ''' </summary>
    Private Sub frmEDIBohumSimsaPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SpreadSetCursor(Me)

        ' The entries carry numeric prefixes 01 to 07 in display order, and index 0 preselects the
        ' first list.
        With cmbJogun
            .Items.Add("01 월 총 합산 리스트")
            .Items.Add("02 건수별세부리스트")
            .Items.Add("03 삭 감 조 정 리스트")
            .Items.Add("04 위 탁 조 정 리스트")
            .Items.Add("05 원 외 처 방 리스트")
            .Items.Add("06 진료내역 본인부담률 변경리스트")
            .Items.Add("07 원외처방 본인부담률 변경리스트")
            .SelectedIndex = 0
        End With

        ' Set last, after the combo already holds its default selection.
        FormLoad = True
    End Sub

    ''' <summary>
    ''' Only stores the printer chosen in the dialog on every sheet's PrintInfo; nothing is printed
    ''' here. Cancelling leaves each sheet's printer unchanged.
    ''' </summary>
    Private Sub btnPrinter_Click(sender As Object, e As EventArgs) Handles btnPrinter.Click
        Dim dlgPrint As New PrintDialog

        If dlgPrint.ShowDialog() = DialogResult.OK Then
            For Each sh As FarPoint.Win.Spread.SheetView In sprF.Sheets
                sh.PrintInfo.Printer = dlgPrint.PrinterSettings.PrinterName
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True after writing every joined f0208 row to sheet 3. Returns False when the join
    ''' yields no rows.
    ''' </summary>
    Private Function F0208Load() As Boolean
        Dim SQL, szSchasu_f, szGubun, szTrGubun, szHunaNum, szJupsuno, szCNum, szMilyun As String
        Dim LsCnt As Long
        Dim szPrevKey, szKey As String
        Dim sheetRow As Integer

        szPrevKey = ""
        szJupsuno = lblJupsuNum.Text
        szSchasu_f = Trim(lblSChasu.Text)

        ' Sheet 3 is made active and cleared the same way sheet 0 is in F0202Load.
        sprF.ActiveSheetIndex = 3
        With sprF.Sheets(3)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' The inner join on six columns adds the patient name and type from f0202, so f0208 rows
        ' with no matching f0202 row do not appear.
        SQL = " SELECT f0208.*,  f0202_jinyuhyung, f0202_suname FROM f0208, f0202 "
        SQL = SQL & vbCrLf & " WHERE f0208_schasu = f0202_schasu "
        SQL = SQL & vbCrLf & " AND f0208_jupnum = f0202_jupnum "
        SQL = SQL & vbCrLf & " AND f0208_mcnum = f0202_mcnum "
        SQL = SQL & vbCrLf & " AND f0208_chilyun = f0202_chilyun "
        SQL = SQL & vbCrLf & " AND f0208_cnum = f0202_cnum "
        SQL = SQL & vbCrLf & " AND f0208_milyun= f0202_milyun"
        SQL = SQL & vbCrLf & " AND f0208_schasu = '" & MySqlHelper.EscapeString(szSchasu_f) & "' "
        SQL = SQL & vbCrLf & " AND  f0208_jupnum = '" & MySqlHelper.EscapeString(szJupsuno) & "'  "
        ' Sorting on the six key columns first keeps rows of the same record adjacent, which the
        ' key-change test in the loop depends on. julnum and dup then order the lines within a
        ' record.
        SQL = SQL & vbCrLf & " ORDER BY f0208_schasu, f0208_jupnum, f0208_mcnum, f0208_chilyun, f0208_cnum, f0208_milyun, f0208_julnum, f0208_dup "

        Dim ds As DataTable = My_SELECT(myCon, SQL, "")

        With ds
            ' Unlike F0202Load, the bar has not been shown yet, so nothing needs disposing here.
            If .Rows.Count = 0 Then
                ds = Nothing
                F0208Load = False
                Exit Function
            End If

            BarShow(sprF, "")
            LsCnt = .Rows.Count

            Dim iLoopCount As Long = 0
            sheetRow = 0

            With sprF.Sheets(3)
                ' One grid row per result row, with no extra separator rows.
                .RowCount = ds.Rows.Count

                For Each dr As DataRow In ds.Rows
                    szSchasu_f = Trim(dr("f0208_schasu") & "")
                    szGubun = Trim(dr("f0208_jupnum") & "") '주민번호
                    szHunaNum = Trim(dr("f0208_mcnum") & "") '증번호
                    szTrGubun = Trim(dr("f0208_chilyun") & "") '주상병일련번호
                    szCNum = Trim(dr("f0208_cnum") & "") 'Key번호
                    szMilyun = Trim(dr("f0208_milyun") & "") '밀린데이타구분
                    ' The key is the six key values concatenated. Columns 0 to 4 are filled only
                    ' when it differs from the previous row's key. For example, three consecutive
                    ' rows with the same key show identifying data on the first row only, and the
                    ' next two leave those columns blank.
                    szKey = szSchasu_f & szGubun & szHunaNum & szTrGubun & szCNum & szMilyun
                    If Trim(szPrevKey) <> Trim(szKey) Then
                        .Cells(sheetRow, 0).Value = szGubun
                        .Cells(sheetRow, 1).Value = szHunaNum
                        .Cells(sheetRow, 2).Value = szTrGubun
                        ' The name is written as returned by the query, without the
                        ' DBNull-to-string conversion and Trim used for the other columns.
                        .Cells(sheetRow, 3).Value = dr("f0202_suname")
                        .Cells(sheetRow, 4).Value = szMilyun
                        szPrevKey = Trim(szKey)
                    End If

                    .Cells(sheetRow, 5).Value = Trim(dr("f0208_julnum") & "") '일련번호
                    .Cells(sheetRow, 6).Value = Trim(dr("f0208_sayu") & "") '사유
                    .Cells(sheetRow, 7).Value = Trim(dr("f0208_ycode") & "") '코드
                    .Cells(sheetRow, 8).Value = Format(Val(dr("f0208_danga")), "#,###") '단가
                    ' "#,##0.0###" always keeps at least one decimal and at most four, so 2 shows
                    ' as "2.0" and 0.5 as "0.5".
                    .Cells(sheetRow, 9).Value = Format(Val(dr("f0208_htoyak")), "#,##0.0###") '1회투약량
                    ' "#,##0.0#" keeps one or two decimals, so 3 shows as "3.0" and 1.333 as
                    ' "1.33".
                    .Cells(sheetRow, 10).Value = Format(Val(dr("f0208_ilto")), "#,##0.0#") '1일투약량
                    .Cells(sheetRow, 11).Value = Format(Val(dr("f0208_chongto")), "#,###") '총투약량
                    .Cells(sheetRow, 12).Value = Format(Val(dr("f0208_kumak")), "#,###") '금액
                    ' A blank remark shows as a single space, as in column 34 of sheet 0.
                    .Cells(sheetRow, 13).Value = If(Trim(dr("f0208_bigo") & "") <> "", Trim(dr("f0208_bigo") & ""), Space(1)) '비고
                    ' The row is made 10% taller than its preferred height, so a preferred height
                    ' of 20 becomes 22.
                    .Rows(sheetRow).Height = .GetPreferredRowHeight(sheetRow) * 1.1
                    iLoopCount = iLoopCount + 1
                    ' The Long counters are narrowed with CInt for BarValue, which here receives
                    ' the row count as the total.
                    BarValue(CInt(iLoopCount), CInt(LsCnt), "")
                    sheetRow = sheetRow + 1
                Next
            End With
        End With
        ' Release the table, then close the progress bar opened before the loop.
        ds = Nothing
        BarDispose()

        F0208Load = True
    End Function

End Class
