' Shows one of several result reports for a chosen year and month in the tabs of one spread
' control. The button handler stores the combo index and month in the shared fields pGubun and
' pYm, then ListDisplay empties the sheet whose index equals the combo index and calls the loader
' for that report. The combo items, the ListDisplay cases, the sheet indexes and pGubunStr all use
' the same 0–4 order. Both loaders shown select rows whose notice date begins with the six-digit
' month, write each row into the sheet by column name, and then enlarge the row heights.
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread

Partial Public Class frmEDISutakAddSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Turns pGubun into a report label in the same 0–4 order as the combo and sheets; any other
    ''' value gives an empty string.
    ''' </summary>
    Private ReadOnly Property pGubunStr()
        Get
            Select Case pGubun
                Case 0
                    Return "총합계"
                Case 1
                    Return "환자별"
                Case 2
                    Return "심사내역"
                Case 3
                    Return "약품별통계"
                Case 4
                    Return "본인부담률변경"
                Case Else
                    Return ""
            End Select
        End Get
    End Property

#Region "Form Event Handler & Methods"
    ''' <summary>
    ''' The active sheet can only be set after InitializeComponent has created sprJungsan.
    ''' </summary>
    Public Sub New()

        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        sprJungsan.ActiveSheetIndex = 0

    End Sub

    Private Sub frmEDISutakAddSimsaPrint_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The order of the combo items matters, because SelectedIndex is used unchanged as the sheet
    ''' index and as the ListDisplay case.
    ''' </summary>
    Private Sub frmEDISutakAddSimsaPrint_Load(sender As Object, e As EventArgs) Handles Me.Load

        modComSpread.SpreadSetCursor(Me)
        cmbGubun.Items.Clear()
        cmbGubun.Items.AddRange(New String() {"01 총합계리스트",
                                              "02 환자별리스트",
                                              "03 환자별내역리스트",
                                              "04 약품별통계",
                                              "05 본인부담률 변경리스트"})
        ' Selecting the first item gives btnStart a valid index before the user picks one.
        cmbGubun.SelectedIndex = 0

        '메인작업 표시
        Me.Text = "원외처방 약제비(추가) 심사결과통보 출력 [ " & modChunggu.cUsrR.ID & " ]"

    End Sub

    ''' <summary>
    ''' The three buttons stay disabled while the query and fill run, so a second start, print or
    ''' export cannot begin until ListDisplay returns.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        '전역 변수에 값을 셋...
        pGubun = cmbGubun.SelectedIndex
        ' The "yyyyMM" pattern gives six digits, year then zero-padded month, the same form the
        ' queries compare against LEFT(..._tymd, 6).
        pYm = Format(dtpYm.Value, "yyyyMM")

        btnStart.Enabled = False
        btnPrint.Enabled = False
        btnExcel.Enabled = False

        BarShow(sprJungsan, "조회 준비 중...")
        ListDisplay(pGubun, Format(dtpYm.Value, "yyyyMM"))
        modCommon.BarDispose()

        btnStart.Enabled = True
        btnPrint.Enabled = True
        btnExcel.Enabled = True

    End Sub

    ''' <summary>
    ''' The sheet is emptied before the loader runs, so an empty result, where the loader returns
    ''' early, leaves no rows from an earlier run; an index above 4 only empties that sheet.
    ''' </summary>
    Private Sub ListDisplay(ByVal GubunIndex As Integer, ByVal Ym As String)

        sprJungsan.Sheets(GubunIndex).RowCount = 0
        sprJungsan.ActiveSheetIndex = GubunIndex

        Select Case GubunIndex
            Case 0               '총 합계
                TotalList(Ym)
            Case 1               '환자별 청구서
                ChartList(Ym)
            Case 2              '심사내역 ( 종번호순 )
                CodeList(Ym)
            Case 3              '약품별통계
                CodeSum(Ym)
            Case 4              '본인부담률변경
                F0805List(Ym)
        End Select

    End Sub

    Private Sub TotalList(ByVal Ym As String)

        Dim DR As DataTable
        Dim strQuery As String

        ' Joins header f0801 to detail f0802 on four shared keys and keeps rows whose notice date
        ' starts with Ym; Ym is placed directly into the SQL text.
        strQuery = " SELECT * FROM f0801, f0802 "
        strQuery = strQuery & vbLf & " WHERE f0801_jchasu = f0802_jchasu "
        strQuery = strQuery & vbLf & " AND f0801_tymd = f0802_tymd "
        strQuery = strQuery & vbLf & " AND f0801_jupsuno = f0802_jupsuno "
        strQuery = strQuery & vbLf & " AND f0801_chilyun = f0802_chilyun "
        strQuery = strQuery & vbLf & " AND LEFT(f0801_tymd, 6) = '" & Ym & "' "
        strQuery = strQuery & vbLf & " ORDER BY f0801_jupsuno ASC, f0802_chilyun ASC, f0802_yeonno ASC "

        DR = My_SELECT(myCon, strQuery, WSREC.DBDir)
        ' With no rows the sheet stays at the zero rows set by ListDisplay.
        If DR.Rows.Count = 0 Then
            DR = Nothing
            Exit Sub
        End If

        With sprJungsan.Sheets(0)

            Dim ii As Integer
            Dim LastRow As Integer

            ii = 0

            ' RowCount is set to the result size first so every index ii written below is a valid
            ' row.
            LastRow = DR.Rows.Count
            .RowCount = LastRow

            For Each objRow As DataRow In DR.Rows

                .Cells(ii, .Columns("심사차수").Index).Value = Trim(objRow("f0801_jchasu") & "")
                .Cells(ii, .Columns("접수번호").Index).Value = Trim(objRow("f0801_jupsuno") & "")
                ' Formatting the date digits with the "0000-00-00" pattern inserts hyphens, so
                ' 12345678 shows as 1234-56-78.
                .Cells(ii, .Columns("통보일자").Index).Value = Format(myVal(Trim(objRow("f0801_tymd") & "")), "0000-00-00")
                .Cells(ii, .Columns("청구서일련").Index).Value = Trim(objRow("f0801_chilyun") & "")
                .Cells(ii, .Columns("정산연번").Index).Value = Trim(objRow("f0802_yeonno") & "")
                ' The "#,###" patterns add thousands separators, so 1234567 becomes 1,234,567,
                ' while zero formats to empty text.
                .Cells(ii, .Columns("결정건수").Index).Value = Format(objRow("f0802_gunsu"), "#,###,###")
                .Cells(ii, .Columns("본인부담환급금1").Index).Value = Format(objRow("f0802_whankumak"), "#,###")
                .Cells(ii, .Columns("본인부담환급금2").Index).Value = Format(objRow("f0802_whankumak2"), "#,###")
                .Cells(ii, .Columns("환수금액").Index).Value = Format(objRow("f0802_alladdkumak"), "#,###")
                .Cells(ii, .Columns("요양기관환수금").Index).Value = Format(objRow("f0802_addkumak"), "#,###")
                .Cells(ii, .Columns("보험자부담환수금").Index).Value = Format(objRow("f0802_chungkumak"), "#,###")
                .Cells(ii, .Columns("보훈부담환수금").Index).Value = Format(objRow("f0802_bchung"), "#,###")
                .Cells(ii, .Columns("심사결정액").Index).Value = Format(objRow("f0802_simsakumak"), "#,###")
                ' An empty or blank note is stored as one space rather than an empty string.
                .Cells(ii, .Columns("참고사항").Index).Value = If(Trim(objRow("f0802_chamgo") & "") <> "", Trim(objRow("f0802_chamgo") & ""), Space(1))
                ii = ii + 1
                ' The progress bar is updated after each row, as ii rows done out of LastRow.
                BarValue(ii, LastRow, "조회 중...")
            Next

            '      --> 뿌려진 SpreadSheet 의 Cell 높이를 Cell 의 Text 길이에 맟춘다.
            Dim RowCnt As Integer
            Dim LastDataRow As Integer

            ' Only rows up to the last row holding data are resized; each gets 10% more than its
            ' preferred height, so a preferred height of 20 becomes 22, giving wrapped text room.
            LastDataRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For RowCnt = 0 To LastDataRow
                .Rows(RowCnt).Height = .Rows(RowCnt).GetPreferredHeight * 1.1
            Next

        End With

        DR = Nothing

    End Sub

    Private Sub ChartList(ByVal Ym As String)

        Dim DR As DataTable
        Dim strQuery As String

        ' Reads single table f0803 for the month, ordered by the five keys that place each patient
        ' line under its claim and settlement number.
        strQuery = " SELECT * FROM f0803 "
        strQuery = strQuery & vbLf & " WHERE LEFT(f0803_tymd, 6) = '" & Ym & "' "
        strQuery = strQuery & vbLf & " ORDER BY f0803_jupsuno ASC, f0803_chilyun ASC, f0803_yeonno ASC, f0803_jilyun ASC, f0803_milyun ASC "

        DR = My_SELECT(myCon, strQuery, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            DR = Nothing
            Exit Sub
        End If

        With sprJungsan.Sheets(1)

            Dim ii As Integer
            Dim LastRow As Integer

            ii = 0

            LastRow = DR.Rows.Count
            ' As in TotalList, presetting RowCount keeps each ii inside the sheet.
            .RowCount = LastRow

            For Each objRow As DataRow In DR.Rows

                .Cells(ii, .Columns("심사차수").Index).Value = Trim(objRow("f0803_jchasu") & "")
                .Cells(ii, .Columns("접수번호").Index).Value = Trim(objRow("f0803_jupsuno") & "")
                .Cells(ii, .Columns("통보일자").Index).Value = Format(myVal(Trim(objRow("f0803_tymd") & "")), "0000-00-00")
                .Cells(ii, .Columns("청구서일련").Index).Value = Trim(objRow("f0803_chilyun") & "")
                .Cells(ii, .Columns("정산연번").Index).Value = Trim(objRow("f0803_yeonno") & "")
                .Cells(ii, .Columns("정일련").Index).Value = Trim(objRow("f0803_jilyun") & "")
                .Cells(ii, .Columns("명일련").Index).Value = Trim(objRow("f0803_milyun") & "")
                .Cells(ii, .Columns("수진자").Index).Value = Trim(objRow("f0803_suname") & "")
                .Cells(ii, .Columns("사업기호").Index).Value = Trim(objRow("f0803_saupkiho") & "")
                .Cells(ii, .Columns("증번호").Index).Value = Trim(objRow("f0803_jungno") & "")

                ' Maps the category code to a label; any code other than 1, 2, 4, 6, 8 or 9 leaves
                ' the cell unwritten, so it stays empty.
                Select Case Trim(objRow("f0803_jongbl") & "")
                    Case "1"
                        .Cells(ii, .Columns("종별").Index).Value = "1종"
                    Case "2"
                        .Cells(ii, .Columns("종별").Index).Value = "2종"
                    Case "4"
                        .Cells(ii, .Columns("종별").Index).Value = "행려"
                    Case "6"
                        .Cells(ii, .Columns("종별").Index).Value = "장애2차"
                    Case "8"
                        .Cells(ii, .Columns("종별").Index).Value = "장애1차"
                    Case "9"
                        .Cells(ii, .Columns("종별").Index).Value = "외국인"
                End Select

                ' Columns are found by their names on sheet 1, so these strings must match that
                ' sheet's column names exactly, even where they differ from sheet 0's names.
                .Cells(ii, .Columns("본인부담환금급1").Index).Value = Format(objRow("f0803_whankumak"), "#,###")
                .Cells(ii, .Columns("본인부담환금급2").Index).Value = Format(objRow("f0803_whankumak2"), "#,###")
                .Cells(ii, .Columns("요양기관환수금").Index).Value = Format(objRow("f0803_addkumak"), "#,###")
                .Cells(ii, .Columns("보험자부담금").Index).Value = Format(objRow("f0803_chungkumak"), "#,###")
                .Cells(ii, .Columns("보훈부담금").Index).Value = Format(objRow("f0803_bchung"), "#,###")
                .Cells(ii, .Columns("결정금액").Index).Value = Format(objRow("f0803_simsakumak"), "#,###")
                .Cells(ii, .Columns("비고").Index).Value = If(Trim(objRow("f0803_bigo") & "") <> "", Trim(objRow("f0803_bigo") & ""), Space(1))
                ii = ii + 1
                BarValue(ii, LastRow, "조회 중...")
            Next

            '      --> 뿌려진 SpreadSheet 의 Cell 높이를 Cell 의 Text 길이에 맟춘다.
            Dim RowCnt As Integer
            Dim LastDataRow As Integer

            ' Same height adjustment as in TotalList: each data row gets 1.1 times its preferred
            ' height.
            LastDataRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For RowCnt = 0 To LastDataRow
                .Rows(RowCnt).Height = .Rows(RowCnt).GetPreferredHeight * 1.1
            Next

        End With

        DR = Nothing

    End Sub
#End Region
End Class
