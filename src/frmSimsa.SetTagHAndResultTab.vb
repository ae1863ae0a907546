' Assigns fixed string tags to cells of the four detail sheets on frmDetail_H, one routine per
' sheet, and handles this form's list search, viewer, layout, sort-order and result-tab events.
' Each SetTag routine addresses cells by hard-coded row and column, so a sheet layout and its tag
' table must change together. The handlers share state held outside this file: FormLoad gates the
' search handler, WSREC.listAscending is mirrored by the order popup checkbox and persisted
' through clientSetupSave, and the Simsa_ControlsSize setting is written by the save and reset
' buttons and read back when the form is shown. simsaResultClear empties the result labels and
' grids and picks the visible result sheet from the type code.
Imports cspModCommon

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

#Region "2023년 관리 표준코드 Tag/CDS 설정"
    ''' <summary>
    ''' Tags sprDetail_보험 rows 0 to 52. Column 2 carries the 횟수 tags and column 4 the tags ending in
    ''' 1. Tags ending in 2 sit in column 7 for rows 0 and 1 but in column 6 from row 10 on. Because
    ''' rows are fixed indices, inserting a row in the sheet shifts the meaning of every tag below
    ''' it.
    ''' </summary>
    Private Sub SetTag_H_04()
        With frmDetail_H
            .sprDetail_보험.Cells(0, 2).Tag = "초진횟수"
            .sprDetail_보험.Cells(0, 4).Tag = "초진1"
            .sprDetail_보험.Cells(0, 7).Tag = "초진2"

            .sprDetail_보험.Cells(1, 2).Tag = "재진횟수"
            .sprDetail_보험.Cells(1, 4).Tag = "재진1"
            .sprDetail_보험.Cells(1, 7).Tag = "재진2"

            .sprDetail_보험.Cells(2, 4).Tag = "1기타1"

            .sprDetail_보험.Cells(3, 4).Tag = "가정간호1"

            .sprDetail_보험.Cells(4, 2).Tag = "일반횟수"
            .sprDetail_보험.Cells(4, 4).Tag = "일반1"

            .sprDetail_보험.Cells(5, 2).Tag = "내소정횟수"
            .sprDetail_보험.Cells(5, 4).Tag = "내소정1"

            .sprDetail_보험.Cells(6, 2).Tag = "중환자실횟수"
            .sprDetail_보험.Cells(6, 4).Tag = "중환자실1"

            .sprDetail_보험.Cells(7, 4).Tag = "기본식대1"

            .sprDetail_보험.Cells(8, 4).Tag = "가산식대1"

            .sprDetail_보험.Cells(9, 2).Tag = "내복횟수"
            .sprDetail_보험.Cells(9, 4).Tag = "내복1"

            .sprDetail_보험.Cells(10, 2).Tag = "처방전횟수"
            .sprDetail_보험.Cells(10, 6).Tag = "처방전2"

            .sprDetail_보험.Cells(11, 2).Tag = "침술횟수"
            .sprDetail_보험.Cells(11, 6).Tag = "침술2"

            .sprDetail_보험.Cells(12, 2).Tag = "구술횟수"
            .sprDetail_보험.Cells(12, 6).Tag = "구술2"

            .sprDetail_보험.Cells(13, 2).Tag = "부항술횟수"
            .sprDetail_보험.Cells(13, 6).Tag = "부항술2"

            .sprDetail_보험.Cells(14, 2).Tag = "처치료횟수"
            .sprDetail_보험.Cells(14, 6).Tag = "처치료2"

            .sprDetail_보험.Cells(15, 2).Tag = "4기타횟수"
            .sprDetail_보험.Cells(15, 6).Tag = "4기타2"

            .sprDetail_보험.Cells(16, 2).Tag = "양도락횟수"
            .sprDetail_보험.Cells(16, 6).Tag = "양도락2"

            .sprDetail_보험.Cells(17, 2).Tag = "맥전도횟수"
            .sprDetail_보험.Cells(17, 6).Tag = "맥전도2"

            .sprDetail_보험.Cells(18, 2).Tag = "경락기능횟수"
            .sprDetail_보험.Cells(18, 6).Tag = "경락기능2"

            .sprDetail_보험.Cells(19, 2).Tag = "5기타횟수"
            .sprDetail_보험.Cells(19, 6).Tag = "5기타2"

            .sprDetail_보험.Cells(20, 4).Tag = "A의약품1"
            .sprDetail_보험.Cells(20, 6).Tag = "A의약품2"

            .sprDetail_보험.Cells(21, 4).Tag = "A치료재료1"
            .sprDetail_보험.Cells(21, 6).Tag = "A치료재료2"

            .sprDetail_보험.Cells(22, 4).Tag = "A진료행위1"
            .sprDetail_보험.Cells(22, 6).Tag = "A진료행위2"

            .sprDetail_보험.Cells(23, 4).Tag = "B의약품1"
            .sprDetail_보험.Cells(23, 6).Tag = "B의약품2"

            .sprDetail_보험.Cells(24, 4).Tag = "B치료재료1"
            .sprDetail_보험.Cells(24, 6).Tag = "B치료재료2"

            .sprDetail_보험.Cells(25, 4).Tag = "B진료행위1"
            .sprDetail_보험.Cells(25, 6).Tag = "B진료행위2"

            .sprDetail_보험.Cells(26, 4).Tag = "U의약품1"
            .sprDetail_보험.Cells(26, 6).Tag = "U의약품2"
            .sprDetail_보험.Cells(27, 4).Tag = "U치료재료1"
            .sprDetail_보험.Cells(27, 6).Tag = "U치료재료2"
            .sprDetail_보험.Cells(28, 4).Tag = "U진료행위1"
            .sprDetail_보험.Cells(28, 6).Tag = "U진료행위2"

            .sprDetail_보험.Cells(29, 4).Tag = "V의약품1"
            .sprDetail_보험.Cells(29, 6).Tag = "V의약품2"
            .sprDetail_보험.Cells(30, 4).Tag = "V치료재료1"
            .sprDetail_보험.Cells(30, 6).Tag = "V치료재료2"
            .sprDetail_보험.Cells(31, 4).Tag = "V진료행위1"
            .sprDetail_보험.Cells(31, 6).Tag = "V진료행위2"

            .sprDetail_보험.Cells(32, 4).Tag = "W의약품1"
            .sprDetail_보험.Cells(32, 6).Tag = "W의약품2"
            .sprDetail_보험.Cells(33, 4).Tag = "W치료재료1"
            .sprDetail_보험.Cells(33, 6).Tag = "W치료재료2"
            .sprDetail_보험.Cells(34, 4).Tag = "W진료행위1"
            .sprDetail_보험.Cells(34, 6).Tag = "W진료행위2"
            ' From row 35 on, most rows hold a single total in column 4. The exceptions are row 37
            ' (소계1/소계2) and row 38, where 가산율 goes in column 4 and 가산금 in column 6.
            .sprDetail_보험.Cells(35, 4).Tag = "보훈등100분의100본인부담총액"

            .sprDetail_보험.Cells(36, 4).Tag = "비급여총액"

            .sprDetail_보험.Cells(37, 4).Tag = "소계1"
            .sprDetail_보험.Cells(37, 6).Tag = "소계2"

            .sprDetail_보험.Cells(38, 4).Tag = "가산율"
            .sprDetail_보험.Cells(38, 6).Tag = "가산금"

            .sprDetail_보험.Cells(39, 4).Tag = "요양급여비용총액"

            .sprDetail_보험.Cells(40, 4).Tag = "본인일부부담금"

            ' This sheet has 지원금 at row 41 and 본인부담상한액초과금 at row 44, and sprDetail_급여 has neither.
            ' From row 44 the two sheets drift apart, so 진료비총액 is row 45 here but row 44 on the
            ' other sheet, while 청구액 is row 43 on both.
            .sprDetail_보험.Cells(41, 4).Tag = "지원금"

            .sprDetail_보험.Cells(42, 4).Tag = "장애인의료비"

            .sprDetail_보험.Cells(43, 4).Tag = "청구액"

            .sprDetail_보험.Cells(44, 4).Tag = "본인부담상한액초과금"


            .sprDetail_보험.Cells(45, 4).Tag = "진료비총액"

            .sprDetail_보험.Cells(46, 4).Tag = "보훈청구액"

            .sprDetail_보험.Cells(47, 4).Tag = "100/100본인부담금"

            .sprDetail_보험.Cells(48, 4).Tag = "보훈본인부담금"

            .sprDetail_보험.Cells(49, 4).Tag = "100미만총액"

            .sprDetail_보험.Cells(50, 4).Tag = "100미만본인부담금"

            .sprDetail_보험.Cells(51, 4).Tag = "100미만청구액"

            .sprDetail_보험.Cells(52, 4).Tag = "100미만보훈청구액"
        End With
    End Sub
    ''' <summary>
    ''' Mirrors SetTag_H_04 for sprDetail_급여 through row 40. Row 6 uses 집중치료 in place of 중환자실, and
    ''' rows 7 and 8 carry 식대1 and 안치료1 rather than the two 식대 rows.
    ''' </summary>
    Private Sub SetTag_H_05()
        With frmDetail_H
            .sprDetail_급여.Cells(0, 2).Tag = "초진횟수"
            .sprDetail_급여.Cells(0, 4).Tag = "초진1"
            .sprDetail_급여.Cells(0, 7).Tag = "초진2"

            .sprDetail_급여.Cells(1, 2).Tag = "재진횟수"
            .sprDetail_급여.Cells(1, 4).Tag = "재진1"
            .sprDetail_급여.Cells(1, 7).Tag = "재진2"

            .sprDetail_급여.Cells(2, 4).Tag = "1기타1"

            .sprDetail_급여.Cells(3, 4).Tag = "가정간호1"

            .sprDetail_급여.Cells(4, 2).Tag = "일반횟수"
            .sprDetail_급여.Cells(4, 4).Tag = "일반1"

            .sprDetail_급여.Cells(5, 2).Tag = "내소정횟수"
            .sprDetail_급여.Cells(5, 4).Tag = "내소정1"

            .sprDetail_급여.Cells(6, 2).Tag = "집중치료횟수"
            .sprDetail_급여.Cells(6, 4).Tag = "집중치료1"

            .sprDetail_급여.Cells(7, 4).Tag = "식대1"

            .sprDetail_급여.Cells(8, 4).Tag = "안치료1"

            .sprDetail_급여.Cells(9, 2).Tag = "내복횟수"
            .sprDetail_급여.Cells(9, 4).Tag = "내복1"

            .sprDetail_급여.Cells(10, 2).Tag = "처방전횟수"
            .sprDetail_급여.Cells(10, 6).Tag = "처방전2"

            .sprDetail_급여.Cells(11, 2).Tag = "침술횟수"
            .sprDetail_급여.Cells(11, 6).Tag = "침술2"

            .sprDetail_급여.Cells(12, 2).Tag = "구술횟수"
            .sprDetail_급여.Cells(12, 6).Tag = "구술2"

            .sprDetail_급여.Cells(13, 2).Tag = "부항술횟수"
            .sprDetail_급여.Cells(13, 6).Tag = "부항술2"

            .sprDetail_급여.Cells(14, 2).Tag = "처치료횟수"
            .sprDetail_급여.Cells(14, 6).Tag = "처치료2"

            .sprDetail_급여.Cells(15, 2).Tag = "4기타횟수"
            .sprDetail_급여.Cells(15, 6).Tag = "4기타2"

            .sprDetail_급여.Cells(16, 2).Tag = "양도락횟수"
            .sprDetail_급여.Cells(16, 6).Tag = "양도락2"

            .sprDetail_급여.Cells(17, 2).Tag = "맥전도횟수"
            .sprDetail_급여.Cells(17, 6).Tag = "맥전도2"

            .sprDetail_급여.Cells(18, 2).Tag = "경락기능횟수"
            .sprDetail_급여.Cells(18, 6).Tag = "경락기능2"

            .sprDetail_급여.Cells(19, 2).Tag = "5기타횟수"
            .sprDetail_급여.Cells(19, 6).Tag = "5기타2"

            .sprDetail_급여.Cells(20, 4).Tag = "A의약품1"
            .sprDetail_급여.Cells(20, 6).Tag = "A의약품2"
            .sprDetail_급여.Cells(21, 4).Tag = "A치료재료1"
            .sprDetail_급여.Cells(21, 6).Tag = "A치료재료2"
            .sprDetail_급여.Cells(22, 4).Tag = "A진료행위1"
            .sprDetail_급여.Cells(22, 6).Tag = "A진료행위2"

            .sprDetail_급여.Cells(23, 4).Tag = "B의약품1"
            .sprDetail_급여.Cells(23, 6).Tag = "B의약품2"
            .sprDetail_급여.Cells(24, 4).Tag = "B치료재료1"
            .sprDetail_급여.Cells(24, 6).Tag = "B치료재료2"
            .sprDetail_급여.Cells(25, 4).Tag = "B진료행위1"
            .sprDetail_급여.Cells(25, 6).Tag = "B진료행위2"


            .sprDetail_급여.Cells(26, 4).Tag = "U의약품1"
            .sprDetail_급여.Cells(26, 6).Tag = "U의약품2"
            .sprDetail_급여.Cells(27, 4).Tag = "U치료재료1"
            .sprDetail_급여.Cells(27, 6).Tag = "U치료재료2"
            .sprDetail_급여.Cells(28, 4).Tag = "U진료행위1"
            .sprDetail_급여.Cells(28, 6).Tag = "U진료행위2"

            .sprDetail_급여.Cells(29, 4).Tag = "V의약품1"
            .sprDetail_급여.Cells(29, 6).Tag = "V의약품2"
            .sprDetail_급여.Cells(30, 4).Tag = "V치료재료1"
            .sprDetail_급여.Cells(30, 6).Tag = "V치료재료2"
            .sprDetail_급여.Cells(31, 4).Tag = "V진료행위1"
            .sprDetail_급여.Cells(31, 6).Tag = "V진료행위2"

            .sprDetail_급여.Cells(32, 4).Tag = "W의약품1"
            .sprDetail_급여.Cells(32, 6).Tag = "W의약품2"
            .sprDetail_급여.Cells(33, 4).Tag = "W치료재료1"
            .sprDetail_급여.Cells(33, 6).Tag = "W치료재료2"
            .sprDetail_급여.Cells(34, 4).Tag = "W진료행위1"
            .sprDetail_급여.Cells(34, 6).Tag = "W진료행위2"
            .sprDetail_급여.Cells(35, 4).Tag = "보훈등100분의100본인부담총액"

            .sprDetail_급여.Cells(36, 4).Tag = "비급여총액"

            .sprDetail_급여.Cells(37, 4).Tag = "소계1"
            .sprDetail_급여.Cells(37, 6).Tag = "소계2"

            .sprDetail_급여.Cells(38, 4).Tag = "가산율"
            .sprDetail_급여.Cells(38, 6).Tag = "가산금"

            .sprDetail_급여.Cells(39, 4).Tag = "요양급여비용총액"

            .sprDetail_급여.Cells(40, 4).Tag = "본인일부부담금"

            ' Rows 41 and 42 hold 장애인의료비 and 대지급금. With no 지원금 or 본인부담상한액초과금 row, this sheet ends
            ' at row 51 with 100미만보훈청구액, one row earlier than sprDetail_보험.
            .sprDetail_급여.Cells(41, 4).Tag = "장애인의료비"
            .sprDetail_급여.Cells(42, 4).Tag = "대지급금"

            .sprDetail_급여.Cells(43, 4).Tag = "청구액"

            .sprDetail_급여.Cells(44, 4).Tag = "진료비총액"

            .sprDetail_급여.Cells(45, 4).Tag = "보훈청구액"

            .sprDetail_급여.Cells(46, 4).Tag = "100/100본인부담금"

            .sprDetail_급여.Cells(47, 4).Tag = "보훈본인부담금"

            .sprDetail_급여.Cells(48, 4).Tag = "100미만총액"

            .sprDetail_급여.Cells(49, 4).Tag = "100미만본인부담금"

            .sprDetail_급여.Cells(50, 4).Tag = "100미만청구액"

            .sprDetail_급여.Cells(51, 4).Tag = "100미만보훈청구액"
        End With
    End Sub


    ''' <summary>
    ''' Tags sprDetail_자보 rows 0 to 27. Rows 0 to 12 carry one tag each in column 4, and rows 13 to
    ''' 21 pair a 횟수 tag in column 2 with an amount tag in column 6. Rows 22 to 24 use columns 4 and
    ''' 6 together. The extra 선택진료비1 and 상급병실료1 rows push later items down, so 침술 sits at row 13
    ''' here instead of row 11.
    ''' </summary>
    Private Sub SetTag_H_07()
        With frmDetail_H
            .sprDetail_자보.Cells(0, 4).Tag = "초진1"
            .sprDetail_자보.Cells(1, 4).Tag = "재진1"
            .sprDetail_자보.Cells(2, 4).Tag = "1기타1"
            .sprDetail_자보.Cells(3, 4).Tag = "가정간호1"
            .sprDetail_자보.Cells(4, 4).Tag = "선택진료비1"
            .sprDetail_자보.Cells(5, 4).Tag = "일반1"
            .sprDetail_자보.Cells(6, 4).Tag = "내소정1"
            .sprDetail_자보.Cells(7, 4).Tag = "집중치료1"
            .sprDetail_자보.Cells(8, 4).Tag = "기본식대1"
            .sprDetail_자보.Cells(9, 4).Tag = "가산식대1"

            .sprDetail_자보.Cells(10, 4).Tag = "상급병실료1"
            .sprDetail_자보.Cells(11, 4).Tag = "내복1"
            .sprDetail_자보.Cells(12, 4).Tag = "처방전2"

            .sprDetail_자보.Cells(13, 2).Tag = "침술횟수"
            .sprDetail_자보.Cells(13, 6).Tag = "침술2"

            .sprDetail_자보.Cells(14, 2).Tag = "구술횟수"
            .sprDetail_자보.Cells(14, 6).Tag = "구술2"

            .sprDetail_자보.Cells(15, 2).Tag = "부항술횟수"
            .sprDetail_자보.Cells(15, 6).Tag = "부항술2"

            .sprDetail_자보.Cells(16, 2).Tag = "처치료횟수"
            .sprDetail_자보.Cells(16, 6).Tag = "처치료2"

            .sprDetail_자보.Cells(17, 2).Tag = "4기타횟수"
            .sprDetail_자보.Cells(17, 6).Tag = "4기타2"

            .sprDetail_자보.Cells(18, 2).Tag = "양도락횟수"
            .sprDetail_자보.Cells(18, 6).Tag = "양도락2"

            .sprDetail_자보.Cells(19, 2).Tag = "맥전도횟수"
            .sprDetail_자보.Cells(19, 6).Tag = "맥전도2"

            .sprDetail_자보.Cells(20, 2).Tag = "경락기능횟수"
            .sprDetail_자보.Cells(20, 6).Tag = "경락기능2"

            .sprDetail_자보.Cells(21, 2).Tag = "5기타횟수"
            .sprDetail_자보.Cells(21, 6).Tag = "5기타2"

            .sprDetail_자보.Cells(22, 4).Tag = "환자납부액1"
            .sprDetail_자보.Cells(22, 6).Tag = "환자납부액2"

            .sprDetail_자보.Cells(23, 4).Tag = "소계1"
            .sprDetail_자보.Cells(23, 6).Tag = "소계2"

            .sprDetail_자보.Cells(24, 4).Tag = "가산율"
            .sprDetail_자보.Cells(24, 6).Tag = "가산금"

            .sprDetail_자보.Cells(25, 4).Tag = "진료비총액"
            .sprDetail_자보.Cells(26, 4).Tag = "환자납부총액"
            .sprDetail_자보.Cells(27, 4).Tag = "청구액"
        End With
    End Sub
    ''' <summary>
    ''' Tags sprDetail_산재 rows 0 to 26, with every amount tag in column 3 and no 횟수 tags. Row 24
    ''' alone uses two columns, with 가산율 in column 2 beside 가산금1 in column 3.
    ''' </summary>
    Private Sub SetTag_H_08()
        With frmDetail_H
            .sprDetail_산재.Cells(0, 3).Tag = "초진1"
            .sprDetail_산재.Cells(1, 3).Tag = "재진1"
            .sprDetail_산재.Cells(2, 3).Tag = "의약품1"
            .sprDetail_산재.Cells(3, 3).Tag = "일반1"
            .sprDetail_산재.Cells(4, 3).Tag = "내소정1"
            .sprDetail_산재.Cells(5, 3).Tag = "집중치료1"
            .sprDetail_산재.Cells(6, 3).Tag = "약가1"
            .sprDetail_산재.Cells(7, 3).Tag = "식대1"
            .sprDetail_산재.Cells(8, 3).Tag = "재료대1"
            .sprDetail_산재.Cells(9, 3).Tag = "이송료1"
            .sprDetail_산재.Cells(10, 3).Tag = "확인수수료1"
            .sprDetail_산재.Cells(11, 3).Tag = "3기타1"
            .sprDetail_산재.Cells(12, 3).Tag = "3소계1"
            .sprDetail_산재.Cells(13, 3).Tag = "3소계123_1"
            .sprDetail_산재.Cells(14, 3).Tag = "침술1"
            .sprDetail_산재.Cells(15, 3).Tag = "구술1"
            .sprDetail_산재.Cells(16, 3).Tag = "부항술1"
            .sprDetail_산재.Cells(17, 3).Tag = "처치료1"
            .sprDetail_산재.Cells(18, 3).Tag = "양도락1"
            .sprDetail_산재.Cells(19, 3).Tag = "맥전도1"
            .sprDetail_산재.Cells(20, 3).Tag = "경락기능1"
            .sprDetail_산재.Cells(21, 3).Tag = "처방조제료1"

            .sprDetail_산재.Cells(22, 3).Tag = "4기타1"
            .sprDetail_산재.Cells(23, 3).Tag = "4소계1"
            .sprDetail_산재.Cells(24, 2).Tag = "가산율"
            .sprDetail_산재.Cells(24, 3).Tag = "가산금1"
            .sprDetail_산재.Cells(25, 3).Tag = "4소계+가산액1"
            .sprDetail_산재.Cells(26, 3).Tag = "총계1"
        End With
    End Sub
