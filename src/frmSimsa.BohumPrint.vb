' Prints or exports to PDF the insurance-claim statement for the current chart, using FarPoint
' Spread sheets as print forms. The click handler confirms the action, resets the form-level
' pdfPage counter, and chooses a printer routine from deR.dbYuhyung. Afterwards it re-runs the
' list grid's double-click handler on the active row. BohumPrint loads a template sheet, fills its
' header through BoHumHeaderSet, and builds an ordered list of item codes. It then passes that
' list to DetailSet, ListPrint and PrintToPaper in that order. BoHumHeaderSet fills tagged cells
' from form labels and calls SkInsert for each diagnosis row in sprSk.
Option Strict Off
Option Explicit On

Imports braneTec.frmSimsa.DetailHang
Imports cspModComSpread.modComSpread
Imports cspModCommon.modCommon
Imports cspModCommon.clsCalcModule
Imports FarPoint.Win.Spread

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

#Region "명세서 출력부분"
    '명세서 출력...
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click, btnPDF.Click
        ' Both buttons share this handler, so the sender's Tag tells them apart: only the tag
        ' "PDF" selects PDF output, and any other tag prints to paper.
        Dim isPDF As Boolean = IIf(sender.tag = "PDF", True, False)
        Dim pdfFile As String = ""
        '명세서(보험)/명세서(보호)/약제비/선택진료 분리.....
        If lblChart.Text = "" Then Exit Sub
        If isPDF Then
            If Msg("PDF파일로 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
            ' A blank or whitespace-only path from the file dialog stops the export with a
            ' message, so no printer routine runs without a file name.
            pdfFile = pdfFileSelect("명세서출력")
            If Trim(pdfFile) = "" Then
                Msg("저장할 파일이름을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                Return
            End If
        Else
            If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
        End If
        ' Resetting pdfPage before dispatch keeps a value left by an earlier run out of this one.
        pdfPage = 0
        ' Only the codes 04, 05, 07 and 08 have a printer, and each receives the same PDF flag and
        ' file. Any other code prints nothing, but the grid refresh below still runs.
        Select Case deR.dbYuhyung
            Case "04"
                BohumPrint(deR.dbWeibgu, isPDF, pdfFile)
            Case "05"
                BohoPrint(deR.dbWeibgu, isPDF, pdfFile)
            Case "07"
                JaboPrint(deR.dbWeibgu, isPDF, pdfFile)
            Case "08"
                SanjaePrint(deR.dbWeibgu, isPDF, pdfFile)
        End Select
        ' A left double-click on column 0 of the active row is simulated, so the grid's own
        ' handler reloads that row. NewMoni decides whether sprMdsub or sprMyungdan is refreshed.
        If NewMoni Then
            Call sprMdsub_CellDoubleClick(sprMdsub, New FarPoint.Win.Spread.CellClickEventArgs(Nothing, sprMdsub.Sheets(0).ActiveRowIndex, 0, 0, 0, MouseButtons.Left, False, False))
        Else
            Call sprMyungdan_CellDoubleClick(sprMyungdan, New FarPoint.Win.Spread.CellClickEventArgs(Nothing, sprMyungdan.ActiveSheet.ActiveRowIndex, 0, 0, 0, MouseButtons.Left, False, False))
        End If
    End Sub

#Region "명세서(보험)출력"
    ''' <summary>
    ''' Builds the statement sheet for code 04. ItemCnt and the order of the code list together
    ''' decide how ListPrint spreads the items across pages.
    ''' </summary>
    Private Sub BohumPrint(ByVal Weibgu As String, Optional isPDF As Boolean = False, Optional pdfFile As String = "")
        Dim sp As New FpSpread
        Dim ItemCnt As Integer
        Dim sv As New SheetView
        Dim sList As New List(Of String)
        ' PrintFormLoad supplies the template sheet, and every later tag lookup depends on it. The
        ' sheet is added to a local FpSpread.
        sv = PrintFormLoad()
        sp.Sheets.Add(sv)
        '헤드출력...
        Call BoHumHeaderSet(sv)
        '2020년 9월 신설서식..... 상이양식....
        If deR.dbYh.ToUpper = "Y" Then
            sList = Hang1.ToList
            sList.AddRange(Hang1_2.ToList)
            sList.AddRange(Hang2.ToList)
            sList.AddRange(Hang3.ToList)
            sList.AddRange(Hang4.ToList)
            sList.AddRange(Hang5.ToList)
            sList.AddRange(Hang6.ToList)
            sList.AddRange(Hang7.ToList)
            sList.AddRange(Hang8.ToList)
            sList.AddRange(Hang9.ToList)
            sList.AddRange(Hang10.ToList)
            sList.AddRange(HangL.ToList)
            sList.AddRange(HangS.ToList)
            sList.AddRange(HangT.ToList)
            sList.AddRange(HangA.ToList)
            sList.AddRange(HangB.ToList)
            sList.AddRange(HangU.ToList)
            sList.AddRange(HangV.ToList)
            sList.AddRange(HangW.ToList)
            sList.AddRange(Kumak_04.ToList)
            ' The tail block depends on deR.dbWeibgu: "2" appends Kumak_04_2, and any other value
            ' appends Kumak_04_1.
            If deR.dbWeibgu = "2" Then
                sList.AddRange(Kumak_04_2.ToList)
            Else
                sList.AddRange(Kumak_04_1.ToList)
            End If
            ' The item count follows the Weibgu argument: "1" gives 75, and anything else gives
            ' 67. In the other layout the values are 61 and 57. The click handler passes
            ' deR.dbWeibgu, so the count matches the tail chosen above.
            ItemCnt = IIf(Weibgu = "1", 75, 67)
            Call DetailSet(sv, sList)
        Else
            '항목리스트 지정...
            sList = H_Hang1.ToList
            sList.AddRange(H_Hang1_2.ToList)
            sList.AddRange(H_Hang2.ToList)
            sList.AddRange(H_Hang3.ToList)
            sList.AddRange(H_Hang4.ToList)
            sList.AddRange(H_Hang5.ToList)
            sList.AddRange(HangA.ToList)
            sList.AddRange(HangB.ToList)
            sList.AddRange(HangU.ToList)
            sList.AddRange(HangV.ToList)
            sList.AddRange(HangW.ToList)
            sList.AddRange(Kumak_04.ToList)
            If deR.dbWeibgu = "2" Then
                sList.AddRange(Kumak_04_2.ToList)
            Else
                sList.AddRange(Kumak_04_1.ToList)
            End If
            '항목수 지정...
            ItemCnt = IIf(Weibgu = "1", 61, 57)
            '항목내용 셋업...
            Call DetailSet(sv, sList)
        End If
        '향목매칭을 하면 리스트로 변경된 항목코드를 리턴... (한페이지 수)
        Call ListPrint(sv, ItemCnt, 2, 3, 7, 16, 11, sList, isPDF, pdfFile)
        '출력...
        Call PrintToPaper(sv, "", isPDF, pdfFile)
    End Sub

    Private Sub BohumPrint_Draw(ByVal Weibgu As String)
        '기본,외래용도
    End Sub

    Private Sub BohumPrint_Header()
        '헤더부분....
    End Sub
#End Region

#Region "명세서(보호)출력"
    '명세서 (보호)양식
#End Region

#End Region

#Region "Header"
    ''' <summary>
    ''' Writes header values into cells found by tag. Each write is skipped when the template has no
    ''' cell with that tag, so one routine serves several layouts.
    ''' </summary>
    Private Sub BoHumHeaderSet(ByVal sv As SheetView)
        Dim Cell As Cell
        Dim isYear As Boolean
        Dim ilsu As String = ""
        With sv
            '서식인지?????
            If deR.dbWeibgu = "1" Then
                Cell = .GetCellFromTag(Nothing, "서식번호1") : If Cell Is Nothing = False Then Cell.Value = "G"
                Cell = .GetCellFromTag(Nothing, "서식번호2") : If Cell Is Nothing = False Then Cell.Value = "I"
                Cell = .GetCellFromTag(Nothing, "서식번호3") : If Cell Is Nothing = False Then Cell.Value = "0"
                '2020년 9월 개정...... 상이양식....
                If deR.dbYh.ToUpper = "Y" Then
                    Cell = .GetCellFromTag(Nothing, "서식번호4") : If Cell Is Nothing = False Then Cell.Value = "2"
                Else
                    Cell = .GetCellFromTag(Nothing, "서식번호4") : If Cell Is Nothing = False Then Cell.Value = "12"
                End If
            Else
                Cell = .GetCellFromTag(Nothing, "서식번호1") : If Cell Is Nothing = False Then Cell.Value = "G"
                Cell = .GetCellFromTag(Nothing, "서식번호2") : If Cell Is Nothing = False Then Cell.Value = "I"
                Cell = .GetCellFromTag(Nothing, "서식번호3") : If Cell Is Nothing = False Then Cell.Value = "0"
                '2020년 9월 개정...... 상이양식....
                If deR.dbYh.ToUpper = "Y" Then
                    Cell = .GetCellFromTag(Nothing, "서식번호4") : If Cell Is Nothing = False Then Cell.Value = "3"
                Else
                    Cell = .GetCellFromTag(Nothing, "서식번호4") : If Cell Is Nothing = False Then Cell.Value = "13"
                End If
            End If
            '서식부분 끝.....
            Cell = .GetCellFromTag(Nothing, "등록번호") : If Cell Is Nothing = False Then Cell.Value = lblChart.Text
            Cell = .GetCellFromTag(Nothing, "가입자성명") : If Cell Is Nothing = False Then Cell.Value = lblPibo.Text
            Cell = .GetCellFromTag(Nothing, "수진자성명") : If Cell Is Nothing = False Then Cell.Value = lblSuname.Text
            Cell = .GetCellFromTag(Nothing, "증번호") : If Cell Is Nothing = False Then Cell.Value = lblJungno.Text
            ' A 공상 value of "0" prints as blank.
            Cell = .GetCellFromTag(Nothing, "공상등구분") : If Cell Is Nothing = False Then Cell.Value = IIf(lblGongsang.Text = "0", "", lblGongsang.Text)
            ' A hyphen is inserted after the sixth character, so "12345678" becomes "123456-78".
            Cell = .GetCellFromTag(Nothing, "주민등록번호") : If Cell Is Nothing = False Then Cell.Value = Strings.Left(lblJumin.Text, 6) & "-" & Mid(lblJumin.Text, 7)
            Cell = .GetCellFromTag(Nothing, "기호") : If Cell Is Nothing = False Then Cell.Value = WKSREC(deR.dbSaup).Yoyangno
            Cell = .GetCellFromTag(Nothing, "명칭") : If Cell Is Nothing = False Then Cell.Value = WKSREC(deR.dbSaup).SangHo
            '상병부분

            With sprSk.Sheets(0)
                ' At most three diagnosis rows are copied. Five grid rows give rows 0 to 2, two
                ' rows give 0 and 1, and an empty grid runs the loop zero times.
                For i = 0 To If(.RowCount > 3, 2, .RowCount - 1)
                    ' Only row 0 passes Result=True, so SkInsert fills the result and start-date
                    ' cells once. The day count for the header is also read from row 0.
                    isYear = IIf(i = 0, True, False)
                    If i = 0 Then ilsu = .Cells(0, .Columns("기간").Index).Value
                    ' Grid row i goes to tag suffix i+1, so the tags are numbered from 1.
                    Call SkInsert("4", sv, i + 1, i, isYear)
                Next
            End With

            ' These writes run after the SkInsert loop. For Weibgu "1", 당월요양개시일 therefore ends up
            ' as mTxtSYmd.Text, replacing the date SkInsert wrote from the grid.
            If deR.dbWeibgu = "1" Then
                Cell = .GetCellFromTag(Nothing, "당월요양개시일") : If Cell Is Nothing = False Then Cell.Value = mTxtSYmd.Text
                Cell = .GetCellFromTag(Nothing, "최초입원개시일") : If Cell Is Nothing = False Then Cell.Value = mTxtFIbymd.Text
                Cell = .GetCellFromTag(Nothing, "당월요양급여일수") : If Cell Is Nothing = False Then Cell.Value = ilsu
                Cell = .GetCellFromTag(Nothing, "입원일수") : If Cell Is Nothing = False Then Cell.Value = Txtilsu1.Text
                Cell = .GetCellFromTag(Nothing, "점검번호") : If Cell Is Nothing = False Then Cell.Value = "입원기간: " & mTxtSYmd.Text & "~" & mTxtEymd.Text
            Else
                Cell = .GetCellFromTag(Nothing, "당월요양급여일수") : If Cell Is Nothing = False Then Cell.Value = Txtilsu.Text
                ' For any Weibgu other than "1", the days come from Txtilsu, not from the grid's
                ' 기간 column, and 점검번호 is blanked.
                Cell = .GetCellFromTag(Nothing, "내원일자") : If Cell Is Nothing = False Then Cell.Value = Dtrim(gData.Ymd)
                Cell = .GetCellFromTag(Nothing, "점검번호") : If Cell Is Nothing = False Then Cell.Value = ""
            End If
        End With
    End Sub
#End Region
#Region "상병부분 - Private Sub SkInsert(ByVal JobGubun As String, ByVal sv As SheetView, ByVal Gubun As Integer, ByVal skRow As Integer, Optional ByVal Result As Boolean = False, Optional ByVal notPrint As Boolean = False)"
    ''' <summary>
    ''' Copies one diagnosis row of sprSk into the sheet cells tagged with suffix Gubun. JobGubun
    ''' selects which extra columns apply, and notPrint leaves the slot cleared.
    ''' </summary>
    Private Sub SkInsert(ByVal JobGubun As String, ByVal sv As SheetView, ByVal Gubun As Integer, ByVal skRow As Integer, Optional ByVal Result As Boolean = False, Optional ByVal notPrint As Boolean = False)
        Dim c1 As Cell = Nothing
        Dim c2 As Cell = Nothing
        Dim c3 As Cell = Nothing
        Dim c4 As Cell = Nothing
        Dim c5 As Cell = Nothing
        Dim c6 As Cell = Nothing
        Dim c7 As Cell = Nothing
        Dim c8 As Cell = Nothing

        ' If the template has no 상병N cell for this suffix, the whole method does nothing.
        c1 = sv.GetCellFromTag(Nothing, "상병" & Gubun)
        If c1 Is Nothing = False Then
            c2 = sv.GetCellFromTag(Nothing, "분류기호" & Gubun)
            ' Cells are cleared before filling, so with notPrint the slot prints blank rather than
            ' keeping template text.
            c1.Value = ""
            c2.Value = ""
            ' Only JobGubun "8" skips the 수술 and 진료과목 cells.
            If JobGubun <> "8" Then
                c3 = sv.GetCellFromTag(Nothing, "수술" & Gubun)
                c4 = sv.GetCellFromTag(Nothing, "진료과목" & Gubun)
                If c3 Is Nothing = False Then c3.Value = ""
                If c4 Is Nothing = False Then c4.Value = ""
            End If
            ' The four extra cells (상해외인, 특정기호, 면허종류, 면허번호) apply only to JobGubun "4" and "5".
            If JobGubun = "4" Or JobGubun = "5" Then
                c5 = sv.GetCellFromTag(Nothing, "상해외인" & Gubun)
                c6 = sv.GetCellFromTag(Nothing, "특정기호" & Gubun)
                c7 = sv.GetCellFromTag(Nothing, "면허종류" & Gubun)
                c8 = sv.GetCellFromTag(Nothing, "면허번호" & Gubun)
                c5.Value = ""
                c6.Value = ""
                c7.Value = ""
                c8.Value = ""
            End If
            If notPrint = False Then
                With sv
                    c1.Value = sprSk.Sheets(0).Cells(skRow, sprSk.Sheets(0).Columns("상병명").Index).Value
                    c2.Value = sprSk.Sheets(0).Cells(skRow, sprSk.Sheets(0).Columns("분류기호").Index).Value
                    If JobGubun <> "8" Then
                        c4.Value = sprSk.Sheets(0).Cells(skRow, sprSk.Sheets(0).Columns("과목").Index).Value
                    End If
                    '2020년 9월 개정...... 상이양식....
                    If JobGubun = "4" Or JobGubun = "5" Or (JobGubun = "7" And deR.dbYh.ToUpper = "Y") Then
                        ' Surgery is copied for "4" and "5", and for "7" only when dbYh is "Y". A
                        ' stored "0" prints as blank.
                        c3.Value = sprSk.Sheets(0).Cells(skRow, sprSk.Sheets(0).Columns("수술").Index).Value
                        If c3.Value = "0" Then
                            c3.Value = ""
                        End If
                    End If

                    If JobGubun = "4" Or JobGubun = "5" Then
                        c5.Value = sprSk.Sheets(0).Cells(skRow, sprSk.Sheets(0).Columns("상해").Index).Value
                        c6.Value = sprSk.Sheets(0).Cells(skRow, sprSk.Sheets(0).Columns("특정").Index).Value
                        c7.Value = sprSk.Sheets(0).Cells(skRow, sprSk.Sheets(0).Columns("면허종류").Index).Value
                        c8.Value = sprSk.Sheets(0).Cells(skRow, sprSk.Sheets(0).Columns("면허번호").Index).Value
                    End If

                    ' The result and start date always come from grid row 0, not from skRow. The
                    ' result text is mapped through getSkResultName with gData.Yuhyung. The start
                    ' date goes through Val and a mask, so "12345678" prints as "1234-56-78".
                    If Result Then
                        Dim c As Cell = sv.GetCellFromTag(Nothing, "진료결과")
                        If c Is Nothing = False Then
                            Dim Result1 As String = CellX(sprSk.Sheets(0), 0, "결과").Value
                            c.Value = getSkResultName(Result1, gData.Yuhyung)
                        End If
                        c = sv.GetCellFromTag(Nothing, "당월요양개시일")
                        If c Is Nothing = False Then
                            c.Value = Format(Val(sprSk.Sheets(0).Cells(0, sprSk.Sheets(0).Columns("개시일").Index).Value), "0000-00-00")
                        End If
                        ' For Weibgu "1", the first-admission date is also set here from
                        ' mTxtFIbymd.
                        If deR.dbWeibgu = "1" Then
                            c = sv.GetCellFromTag(Nothing, "최초입원개시일")
                            If c Is Nothing = False Then
                                c.Value = mTxtFIbymd.Text
                            End If
                        End If
                    End If
                End With
            End If
        End If
    End Sub
#End Region

End Class
