' Prints a paged claim form from the spreadsheet's data and handles row-editing commands on the
' same sheet. Print asks for confirmation, checks RequestSave, then either hands off to
' PrintResimsa when sTbl is "resimsa" or copies header cells into PrtR and prints through
' ObjectionPrint. Both print paths work out MaxPage at 33 detail rows per page, reset PrtR's
' paging fields, attach a PrintPage handler and call PrintDocument.Print, which raises the handler
' once per page. PrtR is the shared state between the setup code and the page handler, so it must
' be filled and reset before Print starts. The row handlers keep the editable band between
' sCellTurnNum and sCellKijun at a fixed number of rows.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon

Partial Public Class frmObjectionSinchung
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once per printed page. Each call rebuilds the whole page (grid, fixed labels, header
    ''' values and that page's slice of PrtR.opsR), then advances PrtR.nowPage so the next call
    ''' draws the following slice.
    ''' </summary>
    Private Sub ObjectionPrintResimsa(sender As Object, e As Printing.PrintPageEventArgs)
        Dim pd As New cspDrawPrint.clsDrawPrint
        ' Lays the page out on a 210 by 297 grid in portrait. From their use below, box calls take
        ' left, top, right, bottom, and calls whose two tops match, or whose two lefts match, act
        ' as rules. Text calls take the text, then top, bottom, left and right.
        pd.Set_Position(e, 210, 297, 0, 0) '세로형
        pd.myDrawBox(3, 22, 208, 294)

        pd.myDrawBox(3, 47, 208, 47)
        pd.myDrawBox(3, 55, 208, 55)

        pd.myDrawBox(12, 64, 83, 64)  '요양기관 심사평가원
        pd.myDrawBox(107, 64, 163, 64)

        pd.myDrawBox(3, 73, 83, 73)
        pd.myDrawBox(107, 73, 163, 73)

        pd.myDrawBox(3, 82, 83, 82)
        pd.myDrawBox(107, 82, 163, 82)

        pd.myDrawBox(3, 91, 208, 91)

        pd.myDrawBox(50, 96, 86, 96)
        pd.myDrawBox(86, 96, 198, 96)

        pd.myDrawBox(3, 101, 208, 101)
        pd.myDrawBox(3, 235, 208, 235)

        pd.myDrawBox(3, 279, 208, 279)

        '세로줄-----
        pd.myDrawBox(12, 55, 12, 73)
        pd.myDrawBox(43, 47, 43, 91)
        pd.myDrawBox(83, 47, 83, 91)

        pd.myDrawBox(107, 55, 107, 91)
        pd.myDrawBox(130, 47, 130, 91)
        pd.myDrawBox(163, 55, 163, 91)  '묶음번호와 심사차수 사이.
        pd.myDrawBox(171, 55, 171, 91)  '심사차수 옆에 하나더 

        '외곽선
        pd.myDrawBox(10, 91, 10, 235)
        pd.myDrawBox(22, 91, 22, 235)

        pd.myDrawBox(40, 91, 40, 235)
        pd.myDrawBox(50, 91, 50, 235)

        pd.myDrawBox(68, 96, 68, 235)

        pd.myDrawBox(86, 91, 86, 235)
        pd.myDrawBox(93, 96, 93, 235)
        pd.myDrawBox(101, 96, 101, 235)
        pd.myDrawBox(198, 91, 198, 235)


        ' The font stays set on pd until the next Font call, so each block of text below depends
        ' on the most recent call before it.
        pd.Font("돋움", 9, FontStyle.Bold, GraphicsUnit.Point, 1, False)


        ' The page counter reads the same PrtR fields that decide HasMorePages at the end of this
        ' method.
        pd.myCelText_ForVB("페이지 : " & PrtR.nowPage & " / " & PrtR.MaxPage, 5, 10, 160, 208, "R", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("문 서 번 호", 47, 55, 3, 43, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.txtNum, 47, 55, 44, 88, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("진 료 분 야", 47, 55, 88, 130, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellJinPart, 47, 55, 131, 205, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("요양", 55, 64, 3, 12, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("기관", 64, 73, 3, 12, "C", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("명 칭", 55, 64, 12, 43, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellMyung, 55, 64, 44, 88, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("기 호", 64, 73, 12, 43, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellKiho, 64, 73, 44, 88, "L", 0, 0, Nothing, -1, False, 0.45F)


        pd.myCelText_ForVB("요양 급여", 61, 69, 83, 107, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("비용 심사", 69, 77, 83, 107, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("결과 통보서", 77, 85, 83, 107, "C", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("접 수 번 호", 55, 64, 107, 130, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellJupNum, 55, 64, 131, 163, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("묶 음 번 호", 64, 73, 107, 130, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellMcNum, 64, 73, 131, 163, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("심 사 차 수", 73, 82, 107, 130, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellSChasu, 73, 82, 131, 163, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("통 보 일 자", 82, 91, 107, 130, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellTYmd, 82, 91, 131, 163, "L", 0, 0, Nothing, -1, False, 0.45F)

        ' These totals sit right-aligned beside the two-line labels drawn further down in the
        ' 73–91 band.
        pd.myCelText_ForVB(PrtR.sCellGunsuTotal, 73, 82, 44, 82, "R", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellBiyongTotal, 82, 91, 44, 82, "R", 0, 0, Nothing, -1, False, 0.45F)


        '-------------------------------------
        pd.Font("돋움", 20, FontStyle.Bold, GraphicsUnit.Point, 1, False)

        ' The title is drawn at 20 point. The next call drops back to 9 point before any smaller
        ' text is drawn.
        pd.myCelText_ForVB("재 심 사 조 정 청 구 서", 31, 37, 60, 141, "C", 0, 0, Nothing, -1, False, 0.45F)

        pd.Font("돋움", 9, FontStyle.Bold, GraphicsUnit.Point, 1, False)
        pd.myCelText_ForVB("처리기간 : 30일", 11, 16, 160, 208, "R", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("재심사조정", 73, 78, 3, 43, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("청구건수총계", 77, 82, 3, 43, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("재심사조정", 82, 87, 3, 43, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("청구비용총계", 86, 91, 3, 43, "C", 0, 0, Nothing, -1, False, 0.45F)  '청구총금액


        '분류
        pd.myDrawBox(163, 64, 208, 64)
        pd.myCelText_ForVB("분", 56, 59, 163, 170, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("류", 60, 63, 163, 170, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("□ 1. 단순심사", 56, 59, 175, 208, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("□ 2. 의학적심사", 60, 63, 175, 208, "L", 0, 0, Nothing, -1, False, 0.45F)

        ' Only "1" or "2" draws a tick over the matching box. Any other value leaves both boxes
        ' empty.
        If PrtR.sCellBunryu = "1" Then
            pd.myCelText_ForVB("√", 56, 59, 175, 177, "L", 0, 0, Nothing, -1, False, 0.45F)
        ElseIf PrtR.sCellBunryu = "2" Then
            pd.myCelText_ForVB("√", 60, 63, 175, 177, "L", 0, 0, Nothing, -1, False, 0.45F)
        End If

        pd.myCelText_ForVB("첨", 69, 73, 163, 171, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("부", 73, 77, 163, 171, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("서", 77, 81, 163, 171, "C", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("류", 81, 85, 163, 171, "C", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("1.심사결과통보서", 68, 72, 175, 198, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("2.진료기록부", 72, 76, 175, 198, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("3.X-ray Film", 76, 80, 175, 198, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("4.검사결과지", 80, 84, 175, 198, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("5.기타", 84, 88, 175, 198, "L", 0, 0, Nothing, -1, False, 0.45F)


        ' These header cells match the vertical rules drawn from y 91 to 235 above. Each label
        ' pair fills the two 5-unit halves of the 91–101 band.
        pd.myCelText_ForVB("순", 91, 96, 3, 10, "C", 0, 0, Nothing, 0, False, 0.45F)
        pd.myCelText_ForVB("번", 96, 101, 3, 10, "C", 0, 0, Nothing, 0, False, 0.45F)

        pd.myCelText_ForVB("명세서", 91, 96, 10, 22, "C", 0, 0, Nothing, 0, False, 0.45F)
        pd.myCelText_ForVB("일련번호", 96, 101, 10, 22, "C", 0, 0, Nothing, 0, False, 0.45F)

        pd.myCelText_ForVB("수진자명", 91, 101, 22, 40, "C", 0, 0, Nothing, 0, False, 0.45F)

        pd.myCelText_ForVB("진료구분", 91, 96, 40, 50, "C", 0, 0, Nothing, 0, False, 0.45F)
        pd.myCelText_ForVB("(입원외래)", 96, 101, 40, 50, "C", 0, 0, Nothing, 0, False, 0.45F)


        pd.myCelText_ForVB("재심사조정청구금액", 91, 96, 50, 86, "C", 0, 0, Nothing, 0, False, 0.45F)

        pd.myCelText_ForVB("I 항", 96, 101, 50, 68, "C", 0, 0, Nothing, 0, False, 0.45F)
        pd.myCelText_ForVB("II 항", 96, 101, 68, 86, "C", 0, 0, Nothing, 0, False, 0.45F)

        pd.myCelText_ForVB("재심사조정청구 사유 및 내역 (상세히 기술)", 91, 96, 99, 193, "C", 0, 0, Nothing, 0, False, 0.45F)

        pd.myCelText_ForVB("줄번호", 96, 101, 86, 93, "C", 0, 0, Nothing, 0, False, 0.45F)
        pd.myCelText_ForVB("조정사유", 96, 101, 93, 101, "C", 0, 0, Nothing, 0, False, 0.45F)
        pd.myCelText_ForVB("항목명 및 사유", 96, 101, 101, 198, "C", 0, 0, Nothing, 0, False, 0.45F)

        pd.myCelText_ForVB("첨부", 91, 96, 198, 208, "C", 0, 0, Nothing, 0, False, 0.45F)
        pd.myCelText_ForVB("서류", 96, 101, 198, 208, "C", 0, 0, Nothing, 0, False, 0.45F)

        ' Treats sCellYY as an eight-character year-month-day value. Characters 1–4, 5–6 and 7–8
        ' go into separate right-aligned slots with dots between them.
        pd.myCelText_ForVB(Strings.Left(PrtR.sCellYY, 4), 247, 252, 48, 56, "R", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(".", 247, 252, 56, 60, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(Mid(PrtR.sCellYY, 5, 2), 247, 252, 62, 66, "R", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(".", 247, 252, 66, 70, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(Mid(PrtR.sCellYY, 7, 2), 247, 252, 72, 76, "R", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(".", 247, 252, 76, 80, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("신 청 인 :", 252, 257, 32, 45, "R", 0, 0, Nothing, -1, False, 0.45F)
        ' Switches to 8 point only for the signature hint, then back to 9 point so the applicant's
        ' name keeps the normal size.
        pd.Font("돋움", 8, FontStyle.Bold, GraphicsUnit.Point, 1, False)
        pd.myCelText_ForVB("(서명 또는 인)", 252, 257, 90, 120, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.Font("돋움", 9, FontStyle.Bold, GraphicsUnit.Point, 1, False)
        pd.myCelText_ForVB(PrtR.sCellSinchungin, 252, 257, 48, 90, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("전화번호 :", 257, 262, 32, 45, "R", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellTel, 257, 262, 48, 120, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.myCelText_ForVB("주    소 :", 262, 267, 32, 45, "R", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB(PrtR.sCellAddress, 262, 267, 47, 180, "L", 0, 0, Nothing, -1, False, 0.45F)

        pd.Font("돋움", 10, FontStyle.Bold, GraphicsUnit.Point, 1, False)
        pd.myCelText_ForVB("위와 같이 심사평가원의 처분에 대하여 재심사조정을 청구합니다.", 236, 240, 4, 200, "L", 0, 0, Nothing, -1, False, 0.45F)


        pd.Font("돋움", 14, FontStyle.Bold, GraphicsUnit.Point, 1, False)
        pd.myCelText_ForVB("건강보험심사평가원장 귀하", 269, 279, 4, 150, "L", 0, 0, Nothing, -1, False, 0.45F)

        ' The footnotes use Regular weight. That is the font still set when the row loop begins,
        ' which is why the loop sets bold again.
        pd.Font("돋움", 9, FontStyle.Regular, GraphicsUnit.Point, 1, False)
        pd.myCelText_ForVB("(주) 첨부서류란은 수진자별로 상단의 첨부서류의 해당번호를 기재하며, 기타는 해당자료의 명칭을 기재바랍니다.",
                       280, 284, 4, 208, "L", 0, 0, Nothing, -1, False, 0.45F)
        pd.myCelText_ForVB("     아울러, 수진자의 개인정보보호를 위해 주민번호는 생년월일과 성별구분 한자리만 기재하여 주시기 바랍니다.",
                       284, 288, 4, 208, "L", 0, 0, Nothing, -1, False, 0.45F)

        '표시 줄많큼.
        Dim nStart As Integer = 102
        Dim ip As Integer
        Dim i As Integer

        ' nStart is the top of the current detail row. Rows are 4 units tall from 102, so 33 rows
        ' end at 102 + 33 × 4 = 234, just above the rule at 235.
        For i = 1 To 33
            ' Maps this page's row slot to a 1-based index in opsR. For example, on page 2, i = 1
            ' gives 34 and i = 33 gives 66.
            ip = (PrtR.nowPage - 1) * 33 + i

            ' Stops at the last element, so a short final page leaves the rest of the grid blank.
            ' Element 0 is never printed.
            If ip > UBound(PrtR.opsR) Then Exit For

            ' Set on every row because the font active when the loop starts is 9 point Regular.
            pd.Font("돋움", 9, FontStyle.Bold, GraphicsUnit.Point, 1, False)

            ' Draws a separator above a row that starts a new group. The first row on a page is
            ' skipped because the header rule at 101 already bounds it.
            If PrtR.opsR(ip).beginLine = True AndAlso nStart > 102 Then
                pd.myDrawBox(3, nStart, 208, nStart)
            End If

            ' The sequence number appears only when it is positive, so continuation lines of the
            ' same entry leave that cell blank.
            If PrtR.opsR(ip).sCellDup > 0 Then
                pd.myCelText_ForVB(PrtR.opsR(ip).sCellDup, nStart, nStart + 4, 3, 10, "C", 0, 0, Nothing, 0, False, 0.45F)
            End If
            pd.myCelText_ForVB(PrtR.opsR(ip).sCellMilyun, nStart, nStart + 4, 10, 22, "C", 0, 0, Nothing, 0, False, 0.45F)
            pd.myCelText_ForVB(PrtR.opsR(ip).sCellSuname, nStart, nStart + 4, 22, 40, "L", 0, 0, Nothing, 0, False, 0.45F)
            pd.myCelText_ForVB(PrtR.opsR(ip).sCellWeibgu, nStart, nStart + 4, 40, 50, "C", 0, 0, Nothing, 0, False, 0.45F)
            ' "#,###" adds thousands separators, so 1234567 prints as "1,234,567", and a zero
            ' amount prints as an empty cell.
            pd.myCelText_ForVB(Format(PrtR.opsR(ip).sCellKumak1, "#,###"), nStart, nStart + 4, 50, 68, "R", 0, 0, Nothing, 0, False, 0.45F)
            pd.myCelText_ForVB(Format(PrtR.opsR(ip).sCellKumak2, "#,###"), nStart, nStart + 4, 68, 86, "R", 0, 0, Nothing, 0, False, 0.45F)
            pd.myCelText_ForVB(PrtR.opsR(ip).sCellJulNum, nStart, nStart + 4, 86, 93, "C", 0, 0, Nothing, 0, False, 0.45F)

            pd.myCelText_ForVB(PrtR.opsR(ip).sCellSayuCode, nStart, nStart + 4, 93, 101, "C", 0, 0, Nothing, 0, False, 0.45F)
            pd.myCelText_ForVB(PrtR.opsR(ip).sCellSayu, nStart, nStart + 4, 101, 198, "L", 0, 0, Nothing, 0, False, 0.45F)
            pd.myCelText_ForVB(PrtR.opsR(ip).sCellChumbu, nStart, nStart + 4, 198, 208, "C", 0, 0, Nothing, 0, False, 0.45F)

            nStart += 4  '줄긋는거.
        Next

        pd = Nothing
        ' Moves to the next page for the following PrintPage call. With MaxPage 2, the first page
        ' leaves nowPage at 2 and more pages follow. The second leaves it at 3 and printing stops.
        PrtR.nowPage += 1
        If PrtR.nowPage > PrtR.MaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Copies the default printer's name, orientation and print range from a fresh PrintDialog into
    ''' a local PrintInfo.
    ''' </summary>
    Private Sub PdalogSetting()
        Dim m_Prt As PrintInfo = New PrintInfo
        Dim pD As New PrintDialog
        With m_Prt
            .Printer = pD.PrinterSettings.PrinterName
            If pD.PrinterSettings.DefaultPageSettings.Landscape = False Then
                .Orientation = PrintOrientation.Portrait '인쇄하는 방향
            Else
                .Orientation = PrintOrientation.Landscape '인쇄하는 방향
            End If
            .PageOrder = pD.PrinterSettings.PrintRange '인쇄페이지 전체 or 현재페이지
        End With
    End Sub
   
    ''' <summary>
    ''' Dialog = True shows a printer dialog whose choice replaces PrintSetting. Otherwise the user
    ''' confirms through a message box and the stored PrintSetting is used.
    ''' </summary>
    Private Sub Print(Optional Dialog As Boolean = False)
        ' A new record on every call keeps paging state and row data from an earlier print from
        ' carrying over.
        PrtR = New ObjectionPrtRecord
        ' With Dialog True the confirmation is skipped because the print
        ' dialog asks instead.
        If Dialog = False AndAlso CInt(modCommon.Msg("출력하시겠습니까?",
                    MessageBoxButtons.OKCancel, 1, "")) = DialogResult.Cancel Then Exit Sub

        ' Nothing prints unless RequestSave returns True.
        If RequestSave = False Then
            GoTo ExitSub
        End If

        ' Trim lets a padded table code still select the reconsideration-form path. That path does
        ' its own checks, progress bar and printing.
        If Trim(sTbl) = "resimsa" Then
            PrintResimsa(Dialog)
            GoTo ExitSub
        End If

        With Spr.Sheets(nSheet)
            ' The row two below the turn-number header is the first detail row. An empty first
            ' cell there is treated as "no items to print".
            If IsNothing(.Cells(sCellTurnNum.Row.Index + 2, sCellTurnNum.Column.Index).Value) Then
                modCommon.Msg("순번을 입력하지 않았거나, 출력할 이의신청 사유 및 내역이 없습니다.", MessageBoxButtons.OK, 1, "")
                GoTo ExitSub
            End If

            ' Only the progress message differs between the two table codes. Both reach the same
            ' printing code.
            If sTbl = "op" Then
                modCommon.BarShow(Me, "이의신청서 출력이 진행 중입니다.")
            Else
                modCommon.BarShow(Me, "재심사조정청구서 출력이 진행 중입니다.")
            End If

            '출력해야할 데이터 가져오기
            PrtR.sCellBiyongTotal = .Cells(sCellBiyongTotal.Row.Index, sCellBiyongTotal.Column.Index).Value 'sCellBiyongTotal
            PrtR.sCellGunsuTotal = .Cells(sCellGunsuTotal.Row.Index, sCellGunsuTotal.Column.Index).Value 'sCellGunsuTotal
            PrtR.sCellSinchungin = .Cells(sCellSinchungin.Row.Index, sCellSinchungin.Column.Index).Value 'sCellSinchungin
            PrtR.sCellTel = .Cells(sCellTel.Row.Index, sCellTel.Column.Index).Value  'sCellTel
            PrtR.sCellAddress = .Cells(sCellAddress.Row.Index, sCellAddress.Column.Index).Value 'sCellAddress


            PrtR.sCellYY = .Cells(sCellYY.Row.Index2, sCellYY.Column.Index).Value
            PrtR.sCellMM = .Cells(sCellMM.Row.Index2, sCellMM.Column.Index).Value
            PrtR.sCellDD = .Cells(sCellDD.Row.Index2, sCellDD.Column.Index).Value

            '출력할 셀포함형 데이터셋 만들기
            PrtR.SayuCnt = UBound(PrtR.opsR)
            ' Rounds up to whole pages of 33 rows. For example, 70 gives 70 \ 33 = 2 plus 1 for
            ' the remainder of 4, so 3 pages. Exactly 66 gives 2.
            PrtR.MaxPage = PrtR.SayuCnt \ 33
            If PrtR.SayuCnt Mod 33 > 0 Then PrtR.MaxPage += 1

            ' These fields are reset before each print run, so a new document starts at page 1.
            PrtR.NextIndex = 1
            PrtR.RemainLine = 0
            PrtR.NextLine = 0
            PrtR.NextArray = 0
            PrtR.LineEnd = True
            PrtR.nowPage = 1

            Dim pd As New Printing.PrintDocument  '미리보기
            Dim pPreview As New PrintPreviewDialog  ' 프린터 대화상자
            Dim pDialog As New PrintDialog


            ' On Cancel the progress bar is removed here, because the jump to ExitSub skips the
            ' Finally block below.
            If Dialog = True Then
                pDialog.UseEXDialog = True
                Select Case pDialog.ShowDialog
                    Case DialogResult.OK
                        PrintSetting = pDialog.PrinterSettings
                    Case DialogResult.Cancel
                        modCommon.BarDispose()
                        GoTo ExitSub
                    Case Else
                End Select
            End If

            ' The handler has to be attached before Print, since Print raises PrintPage
            ' synchronously until HasMorePages is False.
            AddHandler pd.PrintPage, AddressOf ObjectionPrint

            pd.PrinterSettings = PrintSetting
            Try
                ' DataRowClear and Kibonset run only if Print returns normally. If it throws, only
                ' the Finally block runs and the sheet keeps its data.
                pd.Print()

                DataRowClear()
                Kibonset()
            Finally
                modCommon.BarDispose()
            End Try
        End With
ExitSub:
    End Sub
    ''' <summary>
    ''' Follows the same sequence as the second half of Print, but attaches ObjectionPrintResimsa.
    ''' No header cells are copied into PrtR here, so the page handler prints what PrtR already
    ''' holds.
    ''' </summary>
    Private Sub PrintResimsa(Optional Dialog As Boolean = False)
        With Spr.Sheets(nSheet)
            ' Exits before the progress bar is shown, so there is nothing to dispose on this path.
            If IsNothing(.Cells(sCellTurnNum.Row.Index + 2, sCellTurnNum.Column.Index).Value) Then
                modCommon.Msg("순번을 입력하지 않았거나, 출력할 이의신청 사유 및 내역이 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            modCommon.BarShow(Me, "재심사조정청구서 출력이 진행 중입니다.")

            '출력할 셀포함형 데이터셋 만들기
            PrtR.SayuCnt = UBound(PrtR.opsR)
            ' Uses the same 33-rows-per-page rounding as Print. The constant must match the loop
            ' size in ObjectionPrintResimsa, or rows would be skipped or repeated.
            PrtR.MaxPage = PrtR.SayuCnt \ 33
            If PrtR.SayuCnt Mod 33 > 0 Then PrtR.MaxPage += 1

            PrtR.NextIndex = 1
            PrtR.RemainLine = 0
            PrtR.NextLine = 0
            PrtR.NextArray = 0
            PrtR.LineEnd = True
            PrtR.nowPage = 1

            Dim pd As New Printing.PrintDocument  '미리보기
            Dim pPreview As New PrintPreviewDialog  ' 프린터 대화상자
            Dim pDialog As New PrintDialog

            If Dialog = True Then
                pDialog.UseEXDialog = True
                Select Case pDialog.ShowDialog
                    Case DialogResult.OK
                        PrintSetting = pDialog.PrinterSettings
                    Case DialogResult.Cancel
                        modCommon.BarDispose()
                        Exit Sub
                    Case Else
                End Select
            End If

            ' Unlike Print, an exception from Print here simply propagates after the Finally block
            ' closes the progress bar.
            AddHandler pd.PrintPage, AddressOf ObjectionPrintResimsa
            pd.PrinterSettings = PrintSetting
            Try
                pd.Print()

                DataRowClear()
                Kibonset()
            Finally
                modCommon.BarDispose()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Deletes the active row only inside the editable band, strictly between the turn-number row
    ''' and the Kijun row.
    ''' </summary>
    Private Sub 줄삭제ToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 줄삭제ToolStripMenuItem.Click
        With Spr.Sheets(nSheet)
            If .ActiveRowIndex > sCellTurnNum.Row.Index And .ActiveRowIndex < sCellKijun.Row.Index Then
                .RemoveRows(.ActiveRowIndex, 1)
                ' Adds one row back after the removal, so the band keeps the same number of rows
                ' and sCellKijun stays in place.
                RowAdd(1)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Empties the values of the first 23 columns on every detail row and resets each row's height
    ''' to 20. No rows are removed, so the band's size is unchanged.
    ''' </summary>
    Private Sub 모두삭제ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 모두삭제ToolStripMenuItem.Click
        With Spr.Sheets(nSheet)
            For ii As Integer = sCellTurnNum.Row.Index + 2 To sCellKijun.Row.Index - 1
                .ClearRange(ii, 0, 1, 23, True)
                .Rows(ii).Height = 20
            Next
        End With
    End Sub

    ''' <summary>
    ''' On Ctrl+V, counts how many extra lines the clipboard text will need and adds that many rows
    ''' before the grid handles the paste.
    ''' </summary>
    Private Sub Spr_KeyDown(sender As Object, e As KeyEventArgs) Handles Spr.KeyDown
        If e.Control And e.KeyCode = Keys.V Then
            Dim sTxt As String = Clipboard.GetText
            Dim doubleQ As Integer = 0
            Dim ReturnQ As Integer = 0
            ' Each double quote flips the parity of doubleQ. An odd count means the scan is inside
            ' a quoted cell, where line breaks belong to the cell text.
            For Each kk As String In sTxt
                If kk = Chr(&H22) Then
                    doubleQ += 1
                End If
                ' Counts a carriage return only outside quotes. For example, a"x CR LF y" CR LF b
                ' has its first CR inside quotes, so only one row is added.
                If doubleQ Mod 2 <> 1 Then
                    If kk = Chr(&HD) Then
                        ReturnQ += 1   '13이다
                    End If
                End If

            Next
            RowAdd(ReturnQ)
        End If
    End Sub
End Class
