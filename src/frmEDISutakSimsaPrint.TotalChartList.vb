' Fills one sheet of the sprJungsan spread with the monthly review-result records the user picks
' in cmbGubun, so they can be printed or exported. btnStart_Click saves the chosen list index and
' the yyyyMM month in pGubun and pYm, then calls ListDisplay. ListDisplay clears and activates the
' sheet whose index equals the combo index, then sends the month to the loader for that list.
' TotalList and ChartList query the database through My_SELECT, fill one spread row per record
' while reporting progress through BarValue, and then enlarge the row heights.
Imports cspModCommon.modCommon
Imports cspModCommon.modGrid
Imports cspModCommon.modDate
Imports cspModComSpread.modComSpread
Imports cspModComRecord.modComYoyang

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmEDISutakSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Maps pGubun to a list title using the same 0–4 order as the cmbGubun items; any other index
    ''' gives an empty title.
    ''' </summary>
    Private ReadOnly Property pGubunStr()
        Get
            Select Case pGubun
                Case 0 : Return "총합계"
                Case 1 : Return "환자별"
                Case 2 : Return "심사내역"
                Case 3 : Return "약품별통계"
                Case 4 : Return "본인부담률변경"
                Case Else : Return ""
            End Select
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        sprJungsan.ActiveSheetIndex = 0
    End Sub

    Private Sub frmEDISutakSimsaPrint_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmEDISutakSimsaPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SpreadSetCursor(Me)

        cmbGubun.Items.Clear()

        ' Item positions double as sheet indices in ListDisplay, so adding or reordering items
        ' must keep sprJungsan's sheets and the Select Case in ListDisplay in the same order.
        cmbGubun.Items.AddRange(New String() {"01 총합계리스트", "02 환자별리스트", "03 환자별내역리스트", "04 약품별통계", "05 본인부담률 변경리스트"})
        cmbGubun.SelectedIndex = 0

        ' The window title carries the current user's ID from cUsrR.
        Me.Text = "원외처방 약제비 심사결과통보 출력 [ " & cUsrR.ID & " ]"
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        pGubun = cmbGubun.SelectedIndex
        ' The month is kept as yyyyMM, e.g. March 2024 becomes "202403", which the loaders compare
        ' with the first six characters of each tymd column.
        pYm = Format(dtpYm.Value, "yyyyMM")

        ' The three buttons stay disabled while the list loads and are re-enabled after the
        ' progress bar is removed.
        btnStart.Enabled = False
        btnPrint.Enabled = False
        btnExcel.Enabled = False

        Call BarShow(sprJungsan, "조회 준비 중...")

        Call ListDisplay(pGubun, Format(dtpYm.Value, "yyyyMM"))

        Call BarDispose()

        btnStart.Enabled = True
        btnPrint.Enabled = True
        btnExcel.Enabled = True

    End Sub

    Private Sub ListDisplay(GubunIndex As Integer, Ym As String)

        ' Clearing the rows first means a month with no data leaves the sheet empty, because the
        ' loaders exit early without touching it.
        sprJungsan.Sheets(GubunIndex).RowCount = 0
        sprJungsan.ActiveSheetIndex = GubunIndex

        Select Case GubunIndex
            Case 0 : Call TotalList(Ym)
            Case 1 : Call ChartList(Ym)
            Case 2 : Call CodeList(Ym)
            Case 3 : Call CodeSum(Ym)
            Case 4 : Call F0905List(Ym)
        End Select


    End Sub

    Private Sub TotalList(Ym As String)

        Dim intRow As Integer
        Dim sql As String
        Dim dt As DataTable
        Dim intCnt As Integer

        ' Joins each f0901 row to its f0902 rows on four matching keys and keeps only notices
        ' whose date starts with the chosen month.
        sql = " SELECT  * FROM f0901, f0902 "
        sql = sql & " WHERE f0901_simsachasu = f0902_simsachasu "
        sql = sql & " AND f0901_tymd = f0902_tymd "
        sql = sql & " AND f0901_jupsuno = f0902_jupsuno "
        sql = sql & " AND f0901_chilyun = f0902_chilyun "
        sql = sql & " AND LEFT(f0901_tymd, 6) = '" & Ym & "' "
        sql = sql & " ORDER BY f0901_jupsuno ASC, f0902_chilyun ASC "

        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        ' No matching rows: the sheet stays at zero rows from ListDisplay.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With sprJungsan.Sheets(0)

            intCnt = dt.Rows.Count

            ' Rows are sized up front; intRow starts at 0 by default and indexes them in query
            ' order.
            .RowCount = intCnt

            For Each dr As DataRow In dt.Rows

                .Cells(intRow, .Columns("심사차수").Index).Value = Trim(dr("f0901_simsachasu") & "")
                .Cells(intRow, .Columns("접수번호").Index).Value = Trim(dr("f0901_jupsuno") & "")
                ' The date digits are converted to a number and split by the mask, e.g. 20240315
                ' becomes "2024-03-15".
                .Cells(intRow, .Columns("통보일자").Index).Value = Format(myVal(Trim(dr("f0901_tymd") & "")), "0000-00-00")
                .Cells(intRow, .Columns("청구서일련").Index).Value = Trim(dr("f0901_chilyun") & "")
                ' With "#,###" a value of 1234567 shows as "1,234,567", while zero formats to an
                ' empty cell.
                .Cells(intRow, .Columns("심사조정건수").Index).Value = Format(dr("f0902_gunsu"), "#,###")
                .Cells(intRow, .Columns("심사조정금액").Index).Value = Format(dr("f0902_jokumak"), "#,###")
                .Cells(intRow, .Columns("요양기관환수금").Index).Value = Format(dr("f0902_addkumak"), "#,###")
                .Cells(intRow, .Columns("본인부담환급금1").Index).Value = Format(dr("f0902_whankumak"), "#,###")
                .Cells(intRow, .Columns("본인부담환급금2").Index).Value = Format(dr("f0902_whankumak2"), "#,###")
                .Cells(intRow, .Columns("보험자부담환수금").Index).Value = Format(dr("f0902_chungaddkumak"), "#,###")
                .Cells(intRow, .Columns("보훈부담환수금").Index).Value = Format(dr("f0902_bchungaddkumak"), "#,###")
                ' An empty note is written as a single space, so the cell always holds a non-empty
                ' value.
                .Cells(intRow, .Columns("참고사항").Index).Value = IIf(Trim(dr("f0901_chamgo") & "") <> "",
                                                              Trim(dr("f0901_chamgo") & ""),
                                                              Space(1))

                intRow = intRow + 1

                ' Reports progress as rows done out of intCnt to the bar opened by btnStart_Click.
                Call BarValue(intRow, intCnt, "조회 중...")

            Next

            Dim intLastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

            For intRow = 0 To intLastRow
                ' Each row is made 10% taller than its preferred height, e.g. 20 becomes 22, up to
                ' the last row that holds data.
                .Rows(intRow).Height = .Rows(intRow).GetPreferredHeight * 1.1
            Next

        End With

        dt = Nothing

    End Sub



    Private Sub ChartList(Ym As String)

        Dim sql As String
        Dim dt As DataTable
        Dim intCnt As Integer
        Dim intRow As Integer
        Dim jongbyul As String
        Dim jongstring As String

        ' Reads per-patient rows from f0903 alone for the month, sorted by receipt number, claim
        ' serial and then patient serial.
        sql = " SELECT * FROM f0903 "
        sql = sql & " WHERE LEFT(f0903_tymd, 6) = '" & Ym & "' "
        sql = sql & " ORDER BY f0903_jupsuno ASC, f0903_chilyun ASC, f0903_milyun ASC "

        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With sprJungsan.Sheets(1)

            intCnt = dt.Rows.Count

            .RowCount = intCnt

            For Each dr As DataRow In dt.Rows

                ' Reset for every row, so a jongbl code outside the listed cases (such as "3" or a
                ' blank) gives an empty 종별 cell instead of the previous row's label.
                jongstring = ""

                jongbyul = Trim(dr("f0903_jongbl") & "")

                Select Case jongbyul

                    Case "1" : jongstring = "1종"
                    Case "2" : jongstring = "2종"
                    Case "4" : jongstring = "행려"
                    Case "6" : jongstring = "장애2차"
                    Case "8" : jongstring = "장애1차"
                    Case "9" : jongstring = "외국인"

                End Select

                .Cells(intRow, .Columns("심사차수").Index).Value = Trim(dr("f0903_simsachasu") & "")
                .Cells(intRow, .Columns("접수번호").Index).Value = Trim(dr("f0903_jupsuno") & "")
                .Cells(intRow, .Columns("통보일자").Index).Value = Format(myVal(Trim(dr("f0903_tymd") & "")), "0000-00-00")
                .Cells(intRow, .Columns("청구서일련").Index).Value = Trim(dr("f0903_chilyun") & "")
                .Cells(intRow, .Columns("명일련").Index).Value = Trim(dr("f0903_milyun") & "")
                .Cells(intRow, .Columns("수진자").Index).Value = Trim(dr("f0903_suname") & "")
                .Cells(intRow, .Columns("사업기호").Index).Value = Trim(dr("f0903_saupkiho") & "")
                .Cells(intRow, .Columns("증번호").Index).Value = Trim(dr("f0903_jungno") & "")
                .Cells(intRow, .Columns("종별").Index).Value = jongstring
                .Cells(intRow, .Columns("요양기관환수금").Index).Value = Format(dr("f0903_addkumak"), "#,###")
                .Cells(intRow, .Columns("본인부담환급금1").Index).Value = Format(dr("f0903_whankumak"), "#,###")
                .Cells(intRow, .Columns("본인부담환급금2").Index).Value = Format(dr("f0903_whankumak2"), "#,###")
                .Cells(intRow, .Columns("보험자부담환수금").Index).Value = Format(dr("f0903_chungaddkumak"), "#,###")
                .Cells(intRow, .Columns("보훈부담환수금").Index).Value = Format(dr("f0903_bchungaddkumak"), "#,###")
                ' As in TotalList, an empty remark becomes one space.
                .Cells(intRow, .Columns("비고").Index).Value = IIf(Trim(dr("f0903_bigo") & "") <> "",
                                                                 Trim(dr("f0903_bigo") & ""),
                                                                 Space(1))
                intRow = intRow + 1

                Call BarValue(intRow, intCnt, "조회 중...")

            Next

            ' Same row-height enlargement as TotalList, applied to the patient sheet.
            Dim intLastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

            For intRow = 0 To intLastRow
                .Rows(intRow).Height = .Rows(intRow).GetPreferredHeight * 1.1
            Next

        End With

        dt = Nothing

    End Sub

End Class
