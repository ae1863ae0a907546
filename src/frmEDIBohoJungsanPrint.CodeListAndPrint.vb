' Loads one month of medical-aid settlement review data into three sheets of sprJungsan, then
' prints a chosen sheet. CodeList, SutakList and F0506List share one pattern. Each joins header
' table f0503 with a detail table (f0504, f0505 or f0506) on seven equal key columns and keeps
' rows whose detail tymd starts with Ym. It then sizes the target sheet (2, 3 or 4) and fills it
' row by row, calling DoEvents and BarValue for progress. JungsanPrint prints a sheet it is given
' by lending it to a temporary FpSpread with a built header and smart-print scaling.
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIBohoJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    '--------------------------------------------------------------
    ' 의료급여청구자료 관리
    '--------------------------------------------------------------

    '-----------------------------------------------------------------------------------
    ' 청구서코드,내역서에 대한 데이터를 불러오기
    ' 작성일자 : 2012-02-22
    ' 입력변수 : 통보서상의 통보일자
    '-----------------------------------------------------------------------------------
    Private Sub CodeList(ByVal Ym As String)
        Dim sSql As String
        Dim dt As DataTable = Nothing
        ' rCnt is the record count used for progress; i counts records processed, while j is the
        ' sheet row index and advances twice per record.
        Dim rCnt As Long
        Dim i As Long
        Dim j As Integer

        ' Every f0504 row must match an f0503 row on all seven key columns, so detail rows without
        ' a header are left out.
        sSql = " SELECT * FROM f0503, f0504 "
        sSql = sSql & ControlChars.CrLf & " WHERE f0503_jchasu = f0504_jchasu "
        sSql = sSql & ControlChars.CrLf & " AND f0503_tymd = f0504_tymd "
        sSql = sSql & ControlChars.CrLf & " AND f0503_jupsuno = f0504_jupsuno "
        sSql = sSql & ControlChars.CrLf & " AND f0503_chilyun = f0504_chilyun "
        sSql = sSql & ControlChars.CrLf & " AND f0503_yeonno = f0504_yeonno "
        sSql = sSql & ControlChars.CrLf & " AND f0503_jilyun = f0504_jilyun "
        sSql = sSql & ControlChars.CrLf & " AND f0503_milyun = f0504_milyun "
        ' Ym is compared with the first six characters of f0504_tymd. For example, a Ym of 201202
        ' matches any tymd that begins with those characters. Backslashes and single quotes are
        ' doubled before Ym is placed inside the literal.
        sSql = sSql & ControlChars.CrLf & " AND Left(f0504_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        ' The order groups detail lines of the same receipt and claim keys together, with julno
        ' last, so the paired rows below appear in that sequence.
        sSql = sSql & ControlChars.CrLf & " ORDER BY f0504_jupsuno ASC, f0504_yeonno ASC, f0504_jilyun ASC, f0504_milyun ASC, f0504_julno ASC "

        dt = modCommon.My_SELECT(myCon, sSql, "")
        ' With no rows the sheet is emptied, so earlier contents do not stay on screen.
        If dt.Rows.Count = 0 Then
            sprJungsan.Sheets(2).RowCount = 0
            dt = Nothing
            Exit Sub
        End If

        Dim sView As FarPoint.Win.Spread.SheetView
        sView = sprJungsan.Sheets(2)
        rCnt = dt.Rows.Count
        ' Each record takes two rows: row j holds the earlier review values and row j+1 the
        ' settlement values, so 5 records need 10 rows. The count is set before the loop so every
        ' Cells.Item index below exists.
        sView.RowCount = rCnt * 2

        i = 0
        j = 0
        For Each dRow As DataRow In dt.Rows
            ' Yields to the message loop once per record so the form repaints and the progress bar
            ' moves during long fills.
            Windows.Forms.Application.DoEvents()
            i = i + 1

            '-- 수혜자번호 => 접수번호
            sView.Cells.Item(j, 0).Value = Trim(dRow!f0504_jupsuno & "")

            '-- 세대주 성명(민번)
            sView.Cells.Item(j, 1).Value = Trim(dRow!f0504_yeonno & "")

            '-- 수혜자 성명
            sView.Cells.Item(j, 2).Value = Trim(dRow!f0504_jilyun & "")

            '-- 수혜자번호
            sView.Cells.Item(j, 3).Value = Trim(dRow!f0504_milyun & "")

            '-- 사업자등록번호 => 의료기관
            sView.Cells.Item(j, 4).Value = Trim(dRow!f0503_suname & "")

            '-- 사업자등록번호 => 기호
            sView.Cells.Item(j, 5).Value = Trim(dRow!f0503_saupkiho & "")

            '-- 종별 => 입원/외래
            sView.Cells.Item(j, 6).Value = CodeMyungSeek("종별", dRow!f0503_jongbl, False, "", False)

            '-- 고객번호(청구서코드) => 명세서번호
            sView.Cells.Item(j, 7).Value = Trim(dRow!f0504_julno & "")

            '-- 심사원
            sView.Cells.Item(j, 8).Value = "이전심결"

            '-- 심사코드
            sView.Cells.Item(j, 9).Value = Trim(dRow!f0504_sycode & "")

            '-- 가산금
            sView.Cells.Item(j, 10).Value = Trim(dRow!f0504_sgasan & "")

            '-- 삭감사유코드
            sView.Cells.Item(j, 11).Value = Trim(dRow!f0504_ssayu & "") & " " & SayuSeek("0", "D", Trim(dRow!f0504_ssayu & ""), "")

            '-- 심사총액
            sView.Cells.Item(j, 12).Value = Format(Val(dRow!f0504_silto), "#,###.##")

            '-- 조제료
            sView.Cells.Item(j, 13).Value = Format(Val(dRow!f0504_schongto), "###")

            '-- 본인부담금
            sView.Cells.Item(j, 14).Value = Format(Val(dRow!f0504_shtoyak), "#,###.##")

            '-- 1종단가
            sView.Cells.Item(j, 15).Value = Format(Val(dRow!f0504_sdanga), "#,###.####")

            '-- 본인부담 조제료
            sView.Cells.Item(j, 16).Value = Format(Val(dRow!f0504_sjokumak), "#,###")

            '-- 삭감조제료
            sView.Cells.Item(j, 17).Value = Format(Val(dRow!f0504_simsakumak), "#,###")

            '-- 비고
            sView.Cells.Item(j, 18).Value = If(Trim(dRow!f0504_bigo & "") <> "", Trim(dRow!f0504_bigo & ""), Space(1))

            ' Colours the review columns (8 to the last column) of the earlier review row blue;
            ' the settlement row below is coloured green.
            sView.Cells(j, 8, j, sView.ColumnCount - 1).ForeColor = Color.FromArgb(&H0, &H1, &HFD)

            ' Height is 1.1 times the preferred height of the content just written, and only the
            ' first row of each pair is resized here.
            sView.Rows(j).Height = (sView.GetPreferredRowHeight(j) * 1.1)

            ' Moves to the second row of the pair, which repeats columns 8–17 with the settlement
            ' (j-prefixed) fields.
            j = j + 1

            '-- 심사원
            sView.Cells.Item(j, 8).Value = "정산심결"

            '-- 심사코드
            sView.Cells.Item(j, 9).Value = Trim(dRow!f0504_jycode & "")

            '-- 삭감사유코드
            sView.Cells.Item(j, 11).Value = Trim(dRow!f0504_jsayu & "") & " " & SayuSeek("0", "D", dRow!f0504_jsayu, "")

            '-- 심사총액
            sView.Cells.Item(j, 12).Value = Format(Val(dRow!f0504_jilto), "0,000.00")

            '-- 조제료
            sView.Cells.Item(j, 13).Value = Format(Val(dRow!f0504_jchongto), "000")

            '-- 본인부담금
            sView.Cells.Item(j, 14).Value = Format(Val(dRow!f0504_jhtoyak), "0,000.00")

            '-- 1종단가
            sView.Cells.Item(j, 15).Value = Format(Val(dRow!f0504_jdanga), "0,000.0000")

            '-- 본인부담 조제료
            sView.Cells.Item(j, 16).Value = Format(Val(dRow!f0504_jjokumak), "#,###")

            '-- 삭감조제료
            sView.Cells.Item(j, 17).Value = Format(Val(dRow!f0504_jungsankumak), "#,###")

            sView.Cells(j, 8, j, sView.ColumnCount - 1).ForeColor = Color.FromArgb(&H0, &H82, &H0)

            ' A blue double-line border is applied through BorderSet across every column of the
            ' settlement row, the closing row of each pair.
            BorderSet(sprJungsan.Sheets(2), j, 0, j, sView.ColumnCount - 1, New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, Color.Blue), False, False, False, True)

            ' Reports records done against the total, so 40 records give 1/40 through 40/40.
            BarValue(CInt(i), CInt(rCnt), "")

            ' Advances past the settlement row, so the next record starts at an even row index.
            j = j + 1
        Next dRow

        sView = Nothing
        dt = Nothing
    End Sub

    '-----------------------------------------------------------------------------------
    ' 수탁검사 정산 내역서에 대한 데이터를 불러오기
    ' 작성일자 : 2012-02-22
    ' 입력변수 : 통보서상의 통보일자
    '-----------------------------------------------------------------------------------
    Private Sub SutakList(ByVal Ym As String)
        Dim sSql As String
        Dim dt As DataTable = Nothing
        Dim rCnt As Long
        Dim i As Long
        Dim j As Integer

        ' Same join, month filter and ordering as CodeList, but with detail table f0505, and the
        ' result fills sheet 3.
        sSql = " SELECT * FROM f0503, f0505 "
        sSql = sSql & ControlChars.CrLf & " WHERE f0503_jchasu = f0505_jchasu "
        sSql = sSql & ControlChars.CrLf & " AND f0503_tymd = f0505_tymd "
        sSql = sSql & ControlChars.CrLf & " AND f0503_jupsuno = f0505_jupsuno "
        sSql = sSql & ControlChars.CrLf & " AND f0503_chilyun = f0505_chilyun "
        sSql = sSql & ControlChars.CrLf & " AND f0503_yeonno = f0505_yeonno "
        sSql = sSql & ControlChars.CrLf & " AND f0503_jilyun = f0505_jilyun "
        sSql = sSql & ControlChars.CrLf & " AND f0503_milyun = f0505_milyun "
        sSql = sSql & ControlChars.CrLf & " AND Left(f0505_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        sSql = sSql & ControlChars.CrLf & " ORDER BY f0505_jupsuno ASC, f0505_yeonno ASC, f0505_jilyun ASC, f0505_milyun ASC, f0505_julno ASC "
        dt = modCommon.My_SELECT(myCon, sSql, "")
        ' No matching rows clears sheet 3 so the previous month's lines do not remain.
        If dt.Rows.Count = 0 Then
            sprJungsan.Sheets(3).RowCount = 0
            dt = Nothing
            Exit Sub
        End If

        Dim sView As FarPoint.Win.Spread.SheetView
        sView = sprJungsan.Sheets(3)
        rCnt = dt.Rows.Count
        ' One sheet row per record here; no review/settlement pair.
        sView.RowCount = rCnt

        i = 0
        j = 0
        For Each dRow As DataRow In dt.Rows
            Windows.Forms.Application.DoEvents()
            i = i + 1

            '-- 수혜자번호 => 접수번호
            sView.Cells.Item(j, 0).Value = Trim(dRow!f0503_jupsuno & "")

            '-- 세대주 성명(민번)
            sView.Cells.Item(j, 1).Value = Trim(dRow!f0503_yeonno & "")

            '-- 수혜자 성명
            sView.Cells.Item(j, 2).Value = Trim(dRow!f0503_jilyun & "")

            '-- 수혜자번호
            sView.Cells.Item(j, 3).Value = Trim(dRow!f0503_milyun & "")

            '-- 사업자등록번호 => 의료기관
            sView.Cells.Item(j, 4).Value = Trim(dRow!f0503_suname & "")

            '-- 사업자등록번호 => 기호
            sView.Cells.Item(j, 5).Value = Trim(dRow!f0503_saupkiho & "")

            '-- 건강보험번호
            sView.Cells.Item(j, 6).Value = Trim(dRow!f0503_jungno & "")

            '-- 고객번호(청구서코드) => 명세서번호
            sView.Cells.Item(j, 7).Value = Trim(dRow!f0505_julno & "")

            '-- 수탁검사기관번호
            sView.Cells.Item(j, 8).Value = dRow!f0505_sutakkiho

            '-- 수탁금액(총액)
            sView.Cells.Item(j, 9).Value = Format(Val(dRow!f0505_sutakkumak), "#,###")

            '-- 검사코드 => 행위코드
            sView.Cells.Item(j, 10).Value = Trim(dRow!f0505_jcode & "") & " " & SayuSeek("0", "D", dRow!f0505_jcode, "")

            '-- 비고
            sView.Cells.Item(j, 11).Value = If(Trim(dRow!f0505_bigo & "") <> "", Trim(dRow!f0505_bigo & ""), Space(1))


            ' Unlike the paired sheets, every row here is resized to 1.1 times its preferred
            ' height.
            sView.Rows(j).Height = (sView.GetPreferredRowHeight(j) * 1.1)

            BarValue(CInt(i), CInt(rCnt), "")

            j = j + 1
        Next dRow

        sView = Nothing
        dt = Nothing
    End Sub

    '-----------------------------------------------------------------------------------
    ' 질환분류별 합계표
    ' 작성일자 : 2012-02-22
    ' 입력변수 : 통보서상의 통보일자
    '-----------------------------------------------------------------------------------
    Private Sub F0506List(ByVal Ym As String)
        Dim sSql As String
        Dim dt As DataTable = Nothing
        Dim rCnt As Long
        Dim i As Long
        Dim j As Integer

        ' Same join and filter with f0506. The ordering adds f0506_dup after julno as a final key
        ' for records sharing the same julno.
        sSql = " SELECT * FROM f0503, f0506 "
        sSql = sSql & ControlChars.CrLf & " WHERE f0503_jchasu = f0506_jchasu "
        sSql = sSql & ControlChars.CrLf & " AND f0503_tymd = f0506_tymd "
        sSql = sSql & ControlChars.CrLf & " AND f0503_jupsuno = f0506_jupsuno "
        sSql = sSql & ControlChars.CrLf & " AND f0503_chilyun = f0506_chilyun "
        sSql = sSql & ControlChars.CrLf & " AND f0503_yeonno = f0506_yeonno "
        sSql = sSql & ControlChars.CrLf & " AND f0503_jilyun = f0506_jilyun "
        sSql = sSql & ControlChars.CrLf & " AND f0503_milyun = f0506_milyun "
        sSql = sSql & ControlChars.CrLf & " AND Left(f0506_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        sSql = sSql & ControlChars.CrLf & " ORDER BY f0506_jupsuno ASC, f0506_yeonno ASC, f0506_jilyun ASC, f0506_milyun ASC, f0506_julno ASC, f0506_dup ASC "
        dt = modCommon.My_SELECT(myCon, sSql, "")
        ' No matching rows clears sheet 4 so stale lines are not left showing.
        If dt.Rows.Count = 0 Then
            sprJungsan.Sheets(4).RowCount = 0
            dt = Nothing
            Exit Sub
        End If

        Dim sView As FarPoint.Win.Spread.SheetView
        sView = sprJungsan.Sheets(4)
        rCnt = dt.Rows.Count
        ' Two rows per record, as in CodeList: earlier review on row j, settlement on row j+1.
        sView.RowCount = rCnt * 2

        i = 0
        j = 0
        For Each dRow As DataRow In dt.Rows
            Windows.Forms.Application.DoEvents()
            i = i + 1

            '-- 수혜자번호 => 접수번호
            sView.Cells.Item(j, 0).Value = Trim(dRow!f0506_jupsuno & "")

            '-- 세대주 성명(민번)
            sView.Cells.Item(j, 1).Value = Trim(dRow!f0506_yeonno & "")

            '-- 수혜자 성명
            sView.Cells.Item(j, 2).Value = Trim(dRow!f0506_jilyun & "")

            '-- 수혜자번호
            sView.Cells.Item(j, 3).Value = Trim(dRow!f0506_milyun & "")

            '-- 사업자등록번호 => 의료기관
            sView.Cells.Item(j, 4).Value = Trim(dRow!f0503_suname & "")

            '-- 사업자등록번호 => 기호
            sView.Cells.Item(j, 5).Value = Trim(dRow!f0503_saupkiho & "")

            '-- 종별 => 입원/외래
            sView.Cells.Item(j, 6).Value = CodeMyungSeek("종별", dRow!f0503_jongbl, False, "", False)

            '-- 고객번호(청구서코드) => 명세서번호
            sView.Cells.Item(j, 7).Value = Trim(dRow!f0506_julno & "")

            '-- 심사원
            sView.Cells.Item(j, 8).Value = "이전심결"

            '-- 이전심사삭감사유
            sView.Cells.Item(j, 9).Value = Trim(dRow!f0506_ssayu & "")

            '-- 심사코드 => 관리번호
            sView.Cells.Item(j, 10).Value = Trim(dRow!f0506_shcode & "")

            '-- 심사코드 심사평가원
            sView.Cells.Item(j, 11).Value = Trim(dRow!f0506_sycode & "")

            '-- 1종단가
            sView.Cells.Item(j, 12).Value = Format(Val(dRow!f0506_sdanga), "#,###")

            '-- 심사총액
            sView.Cells.Item(j, 13).Value = Format(Val(dRow!f0506_shtoyak), "0,000.0000")

            '-- 조제료
            sView.Cells.Item(j, 14).Value = Format(Val(dRow!f0506_silto), "0,000.00")

            '-- 본인부담액
            sView.Cells.Item(j, 15).Value = Format(Val(dRow!f0506_schongto), "#,###")

            '-- 조제료
            sView.Cells.Item(j, 16).Value = Format(Val(dRow!f0506_skumak), "#,###")

            ' Blue for the earlier review columns. This first row is not resized, unlike in
            ' CodeList.
            sView.Cells(j, 8, j, sView.ColumnCount - 1).ForeColor = Color.FromArgb(&H0, &H1, &HFD)

            j = j + 1

            '-- 심사원
            sView.Cells.Item(j, 8).Value = "정산심결"

            '-- 이전심사삭감사유
            sView.Cells.Item(j, 9).Value = Trim(dRow!f0506_jsayu & "")

            '-- 심사코드 => 관리번호
            sView.Cells.Item(j, 10).Value = Trim(dRow!f0506_jhcode & "")

            '-- 심사평가원코드
            sView.Cells.Item(j, 11).Value = Trim(dRow!f0506_jycode & "")

            '-- 1종단가
            sView.Cells.Item(j, 12).Value = Format(Val(dRow!f0506_jdanga), "#,###")

            '-- 심사총액
            sView.Cells.Item(j, 13).Value = Format(Val(dRow!f0506_jhtoyak), "0,000.0000")

            '-- 심사총액
            sView.Cells.Item(j, 14).Value = Format(Val(dRow!f0506_jilto), "0,000.00")

            '-- 조제료
            sView.Cells.Item(j, 15).Value = Format(Val(dRow!f0506_jchongto), "#,###")

            '-- 본인부담액
            sView.Cells.Item(j, 16).Value = Format(Val(dRow!f0506_jkumak), "#,###")

            '-- 비고
            sView.Cells.Item(j, 17).Value = If(Trim(dRow!f0506_bigo & "") <> "", Trim(dRow!f0506_bigo & ""), Space(1))

            ' Green marks the settlement values, matching the colour scheme of sheet 2.
            sView.Cells(j, 8, j, sView.ColumnCount - 1).ForeColor = Color.FromArgb(&H0, &H82, &H0)

            ' Here only the second row of each pair gets the 1.1× preferred height.
            sView.Rows(j).Height = (sView.GetPreferredRowHeight(j) * 1.1)

            ' A blue double-line border is set through BorderSet on the settlement row, as on
            ' sheet 2.
            BorderSet(sprJungsan.Sheets(4), j, 0, j, sView.ColumnCount - 1, New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, Color.Blue), False, False, False, True)

            BarValue(CInt(i), CInt(rCnt), "")

            j = j + 1
        Next dRow

        sView = Nothing
        dt = Nothing
    End Sub

    '-----------------------------------------------------------------------------------
    '   심사 내역서 인쇄
    '-----------------------------------------------------------------------------------
    Private Sub JungsanPrint(ByVal pGubun As String, ByVal sprObj As FarPoint.Win.Spread.SheetView)
        ' These strings are pieces of the Spread print header, assembled below.
        Dim strHeaderL As String = ""
        Dim strHeader As String = ""
        Dim strHeader_1 As String = ""
        Dim strHeader_2 As String = ""
        Dim strHeader_3 As String = ""
        Dim strTitle As String = ""
        Dim strTitle_1 As String = ""

        Dim spd As FarPoint.Win.Spread.FpSpread
        Dim objSheet2 As FarPoint.Win.Spread.SheetView

        ' pGubun selects the subtitle; "03" gives "의료급여 정산심사내역 출력(정산내역)". Any other code leaves
        ' strTitle_1 empty and the title ends in "()".
        Select Case Trim(pGubun)
            Case "01"
                strTitle_1 = "총합계"
            Case "02"
                strTitle_1 = "환자별"
            Case "03"
                strTitle_1 = "정산내역"
            Case "04"
                strTitle_1 = "위탁검사"
            Case "05"
                strTitle_1 = "본인부담률변경"
        End Select

        ' The title is built from the review round, notice date and institution code labels
        ' currently shown on the form.
        strTitle = " 정산심사차수 : " & Trim(lblJChasu.Text) & "    통보일자 : " & Trim(lblTYmd.Text) & "    요양기관 : " & Trim(lblYoyangKiho.Text)
        strHeader_3 = Format(Today, "yyyy-MM-dd")

        strHeader_1 = "의료급여 정산심사내역 출력(" & strTitle_1 & ")"

        ' These are Spread header font codes: /fn font name, /fz size, /fb bold, /fu underline,
        ' and /fs1 and /fs2 save the font as fonts 1 and 2.
        strHeaderL = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        strHeader_2 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        ' Line one is the centred report title in font 1. The next line, in font 2, puts the print
        ' date on the left, the title in the centre and "Page: n/total" on the right, where "//"
        ' prints a literal slash.
        strHeader = "/c" & strHeaderL & "/f1" & strHeader_1 & "/n /n"
        strHeader = strHeader & strHeader_2 & "/f2/l출력일자 : " & strHeader_3 & "/c" & strTitle & "/rPage: /p///pc /n /n"

        spd = New FarPoint.Win.Spread.FpSpread
        objSheet2 = New FarPoint.Win.Spread.SheetView
        ' The caller's sheet itself, not a copy, is added to the temporary spread, so the
        ' PrintInfo values set below stay on that sheet after printing.
        objSheet2 = sprObj
        spd.Sheets.Add(objSheet2)
        With spd.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40
            .PrintType = FarPoint.Win.Spread.PrintType.All

            Dim Scr As FarPoint.Win.Spread.SmartPrintRulesCollection
            Scr = New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' Columns are best-fitted first, then the scale rule tries factors from 1.0 down to
            ' 0.3 in 0.01 steps until the sheet fits the page limits below.
            Scr.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            Scr.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.3F, 0.01F))

            .SmartPrintRules = Scr

            ' One page wide forces scaling to fit all columns across; 1000 pages tall leaves the
            ' height practically unbounded.
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000     '숫자를 조절 - 인쇄 페이지수를 조절
            .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal


            .Header = strHeader
        End With

        spd.SafePrint(spd, 0)
        ' The sheet is removed from the temporary control before disposal, so it is no longer held
        ' by the control being disposed.
        spd.Sheets.Remove(objSheet2) : spd.Dispose()

    End Sub

End Class
