' Lays out and prints a paper claim form for this window, either an objection (이의신청서) or a
' re-review request (재심사조정청구서) depending on sTbl. printRecordSetting expands one row of the
' per-column arrays in a print record into one or more print lines in its opsR array, splitting
' long reason text into several lines. GetTag reads the tagged header cells of sheet nSheet in Spr
' into form fields. ObjectionPrint is a PrintPage handler that draws the fixed form and then
' prints 33 lines of PrtR.opsR per page. PrtR.opsR must be filled and PrtR.nowPage and MaxPage set
' before printing starts, because each page reads and advances nowPage.
Partial Public Class frmObjectionSinchung
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Copies entry Inx of each column array into a new line record and appends it to oPrtR.opsR;
    ''' oPrtR is ByRef so the grown array goes back to the caller.
    ''' </summary>
    Private Sub printRecordSetting(ByRef oPrtR As ObjectionPrtRecord, Inx As Integer)
        Dim i As Integer
        Dim u As Integer
        Dim sayuArray() As String
        Dim subRec As New objectionPrtSubRecord
        subRec.Initialize()
        subRec.sCellDup = oPrtR.sCellDup(Inx)
        subRec.sCellMilyun = oPrtR.sCellMilyun(Inx)
        subRec.sCellSuname = oPrtR.sCellSuname(Inx)
        subRec.sCellWeibgu = oPrtR.sCellWeibgu(Inx)
        subRec.sCellKumak1 = oPrtR.sCellKumak1(Inx)
        subRec.sCellKumak2 = oPrtR.sCellKumak2(Inx)
        subRec.sCellJulNum = oPrtR.sCellJulNum(Inx)
        ' Only the resimsa path sizes sCellSayuCode past slot 0.
        If Inx <= UBound(oPrtR.sCellSayuCode) Then subRec.sCellSayuCode = oPrtR.sCellSayuCode(Inx)
        subRec.sCellSayu = oPrtR.sCellSayu(Inx)
        subRec.sCellGyobu = oPrtR.sCellGyobu(Inx)
        subRec.sCellChumbu = oPrtR.sCellChumbu(Inx)

        ' Marks the first printed line of a record; ObjectionPrint draws a separator rule above
        ' lines that carry this flag.
        subRec.beginLine = True


        ' New lines go in at UBound + 1, so opsR must already be dimensioned. Because
        ' ObjectionPrint starts reading at index 1, an opsR holding only slot 0 gets its first
        ' real line at index 1.
        u = UBound(oPrtR.opsR)
        ' A blank reason gives exactly one line, with no width splitting.
        If Trim(subRec.sCellSayu) = "" Then
            u = u + 1
            ReDim Preserve oPrtR.opsR(u)
            oPrtR.opsR(u) = subRec
            Exit Sub
        End If


        ' Each piece returned by textWidthSliceToArray becomes its own line. For example, three
        ' pieces grow opsR by three. Only the first line carries the other columns and the
        ' beginLine flag set above.
        sayuArray = textWidthSliceToArray(subRec.sCellSayu)
        For i = 0 To UBound(sayuArray)

            ' Continuation lines are reset, so they hold only what Initialize sets plus their
            ' slice of the reason text.
            If i > 0 Then
                subRec.Initialize()
            End If
            subRec.sCellSayu = sayuArray(i)
            u = u + 1
            ReDim Preserve oPrtR.opsR(u)
            oPrtR.opsR(u) = subRec

        Next


    End Sub




    ''' <summary>
    ''' Finds each header cell by its Korean tag with GetCellFromTag and keeps the result in form
    ''' fields. Other code must call this before those fields are read.
    ''' </summary>
    Private Sub GetTag()
        With Spr.Sheets(nSheet)
            sCellSaup = .GetCellFromTag(Nothing, "사업자")
            txtNum = .GetCellFromTag(Nothing, "문서번호")

            sCellMyung = .GetCellFromTag(Nothing, "명칭")
            sCellKiho = .GetCellFromTag(Nothing, "기호")

            sCellSinchungin = .GetCellFromTag(Nothing, "신청인")
            sCellTel = .GetCellFromTag(Nothing, "전화번호")
            sCellAddress = .GetCellFromTag(Nothing, "주소")

            sCellYY = .GetCellFromTag(Nothing, "년")
            sCellMM = .GetCellFromTag(Nothing, "월")
            sCellDD = .GetCellFromTag(Nothing, "일")

            sCellJinPart = .GetCellFromTag(Nothing, "진료분야")
            sCellJupNum = .GetCellFromTag(Nothing, "접수번호")
            sCellMcNum = .GetCellFromTag(Nothing, "묶음번호")
            sCellSChasu = .GetCellFromTag(Nothing, "심사차수")
            sCellTYmd = .GetCellFromTag(Nothing, "통보일자")

            sCellDansunSimsa = .GetCellFromTag(Nothing, "단순심사")
            sCellMedicalSimsa = .GetCellFromTag(Nothing, "의학적심사")


            sCellGunsuTotal = .GetCellFromTag(Nothing, "이의신청건수총계")
            sCellBiyongTotal = .GetCellFromTag(Nothing, "이의신청비용총계")

            sCellTurnNum = .GetCellFromTag(Nothing, "순번")

            sCellKijun = .GetCellFromTag(Nothing, "기준")

        End With
    End Sub

    ''' <summary>
    ''' Prints page PrtR.nowPage on each call, then advances the page counter and tells the print
    ''' system whether another call is needed.
    ''' </summary>
    Private Sub ObjectionPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim PrtDr As New cspDrawPrint.clsDrawPrint
        Dim i As Integer
        Dim j As Integer
        Dim itemY As Integer


        ' Sets up a 210 by 297 drawing grid, the A4 proportions, which all of the coordinates
        ' below use.
        PrtDr.Set_Position(e, 210, 297, 0, 0)

        ' The first call frames the whole form from y 22 to 294. Calls with equal y values draw
        ' the horizontal rules that split the header, the detail area (101 to 235) and the footer.
        PrtDr.myDrawBox(3, 22, 208, 294)
        PrtDr.myDrawBox(3, 47, 208, 47)
        PrtDr.myDrawBox(3, 55, 208, 55)
        PrtDr.myDrawBox(12, 64, 83, 64)
        PrtDr.myDrawBox(107, 64, 163, 64)
        PrtDr.myDrawBox(3, 73, 83, 73)
        PrtDr.myDrawBox(107, 73, 163, 73)
        PrtDr.myDrawBox(3, 82, 83, 82)
        PrtDr.myDrawBox(107, 82, 163, 82)
        PrtDr.myDrawBox(3, 91, 208, 91)
        PrtDr.myDrawBox(57, 96, 99, 96)
        PrtDr.myDrawBox(3, 101, 208, 101)
        PrtDr.myDrawBox(3, 235, 208, 235)
        PrtDr.myDrawBox(3, 279, 208, 279)

        '상단 세로선
        PrtDr.myDrawBox(12, 55, 12, 73)
        PrtDr.myDrawBox(43, 47, 43, 91)

        PrtDr.myDrawBox(83, 47, 83, 91)
        PrtDr.myDrawBox(107, 55, 107, 91)

        PrtDr.myDrawBox(130, 47, 130, 91)
        PrtDr.myDrawBox(163, 55, 163, 91)
        PrtDr.myDrawBox(171, 55, 171, 91)

        '영역1 세로선 및 하단의 영역2 경계선  
        PrtDr.myDrawBox(12, 91, 12, 235)
        PrtDr.myDrawBox(27, 91, 27, 235)
        PrtDr.myDrawBox(42, 91, 42, 235)
        PrtDr.myDrawBox(57, 91, 57, 235)
        PrtDr.myDrawBox(78, 96, 78, 235)
        PrtDr.myDrawBox(99, 91, 99, 235)
        PrtDr.myDrawBox(193, 91, 193, 235)


        PrtDr.Font("돋움", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)

        ' Text calls take top, bottom, left and right, then an alignment of L, C or R. For
        ' example, the document-number label below fills y 47 to 55 and x 3 to 43, matching the
        ' rules at y 47 and 55 and the vertical line at x 43.
        PrtDr.myCelText_ForVB("페이지 : " & PrtR.nowPage & " / " & PrtR.MaxPage, 5, 10, 160, 208, "R")

        PrtDr.myCelText_ForVB("문 서 번 호", 47, 55, 3, 43, "C")
        PrtDr.myCelText_ForVB(PrtR.txtNum, 47, 55, 44, 88, "L")

        PrtDr.myCelText_ForVB("진 료 분 야", 47, 55, 88, 130, "C")
        PrtDr.myCelText_ForVB(PrtR.sCellJinPart, 47, 55, 131, 205, "L")

        PrtDr.myCelText_ForVB("요양", 55, 64, 3, 12, "C")
        PrtDr.myCelText_ForVB("기관", 64, 73, 3, 12, "C")

        PrtDr.myCelText_ForVB("명 칭", 55, 64, 12, 43, "C")
        PrtDr.myCelText_ForVB(PrtR.sCellMyung, 55, 64, 44, 88, "L")

        PrtDr.myCelText_ForVB("기 호", 64, 73, 12, 43, "C")
        PrtDr.myCelText_ForVB(PrtR.sCellKiho, 64, 73, 44, 88, "L")

        PrtDr.myCelText_ForVB("요양 급여", 61, 69, 83, 107, "C")
        PrtDr.myCelText_ForVB("비용 심사", 69, 77, 83, 107, "C")
        PrtDr.myCelText_ForVB("결과 통보서", 77, 85, 83, 107, "C")

        PrtDr.myCelText_ForVB("접 수 번 호", 55, 64, 107, 130, "C")
        PrtDr.myCelText_ForVB(PrtR.sCellJupNum, 55, 64, 131, 163, "L")

        PrtDr.myCelText_ForVB("묶 음 번 호", 64, 73, 107, 130, "C")
        PrtDr.myCelText_ForVB(PrtR.sCellMcNum, 64, 73, 131, 163, "L")

        PrtDr.myCelText_ForVB("심 사 차 수", 73, 82, 107, 130, "C")
        PrtDr.myCelText_ForVB(PrtR.sCellSChasu, 73, 82, 131, 163, "L")

        PrtDr.myCelText_ForVB("통 보 일 자", 82, 91, 107, 130, "C")
        PrtDr.myCelText_ForVB(PrtR.sCellTYmd, 82, 91, 131, 163, "L")


        PrtDr.myCelText_ForVB(PrtR.sCellGunsuTotal, 73, 82, 44, 82, "R")
        PrtDr.myCelText_ForVB(PrtR.sCellBiyongTotal, 82, 91, 44, 82, "R")

        PrtDr.myCelText_ForVB("순", 91, 96, 3, 12, "C")
        PrtDr.myCelText_ForVB("번", 96, 101, 3, 12, "C")

        PrtDr.myCelText_ForVB("명세서", 91, 96, 12, 27, "C")
        PrtDr.myCelText_ForVB("일련번호", 96, 101, 12, 27, "C")

        PrtDr.myCelText_ForVB("수진자명", 91, 101, 27, 42, "C")

        PrtDr.myCelText_ForVB("진료구분", 91, 96, 42, 57, "C")
        PrtDr.myCelText_ForVB("외래/입원", 96, 101, 42, 57, "C")

        PrtDr.myCelText_ForVB("1항", 96, 101, 57, 78, "C")
        PrtDr.myCelText_ForVB("2항", 96, 101, 78, 99, "C")

        PrtDr.myCelText_ForVB("첨부서류", 91, 101, 193, 208, "C")

        PrtDr.myCelText_ForVB("발행일자 :", 247, 252, 32, 45, "R")
        PrtDr.myCelText_ForVB(PrtR.sCellYY, 247, 252, 48, 56, "R")
        PrtDr.myCelText_ForVB("년", 247, 252, 56, 60, "L")
        PrtDr.myCelText_ForVB(PrtR.sCellMM, 247, 252, 62, 66, "R")
        PrtDr.myCelText_ForVB("월", 247, 252, 66, 70, "L")
        PrtDr.myCelText_ForVB(PrtR.sCellDD, 247, 252, 72, 76, "R")
        PrtDr.myCelText_ForVB("일", 247, 252, 76, 80, "L")

        PrtDr.myCelText_ForVB("신 청 인 :", 252, 257, 32, 45, "R")
        PrtDr.myCelText_ForVB("(서명 또는 인)", 252, 257, 90, 120, "L")
        PrtDr.myCelText_ForVB(PrtR.sCellSinchungin, 252, 257, 48, 90, "L")


        PrtDr.myCelText_ForVB("전화번호 :", 257, 262, 32, 45, "R")
        PrtDr.myCelText_ForVB(PrtR.sCellTel, 257, 262, 48, 120, "L")

        PrtDr.myCelText_ForVB("주    소 :", 262, 267, 32, 45, "R")
        PrtDr.myCelText_ForVB(PrtR.sCellAddress, 262, 267, 47, 180, "L")

        ' sTbl "op" prints the objection form, with a 90-day period, a classification box and the
        ' objection wording. Any other value prints the re-review form, with a 30-day period and
        ' no classification box.
        If Me.sTbl = "op" Then
            PrtDr.Font("돋움", 20, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
            PrtDr.myCelText_ForVB("이  의  신  청  서", 31, 37, 60, 141, "C")

            PrtDr.Font("돋움", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
            PrtDr.myCelText_ForVB("처리기간 : 90일", 11, 16, 160, 208, "R")

            PrtDr.myCelText_ForVB("이의신청 건수총계", 73, 82, 3, 43, "C")
            PrtDr.myCelText_ForVB("이의신청 비용총계", 82, 91, 3, 43, "C")

            ' This rule at y 64 divides the right-hand block into the classification area above
            ' and the attachments area below. The other branch has no classification, so its
            ' attachment labels sit 5 units higher.
            PrtDr.myDrawBox(163, 64, 208, 64)
            PrtDr.myCelText_ForVB("분", 56, 59, 163, 170, "C")
            PrtDr.myCelText_ForVB("류", 60, 63, 163, 170, "C")

            PrtDr.myCelText_ForVB("□ 1. 단순심사", 56, 59, 172, 208, "L")
            PrtDr.myCelText_ForVB("□ 2. 의학적심사", 60, 63, 172, 208, "L")

            ' A tick is drawn only for "1" or "2". Any other value leaves both boxes empty.
            If PrtR.sCellBunryu = "1" Then
                PrtDr.myCelText_ForVB("√", 56, 59, 172, 173, "L")
            ElseIf PrtR.sCellBunryu = "2" Then
                PrtDr.myCelText_ForVB("√", 60, 63, 172, 173, "L")
            End If

            PrtDr.myCelText_ForVB("첨", 69, 73, 163, 171, "C")
            PrtDr.myCelText_ForVB("부", 73, 77, 163, 171, "C")
            PrtDr.myCelText_ForVB("서", 77, 81, 163, 171, "C")
            PrtDr.myCelText_ForVB("류", 81, 85, 163, 171, "C")

            PrtDr.myCelText_ForVB("1.심사결과통보서", 68, 72, 175, 198, "L")
            PrtDr.myCelText_ForVB("2.진료기록부", 72, 76, 175, 198, "L")
            PrtDr.myCelText_ForVB("3.X-ray Film", 76, 80, 175, 198, "L")
            PrtDr.myCelText_ForVB("4.검사결과지", 80, 84, 175, 198, "L")
            PrtDr.myCelText_ForVB("5.기타", 84, 88, 175, 198, "L")


            PrtDr.myCelText_ForVB("이의신청금액", 91, 96, 57, 99, "C")
            PrtDr.myCelText_ForVB("이의신청 사유 및 내역", 91, 101, 99, 193, "C")

            PrtDr.myCelText_ForVB("국민건강보험법 제76조 제2항 및 동법시행규칙 제 43조의 규정에 의하여 위와 같이", 236, 240, 4, 200, "L")

            PrtDr.myCelText_ForVB("심사평가원의 처분에 대하여 이의신청합니다.", 240, 244, 4, 200, "L")

            PrtDr.Font("돋움", 14, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
            PrtDr.myCelText_ForVB("건강보험심사평가원 이의신청위원회 귀하", 269, 279, 4, 150, "L")

            PrtDr.Font("돋움", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
            PrtDr.myCelText_ForVB("(주) ' 첨부서류란은 수진자별로 상단의 첨부서류의 해당번호를 기재하며, 기타는 해당자료의 명칭을 기재바랍니다.", 280, 284, 4, 208, "L")
            PrtDr.myCelText_ForVB("     ' 분류란의 단순심사는 1차 심사청구시 상병착오, 코드착오, 자료미제출 및 점검착오로 심사조정 된 것을 의미합니다.", 284, 288, 4, 208, "L")
            PrtDr.myCelText_ForVB("     ' 확인 명일련에 단순심사와 의학적 심사가 중복시는 의학적 심사에 기재하여 주시기 바랍니다.", 288, 292, 4, 208, "L")
        Else
            PrtDr.Font("돋움", 20, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
            PrtDr.myCelText_ForVB("재 심 사 조 정 청 구 서", 31, 37, 60, 141, "C")

            PrtDr.Font("돋움", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
            PrtDr.myCelText_ForVB("처리기간 : 30일", 11, 16, 160, 208, "R")

            PrtDr.myCelText_ForVB("재심사조정청구 건수총계", 73, 82, 3, 43, "C")
            PrtDr.myCelText_ForVB("재심사조정청구 비용총계", 82, 91, 3, 43, "C")

            PrtDr.myCelText_ForVB("첨", 64, 68, 163, 171, "C")
            PrtDr.myCelText_ForVB("부", 68, 72, 163, 171, "C")
            PrtDr.myCelText_ForVB("서", 72, 76, 163, 171, "C")
            PrtDr.myCelText_ForVB("류", 76, 80, 163, 171, "C")

            PrtDr.myCelText_ForVB("1.심사결과통보서", 63, 67, 175, 198, "L")
            PrtDr.myCelText_ForVB("2.진료기록부", 67, 71, 175, 198, "L")
            PrtDr.myCelText_ForVB("3.X-ray Film", 71, 75, 175, 198, "L")
            PrtDr.myCelText_ForVB("4.검사결과지", 75, 79, 175, 198, "L")

            PrtDr.myCelText_ForVB("5.기타", 79, 83, 175, 198, "L")

            PrtDr.myCelText_ForVB("재심사조정청구금액", 91, 96, 57, 99, "C")
            PrtDr.myCelText_ForVB("재심사조정청구 사유", 91, 101, 99, 193, "C")
            PrtDr.myCelText_ForVB("위와 같이 심사평가원의 처분에 대하여 재심사조정을 청구합니다.", 237, 242, 8, 200, "L")

            PrtDr.Font("돋움", 14, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
            PrtDr.myCelText_ForVB("건강보험심사평가원장 귀하", 269, 279, 4, 150, "L")

            PrtDr.Font("돋움", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)

            PrtDr.myCelText_ForVB("(주) ' 첨부서류란은 수진자별로 상단의 첨부서류의 해당번호를 기재하며, 기타는 해당자료의 명칭을 기재바랍니다.", 280, 284, 4, 205, "L")
        End If

        '상세내역 출력  33행
        itemY = 102
        ' Each page holds 33 lines. For example, page 2, row 1 gives j = (2 - 1) * 33 + 1 = 34, so
        ' index 0 of opsR is never printed.
        For i = 1 To 33
            j = ((PrtR.nowPage - 1) * 33) + i
            ' Stops early on the last page once the lines run out, leaving the rest of the detail
            ' area blank.
            If j > UBound(PrtR.opsR) Then Exit For
            PrtDr.Font("돋움", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
            ' Separates records but not the continuation lines of one record. The check on itemY
            ' skips the rule at the top of the page, where the header rule at y 101 already bounds
            ' the area.
            If PrtR.opsR(j).beginLine Then
                If itemY > 102 Then PrtDr.myDrawBox(3, itemY, 208, itemY)
            End If

            ' The sequence number is printed only when it is positive, so lines that hold zero
            ' there show that cell empty.
            If PrtR.opsR(j).sCellDup > 0 Then PrtDr.myCelText_ForVB(PrtR.opsR(j).sCellDup, itemY, itemY + 4, 3, 12, "C")
            PrtDr.myCelText_ForVB(PrtR.opsR(j).sCellMilyun, itemY, itemY + 4, 12, 27, "C")
            PrtDr.myCelText_ForVB(PrtR.opsR(j).sCellSuname, itemY, itemY + 4, 27, 42, "C")
            PrtDr.myCelText_ForVB(PrtR.opsR(j).sCellWeibgu, itemY, itemY + 4, 42, 57, "C")
            ' Amounts get thousands separators, so 1234567 prints as 1,234,567.
            PrtDr.myCelText_ForVB(Format(PrtR.opsR(j).sCellKumak1, "#,###"), itemY, itemY + 4, 57, 78, "R")
            PrtDr.myCelText_ForVB(Format(PrtR.opsR(j).sCellKumak2, "#,###"), itemY, itemY + 4, 78, 99, "R")

            PrtDr.myCelText_ForVB(PrtR.opsR(j).sCellSayu, itemY, itemY + 4, 99, 193, "L", 0, 0, Nothing, 0)
            PrtDr.myCelText_ForVB(PrtR.opsR(j).sCellChumbu, itemY, itemY + 4, 193, 208, "C")

            ' Lines are 4 units tall. Starting at 102, 33 lines end at 102 + 33 × 4 = 234, just
            ' above the rule at 235.
            itemY = itemY + 4
        Next i


        PrtDr = Nothing

        ' nowPage is shared state between calls. Once it passes MaxPage, HasMorePages is false and
        ' the job ends. If MaxPage exceeds the pages opsR needs, the extra pages print with the
        ' form only.
        PrtR.nowPage += 1
        If PrtR.nowPage > PrtR.MaxPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
    End Sub
End Class
