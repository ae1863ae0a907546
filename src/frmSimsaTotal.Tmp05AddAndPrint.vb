' Builds a temporary review-summary table from claim records of type '05' and handles the form's
' display, print and Excel controls. tmp05Add reads rows from the site's "gi" file and looks up
' each row's withholding reason in f0603 and review result in f0602. It fills one reused
' SimsaTotal record per row and passes it to stTableInsert. frmSimsaTotal_Load names the temporary
' table in stTable before TmpTableCreate runs. The print, printer-setup and Excel handlers all
' work on sprList.
Imports FarPoint.Win.Spread
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns an empty string for Nothing; otherwise MySqlHelper.EscapeString escapes quotes and
    ''' backslashes, so the value can sit inside a single-quoted SQL literal built by string
    ''' concatenation below.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    Private Sub tmp05Add(ByVal JupNo As String, ByVal Saup As String, ByVal Weibgu As String, ByVal dbGubun As String, ByVal gFile As String, _
                         ByVal Ym As String, ByVal dbWeek As String, ByVal gasanYul As Double, Optional ByVal Hanbang As String = "")
        Dim SimL As New SimsaTotal
        Dim JuFile As String, GsFile As String
        Dim sSql As String, gDir As String
        Dim dtjCount As DataTable
        Dim JupNum As String
        Dim dtSimsa As DataTable
        Dim dtCnt As Int64, dtToCnt As Int64

        ' Both review tables must exist or the whole method does nothing, with no message and no
        ' progress change.
        If TableExist(myCon, "", WSREC.DBDir, "f0602", False) = True Then
            If TableExist(myCon, "", WSREC.DBDir, "f0603", False) = True Then
                ' The Hanbang check ignores case, so "y" also selects the Setup38/Setup39 pair.
                ' Weibgu "2" picks the first directory of each pair; for example, Hanbang "y",
                ' Weibgu "2" and Saup "01" give Setup38 & "01".
                If UCase(Hanbang) = "Y" Then
                    If Trim(Weibgu) = "2" Then
                        gDir = WSREC.Setup38 & Saup
                    Else
                        gDir = WSREC.Setup39 & Saup
                    End If

                Else
                    If Trim(Weibgu) = "2" Then
                        gDir = WSREC.GdiskDir & Saup
                    Else
                        gDir = WSREC.DiskDir & Saup
                    End If

                End If


                ' Both file names share the gFile suffix: "gi" holds the claim rows queried below,
                ' and "gs" is only handed to gsKwamokSeek.
                JuFile = "gi" & gFile
                GsFile = "gs" & gFile

                If TableExist(myCon, "gumsaek", gDir, JuFile, False) = True Then
                    If TableExist(myCon, "gumsaek", gDir, GsFile, False) = True Then
                        ' The bar is reset before the query, so an empty result leaves it at 0
                        ' with blank text.
                        Bar.Value = 0 : Bar.Text = ""
                        sSql = " SELECT * FROM " & JuFile & " "
                        sSql = sSql & vbLf & " WHERE gi_saup = '" & EscapeSqlValue(Saup) & "' "
                        sSql = sSql & vbLf & " AND gi_weibgu = '" & EscapeSqlValue(Weibgu) & "' "
                        sSql = sSql & vbLf & " AND gi_yuhyung = '05' "
                        ' Only Weibgu "2" narrows the rows by week; other values take every week
                        ' of the site.
                        If Trim(Weibgu) = "2" Then
                            sSql = sSql & vbLf & " AND gi_week = '" & EscapeSqlValue(dbWeek) & "' "
                        End If
                        ' Rows are processed in gi_ilyun order, and that value becomes JupNum for
                        ' the f0602/f0603 lookups.
                        sSql = sSql & vbLf & " ORDER BY gi_ilyun ASC "
                        dtSimsa = My_SELECT(myCon, sSql, gDir)
                        If dtSimsa.Rows.Count = 0 Then
                            dtSimsa = Nothing
                            Exit Sub
                        End If

                        dtCnt = dtSimsa.Rows.Count
                        dtToCnt = 0
                        For Each row As DataRow In dtSimsa.Rows
                            ' DoEvents runs once per row so the form keeps repainting the bar
                            ' during long loops.
                            Application.DoEvents()
                            dtToCnt = dtToCnt + 1

                            ' The same SimL object is reused for every row, so it is cleared first
                            ' to keep values from the previous row out of this one.
                            Call SimLClear(SimL)

                            SimL.Saup = Trim(Saup)
                            SimL.Ym = Trim(Ym)
                            SimL.Weibgu = Trim(Weibgu)
                            ' The match ignores case: "p" gives Gubun "8", and any unlisted
                            ' letter, including an empty one, falls to Gubun "2".
                            Select Case UCase(dbGubun)
                                Case "N"
                                    SimL.Gubun = "7"
                                    SimL.Gubunmyung = "정신과 정 액"
                                Case "P"
                                    SimL.Gubun = "8"
                                    SimL.Gubunmyung = "정신과낮병동"
                                Case "C"
                                    SimL.Gubun = "3"
                                    SimL.Gubunmyung = "외국인/노숙자"
                                Case "L"
                                    SimL.Gubun = "6"
                                    SimL.Gubunmyung = "장기요양(의급)"
                                Case "W"
                                    SimL.Gubun = "C"
                                    SimL.Gubunmyung = "완화의료(의급)"
                                Case "T"
                                    SimL.Gubun = "F"
                                    SimL.Gubunmyung = "투석정액(의급)"
                                Case Else
                                    SimL.Gubun = "2"
                                    SimL.Gubunmyung = "의 료  급 여"
                            End Select

                            SimL.Yuhyung = Trim(row.Item("gi_yuhyung"))
                            ' The subject code comes from the "gs" file, keyed by site, Weibgu,
                            ' chart, type, ack flag and the row's gi_dup value.
                            SimL.Kwamok = gsKwamokSeek(gDir, GsFile, SimL.Saup, SimL.Weibgu, Trim(row.Item("gi_chart")), SimL.Yuhyung, Trim(row.Item("gi_ackgubun")), row.Item("gi_dup"))

                            SimL.Chong = row.Item("gi_chong")

                            SimL.Chung = row.Item("gi_chung")

                            SimL.Bon = row.Item("gi_bon")
                            SimL.Jang = row.Item("gi_jangkikum")
                            SimL.Daebul = row.Item("gi_daebulkum")
                            SimL.CT = row.Item("gi_ctchong")

                            SimL.Sogae1 = row.Item("gi_1hap")
                            SimL.Sogae2 = row.Item("gi_2hap")
                            JupNum = Trim(row.Item("gi_ilyun"))

                            SimL.pChongKumak = row.Item("gi_pchongkumak")
                            SimL.pChungKumak = row.Item("gi_pchungkumak")
                            SimL.pBonKumak = row.Item("gi_pbonkumak")
                            SimL.pbChungKumak = row.Item("gi_pbchungkumak")
                            ' Sayu stays empty when f0603 has no matching row, and then the f0602
                            ' branch below is taken.
                            Dim Sayu As String = "", Datas As DataTable
                            sSql = " SELECT f0603_sayu FROM f0603 "
                            ' The prefix match on Ym, JupNo and the row's gi_ilyun with julnum 0
                            ' selects the reason record. Only the first returned row is read.
                            sSql = sSql & " WHERE f0603_cnum LIKE '" & EscapeSqlValue(Ym) & "%' "
                            sSql = sSql & " AND f0603_jupnum = '" & EscapeSqlValue(JupNo) & "' "
                            sSql = sSql & " AND f0603_milyun = '" & EscapeSqlValue(JupNum) & "' "
                            sSql = sSql & " AND f0603_julnum = 0 "
                            Datas = My_SELECT(myCon, sSql, "")
                            If Datas.Rows.Count > 0 Then
                                Sayu = Trim(Datas.Rows(0).Item("f0603_sayu"))
                                ' A non-numeric reason that does not start with "T" is cut to its
                                ' first character before mapping: "B12" becomes "B", while "T5"
                                ' and "123" pass whole to sayuGubunSeek.
                                If (Not IsNumeric(Sayu)) And Microsoft.VisualBasic.Left(Sayu, 1) <> "T" Then
                                    Sayu = Microsoft.VisualBasic.Left(Sayu, 1)
                                End If
                                Sayu = sayuGubunSeek("0", Sayu)
                            End If
                            Datas = Nothing
                            ' A mapped reason of B or C (case-insensitive) counts the whole
                            ' claimed amount as withheld. The review amounts then stay at the
                            ' zeros set by SimLClear, and f0602 is not queried.
                            If UCase(Trim(Sayu)) = "B" Or UCase(Trim(Sayu)) = "C" Then
                                SimL.Boryu = SimL.Chung
                                SimL.bCount = 1
                            Else
                                sSql = " SELECT * FROM F0602 "
                                sSql = sSql & " WHERE f0602_cnum LIKE '" & EscapeSqlValue(Ym) & "%' "
                                sSql = sSql & " AND f0602_jupnum = '" & EscapeSqlValue(JupNo) & "' "
                                sSql = sSql & " AND f0602_milyun = '" & EscapeSqlValue(JupNum) & "' "

                                dtjCount = My_SELECT(myCon, sSql, "")

                                ' Only the first f0602 row is used, and the rows are taken in no
                                ' stated order. jSimsa and rSimsa both come from
                                ' f0602_ssimsakumak, and jChung keeps the claimed amount for
                                ' comparison.
                                If dtjCount.Rows.Count > 0 Then

                                    SimL.rSogae1 = dtjCount.Rows(0).Item("f0602_jo1kumak")
                                    SimL.rSogae2 = dtjCount.Rows(0).Item("f0602_jo2kumak")
                                    SimL.rChong = dtjCount.Rows(0).Item("f0602_schongkumak")
                                    SimL.rChung = dtjCount.Rows(0).Item("f0602_sbohokumak")
                                    SimL.rBon = dtjCount.Rows(0).Item("f0602_sbonkumak")
                                    SimL.rJang = dtjCount.Rows(0).Item("f0602_sjangkumak")
                                    SimL.rDaebul = dtjCount.Rows(0).Item("f0602_sdaebulkumak")
                                    SimL.rSutak = dtjCount.Rows(0).Item("f0602_ssutakkumak")
                                    SimL.rSimsa = dtjCount.Rows(0).Item("f0602_ssimsakumak")
                                    SimL.BonAdd = dtjCount.Rows(0).Item("f0602_saddkumak")
                                    SimL.BonMinus = dtjCount.Rows(0).Item("f0602_shbkumak")
                                    SimL.jSimsa = dtjCount.Rows(0).Item("f0602_ssimsakumak")
                                    SimL.jCount = 1
                                    SimL.jChung = SimL.Chung

                                    SimL.rpChongKumak = dtjCount.Rows(0).Item("f0602_spchongkumak")
                                    SimL.rpChungKumak = dtjCount.Rows(0).Item("f0602_spchungkumak")
                                    SimL.rpBonKumak = dtjCount.Rows(0).Item("f0602_spbonkumak")
                                    SimL.rpbChungKumak = dtjCount.Rows(0).Item("f0602_spbchungkumak")

                                Else
                                    ' With no review row, the claim is treated as accepted
                                    ' unchanged: the review totals copy the claimed ones, and
                                    ' Simsa equals Chung. jCount stays 0, while the matched branch
                                    ' sets it to 1.
                                    SimL.rSogae1 = 0
                                    SimL.rSogae2 = 0
                                    SimL.rChong = SimL.Chong
                                    SimL.rChung = SimL.Chung
                                    SimL.rBon = SimL.Bon
                                    SimL.rJang = 0
                                    SimL.rDaebul = 0
                                    SimL.rSutak = 0
                                    SimL.rSimsa = SimL.Chung
                                    SimL.BonAdd = 0
                                    SimL.BonMinus = 0
                                    SimL.Simsa = SimL.Chung

                                    SimL.rpChongKumak = 0
                                    SimL.rpChungKumak = 0
                                    SimL.rpBonKumak = 0
                                    SimL.rpbChungKumak = 0
                                End If
                                dtjCount = Nothing

                            End If


                            ' Every inserted row counts once, whichever branch filled it.
                            SimL.Count = 1

                            Call stTableInsert(SimL)
                            ' The CType conversion rounds: with 3 rows, row 1 gives 33.33 → 33 and
                            ' row 2 gives 66.67 → 67; the last row always gives 100.
                            Bar.Value = CType(dtToCnt / dtCnt * 100.0, Int64)
                            Bar.Text = Bar.Value & " %"
                        Next row
                        dtSimsa = Nothing
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets every listed field to "" or 0 in place; fields set directly from each row, such as
    ''' pChongKumak, are overwritten in tmp05Add anyway.
    ''' </summary>
    Private Sub SimLClear(ByRef SimL As SimsaTotal)
        SimL.Saup = ""
        SimL.Ym = ""
        SimL.Weibgu = ""
        SimL.Gubun = ""
        SimL.Yuhyung = ""
        SimL.Kwamok = ""
        SimL.Saupkiho = ""
        SimL.Gubunmyung = ""
        SimL.saupMyung = ""
        SimL.Chong = 0
        SimL.Chung = 0
        SimL.Bon = 0
        SimL.Jang = 0
        SimL.Daebul = 0
        SimL.CT = 0
        SimL.Sogae1 = 0
        SimL.Sogae2 = 0
        SimL.rSogae1 = 0
        SimL.rSogae2 = 0
        SimL.rChong = 0
        SimL.rChung = 0
        SimL.rBon = 0
        SimL.rJang = 0
        SimL.rDaebul = 0
        SimL.rSutak = 0
        SimL.rSimsa = 0
        SimL.BonAdd = 0
        SimL.BonMinus = 0
        SimL.Boryu = 0
        SimL.Count = 0
        SimL.bCount = 0
        SimL.jCount = 0
        SimL.Simsa = 0
        SimL.jSimsa = 0
        SimL.jChung = 0
        SimL.pChungKumak = 0
        SimL.rpChongKumak = 0
        SimL.rpChungKumak = 0
        SimL.rpBonKumak = 0
        SimL.rpbChungKumak = 0
    End Sub

    Private Sub cmbJogun_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbJogun.DropDownClosed
        ' The keys come from ComboJogunSet; any other value leaves the display unchanged.
        Select Case cmbJogun.SelectedValue
            Case "0"         '청구유형별
                YuhyungDisplay()
            Case "1"         '청구 과목 
                KwamokDisplay()
            Case "2"         '청구 월 
                MonthDisplay()
        End Select

    End Sub

    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        Dim PD As New PrintDialog

        ' Only the chosen printer name is copied to sheet 0's print settings. PrintToPaper later
        ' prints that same sheet, and cancelling keeps the previous printer.
        If PD.ShowDialog() = DialogResult.OK Then
            sprList.Sheets(0).PrintInfo.Printer = PD.PrinterSettings.PrinterName
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves both buttons.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click, btnExcel.Click
        ' It stops when the active sheet's last non-empty data row index is 0.
        If sprList.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) = 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The sender's caption decides the action: the print caption prints, and any other caption
        ' exports to Excel.
        If sender.text = "출력" Then
            Call PrintToPaper()
        Else
            Call SaveExcelFile()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SaveExcelFile()
        Dim sfdExcel As New SaveFileDialog
        Dim JobName As String, DatePeriod As String
        Dim TmpSheet1 As New FpSpread

        ' The export works on a clone of the active sheet in a separate spread, so sprList itself
        ' is not touched by SaveExcel.
        TmpSheet1.Sheets.Add(sprList.ActiveSheet.Clone)

        Try
            JobName = "심사현황"
            Select Case cmbJogun.SelectedValue
                Case "0"
                    JobName = JobName & "-청구유형별"
                Case "1"
                    JobName = JobName & "-청구과목별"
                Case "2"
                    JobName = JobName & "-청구월별"
            End Select

            DatePeriod = dtpSymd.Text & "~" & dtpEymd.Text

            ' The file name is the title, the mode suffix, and the start and end picker texts
            ' joined by "~", for example title-suffix-start~end.xls.
            JobName = JobName & "-" & DatePeriod

            Call SaveExcel(JobName & ".xls", TmpSheet1, True)

        Catch ee As Exception
            ' Any failure during naming or saving is shown to the user with the exception text
            ' instead of propagating.
            Call Msg("엑셀 파일 저장 중 오류가 발생했습니다.!!" & vbCrLf & ee.Message, MessageBoxButtons.OK, 1, "")
        End Try

        TmpSheet1 = Nothing

    End Sub

    Private Sub PrintToPaper()
        Dim PrtHead1 As String, PrtHead2 As String
        Dim HeadTitle As String, PrtHead3 As String, Headleft As String
        Dim PrtYmd As String
        Dim DatePeriod As String

        HeadTitle = ""
        Select Case cmbJogun.SelectedValue
            Case "0"
                HeadTitle = "청구심사현황-청구구분별"
            Case "1"
                HeadTitle = "청구심사현황-청구과목별"
            Case "2"
                HeadTitle = "청구심사현황-청구월별"
        End Select

        PrtYmd = dtpPrintYmd.Text

        ' These are FarPoint header codes: /fn, /fz, /fb and /fu set the font name, size, bold and
        ' underline, and /fs1 and /fs2 store the fonts as 1 and 2 for later /f1 and /f2
        ' references.
        PrtHead1 = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        PrtHead2 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        DatePeriod = dtpSymd.Text & "~" & dtpEymd.Text

        ' The title is centred in font 1 and followed by two line breaks. The site name then goes
        ' on the left in font 2.
        PrtHead3 = "/c" & PrtHead1 & "/f1" & HeadTitle & "/n /n "
        Headleft = PrtHead2 & "/f2/l[" & cmbSaup.Text & "]/n"

        ' This line puts the print date on the left, the period in the centre, and the page number
        ' with page count on the right.
        Headleft = Headleft & "/f2/l" & "출력일자 : " & PrtYmd & "/c" & "기간 : " & DatePeriod
        Headleft = Headleft & "/rPage: /p" & "///pc/n"

        With sprList.Sheets(0).PrintInfo
            .Orientation = PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = PrintHeader.Hide
            .ShowRowHeader = PrintHeader.Hide
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40
            .PrintType = PrintType.All

            ' Columns are best-fitted first. Scaling may then shrink from 1.0 down to 0.3 in steps
            ' of 0.01 to fit one page wide, with up to 1000 pages tall.
            Dim smartRules As SmartPrintRulesCollection = New SmartPrintRulesCollection()
            smartRules.Add(New BestFitColumnRule(ResetOption.All))
            smartRules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = smartRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            .Centering = Centering.Horizontal
            .Header = PrtHead3 & Headleft
        End With
        Call sprList.SafePrint(sprList, 0)

    End Sub

    Private Sub frmSimsaTotal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SpreadSetCursor(Me)

        Call ComboSaupSet1(cmbSaup, pnlSaup, False)

        ' stTable is named with modCommon.COMNAME before TmpTableCreate runs, so the table is
        ' created under that name.
        stTable = "simtotal" & modCommon.COMNAME
        Call TmpTableCreate()

        Call ComboJogunSet()

        ' The period and the print date both start at today.
        dtpSymd.Value = Today
        dtpEymd.Value = Today
        dtpPrintYmd.Value = Today

        Call ChasuList()
        ' FormLoad is set only after every setup call above has finished.
        FormLoad = True

    End Sub

    Private Sub ComboJogunSet()
        Dim dics As Dictionary(Of String, String)

        dics = New Dictionary(Of String, String)
        dics.Add("0", "유형별")
        dics.Add("1", "과목별")
        dics.Add("2", "월별")

        With cmbJogun

            ' The dictionary is bound through a BindingSource, so SelectedValue returns the key
            ' ("0", "1" or "2") while the list shows the Value text.
            .DataSource = New BindingSource(dics, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
            ' Index 0 preselects key "0". Setting it in code does not raise DropDownClosed, so no
            ' display method runs here.
            .SelectedIndex = 0

        End With

    End Sub

End Class
