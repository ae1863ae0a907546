' Fills FarPoint Spread sheets with the rows of two result tables, each joined to f0602 for a
' name, prints a sheet under a Korean title header, and sets the column layout of sheet 1 for
' three table names. btnSearch_Click drives the flow: it opens a lookup dialog, copies the chosen
' round, date and receipt number into the form's labels, then calls F0601Load and PrintSection.
' The loaders and sprReSet share the sheets of sprF, and F060Print builds its header from those
' labels, so the labels must be set before printing. Each loader clears its sheet before querying,
' so a load that finds no rows leaves that sheet empty.
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIBohoSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Loads sheet 3 with the f0607 rows for one round (sChasu) and receipt number (acNumber), each
    ''' joined to f0602 on six key columns to get the name. It returns False when the query finds no
    ''' rows, and True after filling one sheet row per result row.
    ''' </summary>
    Private Function F0607Load(sChasu As String, acNumber As String) As Boolean

        Dim sSQL As String = ""
        Dim sPREJubsu As String = ""
        Dim SeekJubsu As String = ""

        ' The sheet is cleared before the query runs, so a False return leaves it empty instead of
        ' showing rows from an earlier search.
        With sprF.Sheets(3)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        sSQL = "  SELECT f0607.*, f0602.f0602_suname FROM f0607, f0602"
        sSQL = sSQL & ControlChars.CrLf & " WHERE f0607.f0607_jupnum = f0602.f0602_jupnum"
        sSQL = sSQL & ControlChars.CrLf & " AND f0607.f0607_mcnum = f0602.f0602_mcnum"
        sSQL = sSQL & ControlChars.CrLf & " AND f0607.f0607_chilyun = f0602.f0602_chilyun"
        sSQL = sSQL & ControlChars.CrLf & " AND f0607.f0607_cnum = f0602.f0602_cnum"
        sSQL = sSQL & ControlChars.CrLf & " AND f0607.f0607_milyun = f0602.f0602_milyun"
        sSQL = sSQL & ControlChars.CrLf & " AND f0607.f0607_schasu = f0602.f0602_schasu"

        ' Both values go into the SQL as quoted literals, with each backslash and each single
        ' quote doubled so the text stays inside the quotes.
        sSQL = sSQL & ControlChars.CrLf & " AND f0607.f0607_schasu = '" & Replace(Replace(sChasu & "", "\", "\\"), "'", "''") & "' "
        sSQL = sSQL & ControlChars.CrLf & " AND f0607.f0607_jupnum = '" & Replace(Replace(acNumber & "", "\", "\\"), "'", "''") & "'  "

        Dim dt As DataTable = modCommon.My_SELECT(modCommon.myCon, sSQL, "")

        ' This early exit comes before BarShow, so the BarShow/BarDispose pair is only opened on
        ' the path that reaches BarDispose.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        End If
        modCommon.BarShow(sprF, "")

        Dim TotalCnt As Long = dt.Rows.Count
        Dim Count As Long = 0
        Dim i As Integer = 0
        With sprF.Sheets(3)
            For Each dr As DataRow In dt.Rows
                Count += 1
                Dim MCNUM As String = Trim(dr.Item("f0607_mcnum") & "")
                Dim CHILLYUN As String = Trim(dr.Item("f0607_chilyun") & "")
                Dim CNUM As String = Trim(dr.Item("f0607_cnum") & "")
                Dim MILLYUN As String = Trim(dr.Item("f0607_milyun") & "")

                ' The row count grows by one for each data row, so the sheet ends with exactly as
                ' many rows as the query returned.
                .RowCount = i + 1
                ' Rows are grouped by this key. When a row has the same trimmed key as the row
                ' before it, columns 0–4 stay blank, so the claim details print only once per
                ' group. Only neighbouring rows are merged, so the grouping follows the order the
                ' query returns. Edge case: if every part of the first key is empty, it equals the
                ' initial "" and the first row's key columns are left blank too.
                SeekJubsu = sChasu & acNumber & MCNUM & CHILLYUN & CNUM & MILLYUN
                If Trim(sPREJubsu) = Trim(SeekJubsu) Then
                Else
                    .Cells(i, 0).Value = acNumber
                    .Cells(i, 1).Value = MCNUM
                    .Cells(i, 2).Value = CHILLYUN
                    .Cells(i, 3).Value = Trim(dr.Item("f0602_suname") & "")
                    .Cells(i, 4).Value = MILLYUN

                    sPREJubsu = Trim(SeekJubsu)
                End If
                .Cells(i, 5).Value = Trim(dr.Item("f0607_julnum") & "")
                .Cells(i, 6).Value = Trim(dr.Item("f0607_sayu") & "")
                .Cells(i, 7).Value = Trim(dr.Item("f0607_ycode") & "")
                ' Val turns the text into a number, and non-numeric text becomes 0. With "#,###",
                ' 1234567 shows as "1,234,567" and 0 shows as an empty cell. With "#,##0.0###",
                ' 1.5 shows as "1.5", 0 as "0.0", and 2.123456 as "2.1235".
                .Cells(i, 8).Value = Format(Val(Trim(dr.Item("f0607_danga") & "")), "#,###")
                .Cells(i, 9).Value = Format(Val(Trim(dr.Item("f0607_htoyak") & "")), "#,##0.0###")
                .Cells(i, 10).Value = Format(Val(Trim(dr.Item("f0607_ilto") & "")), "#,##0.0#")
                .Cells(i, 11).Value = Format(Val(Trim(dr.Item("f0607_chongto") & "")), "#,###")
                .Cells(i, 12).Value = Format(Val(Trim(dr.Item("f0607_kumak") & "")), "#,###")
                ' An empty remark is stored as a single space rather than an empty string.
                .Cells(i, 13).Value = If(Trim(dr.Item("f0607_bigo") & "") <> "", Trim(dr.Item("f0607_bigo") & ""), Strings.Space(1))
                ' Each row is made 10% taller than its content needs. For example, a preferred
                ' height of 20 becomes 22.
                .Rows(i).Height = .GetPreferredRowHeight(i) * 1.1
                ' The progress bar is moved forward after each row, as Count out of TotalCnt.
                modCommon.BarValue(Count, TotalCnt, "")
                i += 1
            Next
        End With

        dt = Nothing

        modCommon.BarDispose()

        Return True

    End Function

    ''' <summary>
    ''' Works like F0607Load, but for sheet 4 and table f0608. It also makes sheet 4 the active
    ''' sheet, writes a formatted f0608_gyobu value with the key columns, and fills only four detail
    ''' columns.
    ''' </summary>
    Private Function F0608Load(sChasu As String, acNumber As String) As Boolean

        Dim sSQL As String = ""
        Dim sPREJubsu As String = ""
        Dim SeekJubsu As String = ""

        Dim jubsuNum As String = ""

        ' Sheet 4 is made active even when no rows are found. F0607Load does not change the active
        ' sheet.
        sprF.ActiveSheetIndex = 4
        With sprF.Sheets(4)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        sSQL = " SELECT f0608.*, f0602.f0602_suname FROM f0608, f0602 "
        sSQL = sSQL & ControlChars.CrLf & " WHERE f0608_schasu = f0602_schasu "
        sSQL = sSQL & ControlChars.CrLf & " AND f0608_jupnum = f0602_jupnum "
        sSQL = sSQL & ControlChars.CrLf & " AND f0608_mcnum = f0602_mcnum "
        sSQL = sSQL & ControlChars.CrLf & " AND f0608_chilyun = f0602_chilyun "
        sSQL = sSQL & ControlChars.CrLf & " AND f0608_cnum = f0602_cnum "
        sSQL = sSQL & ControlChars.CrLf & " AND f0608_milyun= f0602_milyun"
        sSQL = sSQL & ControlChars.CrLf & " AND f0608_schasu = '" & Replace(Replace(sChasu & "", "\", "\\"), "'", "''") & "' "
        sSQL = sSQL & ControlChars.CrLf & " AND f0608_jupnum = '" & Replace(Replace(acNumber & "", "\", "\\"), "'", "''") & "' "

        Dim dt As DataTable = modCommon.My_SELECT(modCommon.myCon, sSQL, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        End If
        modCommon.BarShow(sprF, "")

        Dim TotalCnt As Long = dt.Rows.Count
        Dim Count As Long = 0
        Dim i As Integer = 0
        With sprF.Sheets(4)
            ' Here the row count is set once to the total, instead of growing inside the loop.
            .RowCount = TotalCnt
            For Each dr As DataRow In dt.Rows
                Count += 1
                ' The parameters are overwritten with each row's own trimmed values. Because the
                ' query filters on them, they differ from the passed values only by trimming.
                sChasu = Trim(dr.Item("f0608_schasu") & "")
                acNumber = Trim(dr.Item("f0608_jupnum") & "")
                Dim MCNUM As String = Trim(dr.Item("f0608_mcnum") & "")
                Dim CHILLYUN As String = Trim(dr.Item("f0608_chilyun") & "")
                Dim CNUM As String = Trim(dr.Item("f0608_cnum") & "")
                Dim MILLYUN As String = Trim(dr.Item("f0608_milyun") & "")

                ' jubsuNum is never assigned, so appending it leaves the key the same as in
                ' F0607Load.
                SeekJubsu = sChasu & acNumber & MCNUM & CHILLYUN & CNUM & MILLYUN & jubsuNum
                If Trim(sPREJubsu) = Trim(SeekJubsu) Then
                Else
                    .Cells(i, 0).Value = acNumber
                    .Cells(i, 1).Value = MCNUM
                    .Cells(i, 2).Value = CHILLYUN
                    ' The name is written as the raw field value. F0607Load trims it instead.
                    .Cells(i, 3).Value = dr.Item("f0602_suname")
                    .Cells(i, 4).Value = MILLYUN
                    ' The number is padded into 8 digits, a hyphen, then 5 digits. For example, 42
                    ' becomes "00000000-00042" and 1234567890123 becomes "12345678-90123".
                    ' Non-numeric text gives Val 0, which prints as "00000000-00000".
                    .Cells(i, 5).Value = Format(Val(Trim(dr.Item("f0608_gyobu") & "")), "00000000-00000")
                    sPREJubsu = Trim(SeekJubsu)
                End If
                .Cells(i, 6).Value = Trim(dr.Item("f0608_julnum") & "")
                .Cells(i, 7).Value = Trim(dr.Item("f0608_sayu") & "")

                .Cells(i, 8).Value = Format(Val(dr.Item("f0608_haesu")), "#,###")
                .Cells(i, 9).Value = If(Trim(dr.Item("f0608_bigo") & "") <> "", Trim(dr.Item("f0608_bigo") & ""), Strings.Space(1))
                .Rows(i).Height = .GetPreferredRowHeight(i) * 1.1
                modCommon.BarValue(Count, TotalCnt, "")
                i += 1
            Next

        End With

        dt = Nothing
        modCommon.BarDispose()
        Return True


    End Function

    ''' <summary>
    ''' Prints the sheet passed in as sprObj. It builds a title from the two-character Section code,
    ''' attaches the sheet to a temporary FpSpread, sets landscape smart printing with a two-line
    ''' page header, prints, then detaches the sheet and disposes the control. A code other than
    ''' "01" to "07" returns before anything is printed.
    ''' </summary>
    Private Sub F060Print(ByVal sprObj As Object, Section As String)
        Dim sHead As String = ""
        Dim sHead1 As String = ""
        Dim sHead2 As String = ""
        Dim sHead5 As String = ""
        Dim sHead7 As String = ""
        Dim inText As String = ""
        Dim pSpd As New FarPoint.Win.Spread.FpSpread
        Dim ps As New FarPoint.Win.Spread.SheetView


        sHead = "의료급여비용 심사결과통보서"

        Select Case Trim(Section)
            Case "01"
                sHead &= "(총합계)"
            Case "02"
                sHead &= "(명단)"
            Case "03"
                sHead &= "(내역)"
            Case "04"
                sHead &= "(위탁)"
            Case "05"
                sHead &= "(원외처방)"
            Case "06"
                sHead &= "(진료내역본인부담률)"
            Case "07"
                sHead &= "(원외처방본인부담률)"
            Case Else
                Exit Sub
        End Select

        ' The second header line repeats the four labels set by btnSearch_Click.
        inText = "      요양기관:" & Me.lblYoyangKiho.Text & "      심사차수:" & Me.lblSChasu.Text & "      통보일자:" & Me.lblTYmd.Text & "      접수번호:" & Me.lblJupsuNum.Text

        '출력문장 정의 
        Dim td As String = Format(Today, "yyyy-MM-dd")

        ' Two header fonts are defined here: 16pt bold underlined, saved as font slot 1, and 10pt
        ' bold, saved as font slot 2. /f1 and /f2 below recall them.
        sHead1 = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        sHead2 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        sHead5 = "/c" & sHead1 & "/f1" & sHead & "/n /n"
        ' The second line puts the print date on the left, the label text in the centre, and the
        ' page numbering on the right.
        sHead7 = sHead2 & "/f2" & "/l출력일자 : " & td & "/c" & inText & "/rPage: /p///pc " & "/n "

        ' The new SheetView created above is replaced at this point. sprObj must hold a SheetView,
        ' or the assignment fails at run time.
        ps = sprObj
        pSpd.Sheets.Add(ps)

        With pSpd.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowColor = True
        End With
        With pSpd.Sheets(0).PrintInfo
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40
            .PrintType = FarPoint.Win.Spread.PrintType.All
        End With

        With pSpd.Sheets(0).PrintInfo
            Dim rules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            ' Smart print first best-fits the columns. It then tries scales from 1.0 down to 0.3
            ' in steps of 0.02, so the sheet can fit the one page of width allowed below.
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.3F, 0.02F))

            .SmartPrintRules = rules

            .SmartPrintPagesWide = 1
            ' The pages-wide limit of 1 constrains width. The pages-tall limit of 1000 leaves the
            ' height practically unlimited.
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal

            .Header = sHead5 & sHead7
        End With

        ' Sheet 0 of the temporary control is printed, which is the only sheet added to it.
        pSpd.SafePrint(pSpd, 0)
        ' The sheet is removed before Dispose, so it is detached from the temporary control when
        ' that control is released.
        pSpd.Sheets.Remove(ps) : pSpd.Dispose()

    End Sub

    ''' <summary>
    ''' Sets column count, labels, widths and alignment of sheet 1 for table names F0603, F0605 or
    ''' F0606, compared case-insensitively. Any other name leaves the sheet unchanged. The shared
    ''' cell type b is read-only, wrapping and multiline, and is given to the wide text columns.
    ''' </summary>
    Private Sub sprReSet(TbName As String)
        Dim b As New FarPoint.Win.Spread.CellType.TextCellType

        b.ReadOnly = True
        b.WordWrap = True
        b.Multiline = True

        Select Case UCase(TbName)
            Case "F0603"
                With sprF.Sheets(1)
                    .ColumnCount = 15
                    .Columns(0).Label = "접수번호"
                    .Columns(1).Label = "묶음"
                    .Columns(2).Label = "청일련"
                    .Columns(3).Label = "성명"
                    .Columns(4).Label = "명일련"
                    .Columns(5).Label = "줄번호"
                    .Columns(6).Label = "구분"
                    .Columns(7).Label = "사"
                    .Columns(8).Label = "사유명칭"
                    .Columns(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    .Columns(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                    .Columns(9).Label = "전산코드"
                    .Columns(10).Label = "명칭"
                    .Columns(11).Label = "청구금액"
                    .Columns(12).Label = "조정금액"
                    .Columns(13).CellType = b
                    .Columns(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    .Columns(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                    .Columns(13).Label = "관련근거"
                    .Columns(14).CellType = b
                    .Columns(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    .Columns(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                    .Columns(14).Label = "조정내역"

                    .Columns(0).Width = 80
                    .Columns(1).Width = 50
                    .Columns(2).Width = 60
                    .Columns(3).Width = 60
                    .Columns(4).Width = 60
                    .Columns(5).Width = 60
                    .Columns(6).Width = 40
                    .Columns(7).Width = 30
                    .Columns(8).Width = 250
                    .Columns(9).Width = 90
                    .Columns(10).Width = 200
                    .Columns(11).Width = 90
                    .Columns(12).Width = 90
                    .Columns(13).Width = 200
                    .Columns(14).Width = 400

                    .Columns(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    .Columns(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    .Columns(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                    .Columns(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                    Dim txt As New FarPoint.Win.Spread.CellType.TextCellType
                    txt.WordWrap = True
                    ' Column 14 first gets b and is then replaced here by a cell type that only
                    ' sets WordWrap, so read-only is not set by this code.
                    .Columns(14).CellType = txt
                End With
            Case "F0605"
                With sprF.Sheets(1)
                    .ColumnCount = 8
                    .Columns(0).Label = "접수번호"
                    .Columns(1).Label = "묶음번호"
                    .Columns(2).Label = "명일련"
                    .Columns(3).Label = "줄번호"
                    .Columns(4).Label = "위탁기관기호"
                    .Columns(5).Label = "위탁지급금"
                    .Columns(6).Label = "처리코드"
                    .Columns(7).CellType = b
                    .Columns(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    .Columns(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                    .Columns(7).Label = "비고"

                    .Columns(0).Width = 80
                    .Columns(1).Width = 80
                    .Columns(2).Width = 60
                    .Columns(3).Width = 80
                    .Columns(4).Width = 110
                    .Columns(5).Width = 120
                    .Columns(6).Width = 80
                    .Columns(7).Width = 600

                    Dim txt As New FarPoint.Win.Spread.CellType.TextCellType
                    txt.WordWrap = True
                    ' As in the F0603 case, this replaces b on the remarks column.
                    .Columns(7).CellType = txt
                End With
            Case "F0606"    '삭감조정
                With sprF.Sheets(1)
                    .ColumnCount = 9
                    .Columns(0).Label = "접수번호"
                    .Columns(1).Label = "묶음번호"
                    .Columns(2).Label = "명일련"
                    .Columns(3).Label = "교부번호"
                    .Columns(4).Label = "줄번호"
                    .Columns(5).Label = "사유"
                    .Columns(6).Label = "사유명칭"
                    .Columns(7).Label = "조정횟수"
                    .Columns(8).CellType = b
                    .Columns(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    .Columns(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                    .Columns(8).Label = "비고"

                    .Columns(0).Width = 80
                    .Columns(1).Width = 80
                    .Columns(2).Width = 60
                    .Columns(3).Width = 80
                    .Columns(4).Width = 60
                    .Columns(5).Width = 40
                    .Columns(6).Width = 100
                    .Columns(7).Width = 80
                    .Columns(8).Width = 600

                    Dim txt As New FarPoint.Win.Spread.CellType.TextCellType
                    txt.WordWrap = True
                    .Columns(8).CellType = txt
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Opens the receipt lookup dialog. If its DataLoad("f0601") returns False, the dialog is
    ''' disposed and never shown. Labels, loading and printing happen only when a non-blank number
    ''' comes back.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim pf As New frmEDIReceiveSeek
        If pf.DataLoad("f0601") = False Then pf.Dispose() : Exit Sub

        pf.StartPosition = FormStartPosition.CenterParent
        pf.ShowDialog()

        If Trim(pf.EvNum) <> "" Then
            ' The labels are filled before PrintSection runs, because F060Print reads them for the
            ' page header.
            Me.lblSChasu.Text = pf.EvNum
            Me.lblTYmd.Text = modCommon.Dtrim(pf.EvYmd)
            Me.lblJupsuNum.Text = pf.EvJupNO
            Call F0601Load(pf.EvNum, pf.EvJupNO)

            Call PrintSection()
        End If

        ' The dialog's result properties are cleared once they have been used.
        pf.EvNum = ""
        pf.EvYmd = ""
        pf.EvJupNO = ""
        pf = Nothing


    End Sub

    ''' <summary>
    ''' The seven options start with the codes "01" to "07". btnExcel_Click reads those first two
    ''' characters, and they match the Section codes that F060Print accepts. FormLoad is set only
    ''' after the combo box has been filled.
    ''' </summary>
    Private Sub frmEDIBohoSimsaPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call modComSpread.SpreadSetCursor(Me)

        With Me.cmbJogun
            .Items.Add("01 월 총 합산 리스트")
            .Items.Add("02 건수별세부리스트")
            .Items.Add("03 삭 감 조 정 리스트")
            .Items.Add("04 위 탁 조 정 리스트")
            .Items.Add("05 원 외 처 방 리스트")
            .Items.Add("06 진료내역 본인부담률 변경리스트")
            .Items.Add("07 원외처방 본인부담률 변경리스트")
            .SelectedIndex = 0
        End With

        FormLoad = True
    End Sub

    ''' <summary>
    ''' The chosen printer name is written to the PrintInfo of every sheet in sprF. Cancelling the
    ''' dialog leaves the printers as they were.
    ''' </summary>
    Private Sub btnPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrinter.Click

        Dim printDlg As New System.Windows.Forms.PrintDialog()

        If printDlg.ShowDialog() = DialogResult.OK Then
            For Each sh As FarPoint.Win.Spread.SheetView In sprF.Sheets
                sh.PrintInfo.Printer = printDlg.PrinterSettings.PrinterName
            Next
        End If
    End Sub

    ''' <summary>
    ''' After the user confirms, the first two characters of the selected option choose the
    ''' file-name suffix, using the same mapping as F060Print. For example, "03 삭 감 조 정 리스트" gives
    ''' "(내역)". An unknown code exits without saving.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Dim b As String = ""
        If modCommon.Msg("엑셀로 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        Select Case Trim(Strings.Left(Me.cmbJogun.Text, 2))
            Case "01"
                b = "(총합계)"
            Case "02"
                b = "(명단)"
            Case "03"
                b = "(내역)"
            Case "04"
                b = "(위탁)"
            Case "05"
                b = "(원외처방)"
            Case "06"
                b = "(진료내역본인부담률)"
            Case "07"
                b = "(원외처방본인부담률)"
            Case Else
                Exit Sub
        End Select
        Call modComSpread.SaveExcel("의료급여비용 심사결과통보서" & b, Me.sprF, True)

    End Sub

End Class
