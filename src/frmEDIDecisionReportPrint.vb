' Shows one month of EDI decision report data for the form code in Seosik, either as a total list
' joined from f1301 and f1302 on sheet 0 or as a per-patient list from f1303 on sheet 1 of
' sprJungsan. The start button stores the chosen list type and month in pGubun and pYm, then
' ListDisplay clears that sheet, makes it active and fills it row by row while a progress bar
' runs. One handler serves both print and Excel output. It builds a title from the window caption
' and pGubunStr, so output should follow a search, because pGubun and pYm are only set there.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread

Public Class frmEDIDecisionReportPrint
    ''' <summary>
    ''' Set by the caller before the form is shown. It is upper-cased only to choose the caption;
    ''' the queries use it as given, after doubling backslashes and single quotes.
    ''' </summary>
    Friend Seosik As String ' F130 이의신청, F140 재심사조정청구 결정서 F150 정산심사

    Public Sub New()

        ' Windows Form 디자이너에 필요한 호출입니다.
        InitializeComponent()

        ' 디자이너에서 InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        sprJungsan.ActiveSheetIndex = 0
        Call Clear()
    End Sub

    Private Sub frmEDIDecisionReportPrint_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Any other code leaves the caption unchanged, and that caption has no "】" for the print
        ' title to cut at.
        Select Case UCase(Seosik)
            Case "F130"
                Text = "요양(의료)급여비용 결정서 - 【 이의신청 】 [ " & cUsrR.ID & " ]"
            Case "F140"
                Text = "요양(의료)급여비용 결정서 - 【 재심사조정청구 】 [ " & cUsrR.ID & " ]"
            Case "F150"
                Text = "요양(의료)급여비용 결정서 - 【 정산심사 】 [ " & cUsrR.ID & " ]"
        End Select

    End Sub

    Private Sub frmEDIDecisionReportPrint_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Call SpreadSetCursor(Me)

        cmbGubun.Items.Clear()
        ' The order of these entries matters: SelectedIndex 0 or 1 is used both as pGubun and as
        ' the sheet index in ListDisplay.
        cmbGubun.Items.AddRange(New String() {"01 총합계리스트", "02 환자별리스트"})
        cmbGubun.SelectedIndex = 0
    End Sub

    Private pGubun As Integer
    Private pYm As String

    ''' <summary>
    ''' Maps pGubun 0 to "총합계" and 1 to "환자별"; any other value gives an empty string. It is declared
    ''' without a type, so it returns Object.
    ''' </summary>
    Private ReadOnly Property pGubunStr()
        Get
            Dim tVal As String = ""
            Select Case pGubun
                Case 0
                    tVal = "총합계"
                Case 1
                    tVal = "환자별"
            End Select

            Return tVal
        End Get
    End Property

    Private Sub frmEDIDecisionReportPrint_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Assumes sprJungsan has at least two sheets, since it resets sheets 0 and 1.
    ''' </summary>
    Private Sub Clear()
        lblJChasu.Text = ""
        lblTYmd.Text = ""
        lblYoyangKiho.Text = ""

        Dim i As Integer

        For i = 0 To 1
            sprJungsan.Sheets(i).RowCount = 0
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Call Clear()
    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStart.Click
        ' Both values are kept for the later print and Excel titles; ListDisplay receives the same
        ' yyyyMM month string.
        pGubun = cmbGubun.SelectedIndex
        pYm = Format(dtpYm.Value, "yyyyMM")

        ' The buttons stay disabled until filling finishes, so output cannot start on a
        ' half-filled sheet.
        btnStart.Enabled = False
        btnPrint.Enabled = False
        btnExcel.Enabled = False
        Call BarShow(sprJungsan, "조회 준비 중...")
        ListDisplay(pGubun, Format(dtpYm.Value, "yyyyMM"))
        Call BarDispose()
        btnStart.Enabled = True
        btnPrint.Enabled = True
        btnExcel.Enabled = True
    End Sub

    Private Sub ListDisplay(ByVal GubunIndex As Integer, ByVal Ym As String)
        ' Only the selected sheet is cleared, so the other sheet keeps its earlier results.
        sprJungsan.Sheets(GubunIndex).RowCount = 0
        sprJungsan.ActiveSheetIndex = GubunIndex

        Select Case GubunIndex
            Case 0
                Call TotalList(Ym)
            Case 1
                Call ChartList(Ym)
        End Select
    End Sub

    Private Sub TotalList(ByVal Ym As String)
        Dim tRs As DataTable
        Dim tSQL As String

        ' The comma join matches on five key columns, giving one row per f1302 detail line under
        ' its f1301 header. Rows match when the first six characters of tymd equal the yyyyMM
        ' month.
        tSQL = " SELECT * FROM f1301, f1302 "
        tSQL += " WHERE f1301_jchasu = f1302_jchasu "
        tSQL += " AND f1301_tymd = f1302_tymd "
        tSQL += " AND f1301_seosik = f1302_seosik "

        tSQL += " AND f1301_jupsuno = f1302_jupsuno "
        tSQL += " AND f1301_chilyun = f1302_chilyun "
        tSQL += " AND LEFT(f1301_tymd, 6) = '" & Ym & "' "
        tSQL += " AND f1301_seosik = '" & Replace(Replace(Seosik & "", "\", "\\"), "'", "''") & "' "
        tSQL += " ORDER BY f1301_jchasu, f1301_tymd, f1301_jupsuno ASC, f1301_chilyun ASC, f1302_yeonno ASC "

        tRs = My_SELECT(myCon, tSQL, WSREC.DBDir)

        ' With no rows, the sheet stays at zero rows from ListDisplay, which the print handler
        ' then reports as no data.
        If tRs.Rows.Count = 0 Then
            tRs = Nothing
            Exit Sub
        End If

        Dim i As Integer
        Dim tCnt As Integer
        Dim tLastRow As Integer

        With sprJungsan.Sheets(0)
            tCnt = tRs.Rows.Count
            .RowCount = tCnt

            ' i starts at 0 and follows the query order. The number 12345678 formats as
            ' "1234-56-78". An amount of 1234567 shows as "1,234,567", and a zero amount shows as
            ' an empty cell under "#,###".
            For Each tRow As DataRow In tRs.Rows
                .Cells(i, 0).Value = Trim(tRow.Item("f1301_jchasu") & "")
                .Cells(i, 1).Value = Format(myVal(tRow.Item("f1301_tymd") & ""), "0000-00-00")
                .Cells(i, 2).Value = Trim(tRow.Item("f1301_jupsuno") & "")
                .Cells(i, 3).Value = Trim(tRow.Item("f1301_chilyun") & "")
                .Cells(i, 4).Value = Format(myVal(tRow.Item("f1301_eymd") & ""), "0000-00-00")
                .Cells(i, 5).Value = Trim(tRow.Item("f1301_simsachasu") & "")
                .Cells(i, 6).Value = Trim(tRow.Item("f1301_chungguno") & "")
                .Cells(i, 7).Value = Trim(tRow.Item("f1302_yeonno") & "")
                .Cells(i, 8).Value = Format(tRow.Item("f1302_kumak"), "#,###")
                .Cells(i, 9).Value = Trim(tRow.Item("f1302_reason") & "")
                ' An empty note is written as a single space rather than an empty string, so this
                ' cell always holds data.
                .Cells(i, 10).Value = If(Trim(tRow.Item("f1302_chamgo") & "") <> "", Trim(tRow.Item("f1302_chamgo") & ""), Space(1))

                i += 1
                Call BarValue(i, tCnt, "조회 중...")
            Next

            ' Each data row is made 10% taller than its preferred height. For example, a preferred
            ' height of 20 becomes 22.
            tLastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

            For i = 0 To tLastRow
                .Rows(i).Height = .Rows(i).GetPreferredHeight() * 1.1
            Next
        End With

        tRs = Nothing
    End Sub

    Private Sub ChartList(ByVal Ym As String)
        Dim tRs As DataTable
        Dim tSQL As String

        ' Reads f1303 alone, with the same month and Seosik filter. The sort adds milyun after
        ' yeonno.
        tSQL = " SELECT * FROM f1303 "
        tSQL += " WHERE LEFT(f1303_tymd, 6) = '" & Ym & "' "
        tSQL += " AND f1303_seosik = '" & Replace(Replace(Seosik & "", "\", "\\"), "'", "''") & "' "
        tSQL += " ORDER BY f1303_jchasu, f1303_tymd, f1303_jupsuno ASC, f1303_chilyun ASC, f1303_yeonno ASC, f1303_milyun "

        tRs = My_SELECT(myCon, tSQL, WSREC.DBDir)

        If tRs.Rows.Count = 0 Then
            tRs = Nothing
            Exit Sub
        End If

        Dim i As Integer
        Dim tCnt As Integer
        Dim tLastRow As Integer

        With sprJungsan.Sheets(1)
            tCnt = tRs.Rows.Count
            .RowCount = tCnt

            For Each tRow As DataRow In tRs.Rows
                .Cells(i, 0).Value = Trim(tRow.Item("f1303_jchasu") & "")
                .Cells(i, 1).Value = Format(myVal(tRow.Item("f1303_tymd") & ""), "0000-00-00")
                .Cells(i, 2).Value = Trim(tRow.Item("f1303_jupsuno") & "")
                .Cells(i, 3).Value = Trim(tRow.Item("f1303_chilyun") & "")
                .Cells(i, 4).Value = Trim(tRow.Item("f1303_yeonno") & "")
                .Cells(i, 5).Value = Trim(tRow.Item("f1303_milyun") & "")
                .Cells(i, 6).Value = Trim(tRow.Item("f1303_suname") & "")
                .Cells(i, 7).Value = Format(tRow.Item("f1303_kumak"), "#,###")
                .Cells(i, 8).Value = If(Trim(tRow.Item("f1303_chamgo") & "") <> "", Trim(tRow.Item("f1303_chamgo") & ""), Space(1))

                i += 1
                Call BarValue(i, tCnt, "조회 중...")
            Next

            tLastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

            For i = 0 To tLastRow
                .Rows(i).Height = .Rows(i).GetPreferredHeight() * 1.1
            Next
        End With

        tRs = Nothing
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click, btnExcel.Click
        Dim tTitle As String
        Dim tSender As Object

        ' The user is asked to confirm before the empty check runs. That check looks at the active
        ' sheet, which ListDisplay set to the sheet last searched.
        If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = Windows.Forms.DialogResult.No Then
            Exit Sub
        ElseIf sprJungsan.ActiveSheet.RowCount = 0 Then
            Call Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The title is the caption up to and including "】", followed by "(총합계)" or "(환자별)". If the
        ' caption has no "】", InStr returns 0, Mid returns "", and the title is only the
        ' parenthesised part.
        tTitle = Mid(Text, 1, InStr(Text, "】")) & "(" & pGubunStr & ")"
        ' The shared handler tells the two buttons apart by comparing the sender's Name.
        tSender = sender.Name

        If tSender = btnPrint.Name Then
            Call SpreadEDIPrint(sprJungsan, sprJungsan.ActiveSheetIndex, tTitle)
        ElseIf tSender = btnExcel.Name Then
            ' The Excel title appends the year from the first four characters of pYm and the month
            ' from characters five and six.
            tTitle &= " " & Strings.Left(pYm, 4) & "년 " & Mid(pYm, 5, 2) & "월"

            Call SaveExcel(tTitle, sprJungsan, True)
        End If
    End Sub

    ' 결정내용은 height가 초과하면 하단에 수동 페이지 나누기를 삽입하여도 페이지가 분리되지 않고
    ' 실제 페이지 하단에서 잘려서 다음페이지에 출력됨.  이를 개선하는 방법을 찾지 못함
    ' Smart Print의 Scale를 사용하여 한페이지에 프린트 영역에 인쇄방향에 따라 width에 맞추기로 함.
    Friend Sub SpreadEDIPrint(ByVal Spread As FpSpread, ByVal nSheet As Integer, ByVal tTitle As String)
        ' Prints one sheet landscape. It scales the sheet down to fit one page wide, with up to
        ' 1000 pages tall, and adds a two-line page header.
        Dim mySheet As SheetView
        Dim vPrintTitl0 As String
        Dim vPrintTitl1 As String
        Dim tSmartPrints As SmartPrintRulesCollection

        mySheet = Spread.Sheets(nSheet)

        If mySheet.RowCount = 0 Then
            Call Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' These are FarPoint header codes. The first line is the title in 16-point Dotum, centred;
        ' the second line is 10-point with the print date on the left, the month in the centre and
        ' the page number on the right.
        Dim tTh As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim tTd As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        vPrintTitl0 = tTh & "/c" & tTh & "/f1" & tTitle & "/n/n"

        ' nPage 대신 /p///pc 사용하면 프린트 미리보기나 인쇄시 현재페이지/전체페이지로 출력됨.
        vPrintTitl1 = tTd & "/l" & tTd & "/f2출력일자 : " & Format(Date.Now, "yyyy-MM-dd") & "/c" & tTd & "해당년월 : " & Strings.Left(pYm, 4) & "-" & Mid(pYm, 5, 2) & "/r" & tTd & "Page: /p///pc/n"

        tSmartPrints = New SmartPrintRulesCollection
        ' The scale starts at 1.0 and steps down by 0.01 to no lower than 0.4, looking for a
        ' factor that meets the page limits set below.
        Dim rule1 As New ScaleRule(ResetOption.All, 1.0F, 0.4F, 0.01F)

        tSmartPrints.Add(rule1)

        mySheet.PrintInfo.SmartPrintRules = tSmartPrints

        ' Smart Print 사용하여야 출력 정상 nPage와 nPageTotal 사용가능(0, 0부터 출력)
        mySheet.PrintInfo.SmartPrintRules = tSmartPrints
        mySheet.PrintInfo.SmartPrintPagesWide = 1
        mySheet.PrintInfo.SmartPrintPagesTall = 1000
        mySheet.PrintInfo.UseSmartPrint = True

        mySheet.PrintInfo.Orientation = PrintOrientation.Landscape
        mySheet.PrintInfo.ShowRowHeader = PrintHeader.Hide
        mySheet.PrintInfo.ShowBorder = True
        mySheet.PrintInfo.ShowColor = True
        mySheet.PrintInfo.ShowShadows = False
        mySheet.PrintInfo.Centering = Centering.Horizontal
        mySheet.PrintInfo.UseMax = True

        mySheet.PrintInfo.Margin.Left = 10
        mySheet.PrintInfo.Margin.Right = 10
        mySheet.PrintInfo.Margin.Top = 40
        mySheet.PrintInfo.Margin.Bottom = 10

        mySheet.PrintInfo.PrintType = PrintType.All  '인쇄할 페이지 범위지정 : 전체
        mySheet.PrintInfo.Header = vPrintTitl0 & vPrintTitl1

        ' DoEvents lets the window handle pending messages after the print call returns.
        Spread.PrintSheet(nSheet)
        System.Windows.Forms.Application.DoEvents()

        mySheet = Nothing
    End Sub
End Class