#End Region

    Private Sub cmbListSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbListSearch.SelectedIndexChanged
        ' Selection changes are ignored while FormLoad is False, so no search runs until the flag
        ' is set.
        If FormLoad = False Then Exit Sub

        ' The index is captured before GumseakListLoad runs, so a failed load clears the sheet
        ' that was active when the selection changed.
        Dim aSheetIndex As Integer = Me.sprMyungdan.ActiveSheetIndex

        ' GumseakListLoad is called with "일련번호" and -1. When it returns False, the active sheet is
        ' emptied and both counters show 0. If the sheet already has no rows, nothing is cleared
        ' and the counter labels keep their previous values.
        If GumseakListLoad("일련번호", -1) = False Then
            With Me.sprMyungdan.Sheets(aSheetIndex)
                If .RowCount > 0 Then
                    .ClearRange(0, 0, .RowCount, .ColumnCount, True)
                    .RowCount = 0
                    ' Assigning the integer 0 to Text relies on implicit conversion and displays
                    ' "0".
                    lblOKCnt.Text = 0
                    lblNonOkCnt.Text = 0
                End If
            End With
        End If
    End Sub
    Private Sub btnViewer_Click(sender As Object, e As EventArgs) Handles btnViewer_.Click
        Dim aChart As String = Trim(lblChart.Text)
        ' A chart label made only of spaces counts as empty, so the viewer opens only when the
        ' label holds a non-blank chart.
        If Trim(aChart) <> "" Then
            emrViewerLoad(aChart)
        End If
    End Sub
    ''' <summary>
    ''' Works out the date range handed to cls열람.EMRViewerLoad. When deR.dbWeibgu trims to "1", the
    ''' range is gData.Chungymd to gData.Teymd; otherwise it spans the month in deR.dbYm.
    ''' </summary>
    Private Sub emrViewerLoad(ByVal Chart As String, Optional ByVal isChartLoading As Boolean = False)
        Dim s1 As String
        Dim s2 As String

        If Trim(deR.dbWeibgu) = "1" Then
            s1 = gData.Chungymd
            s2 = gData.Teymd
        Else
            ' For dbYm "202403", s1 becomes "20240301" and s2 is "202403" followed by whatever
            ' NalsuGaesan2 returns for 2024 and 3, the values Val gives for "2024" and "03". dbYm
            ' must start with a four-digit year and a two-digit month, since Left and Mid read
            ' fixed positions.
            s1 = deR.dbYm & "01"
            s2 = deR.dbYm & NalsuGaesan2(Val(Strings.Left(deR.dbYm, 4)), Val(Mid(deR.dbYm, 5, 2)))
        End If

        ' The third argument is always an empty string. isChartLoading is False unless a caller
        ' passes it, and btnViewer_Click does not.
        cls열람.EMRViewerLoad(cUsrR, Chart, "", isChartLoading, s1, s2)
    End Sub
    Private Sub btnButton5_Click(sender As Object, e As EventArgs) Handles btnButton5.Click
        ' ControlsSize_MakeCollection receives the form and the stored Simsa_ControlsSize value,
        ' and Save persists the settings. frmSimsa_Shown later restores that layout through
        ' ControlsSize_Load.
        With New My.MySettings
            ControlsSize_MakeCollection(Me, .Simsa_ControlsSize)
            .Save()
        End With
        Msg("현재 화면구성이 저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub
    Private Sub btnButton6_Click(sender As Object, e As EventArgs) Handles btnButton6.Click
        With New My.MySettings
            ' Setting Simsa_ControlsSize to Nothing and saving drops the stored layout. The open
            ' form is not re-laid out here, which matches the message that the reset applies on
            ' reconnect.
            .Simsa_ControlsSize = Nothing
            .Save()
        End With
        Msg("화면구성의 설정이 초기화되었습니다. 재접속시 적용됩니다.", MessageBoxButtons.OK, 1, "")
    End Sub
    Private Sub frmSimsa_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With New My.MySettings
            ' Restores the saved layout when the form is first displayed, using the same
            ' Simsa_ControlsSize setting that the save and reset buttons write.
            ControlsSize_Load(Me, .Simsa_ControlsSize)
        End With
    End Sub
    Private Sub btnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click

    End Sub
    Private Sub ButtonItem1_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub cmdOrder_Click(sender As Object, e As EventArgs) Handles cmdOrder.Click
        ' Expands the button's popup on a plain click.
        cmdOrder.Expanded = True
    End Sub
    Private Sub cmdOrder_PopupOpen(sender As Object, e As EventArgs) Handles cmdOrder.PopupOpen
        ' The checkbox is refreshed from WSREC.listAscending each time the popup opens, so it
        ' reflects changes made elsewhere. btnChasuMake is shown only for users whose cUsrR.Part
        ' is "9".
        chkListAscedning.Checked = WSREC.listAscending
        btnChasuMake.Visible = (cUsrR.Part = "9")
    End Sub
    Private Sub chkListAscedning_Click(sender As Object, e As EventArgs) Handles chkListAscedning.Click
        ' Updates the in-memory flag first, then persists it with clientSetupSave under "0002" and
        ' "145" as "Y" or "N". The popup therefore shows the same state the next time it opens.
        WSREC.listAscending = chkListAscedning.Checked
        clientSetupSave("0002", "145", If(WSREC.listAscending, "Y", "N"))
    End Sub
    Private Sub tabResult_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabResult.SelectedTabChanged
        ' The selected tab index is used directly as the sheet index of sprResultList, so
        ' tabResult's tabs must keep the same order and number as that grid's sheets.
        Dim tabIndex As Integer = tabResult.SelectedTabIndex
        Me.sprResultList.ActiveSheetIndex = tabIndex

    End Sub
    ''' <summary>
    ''' Empties the result labels, the memo box and the amount columns of both sprResult sheets,
    ''' then shows the sheet for the given type and resets sprResultList. Yuhyung "04" shows sheet 0
    ''' and "05" shows sheet 1; any other value leaves sheet visibility as it was.
    ''' </summary>
    Private Sub simsaResultClear(ByVal Yuhyung As String)

        lblBonMinus.Text = ""
        lblBonAdd.Text = ""

        lblBohunMinus.Text = ""
        lblBohunAdd.Text = ""

        lblSBonMinus.Text = ""
        lblSBonAdd.Text = ""

        txtResultChamgo.Text = ""

        Dim nF As Integer = 0

        ' Both sheets are cleared whatever the type, so switching between "04" and "05" shows
        ' neither sheet with earlier figures. ClearRange takes a start row and column followed by
        ' row and column counts, so each call starts at row 0 and covers every current row.
        With Me.sprResult.Sheets(0)
            .ClearRange(0, 1, .RowCount, 1, True) '삭감+
            .ClearRange(0, 3, .RowCount, 3, True) '삭감-
        End With

        With Me.sprResult.Sheets(1)
            .ClearRange(0, 1, .RowCount, 1, True) '삭감+
            .ClearRange(0, 3, .RowCount, 3, True) '삭감-
        End With

        Select Case Trim(Yuhyung)
            Case "04"
                sprResult.Sheets(0).Visible = True
                sprResult.Sheets(1).Visible = False
            Case "05"
                sprResult.Sheets(1).Visible = True
                sprResult.Sheets(0).Visible = False
        End Select

        ' Loops over sheets 0 to 4 of sprResultList, so the grid must have at least five sheets.
        ' Each sheet loses all its rows and is then given 10 blank rows, so it ends at 10 rows
        ' whether it held 0 or 50 before.
        For nF = 0 To 4
            With sprResultList.Sheets(nF)
                If .RowCount > 0 Then .RemoveRows(0, .RowCount)

                .RowCount = 10
            End With
        Next
    End Sub

End Class
