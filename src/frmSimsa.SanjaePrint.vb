' Builds and prints the 산재 (industrial-accident) claim statement for frmSimsa. SanjaePrint loads a
' template sheet through PrintFormLoad and fills its header with SanjaeHeaderSet from the screen's
' labels, date boxes and the sprSk grid. It then copies detail amounts from the detail form into
' the sheet with DetailSet, and prints it with PrintToPaper. It next opens the 산재 template's
' second sheet, hands it to ListPrint with the same tag list, and prints that too. deR.dbYh
' selects frmDetail_Y with the plain templates, or frmDetail_H with the "_H" templates.
Imports cspDrawPrint.modPrint
Imports cspModels
Imports FarPoint.Win.Spread
Imports cspModCommon.frmOpenModule
Imports ComPublic.clsSql
Imports cspModComRecord.clsComRecord
Imports FarPoint.Win.Spread.Model
Imports cspModComSpread.clsComSpread
Imports cspModComRecord

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each tagged value from the detail form's sheet for the current claim type into the
    ''' same-tagged cell of sv, skipping any tag missing from either sheet. A zero becomes an empty
    ''' string, so a detail value of 0 prints blank while 1500 prints 1500.
    ''' </summary>
    Private Sub DetailSet(ByVal sv As SheetView, ByVal DetailValue As List(Of String))
        Dim val As Cell   '일별자료중 화면상 입력 cell
        Dim valD As Cell   '일별자료중 화면상 입력 cell
        Dim SheetName As String = ""
        ' Only codes 04, 05, 07 and 08 map to a sheet name in the detail form.
        Select Case deR.dbYuhyung
            Case "04" : SheetName = "보험"
            Case "05" : SheetName = "급여"
            Case "07" : SheetName = "자보"
            Case "08" : SheetName = "산재"
        End Select

        ' Both branches are the same apart from the source form: frmDetail_Y when dbYh is "Y" in
        ' any case, otherwise frmDetail_H.
        If deR.dbYh.ToUpper = "Y" Then
            Dim svDetail As SheetView
            svDetail = frmDetail_Y.sprDetail.Sheets(SheetName)

            For i As Integer = 0 To DetailValue.Count - 1
                val = Nothing
                val = sv.GetCellFromTag(Nothing, DetailValue(i))
                valD = svDetail.GetCellFromTag(Nothing, DetailValue(i))
                ' For 산재 the 가산율 value is compared with "" instead of 0, so it is copied as it
                ' stands unless empty.
                If deR.dbYuhyung = "08" And DetailValue(i) = "가산율" Then
                    If val IsNot Nothing And valD IsNot Nothing Then
                        val.Value = If(valD.Value <> "", valD.Value, "")
                    End If
                Else
                    If val IsNot Nothing And valD IsNot Nothing Then
                        val.Value = If(valD.Value <> 0, valD.Value, "")
                    End If
                End If
            Next
        Else
            Dim svDetail As SheetView
            svDetail = frmDetail_H.sprDetail.Sheets(SheetName)

            For i As Integer = 0 To DetailValue.Count - 1
                val = Nothing
                val = sv.GetCellFromTag(Nothing, DetailValue(i))
                valD = svDetail.GetCellFromTag(Nothing, DetailValue(i))
                If deR.dbYuhyung = "08" And DetailValue(i) = "가산율" Then
                    If val IsNot Nothing And valD IsNot Nothing Then
                        val.Value = If(valD.Value <> "", valD.Value, "")
                    End If
                Else
                    If val IsNot Nothing And valD IsNot Nothing Then
                        val.Value = If(valD.Value <> 0, valD.Value, "")
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Blanks every cell in sv whose tag appears in DetailValue, skipping tags with no cell. Only
    ''' sv is written to.
    ''' </summary>
    Private Sub DetailSet_Clear(ByRef sv As SheetView, ByVal DetailValue As List(Of String))
        Dim val As Cell   '일별자료중 화면상 입력 cell
        Dim SheetName As String = ""
        Select Case deR.dbYuhyung
            Case "04" : SheetName = "보험"
            Case "05" : SheetName = "급여"
            Case "07" : SheetName = "자보"
            Case "08" : SheetName = "산재"
        End Select

        If deR.dbYh.ToUpper = "Y" Then
            Dim svDetail As SheetView
            svDetail = frmDetail_Y.sprDetail.Sheets(SheetName)

            For i As Integer = 0 To DetailValue.Count - 1
                val = Nothing
                val = sv.GetCellFromTag(Nothing, DetailValue(i))
                If val IsNot Nothing Then
                    val.Value = ""
                End If
            Next
        Else
            Dim svDetail As SheetView
            svDetail = frmDetail_H.sprDetail.Sheets(SheetName)

            For i As Integer = 0 To DetailValue.Count - 1
                val = Nothing
                val = sv.GetCellFromTag(Nothing, DetailValue(i))
                If val IsNot Nothing Then
                    val.Value = ""
                End If
            Next
        End If
    End Sub


    '산재명세서인쇄
    Private Sub SanjaePrint(ByVal Weibgu As String, Optional ByVal isPDF As Boolean = False, Optional ByVal pdfFile As String = "")
        Dim fp As New FarPoint.Win.Spread.FpSpread
        Dim sv As SheetView '쉬트
        Dim val As Cell     '한개의 셀

        Dim Detailcol As Integer
        Dim Detailrow As Integer
        Dim DetailValue As New List(Of String)

        sv = New SheetView
        ' PrintFormLoad returns sheet 0 of the template chosen by claim type, replacing the
        ' SheetView created just above.
        sv = PrintFormLoad() '각각의 양식별로 데이터만 바인딩

        fp.Sheets.Add(sv)

        '바인딩: Header 부분
        Call SanjaeHeaderSet(sv)

        ' The same combined tag list feeds DetailSet here and ListPrint later, so both printed
        ' sheets use one set of tags. Y uses the Hang groups, otherwise the H_Hang groups.
        If deR.dbYh.ToUpper = "Y" Then
            '보험서식에서 이사이에 있는 칼럼은 제외(24.02.01기준 서식)
            DetailValue = DetailHang.Hang1_08.ToList()
            DetailValue.AddRange(DetailHang.Hang2.ToList())
            DetailValue.AddRange(DetailHang.Hang3_08.ToList())
            DetailValue.AddRange(DetailHang.Hang4_08.ToList())

            ' Evaluates to 47 whatever Weibgu holds.
            Detailcol = If(Weibgu = "1", 47, 47)

            Call DetailSet(sv, DetailValue)
        Else
            '보험서식에서 이사이에 있는 칼럼은 제외(24.02.01기준 서식)
            DetailValue = DetailHang.H_Hang1_08.ToList()
            DetailValue.AddRange(DetailHang.H_Hang2.ToList())
            DetailValue.AddRange(DetailHang.H_Hang3_08.ToList())
            DetailValue.AddRange(DetailHang.H_Hang4_08.ToList())

            Detailcol = If(Weibgu = "1", 47, 47)

            Call DetailSet(sv, DetailValue)
        End If
        ' The filled statement is printed before the second sheet is opened.
        Call PrintToPaper(sv, "", isPDF, pdfFile)

        Dim fp2 As New FarPoint.Win.Spread.FpSpread
        Dim sv2 As SheetView '쉬트

        ' With dbYh "y" this opens cspChungGu명세서_산재.xml; with any other value,
        ' cspChungGu명세서_산재_H.xml. Index 1 is the template's second sheet, while PrintFormLoad
        ' reads index 0.
        fp2.Open(Application.StartupPath + "\cspChungGu명세서_산재" + If(deR.dbYh.ToUpper = "Y", "", "_H") + ".xml")
        sv2 = fp2.Sheets(1)

        Call ListPrint(sv2, Detailcol, 1, 4, 8, 12, 23, DetailValue, isPDF, pdfFile)

        Call PrintToPaper(sv2, "", isPDF, pdfFile)
    End Sub

    '산재 Header
    Private Sub SanjaeHeaderSet(ByVal sv As SheetView)
        Dim val As Cell

        With sv
            ' Header cells are located by tag, and any tag the template lacks is skipped.
            val = .GetCellFromTag(Nothing, "소속사업장명")
            If val IsNot Nothing Then val.Value = lblSanJeaMyung.Text

            val = .GetCellFromTag(Nothing, "환자성명")
            If val IsNot Nothing Then val.Value = lblSuname.Text

            val = .GetCellFromTag(Nothing, "환자주민번호")
            ' Splits the 13-character number after the sixth character, so "9001011234567" becomes
            ' "900101-1234567".
            If val IsNot Nothing Then val.Value = Microsoft.VisualBasic.Left(lblJumin.Text, 6) & "-" & Mid(lblJumin.Text, 7)

            val = .GetCellFromTag(Nothing, "재해발생일")
            If val IsNot Nothing Then
                If lblsanjaeYmd.Text <> "" Then
                    ' Reads fixed positions, so it expects text like "2024-03-05", which becomes
                    ' "2024년 03월 05일". An empty date leaves the cell untouched.
                    val.Value = Mid(lblsanjaeYmd.Text, 1, 4) & "년 " & Mid(lblsanjaeYmd.Text, 6, 2) & "월 " & Mid(lblsanjaeYmd.Text, 9, 2) & "일"
                End If
            End If

            '진료기간 시작
            val = .GetCellFromTag(Nothing, "진료개시일")
            ' Unlike 재해발생일, there is no empty check here, so an empty box yields "년 월 일".
            If val IsNot Nothing Then val.Value = Mid(mtxtJinYmd1.Text, 1, 4) & "년 " & Mid(mtxtJinYmd1.Text, 6, 2) & "월 " & Mid(mtxtJinYmd1.Text, 9, 2) & "일"


            '진료기간 
            val = .GetCellFromTag(Nothing, "진료기간")
            If val IsNot Nothing Then val.Value = Mid(mtxtJinYmd1.Text, 1, 4) & "년 " & Mid(mtxtJinYmd1.Text, 6, 2) & "월 " & Mid(mtxtJinYmd1.Text, 9, 2) & "일" & "~" &
                Mid(mtxtJinYmd2.Text, 1, 4) & "년 " & Mid(mtxtJinYmd2.Text, 6, 2) & "월 " & Mid(mtxtJinYmd2.Text, 9, 2) & "일"

            '기간일수
            val = .GetCellFromTag(Nothing, "기간일수")
            If val IsNot Nothing Then
                ' Counts the days between start and end, not including both ends: 2024-03-01 to
                ' 2024-03-05 gives 4.
                val.Value = DateDiff("d", mtxtJinYmd1.Text, mtxtJinYmd2.Text, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            End If

            '실진료인정일수 스프레드 첫줄
            With sprSk.Sheets(0)
                ' Walks at most the first five rows of sprSk. RowCount 8 gives i = 0 to 4,
                ' RowCount 3 gives 0 to 2, and RowCount 0 runs no iterations. SkInsert receives
                ' row number i + 1 and index i, with SearchTag true only for the first row.
                For i As Integer = 0 To If(.RowCount > 5, 4, .RowCount - 1)
                    Dim SearchTag As Boolean = If(i = 0, True, False)
                    Call SkInsert("8", sv, i + 1, i, SearchTag, False)
                Next
            End With

            val = .GetCellFromTag(Nothing, "실진료일수")
            If val IsNot Nothing Then val.Value = LblSilIlsu.Text

            val = .GetCellFromTag(Nothing, "퇴원약일수")
            If val IsNot Nothing Then val.Value = LblTeilsu.Text

            ' The first checked option wins. If none is checked, no outcome box is ticked.
            If OptSan1.Checked Then
                val = .GetCellFromTag(Nothing, "치유")
                If val IsNot Nothing Then val.Value = True
            ElseIf OptSan2.Checked Then
                val = .GetCellFromTag(Nothing, "사망")
                If val IsNot Nothing Then val.Value = True
            ElseIf OptSan3.Checked Then
                val = .GetCellFromTag(Nothing, "요양중사망")
                If val IsNot Nothing Then val.Value = True
            ElseIf OptSan4.Checked Then
                val = .GetCellFromTag(Nothing, "전원")
                If val IsNot Nothing Then val.Value = True
            ElseIf OptSan5.Checked Then
                val = .GetCellFromTag(Nothing, "계속")
                If val IsNot Nothing Then val.Value = True
            End If

            ' dbWeibgu "1" ticks 입원; any other value ticks 통원.
            If deR.dbWeibgu = "1" Then
                val = .GetCellFromTag(Nothing, "입원")
                If val IsNot Nothing Then val.Value = True
            Else
                val = .GetCellFromTag(Nothing, "통원")
                If val IsNot Nothing Then val.Value = True
            End If
        End With
    End Sub

    Private Function PrintFormLoad() As SheetView
        Dim rtnSheet As SheetView
        Dim fp3 As New FarPoint.Win.Spread.FpSpread

        ' For codes other than 08 the file name carries dbWeibgu plus the optional "_H". For
        ' example, 04 with dbWeibgu "2" and dbYh "N" opens cspChungGu명세서_보험2_H.xml.
        Dim 외래유형 As String = deR.dbWeibgu & If(deR.dbYh.ToUpper = "Y", "", "_H")

        Select Case deR.dbYuhyung
            Case "04"
                fp3.Open(Application.StartupPath + "\cspChungGu명세서_보험" & 외래유형 & ".xml")
            Case "05"
                fp3.Open(Application.StartupPath + "\cspChungGu명세서_급여" & 외래유형 & ".xml")
            Case "07"
                fp3.Open(Application.StartupPath + "\cspChungGu명세서_자보" & 외래유형 & ".xml")
            Case "08"
                ' The 산재 template ignores dbWeibgu and varies only by the "_H" suffix.
                fp3.Open(Application.StartupPath + "\cspChungGu명세서_산재" & If(deR.dbYh.ToUpper = "Y", "", "_H") & ".xml")
        End Select
        ' The first sheet of whatever was opened is returned. With any other claim code no file is
        ' opened, and the sheet is read from the fresh spread.
        rtnSheet = fp3.Sheets(0)

        PrintFormLoad = rtnSheet
    End Function
End Class
