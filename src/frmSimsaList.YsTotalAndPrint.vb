' Accumulates grouped amounts into a per-code summary table and handles the list form's printer
' choice, printing, Excel export, loading and combo setup. YsTotal reads grouped sums from a given
' table, adds the matching adjustment sums from srTable, and then inserts or adds the result into
' syTable. The table names srTable and syTable are set in the Load handler from COMNAME, so Load
' must run before YsTotal. prName is set by the setup button and read when printing. The print and
' Excel paths both pick their labels from the same combo keys that ComboJogun1Set and ComboWeibSet
' bind.
Imports cspModCommon
Imports cspModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Turns Nothing into an empty string and then escapes it, so the result can go between single
    ''' quotes in concatenated SQL; numeric values such as the unit price are concatenated without
    ''' it.
    ''' </summary>
    Private Shared Function SqlStr(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    '영수액계산
    Private Sub YsTotal(dbGDbName As String, GnFile As String, Ym As String, Saup As String, Weibgu As String, dbGubun As String, Yuhyung As String, JupsuNo As String)
        ' For each (yscode, ycode, danga) group in GnFile, sums the matching adjustments and
        ' stores the totals in syTable, adding to any row that already has the same key.
        Dim Sql As String
        Dim Ds As DataTable
        Dim dsChk As DataTable
        Dim dsYs As DataRow

        Dim Ys_yscode As String
        Dim Ys_ycode As String
        Dim Ys_Danga As Double
        Dim Ys_myung As String
        Dim Ys_Hcode As String
        Dim Ys_McoDe As String
        Dim Ys_totAL As Double

        Dim Jkumak As Double
        Dim JoGas As Double

        Dim iTotcnt As Long
        Dim iCurRecord As Long

        ' Resets the progress bar before the rows are walked; it is advanced once per grouped row
        ' below.
        Bar.Value = 0
        Bar.Text = ""
        ' The source table name comes straight from GnFile; Ym, dbGubun and JupsuNo are not used
        ' here but narrow the adjustment query further down.
        Sql = " SELECT gn_yscode, gn_ycode, gn_danga, gn_myung, gn_hcode, gn_mcode, SUM(gn_kumak) AS total FROM " & GnFile & " "
        Sql = Sql & vbLf & " WHERE gn_saup = '" & SqlStr(Saup) & "' "
        Sql = Sql & vbLf & " AND gn_weibgu = '" & SqlStr(Weibgu) & "' "
        Sql = Sql & vbLf & " AND gn_yuhyung = '" & SqlStr(Yuhyung) & "' "
        ' Rows whose yakgu is '0' are left out of every total.
        Sql = Sql & vbLf & " AND gn_yakgu <> '0' "
        Sql = Sql & vbLf & " GROUP BY gn_yscode, gn_ycode, gn_danga "
        Sql = Sql & vbLf & " ORDER BY gn_yscode ASC, gn_yscode ASC, gn_danga ASC "
        ' This query runs against dbGDbName, while the adjustment and summary statements below all
        ' pass "test".
        Ds = modCommon.My_SELECT(modCommon.myCon, Sql, dbGDbName)

        If Ds.Rows.Count > 0 Then
            iTotcnt = Ds.Rows.Count
            iCurRecord = 0
            For Each dsYs In Ds.Rows
                ' DoEvents lets the form repaint the bar and handle input while the loop runs on
                ' the UI thread.
                Application.DoEvents()
                iCurRecord = iCurRecord + 1

                Ys_yscode = Trim(dsYs.Item("gn_yscode"))
                Ys_ycode = Trim(dsYs.Item("gn_ycode"))
                Ys_Danga = dsYs.Item("gn_danga")
                Ys_myung = Trim(dsYs.Item("gn_myung"))
                Ys_Hcode = Trim(dsYs.Item("gn_hcode"))
                Ys_McoDe = Trim(dsYs.Item("gn_mcode"))
                Ys_totAL = dsYs.Item("total")


                ' Sums the adjustment and surcharge amounts for this one group, matching period,
                ' business, in/out type, category, receipt number and the same code and price key.
                Sql = " SELECT SUM(sr_jojung) AS jkumak, SUM(sr_jogasan) AS jogasan FROM " & srTable & " "
                Sql = Sql & " WHERE sr_ym = '" & SqlStr(Ym) & "' "
                Sql = Sql & " AND sr_saup = '" & SqlStr(Saup) & "' "
                Sql = Sql & " AND sr_weibgu = '" & SqlStr(Weibgu) & "' "
                Sql = Sql & " AND sr_gubun = '" & SqlStr(dbGubun) & "' "
                Sql = Sql & " AND sr_jupsuno = '" & SqlStr(JupsuNo) & "' "
                Sql = Sql & " AND sr_yscode = '" & SqlStr(Ys_yscode) & "' "
                Sql = Sql & " AND sr_ycode = '" & SqlStr(Ys_ycode) & "' "
                Sql = Sql & " AND sr_danga = " & Ys_Danga & " "
                dsChk = modCommon.My_SELECT(modCommon.myCon, Sql, "test")
                ' An aggregate with no GROUP BY returns one row even when nothing matches, with
                ' NULL sums, so the IsDBNull checks are what yield zero in that case; the zero-row
                ' branch covers an empty result too.
                If dsChk.Rows.Count = 0 Then
                    Jkumak = 0
                    JoGas = 0
                Else
                    ' The names differ in case from the aliases jkumak and jogasan; DataTable
                    ' column lookup falls back to a case-insensitive match, so these still find
                    ' them.
                    If IsDBNull(dsChk.Rows(0).Item("jKumak")) Then
                        Jkumak = 0
                    Else
                        Jkumak = dsChk.Rows(0).Item("jKumak")
                    End If

                    If IsDBNull(dsChk.Rows(0).Item("JoGasan")) Then
                        JoGas = 0
                    Else
                        JoGas = dsChk.Rows(0).Item("JoGasan")
                    End If
                End If
                dsChk = Nothing

                ' Looks for an existing summary row with the same code and price key to decide
                ' between insert and add.
                Sql = " SELECT * FROM " & syTable & " "
                Sql = Sql & " WHERE ss_yscode = '" & SqlStr(Ys_yscode) & "' "
                Sql = Sql & " AND ss_ycode = '" & SqlStr(Ys_ycode) & "' "
                Sql = Sql & " AND ss_danga = " & Ys_Danga & " "
                dsChk = modCommon.My_SELECT(modCommon.myCon, Sql, "test")
                If dsChk.Rows.Count = 0 Then
                    ' Values are positional, so syTable's columns must be in the order yscode,
                    ' ycode, danga, hcode, mcode, myung, then the amount, adjustment and surcharge
                    ' totals.
                    Sql = " REPLACE INTO " & syTable & " VALUES ( "
                    Sql = Sql & vbLf & " '" & SqlStr(Ys_yscode) & "', '" & SqlStr(Ys_ycode) & "', " & Ys_Danga & ", "
                    Sql = Sql & vbLf & " '" & SqlStr(Ys_Hcode) & "', '" & SqlStr(Ys_McoDe) & "', '" & SqlStr(Ys_myung) & "', "
                    Sql = Sql & vbLf & " " & Ys_totAL & ", " & Jkumak & ", " & JoGas & " ) "
                    modCommon.My_EXECUTE(modCommon.myCon, Sql, "test")
                Else
                    ' Adds to the stored totals instead of replacing them, so calling YsTotal
                    ' again with the same inputs counts the same amounts twice.
                    Sql = " UPDATE " & syTable & " SET "
                    Sql = Sql & vbLf & " ss_kumak = ss_kumak + " & Ys_totAL & ", "
                    Sql = Sql & vbLf & " ss_jkumak = ss_jkumak + " & Jkumak & ", "
                    Sql = Sql & vbLf & " ss_jogasan = ss_jogasan + " & JoGas & " "
                    Sql = Sql & vbLf & " WHERE ss_yscode = '" & SqlStr(Ys_yscode) & "' "
                    Sql = Sql & vbLf & " AND ss_ycode = '" & SqlStr(Ys_ycode) & "' "
                    Sql = Sql & vbLf & " AND ss_danga = " & Ys_Danga & " "
                    modCommon.My_EXECUTE(modCommon.myCon, Sql, "test")
                End If
                dsChk = Nothing

                ' With 3 grouped rows, after the second row 2 / 3 * 100 = 66.67, and CInt rounds
                ' that to 67; the last row always gives 100.
                Bar.Value = CInt(iCurRecord / iTotcnt * 100)
                Bar.Text = Bar.Value & " %"

            Next
        End If
        Ds = Nothing
    End Sub

    ''' <summary>
    ''' Resets every text field of the record to an empty string and every amount field to zero.
    ''' </summary>
    Private Sub SimLClear(SimL As frmSimsaList.SimsaList)
        SimL.Ym = ""
        SimL.Saup = ""
        SimL.Weibgu = ""
        SimL.Gubun = ""
        SimL.Chart = ""
        SimL.Yuhyung = ""
        SimL.Jinchal = ""
        SimL.Saupkiho = ""
        SimL.Suname = ""
        SimL.Jumin = ""
        SimL.Chong = 0
        SimL.Chung = 0
        SimL.Bon = 0
        SimL.CT = 0
        SimL.rSogae1 = 0
        SimL.rSogae2 = 0
        SimL.rChong = 0
        SimL.rChung = 0
        SimL.rBon = 0
        SimL.rSutak = 0
        SimL.rSimsa = 0
        SimL.JinchalMyung = ""
        SimL.saupMyung = ""
    End Sub

    ' Printer chosen under 설정; empty prints to the default.
    Private prName As String = ""

    ''' <summary>
    ''' The printer name is stored only when the dialog returns OK; cancelling keeps the earlier
    ''' choice.
    ''' </summary>
    Private Sub btnSetup_Click(sender As Object, e As EventArgs) Handles btnSetup.Click
        Dim print As New PrintDialog()
        If print.ShowDialog() = DialogResult.OK Then prName = print.PrinterSettings.PrinterName
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by the print and Excel buttons; it maps the view combo to a sheet: "1" uses sheet 1,
    ''' "5" uses sheet 2, and "0" and "2" to "4" use sheet 0. Any other value leaves the index at
    ''' its default of 0.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click, btnExcel.Click
        Dim Ins_Idx As Integer
        Select Case cmbJogun1.SelectedValue
            Case "0", "2", "3", "4"
                Ins_Idx = 0
            Case "1"
                Ins_Idx = 1
            Case "5"
                Ins_Idx = 2
        End Select




        ' GetLastNonEmptyRow returns -1 when the sheet holds no data, so nothing is printed or
        ' saved for an empty sheet.
        If sprList.Sheets(Ins_Idx).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' The path is chosen by the clicked button's caption: "출력" prints, and any other caption,
        ' such as the Excel button's, saves a file.
        If sender.Text = "출력" Then
            PrintToPaper(Ins_Idx)
        Else
            SaveExcelFile(Ins_Idx)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a file name from the view, in/out and type combos plus the date range, then exports a
    ''' copy of the active sheet.
    ''' </summary>
    Private Sub SaveExcelFile(Index As Integer)
        Dim strJogun1 As String
        Dim strWeib As String
        Dim strYuhyung As String
        Dim strSymd As String
        Dim FileName As String = ""

        Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog()
        Dim spr As New FarPoint.Win.Spread.FpSpread
        ' Exports a clone so that the export does not change the sheet shown on screen.
        spr.Sheets.Add(sprList.ActiveSheet.Clone)
        Try
            strJogun1 = "심사조정"
            Select Case cmbJogun1.SelectedValue
                Case "0"
                    strJogun1 += "_항코드별"
                Case "1"
                    strJogun1 += "_조정사유별"
                Case "2"
                    strJogun1 += "-약수가코드별"
                Case "3"
                    strJogun1 += "-수진자별"
                Case "4"
                    strJogun1 += "-약수별삭감율"
                Case "5"
                    strJogun1 += "-진료실별"
            End Select

            ' For example, view "0", in/out "1", type "2" and the two month pickers give
            ' 심사조정_항코드별-입-급여- followed by start~end.
            Select Case cmbWeib.SelectedValue
                Case "0", "9"
                    strWeib = "입외ALL"
                Case "1"
                    strWeib = "입"
                Case "2"
                    strWeib = "외"
            End Select

            Select Case cmbYuhyung.SelectedValue
                Case "1"
                    strYuhyung = "-보험"
                Case "2"
                    strYuhyung = "-급여"
                Case "3"
                    strYuhyung = "-DRG"
                Case "4"
                    strYuhyung = "-DRG(보훈)"
                Case "5"
                    strYuhyung = "-장기(보험)"
                Case "6"
                    strYuhyung = "-장기(의급)"
                Case "7"
                    strYuhyung = "-외국인"
                Case "8"
                    strYuhyung = "-보훈"
                Case "9"
                    strYuhyung = "-의급투석정액"
                Case "10"
                    strYuhyung = "-정신과정액"
                Case "11"
                    strYuhyung = "-정신과낮병동"
                Case "12"
                    strYuhyung = "-완화(보험)"
                Case "13"
                    strYuhyung = "-완화(의급)"
                Case "14"
                    strYuhyung = "-자보"
                Case "15"
                    strYuhyung = "-자보(장기)"
                Case Else
                    strYuhyung = "-유형ALL"
            End Select

            strSymd = dtpSymd.Text & "~" & dtpEymd.Text & ""

            FileName = strJogun1 & "-" & strWeib & strYuhyung & "-" & strSymd
            ' ".xls" is appended here, and the name is passed with the cloned spread to the shared
            ' save routine.
            Call modComSpread.SaveExcel(FileName & ".xls", spr, True)
        Catch ex As Exception
            ' Any failure in building the name or saving is shown in a message box and not passed
            ' on to the caller.
            Call Msg("엑셀 파일 저장 중 오류가 발생했습니다.!!" & vbCrLf & ex.Message, vbOKOnly, 1, "")
        End Try
        spr = Nothing
    End Sub

    ''' <summary>
    ''' Prints a copy of the active sheet in landscape, with a title made from the view, in/out and
    ''' type combos, and a footer with the business, print date, period and page number.
    ''' </summary>
    Private Sub PrintToPaper(Index As Integer)
        '인쇄
        Dim sFont As String = ""
        Dim Header As String = ""
        Dim hFont As String = ""
        Dim jogun2 As String = ""
        Dim yuhyung As String = ""
        Dim i_printymd As String
        Dim i_sdate As String

        Dim Footer As String = ""

        Dim tilte1 As String = "심사결과 조정내역"

        Select Case cmbJogun1.SelectedValue
            Case "0"
                tilte1 += "_항코드별"
            Case "1"
                tilte1 += "_조정사유별"
            Case "2"
                tilte1 += "-약수가코드별"
            Case "3"
                tilte1 += "-수진자별"
            Case "4"
                tilte1 += "-약수별삭감율"
            Case "5"
                tilte1 += "-진료실별"
        End Select



        Select Case cmbWeib.SelectedValue
            Case "0", "9"
                jogun2 = "외/입전체"
            Case "1"
                jogun2 = "입원"
            Case "2"
                jogun2 = "외래"
        End Select

        Select Case cmbYuhyung.SelectedValue
            Case "1"
                yuhyung = "보험"
            Case "2"
                yuhyung = "급여"
            Case "3"
                yuhyung = "DRG"
            Case "4"
                yuhyung = "DRG(보훈)"
            Case "5"
                yuhyung = "장기(보험)"
            Case "6"
                yuhyung = "장기(의급)"
            Case "7"
                yuhyung = "외국인"
            Case "8"
                yuhyung = "보훈"
            Case "9"
                yuhyung = "의급투석정액"
            Case "10"
                yuhyung = "정신과정액"
            Case "11"
                yuhyung = "정신과낮병동"
            Case "12"
                yuhyung = "완화(보험)"
            Case "13"
                yuhyung = "완화(의급)"
            Case "14"
                yuhyung = "자보"
            Case "15"
                yuhyung = "자보(장기)"
            Case Else
                yuhyung = "유형ALL"
        End Select

        i_printymd = dtpPrintYmd.Text
        i_sdate = dtpSymd.Text & " ~ " & dtpEymd.Text

        ' Font settings are defined inline in the header text and then selected with /f1 and /f2;
        ' /c, /l and /r align text centre, left and right, and /n starts a new line.
        sFont = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        hFont = "/fn""동움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        ' For view "0", in/out "2" and type "1" the title reads 심사결과 조정내역_항코드별(외래-보험).
        Header = "/c" & sFont & "/f1" & tilte1 & "(" & jogun2 & "-" & yuhyung & ") /n /n "
        Footer = hFont & "/f2/l[" & cmbSaup.Text & "]/n"
        Footer = Footer & "/f2/l출력일자 : " & i_printymd & "/c기간 : " & i_sdate
        ' /p and /pc print the page number and page count, and the doubled slash between them
        ' prints a literal slash, as in "Page: 3/10".
        Footer = Footer & "/rPage: /p///pc/n"

        Dim sp_Print As New FarPoint.Win.Spread.FpSpread
        Dim sp_Sheet As New FarPoint.Win.Spread.SheetView
        ' Prints from a clone placed in a separate spread so that the print settings below do not
        ' touch the displayed sheet.
        sp_Sheet = sprList.ActiveSheet.Clone
        sp_Print.Sheets.Add(sp_Sheet)
        With sp_Print.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40


            'Print Type 을 지정 한다.
            '각 페이지 출력으로 할 것인지, 주어진 페이지 수로 분할하여 출력할 것 인지에 대한 정보
            .PrintType = FarPoint.Win.Spread.PrintType.All

            '//SmartPrintRulesCollection rules에 size를 조절하는 규칙들이 담겨있다. 
            '// Scale the output to fit the pages
            Dim rules As New FarPoint.Win.Spread.SmartPrintRulesCollection

            ' Columns are first fitted to their content, and then the scale may drop from 1 toward
            ' 0.3 in steps of 0.01 until the output fits.
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.3, 0.01))


            ' Apply the smart print
            .SmartPrintRules = rules
            ' One page wide but up to 1000 pages tall, so scaling is driven by width and rows
            ' simply run on to further pages.
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal
            ' Header and footer codes go into the single header string, and the footer lines are
            ' placed after the title lines.
            .Header = Header & Footer
            .Printer = prName
        End With

        ' Prints sheet 0 of the copy, which is the only sheet added to it.
        sp_Print.SafePrint(sp_Print, 0)
        sp_Sheet = Nothing
    End Sub

    Private Sub frmSimsaList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
        ComboSaupSet1(cmbSaup, pnlSaup, False) '사업자 구분
        ' The table names get the COMNAME suffix and must be set before TmpTableCreate and before
        ' any YsTotal call uses srTable and syTable.
        slTable = "simlist" & COMNAME
        srTable = "simrlt" & COMNAME
        syTable = "simystotal" & COMNAME

        Call TmpTableCreate() '임시테이블 생성
        Call ComboWeibSet() '구분
        Call ComboYuhyungSet() '유형
        Call ComboJogun1Set() '조건1
        Call ComboJogun2Set(1) '조건2

        ' The start and end pickers both default to the current month, and the print date defaults
        ' to today.
        dtpSymd.Text = Format(Today, "yyyy-MM")
        dtpEymd.Text = Format(Today, "yyyy-MM")
        dtpPrintYmd.Text = Format(Today, "yyyy-MM-dd")

        ' Each check stops the load at the first missing table, so SimsaChasuLoad does not run and
        ' FormLoad is never set to True.
        If (TableExist(myCon, "", WSREC.DBDir, "f0102", False) = False) Then
            Call Msg("접수증이 없습니다.!!", vbOKOnly, 1, "")
            Exit Sub
        End If
        If (TableExist(myCon, "", WSREC.DBDir, "f0202", False) = False) Then
            Call Msg("심사결과통보서가 없습니다.!!", vbOKOnly, 1, "")
            Exit Sub
        End If
        If (TableExist(myCon, "", WSREC.DBDir, "f0203", False) = False) Then
            Call Msg("심사결과통보서가 없습니다.!!", vbOKOnly, 1, "")
            Exit Sub
        End If
        If (TableExist(myCon, "", WSREC.DBDir, "n0102", False) = False) Then
            Call Msg("자보 접수증이 없습니다.!!", vbOKOnly, 1, "")
            Exit Sub
        End If
        If (TableExist(myCon, "", WSREC.DBDir, "n0202", False) = False) Then
            Call Msg("자보 심사결과가 없습니다.!!", vbOKOnly, 1, "")
            Exit Sub
        End If
        If (TableExist(myCon, "", WSREC.DBDir, "n0203", False) = False) Then
            Call Msg("자보 심사결과가 없습니다.!!", vbOKOnly, 1, "")
            Exit Sub
        End If

        ' Dashes are removed so that a "yyyy-MM" picker value is passed as "yyyyMM".
        Call SimsaChasuLoad(cmbSaup.SelectedValue, Replace(dtpSymd.Text, "-", ""), Replace(dtpEymd.Text, "-", ""), cmbYuhyung.SelectedValue, cmbWeib.SelectedValue)

        FormLoad = True
    End Sub

    ''' <summary>
    ''' Resets the dates and clears all three sheets; the last argument of ClearRange clears only
    ''' data, so cell formatting is kept.
    ''' </summary>
    Private Sub FormClear()
        dtpSymd.Value = Format(Today, "yyyy-MM")
        dtpEymd.Value = Format(Today, "yyyy-MM")
        dtpPrintYmd.Value = Format(Today, "yyyy-MM-dd")
        '차수1, 2 클리어
        With sprList.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With
        With sprList.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With
        With sprList.Sheets(2)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With
    End Sub

    ''' <summary>
    ''' On leaving the business combo, an empty or non-numeric value shows a message, clears the
    ''' text and returns focus, which keeps the user in the field until it is valid.
    ''' </summary>
    Private Sub cmbSaup_Leave(sender As Object, e As EventArgs) Handles cmbSaup.Leave
        If Len(cmbSaup.SelectedValue) < 1 Then
            Call Msg("사업자코드를 입력하셔야 합니다.!!", vbOKOnly, 1, "")
            cmbSaup.Text = "" : cmbSaup.Focus() : Exit Sub
        End If
        If Not IsNumeric(cmbSaup.SelectedValue) Then
            Call Msg("사업자코드를 잘못 입력하셨습니다.!!", vbOKOnly, 1, "")
            cmbSaup.Text = "" : cmbSaup.Focus() : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Binds a Dictionary through a BindingSource so that the Key string becomes SelectedValue and
    ''' the Value is shown; these keys are the ones the print and Excel handlers test.
    ''' </summary>
    Private Sub ComboJogun1Set()
        With cmbJogun1
            Dim namePair As New Dictionary(Of String, String)
            namePair.Add("0", "0 항코드별")
            namePair.Add("1", "1 조정사유별")
            namePair.Add("2", "2 약수가코드별")
            namePair.Add("3", "3 수진자별")
            namePair.Add("4", "4 약수가별 삭감율")
            namePair.Add("5", "5 진료실별")
            .DataSource = New BindingSource(namePair, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
    End Sub

    ''' <summary>
    ''' "9" here means all; the print and export labels also treat "0" as all.
    ''' </summary>
    Private Sub ComboWeibSet()
        With cmbWeib
            Dim namePair As New Dictionary(Of String, String)
            namePair.Add("9", "9 전체")
            namePair.Add("1", "1 입원")
            namePair.Add("2", "2 외래")
            .DataSource = New BindingSource(namePair, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
    End Sub

End Class
