' Lists the per-patient results of one EDI review batch (심사차수) for either 요양급여 or 의료급여, using the
' form's caption text as the mode switch. btnSearch_Click opens frmEDIReceiveSeek to pick a batch
' and fills the header boxes from f0201 or f0601. It then calls DataOpen with f0202 or f0602,
' which rebuilds the grid and calls sayuGubun on each row for a status and a reason number.
' btnPrint_Click prints or exports whatever the grid holds. The batch key is shared through
' txtSChasu and TxtJupsuNum, and a caption matching neither string leaves the table names and
' titles empty.
Imports cspModCommon
Imports cspModComSpread

Public Class frmEDIReceiveList

    Public Sub New()
        MyBase.New()

        '이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        '초기화 코드를 InitializeComponent() 호출 뒤에 추가하세요.
        modComSpread.SpreadSetCursor(Me)
        ' The grid starts with no rows, so printing and exporting refuse until a search loads
        ' data.
        spr.Sheets(0).RowCount = 0
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves both buttons: the shared checks run first, then sender's Name picks print
    ''' or Excel.
    ''' </summary>
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click, btnExcel.Click
        Dim Title As String = ""
        Dim ExcelFileName As String = ""
        Dim X As FarPoint.Win.Spread.SheetView = Nothing
        Dim strHead As String = ""
        Dim strFoot As String = ""

        If spr.Sheets(0).RowCount = 0 Then
            Msg("출력할 자료가 없습니다.!!!")
            Exit Sub
        End If

        If modCommon.Msg("출력하시겠습니까?", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        ' With any other caption, Title and ExcelFileName stay "" and the output goes ahead with
        ' no title.
        Select Case Me.Text
            Case "요양급여명단출력"
                Title = "<  요양급여비용 심사결과통보서 명단  >"
                ExcelFileName = "요양급여비용 심사결과통보서 명단"
            Case "의료급여명단출력"
                Title = "<  의료급여비용 심사결과통보서 명단  >"
                ExcelFileName = "의료급여비용 심사결과통보서 명단"
        End Select

        '======================================================================
        Select Case sender.name
            Case btnPrint.Name
                X = spr.Sheets(0)
                If X.RowCount = 0 Then
                    Msg("출력할 자료가 없습니다")
                    Exit Sub
                End If

                ' Spread header codes: /fn and /fz set the font name and size, /fb, /fi, /fu and
                ' /fk switch bold, italic, underline and strikeout, and /fs1 or /fs2 stores the
                ' font as number 1 or 2.
                strHead = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
                strFoot = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

                ' The result is the font definition, then /c to center, /f1 to use font 1, the
                ' title, and two line breaks.
                strHead &= "/c" & strHead & "/f1" & Title & "/n/n"
                ' The footer puts the batch number on the left (/l) and the page number and page
                ' count on the right (/r), in stored font 2.
                strFoot &= "/l" & strFoot & "/f2          ▷심사차수 : " & txtSChasu.Text & "/r" & _
                           strFoot & "Page: /p///pc          /n"

                Dim r As New FarPoint.Win.Spread.SmartPrintRulesCollection()
                'define some print rules
                Dim rule1 As FarPoint.Win.Spread.ScaleRule = New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.4F, 0.01F)

                r.Add(rule1)

                'assign the rules to the sheet
                X.PrintInfo.SmartPrintRules = r
                X.PrintInfo.SmartPrintRules = r
                ' One page wide with up to 1000 pages tall fits all columns across and lets the
                ' rows run over as many pages as needed.
                X.PrintInfo.SmartPrintPagesWide = 1
                X.PrintInfo.SmartPrintPagesTall = 1000   '정수를 적어주어야 한다.

                X.PrintInfo.UseSmartPrint = True
                X.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
                X.PrintInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
                X.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Horizontal
                X.PrintInfo.ShowBorder = True       '//테두리 줄생성
                X.PrintInfo.ShowShadows = False

                X.PrintInfo.UseMax = True

                X.PrintInfo.Margin.Left = 10
                X.PrintInfo.Margin.Right = 10
                X.PrintInfo.Margin.Top = 40
                X.PrintInfo.Margin.Bottom = 10

                X.PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.All

                ' The footer text goes into Header too, so the batch and page line prints at the
                ' top under the title, not at the bottom.
                X.PrintInfo.Header = strHead & strFoot

                spr.PrintSheet(0)
                ' DoEvents lets the form handle pending messages after the print job is queued.
                Application.DoEvents()

                X = Nothing

            Case btnExcel.Name
                Call SaveExcel(ExcelFileName, spr, True)

        End Select
    End Sub


    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Dim tmpTab As String = ""
        Dim SQL As String = ""
        Dim adoRec As DataTable

        ' tmpTab names the batch header table for the picker. If DataLoad returns False, the
        ' dialog is never shown and the form stays as it was.
        If Me.Text = "요양급여명단출력" Then
            tmpTab = "f0201"
        ElseIf Me.Text = "의료급여명단출력" Then
            tmpTab = "f0601"
        End If

        Dim frmSeek As New frmEDIReceiveSeek
        Try

        If frmSeek.DataLoad(tmpTab) Then
            frmSeek.ShowDialog()

            ' A blank EvNum means no batch was chosen, so the boxes and the grid are left
            ' untouched.
            If Trim(frmSeek.EvNum) <> "" Then
                txtSChasu.Text = frmSeek.EvNum
                ' EvYmd is taken as a number and masked, so 12345678 becomes "1234-56-78".
                TxtTymd.Text = Format(myVal(frmSeek.EvYmd), "####-##-##")
                TxtJupsuNum.Text = frmSeek.EvJupNO

                If Me.Text = "요양급여명단출력" Then
                    SQL = " SELECT f0201_snum, f0201_yoyangnum "
                    SQL &= " FROM f0201 "
                    ' Doubling single quotes keeps a quote inside the batch number within the SQL
                    ' literal.
                    SQL &= " WHERE f0201_schasu = '" & Replace(frmSeek.EvNum, "'", "''") & "'"

                    adoRec = My_SELECT(myCon, SQL, WSREC.DBDir)

                    ' If the batch has no header row the method returns here, after the 차수, 통보일자
                    ' and 접수번호 boxes were updated and the other header boxes and the grid were cleared.
                    If adoRec.Rows.Count = 0 Then
                        TxtYoyangNum.Text = ""
                        txtSnum.Text = ""
                        spr.Sheets(0).RowCount = 0
                        adoRec = Nothing
                        Exit Sub
                    End If

                    ' Only the first matching row is read. A null column leaves that box with its
                    ' previous text.
                    With adoRec.Rows(0)
                        If Not IsDBNull(.Item("f0201_yoyangnum")) Then TxtYoyangNum.Text = .Item("f0201_yoyangnum")
                        If Not IsDBNull(.Item("f0201_snum")) Then txtSnum.Text = .Item("f0201_snum")
                    End With

                ElseIf Me.Text = "의료급여명단출력" Then
                    SQL = " SELECT f0601_snum, f0601_yoyangnum "
                    SQL &= " FROM f0601 "
                    SQL &= " WHERE f0601_schasu = '" & Replace(frmSeek.EvNum, "'", "''") & "'  "

                    adoRec = My_SELECT(myCon, SQL, WSREC.DBDir)

                    If adoRec.Rows.Count = 0 Then
                        TxtYoyangNum.Text = ""
                        txtSnum.Text = ""
                        spr.Sheets(0).RowCount = 0
                        adoRec = Nothing
                        Exit Sub
                    End If

                    With adoRec.Rows(0)
                        If Not IsDBNull(.Item("f0601_yoyangnum")) Then TxtYoyangNum.Text = .Item("f0601_yoyangnum")
                        If Not IsDBNull(.Item("f0601_snum")) Then txtSnum.Text = .Item("f0601_snum")
                    End With

                End If

                adoRec = Nothing

                If Me.Text = "요양급여명단출력" Then
                    ' DataOpen reads the batch and receipt number from txtSChasu and TxtJupsuNum,
                    ' so both must be set first, as they are above.
                    DataOpen(txtSChasu.Text, "f0202")
                ElseIf Me.Text = "의료급여명단출력" Then
                    DataOpen(txtSChasu.Text, "f0602")
                End If

            End If
            adoRec = Nothing
            ' frmSeek is set to Nothing after disposal, so Finally skips it here. On the early
            ' Exit Sub paths, Finally does the disposing.
            frmSeek.Dispose()
            frmSeek = Nothing
        End If
        Finally
            If frmSeek IsNot Nothing Then frmSeek.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Refills the grid for one batch and receipt number from the detail table TbName. Any TbName
    ''' other than f0202 or f0602 changes nothing.
    ''' </summary>
    Public Sub DataOpen(Optional ByVal Chasu As String = "", Optional ByVal TbName As String = "")
        Dim k As Integer
        Dim adoRec As DataTable
        Dim SQL As String
        Dim GetSayu As String
        Dim GetSayuNo As String
        Dim JupsuNum As String

        GetSayu = ""
        GetSayuNo = ""
        JupsuNum = TxtJupsuNum.Text
        ' The Chasu argument is replaced by the text box value, so what the caller passes has no
        ' effect.
        Chasu = txtSChasu.Text

        If TbName = "f0202" Then

            ' Column 8 holds 증번호 in 요양급여 mode and 세대주명 in 의료급여 mode, so its header is rewritten on
            ' every load.
            spr.Sheets(0).ColumnHeader.Cells(0, 8).Value = "증번호"

            SQL = " SELECT f0202_schasu, f0202_jupnum, f0202_mcnum, f0202_chilyun, f0202_milyun, f0202_suname, " & _
                  " f0202_jungno, f0202_saupkiho, f0202_bojonggubun "
            SQL &= " FROM f0202 "
            SQL &= " WHERE f0202_schasu = '" & Replace(Chasu, "'", "''") & "' "
            SQL &= " AND f0202_jupnum = '" & Replace(JupsuNum, "'", "''") & "'  "
            SQL &= " ORDER BY f0202_jupnum DESC "

            adoRec = My_SELECT(myCon, SQL, WSREC.DBDir)
            spr.Sheets(0).RowCount = 0

            ' The grid is emptied before this check, so with no rows no earlier list or status
            ' color remains.
            If adoRec.Rows.Count = 0 Then
                adoRec = Nothing
                Exit Sub
            End If
            With spr.Sheets(0)   '  spr_Sheet1
                ' k starts at 0 and goes up once per DataRow, so grid row k shows the k-th result
                ' row.
                .RowCount = adoRec.Rows.Count

                For Each dr As DataRow In adoRec.Rows
                    ' Appending "" turns a DBNull into an empty string before Trim, so null
                    ' columns become blank cells.
                    .Cells(k, 1).Value = Trim(dr.Item("f0202_jupnum") & "")
                    .Cells(k, 2).Value = Trim(dr.Item("f0202_McNum") & "")
                    .Cells(k, 3).Value = Trim(dr.Item("f0202_milyun") & "")
                    .Cells(k, 4).Value = Trim(dr.Item("f0202_suname") & "")
                    .Cells(k, 5).Value = Trim(dr.Item("f0202_ChiLyun") & "")
                    .Cells(k, 6).Value = Trim(dr.Item("f0202_bojonggubun") & "")
                    .Cells(k, 7).Value = Trim(dr.Item("f0202_saupkiho") & "")
                    .Cells(k, 8).Value = Trim(dr.Item("f0202_jungno") & "")

                    ' sayuGubun is called with reason table f0203 and the row's key columns.
                    ' Afterwards, GetSayu is shown as the status in column 0 and GetSayuNo as the
                    ' reason number in column 9.
                    sayuGubun("f0203", dr.Item("f0202_Schasu"), dr.Item("f0202_jupnum"), dr.Item("f0202_McNum"), dr.Item("f0202_ChiLyun"), dr.Item("f0202_milyun"), GetSayu, GetSayuNo, "", False)
                    .Cells(k, 9).Value = GetSayuNo

                    '자료의 상태
                    .Cells(k, 0).Value = Trim(GetSayu)
                    ' 불능 shows red and 조정 shows blue. In this branch only the status cell is
                    ' colored, and any other status keeps the default color.
                    Select Case Trim(GetSayu)
                        Case "불능"
                            .Cells(k, 0).ForeColor = Color.Red
                        Case "조정"
                            .Cells(k, 0).ForeColor = Color.Blue
                    End Select

                    k += 1
                Next

            End With

        ElseIf TbName = "f0602" Then

            spr.Sheets(0).ColumnHeader.Cells(0, 8).Value = "세대주명"
            ' This query has no ORDER BY, so rows appear in whatever order the database returns
            ' them.
            SQL = " SELECT f0602_schasu, f0602_jupnum, f0602_mcnum, f0602_chilyun, f0602_milyun, f0602_suname, " & _
                  " f0602_sename, f0602_saupkiho, f0602_bojonggubun " & _
                  " FROM f0602  "
            SQL &= " WHERE f0602_schasu = '" & Replace(Chasu, "'", "''") & "' "
            SQL &= " AND f0602_jupnum = '" & Replace(JupsuNum, "'", "''") & "' "

            adoRec = My_SELECT(myCon, SQL, WSREC.DBDir)
            spr.Sheets(0).RowCount = 0

            If adoRec.Rows.Count = 0 Then
                adoRec = Nothing
                Exit Sub
            End If
            With spr.Sheets(0)
                .RowCount = adoRec.Rows.Count

                For Each dr As DataRow In adoRec.Rows
                    .Cells(k, 1).Value = Trim(dr.Item("f0602_jupnum") & "")
                    .Cells(k, 2).Value = Trim(dr.Item("f0602_McNum") & "")
                    .Cells(k, 3).Value = Trim(dr.Item("f0602_milyun") & "")
                    .Cells(k, 4).Value = Trim(dr.Item("f0602_suname") & "")
                    .Cells(k, 5).Value = Trim(dr.Item("f0602_ChiLyun") & "")
                    .Cells(k, 6).Value = Trim(dr.Item("f0602_bojonggubun") & "")
                    .Cells(k, 7).Value = Trim(dr.Item("f0602_saupkiho") & "")
                    .Cells(k, 8).Value = Trim(dr.Item("f0602_sename") & "")

                    ' The 의료급여 branch reads its reasons from f0603 and otherwise fills the cells
                    ' the same way as the f0202 branch.
                    sayuGubun("f0603", dr.Item("f0602_schasu"), dr.Item("f0602_jupnum"), dr.Item("f0602_McNum"), dr.Item("f0602_ChiLyun"), dr.Item("f0602_milyun"), GetSayu, GetSayuNo, "", False)
                    .Cells(k, 9).Value = GetSayuNo

                    '자료의 상태
                    .Cells(k, 0).Value = Trim(GetSayu)
                    Select Case Trim(GetSayu)
                        Case "불능"
                            ' Here the whole row, from column 0 to the last column, takes the
                            ' status color, not only the status cell.
                            .Cells(k, 0, k, .ColumnCount - 1).ForeColor = Color.Red
                        Case "조정"
                            .Cells(k, 0, k, .ColumnCount - 1).ForeColor = Color.Blue
                    End Select

                    k += 1
                Next
            End With
        End If

        adoRec = Nothing

    End Sub

End Class
