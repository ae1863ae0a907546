' Builds and prints two insurance-claim documents from the current claim shown on this form:
' BohoPrint produces the guarantee/statement sheet and JaboPrint the opinion sheet. Each one loads
' a print template with PrintFormLoad and fills its header cells with BoHoHeaderSet or
' JaboHeaderSet. It then builds an ordered list of detail item groups from DetailHang, passes that
' list to DetailSet and then ListPrint, and finally sends the sheet to PrintToPaper. Every step
' reads shared form state: deR.dbWeibgu (inpatient "1" or outpatient), deR.dbYh, the label and
' text controls, the sprSk grid, and the pdfPage counter used to name PDF output files.
Imports cspModCommon.modCommon
Imports cspModCommon.modGlobal
Imports cspVarCollection
Imports FarPoint.Win.Spread
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.CellType
Imports braneTec.modChunggu
Imports braneTec.modChungguSk

Imports cspWinApiBase
Imports cspWinApiBase.modGlobal
Imports cspRFCDic.modRfcId
Imports cspModComSpread.modComSpread
Imports DevComponents.DotNetBar
Imports DevComponents
Imports cspModels
Imports cspWinApiBase.modAPI

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 보호자격확인서(실손2009) 및 계산서 출력
    ''' </summary>
    ''' <param name="Weibgu">'1' => 입원, '2' => 외래</param>
    ''' <param name="isPDF">기존 출력 보고서 암시적 호출 및 기존 로직에 추가 로직 구현을 위해 만듬</param>
    ''' <param name="pdfFile">pdf 파일명</param>
    Private Sub BohoPrint(ByVal Weibgu As String, Optional ByVal isPDF As Boolean = False, Optional ByVal pdfFile As String = "")

        Dim oSpd As New FpSpread
        Dim sv As New SheetView
        Dim idxS As Integer
        Dim sHang As New List(Of String)

        ' The template returned here replaces sv, and this one instance is then passed through the
        ' header fill, DetailSet, ListPrint and PrintToPaper in that order.
        sv = PrintFormLoad()

        oSpd.Sheets.Add(sv)

        Call BoHoHeaderSet(sv)

        ' The ToUpper comparison makes "y" and "Y" both select the longer group list. Any other
        ' value, including an empty string, takes the H_ list in the Else branch.
        If deR.dbYh.ToUpper = "Y" Then
            ' ToList gives a new list, so the AddRange calls below extend that list and leave the
            ' DetailHang arrays unchanged. Groups are appended in call order and duplicates are
            ' kept, so reordering these lines changes the order that DetailSet and ListPrint
            ' receive.
            sHang = DetailHang.Hang1.ToList
            sHang.AddRange(DetailHang.Hang1_2.ToList)
            sHang.AddRange(DetailHang.Hang2.ToList)
            sHang.AddRange(DetailHang.Hang3.ToList)
            sHang.AddRange(DetailHang.Hang4.ToList)
            sHang.AddRange(DetailHang.Hang5.ToList)
            sHang.AddRange(DetailHang.Hang6.ToList)
            sHang.AddRange(DetailHang.Hang7.ToList)
            sHang.AddRange(DetailHang.Hang8.ToList)
            sHang.AddRange(DetailHang.Hang9.ToList)
            sHang.AddRange(DetailHang.Hang10.ToList)
            sHang.AddRange(DetailHang.HangL.ToList)
            sHang.AddRange(DetailHang.HangS.ToList)
            sHang.AddRange(DetailHang.HangT.ToList)

            sHang.AddRange(DetailHang.HangA.ToList)
            sHang.AddRange(DetailHang.HangB.ToList)

            sHang.AddRange(DetailHang.HangU.ToList)
            sHang.AddRange(DetailHang.HangV.ToList)
            sHang.AddRange(DetailHang.HangW.ToList)
            sHang.AddRange(DetailHang.Kumak_05.ToList)

            ' idxS is chosen from the Weibgu argument, not from deR.dbWeibgu, which the header and
            ' PrintToPaper read. Here "1" gives 73 and any other value gives 65.
            If Weibgu = "1" Then
                idxS = 73
            Else
                idxS = 65
            End If

            Call DetailSet(sv, sHang)
        Else
            sHang = DetailHang.H_Hang1.ToList
            sHang.AddRange(DetailHang.H_Hang1_2.ToList)
            sHang.AddRange(DetailHang.H_Hang2.ToList)
            sHang.AddRange(DetailHang.H_Hang3.ToList)
            sHang.AddRange(DetailHang.H_Hang4.ToList)
            sHang.AddRange(DetailHang.H_Hang5.ToList)

            sHang.AddRange(DetailHang.HangA.ToList)
            sHang.AddRange(DetailHang.HangB.ToList)

            sHang.AddRange(DetailHang.HangU.ToList)
            sHang.AddRange(DetailHang.HangV.ToList)
            sHang.AddRange(DetailHang.HangW.ToList)
            sHang.AddRange(DetailHang.Kumak_05.ToList)

            ' In the H_ branch the start index is smaller: 61 for Weibgu "1", otherwise 57.
            If Weibgu = "1" Then
                idxS = 61
            Else
                idxS = 57
            End If

            Call DetailSet(sv, sHang)
        End If

        ' Both branches share this one ListPrint call with fixed arguments 2, 3, 7, 16, 11. The
        ' same sHang list given to DetailSet is passed here along with the PDF flag and file name.
        ListPrint(sv, idxS, 2, 3, 7, 16, 11, sHang, isPDF, pdfFile)
        ' FootString is left at its default, so the footer carries no extra text.
        PrintToPaper(sv, , isPDF, pdfFile) '화면을 프린트한다

    End Sub

    ''' <summary>
    ''' 외래용 실손보험 표준양식 소견서 출력
    ''' </summary>
    ''' <param name="Weibgu">'1' => 입원, '2' => 외래</param>
    ''' <param name="isPDF">기존 출력 보고서 암시적 호출 및 기존 로직에 추가 로직 구현을 위해 만듬</param>
    ''' <param name="pdfFile">pdf 파일명</param>
    Private Sub JaboPrint(ByVal Weibgu As String, Optional ByVal isPDF As Boolean = False, Optional ByVal pdfFile As String = "")
        Dim oSpd As New FpSpread
        Dim sv As New SheetView
        Dim idxS As Integer
        Dim sHang As New List(Of String)


        sv = PrintFormLoad()

        oSpd.Sheets.Add(sv)

        ' JaboHeaderSet writes different form code values and reads up to five sprSk rows, where
        ' BoHoHeaderSet reads up to three.
        Call JaboHeaderSet(sv)
        ' Unlike BohoPrint, ListPrint is called inside each branch, so the fixed arguments differ
        ' by branch. The "Y" branch uses 1, 3, 7, 18, 12 and the other uses 1, 4, 8, 18, 10.
        ' DetailHang.Hang2 is the one group both branches share.
        If deR.dbYh.ToUpper = "Y" Then
            sHang = DetailHang.Hang1_07.ToList
            sHang.AddRange(DetailHang.Hang2.ToList)
            sHang.AddRange(DetailHang.Hang3_07.ToList)
            sHang.AddRange(DetailHang.Hang4_07.ToList)
            sHang.AddRange(DetailHang.Hang5_07.ToList)
            sHang.AddRange(DetailHang.Hang6_07.ToList)
            sHang.AddRange(DetailHang.Hang7_07.ToList)
            sHang.AddRange(DetailHang.Hang8_07.ToList)
            sHang.AddRange(DetailHang.Hang9_07.ToList)
            sHang.AddRange(DetailHang.Hang10_07.ToList)
            sHang.AddRange(DetailHang.HangS_07.ToList)
            sHang.AddRange(DetailHang.Kumak_07.ToList)
            ' Start index for the "Y" branch: 57 for Weibgu "1", otherwise 50.
            If Weibgu = "1" Then
                idxS = 57
            Else
                idxS = 50
            End If

            Call DetailSet(sv, sHang)

            ListPrint(sv, idxS, 1, 3, 7, 18, 12, sHang, isPDF, pdfFile)
        Else
            sHang = DetailHang.H_Hang1_07.ToList
            sHang.AddRange(DetailHang.Hang2.ToList)
            sHang.AddRange(DetailHang.H_Hang3_07.ToList)
            sHang.AddRange(DetailHang.H_Hang4_07.ToList)
            sHang.AddRange(DetailHang.H_Hang5_07.ToList)
            sHang.AddRange(DetailHang.H_Kumak_07.ToList)

            ' Start index for the H_ branch: 37 for Weibgu "1", otherwise 31.
            If Weibgu = "1" Then
                idxS = 37
            Else
                idxS = 31
            End If

            Call DetailSet(sv, sHang)

            ListPrint(sv, idxS, 1, 4, 8, 18, 10, sHang, isPDF, pdfFile)
        End If

        PrintToPaper(sv, , isPDF, pdfFile) '화면을 프린트한다.

    End Sub

    ''' <summary>
    ''' 화면 출력 양식 생성
    ''' </summary>
    Private Sub PrintToPaper(ByVal SheetView As FarPoint.Win.Spread.SheetView, Optional ByVal FootString As String = "", Optional ByVal isPDF As Boolean = False, Optional ByVal pdfFile As String = "")
        ' FarPoint header codes: /fn sets the font name, /fz the size, and /fb, /fi, /fu, /fk, /fs
        ' toggle bold, italic, underline, strikeout and shadow flags. The /r added below
        ' right-aligns the 입원 or 외래 label.
        Dim wf As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim wHeader As String
        Dim oSpd As New FpSpread

        Dim ISheet As SheetView = New SheetView
        ' Val yields 0 for empty or non-numeric text, which leaves wNum empty. For example "12"
        ' becomes "00012".
        Dim wNum As String = If(Val(txtNum.Text) > 0, Format(Val(txtNum.Text), "00000"), "")

        Dim wJupNo = Trim(lblJupNo.Text)

        ' The header label and the top margin further down both follow deR.dbWeibgu, with "1"
        ' counting as inpatient and every other value as outpatient.
        If deR.dbWeibgu = "1" Then
            wHeader = wf & "/r/fb1 입원"
        Else
            wHeader = wf & "/r/fb1 외래"
        End If
        ISheet = SheetView

        oSpd.Sheets.Add(ISheet)
        With oSpd.Sheets(0).PrintInfo

            .Orientation = PrintOrientation.Portrait

            If isPDF Then
                ' Each PDF call advances the form-level pdfPage and rebuilds the name from the
                ' base. For example, with pdfFile "out.pdf" and pdfPage 2 the result is
                ' "out003.pdf". pdfFile is ByVal, so the caller's base name stays the same for the
                ' next page.
                Me.pdfPage += 1 : pdfFile = Replace(pdfFile, ".pdf", "") & Format(Me.pdfPage, "000") & ".pdf"
                .PrintToPdf = isPDF
                .PdfFileName = pdfFile
            End If

            .ShowGrid = False
            .ShowColumnHeader = PrintHeader.Hide
            .ShowRowHeader = PrintHeader.Hide
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            ' Inpatient sheets get a 5 top margin and outpatient sheets 30.
            If deR.dbWeibgu = "1" Then
                .Margin.Top = 5
            Else
                .Margin.Top = 30
            End If


            .PrintType = PrintType.All
            ' BestFitColumnRule sizes the columns first. ScaleRule then tries scale factors from 1
            ' down to 0.3 in steps of 0.02, and together with one page wide and one page tall this
            ' shrinks the sheet until it fits on a single page.
            Dim printRules As New SmartPrintRulesCollection
            printRules.Add(New BestFitColumnRule(ResetOption.All))
            printRules.Add(New ScaleRule(ResetOption.All, 1, 0.3, 0.02))
            .SmartPrintRules = printRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1
            .UseSmartPrint = True
            .Centering = Centering.Horizontal
            .Header = wHeader
            ' /c centres the chart, serial and receipt numbers and /r right-aligns the trailing
            ' text. The claim date is taken from the clock at print time, not from the claim data.
            .Footer = "청구일자:" & Format(Now(), "yyyy-MM-dd") & "/c" & "차트번호:" & lblChart.Text & Space(10) & "일련번호:" & wNum & Space(10) & "접수번호:" & wJupNo & Space(10) & FootString & "/r 한빛정보(주)"
        End With

        ' When PrintToPdf was set above, this call writes the PDF file. Otherwise it goes to the
        ' printer.
        oSpd.SafePrint(oSpd, 0)


    End Sub
    ''' <summary>
    ''' 외래 실손보험 표준양식 소견서서식..
    ''' </summary>
    Private Sub JaboHeaderSet(ByVal sv As SheetView)
        Dim cell As Cell
        Dim isFirst As Boolean
        Dim da As String = ""

        With sv

            ' The four 서식번호 cells hold the form code. The first three are fixed at "C", "0", "0",
            ' and the fourth comes from the ward type and deR.dbYh. For example, inpatient with
            ' dbYh "y" gives "2".
            If deR.dbWeibgu = "1" Then

                cell = .GetCellFromTag(Nothing, "서식번호1") : If cell IsNot Nothing Then cell.Value = "C"
                cell = .GetCellFromTag(Nothing, "서식번호2") : If cell IsNot Nothing Then cell.Value = "0"
                cell = .GetCellFromTag(Nothing, "서식번호3") : If cell IsNot Nothing Then cell.Value = "0"
                If deR.dbYh.ToUpper = "Y" Then
                    cell = .GetCellFromTag(Nothing, "서식번호4") : If cell IsNot Nothing Then cell.Value = "2"
                Else
                    cell = .GetCellFromTag(Nothing, "서식번호4") : If cell IsNot Nothing Then cell.Value = "6"

                End If

            Else
                cell = .GetCellFromTag(Nothing, "서식번호1") : If cell IsNot Nothing Then cell.Value = "C"
                cell = .GetCellFromTag(Nothing, "서식번호2") : If cell IsNot Nothing Then cell.Value = "0"
                cell = .GetCellFromTag(Nothing, "서식번호3") : If cell IsNot Nothing Then cell.Value = "0"
                If deR.dbYh.ToUpper = "Y" Then
                    cell = .GetCellFromTag(Nothing, "서식번호4") : If cell IsNot Nothing Then cell.Value = "3"
                Else
                    cell = .GetCellFromTag(Nothing, "서식번호4") : If cell IsNot Nothing Then cell.Value = "7"

                End If
            End If


            ' GetCellFromTag returns Nothing when the template has no cell with that tag, and the
            ' IsNot Nothing guard then skips the write. This lets one routine fill templates that
            ' lack some fields.
            cell = .GetCellFromTag(Nothing, "보험회사등명칭") : If cell IsNot Nothing Then cell.Value = lblMyung.Text
            cell = .GetCellFromTag(Nothing, "보험회사등코드") : If cell IsNot Nothing Then cell.Value = lblKiho.Text

            cell = .GetCellFromTag(Nothing, "환자성명") : If cell IsNot Nothing Then cell.Value = lblSuname.Text
            ' Inserts a hyphen after the sixth character, so "1234561234567" becomes
            ' "123456-1234567". Shorter text is split the same way without an error.
            cell = .GetCellFromTag(Nothing, "환자주민번호") : If cell IsNot Nothing Then cell.Value = Strings.Left(lblJumin.Text, 6) & "-" & Mid(lblJumin.Text, 7)
            cell = .GetCellFromTag(Nothing, "기호") : If cell IsNot Nothing Then cell.Value = WKSREC(deR.dbSaup).Yoyangno
            cell = .GetCellFromTag(Nothing, "명칭") : If cell IsNot Nothing Then cell.Value = WKSREC(deR.dbSaup).Sangho
            cell = .GetCellFromTag(Nothing, "사고접수번호") : If cell IsNot Nothing Then cell.Value = lblacceptNo.Text
            cell = .GetCellFromTag(Nothing, "지급보증번호") : If cell IsNot Nothing Then cell.Value = lblVouchNo.Text
        End With

        With sprSk.Sheets(0)

            ' Copies at most five sprSk rows (0 to 4). When the grid has no rows the upper bound
            ' is -1, so the loop never runs and da stays empty.
            For i As Integer = 0 To If(.RowCount > 5, 4, .RowCount - 1)

                isFirst = (i = 0)
                ' Only the first row's 기간 column is kept. It later fills the inpatient 당월요양급여일수
                ' cell.
                If i = 0 Then da = .Cells(0, .Columns("기간").Index).Value
                ' Layout "7" is passed with target position i + 1 and source row i. isFirst is
                ' True only on the first pass.
                Call SkInsert("7", sv, i + 1, i, isFirst, False) '점검내용..
            Next

        End With

        With sv

            ' Inpatient sheets get start dates, the period read from sprSk, and a 입원기간 range in
            ' 점검번호. Outpatient sheets take the day count from Txtilsu, take the visit date from
            ' gData.Ymd, and clear 점검번호.
            If deR.dbWeibgu = "1" Then
                cell = .GetCellFromTag(Nothing, "당월요양개시일") : If cell IsNot Nothing Then cell.Value = mTxtSYmd.Text
                cell = .GetCellFromTag(Nothing, "최초입원개시일") : If cell IsNot Nothing Then cell.Value = mTxtFIbymd.Text
                cell = .GetCellFromTag(Nothing, "당월요양급여일수") : If cell IsNot Nothing Then cell.Value = da
                cell = .GetCellFromTag(Nothing, "입원일수") : If cell IsNot Nothing Then cell.Value = Txtilsu1.Text
                cell = .GetCellFromTag(Nothing, "점검번호") : If cell IsNot Nothing Then cell.Value = "입원기간: " & mTxtSYmd.Text & "~" & mTxtEymd.Text
            Else
                cell = .GetCellFromTag(Nothing, "당월요양급여일수") : If cell IsNot Nothing Then cell.Value = Txtilsu.Text
                cell = .GetCellFromTag(Nothing, "내원일자") : If cell IsNot Nothing Then cell.Value = Dtrim(gData.Ymd)
                cell = .GetCellFromTag(Nothing, "점검번호") : If cell IsNot Nothing Then cell.Value = ""

            End If
        End With

    End Sub
    ''' <summary>
    ''' 실손 보험 표준양식 계산서 서식..
    ''' </summary>
    Private Sub BoHoHeaderSet(ByVal sv As SheetView)
        Dim cell As Cell
        Dim isFirst As Boolean
        Dim da As String = ""
        With sv

            If deR.dbWeibgu = "1" Then
                ' The statement form code starts "G", "I", "0". The fourth cell becomes "2" or
                ' "12" for inpatient and "3" or "13" for outpatient, depending on whether deR.dbYh
                ' is "Y".
                cell = .GetCellFromTag(Nothing, "서식번호1") : If cell IsNot Nothing Then cell.Value = "G"
                cell = .GetCellFromTag(Nothing, "서식번호2") : If cell IsNot Nothing Then cell.Value = "I"
                cell = .GetCellFromTag(Nothing, "서식번호3") : If cell IsNot Nothing Then cell.Value = "0"
                If deR.dbYh.ToUpper = "Y" Then
                    cell = .GetCellFromTag(Nothing, "서식번호4") : If cell IsNot Nothing Then cell.Value = "2"
                Else
                    cell = .GetCellFromTag(Nothing, "서식번호4") : If cell IsNot Nothing Then cell.Value = "12"

                End If
            Else
                cell = .GetCellFromTag(Nothing, "서식번호1") : If cell IsNot Nothing Then cell.Value = "G"
                cell = .GetCellFromTag(Nothing, "서식번호2") : If cell IsNot Nothing Then cell.Value = "I"
                cell = .GetCellFromTag(Nothing, "서식번호3") : If cell IsNot Nothing Then cell.Value = "0"
                If deR.dbYh.ToUpper = "Y" Then
                    cell = .GetCellFromTag(Nothing, "서식번호4") : If cell IsNot Nothing Then cell.Value = "3"
                Else
                    cell = .GetCellFromTag(Nothing, "서식번호4") : If cell IsNot Nothing Then cell.Value = "13"

                End If
            End If
            ' Insurer code and name go to the 보장기관 tags here, where JaboHeaderSet writes them to
            ' 보험회사등 tags.
            cell = .GetCellFromTag(Nothing, "보장기관기호") : If cell IsNot Nothing Then cell.Value = lblKiho.Text
            cell = .GetCellFromTag(Nothing, "보장기관명칭") : If cell IsNot Nothing Then cell.Value = lblMyung.Text
            cell = .GetCellFromTag(Nothing, "등록번호") : If cell IsNot Nothing Then cell.Value = lblChart.Text
            cell = .GetCellFromTag(Nothing, "가입자성명") : If cell IsNot Nothing Then cell.Value = lblPibo.Text
            cell = .GetCellFromTag(Nothing, "수진자성명") : If cell IsNot Nothing Then cell.Value = lblSuname.Text
            cell = .GetCellFromTag(Nothing, "종별") : If cell IsNot Nothing Then cell.Value = lblJong.Text
            cell = .GetCellFromTag(Nothing, "보장시설") : If cell IsNot Nothing Then cell.Value = lblJungno.Text
            cell = .GetCellFromTag(Nothing, "주민등록번호") : If cell IsNot Nothing Then cell.Value = Strings.Left(lblJumin.Text, 6) & "-" & Mid(lblJumin.Text, 7)
            cell = .GetCellFromTag(Nothing, "기호") : If cell IsNot Nothing Then cell.Value = WKSREC(deR.dbSaup).Yoyangno
            cell = .GetCellFromTag(Nothing, "명칭") : If cell IsNot Nothing Then cell.Value = WKSREC(deR.dbSaup).Sangho
        End With

        With sprSk.Sheets(0)

            ' Reads at most three sprSk rows (0 to 2). With an empty grid the bound is -1 and
            ' nothing is copied.
            For i As Integer = 0 To If(.RowCount > 3, 2, .RowCount - 1)

                isFirst = (i = 0)
                If i = 0 Then da = .Cells(0, .Columns("기간").Index).Value
                ' Same copy as the opinion header, but with layout "5" for this template.
                Call SkInsert("5", sv, i + 1, i, isFirst, False) '점검내용..
            Next

        End With

        With sv

            If deR.dbWeibgu = "1" Then
                cell = .GetCellFromTag(Nothing, "당월요양개시일") : If cell IsNot Nothing Then cell.Value = mTxtSYmd.Text
                cell = .GetCellFromTag(Nothing, "최초입원개시일") : If cell IsNot Nothing Then cell.Value = mTxtFIbymd.Text
                ' da is empty unless sprSk had at least one row when the loop above ran.
                cell = .GetCellFromTag(Nothing, "당월요양급여일수") : If cell IsNot Nothing Then cell.Value = da
                cell = .GetCellFromTag(Nothing, "입원일수") : If cell IsNot Nothing Then cell.Value = Txtilsu1.Text
                cell = .GetCellFromTag(Nothing, "점검번호") : If cell IsNot Nothing Then cell.Value = "입원기간: " & mTxtSYmd.Text & "~" & mTxtEymd.Text
            Else
                cell = .GetCellFromTag(Nothing, "당월요양급여일수") : If cell IsNot Nothing Then cell.Value = Txtilsu.Text
                cell = .GetCellFromTag(Nothing, "내원일자") : If cell IsNot Nothing Then cell.Value = Dtrim(gData.Ymd)
                cell = .GetCellFromTag(Nothing, "점검번호") : If cell IsNot Nothing Then cell.Value = ""

            End If
        End With

    End Sub

End Class
