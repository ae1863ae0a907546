' Labels cells of three detail grids on frmDetail_Y by assigning string tags, one method per grid:
' sprDetail_급여, sprDetail_자보 and sprDetail_산재. Each method only writes Cell.Tag values inside a
' With block on frmDetail_Y. Nothing is read, calculated or returned, and cell values are left
' untouched. The same tag strings, such as "초진1" or "CT1", recur across the three grids, so a tag
' is unique only within its own grid and any lookup by tag has to be scoped to one grid. Code that
' finds a cell by its Tag depends on the matching method having run on that grid first.
Imports braneTec
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Imports cspDrawPrint.clsDrawPrint
Imports cspModComRecord
Imports cspModels

Partial Public Class frmSimsa
    Inherits Form

    ''' <summary>
    ''' Tags sprDetail_급여 in a fixed layout: column 2 holds a count tag ending in 횟수, column 4 the
    ''' first amount ending in 1, and column 6 the second amount ending in 2. Rows 0 and 1 are the
    ''' exception and put their second amount in column 7. Indexes reach row 80 and column 7, so the
    ''' grid needs at least 81 rows and 8 columns for these cells.
    ''' </summary>
    Private Sub SetTag_Y_05()
        With frmDetail_Y
            ' First-visit row with count, first amount and second amount; the second amount sits
            ' at column 7, not the column 6 used for second amounts from row 14 on.
            .sprDetail_급여.Cells(0, 2).Tag = "초진횟수"
            .sprDetail_급여.Cells(0, 4).Tag = "초진1"
            .sprDetail_급여.Cells(0, 7).Tag = "초진2"

            .sprDetail_급여.Cells(1, 2).Tag = "재진횟수"
            .sprDetail_급여.Cells(1, 4).Tag = "재진1"
            .sprDetail_급여.Cells(1, 7).Tag = "재진2"

            ' Rows 2 to 4 and row 12 carry only an amount in column 4 and have no count cell.
            .sprDetail_급여.Cells(2, 4).Tag = "의약품1"

            .sprDetail_급여.Cells(3, 4).Tag = "응급회송1"

            .sprDetail_급여.Cells(4, 4).Tag = "가정간호1"

            .sprDetail_급여.Cells(5, 2).Tag = "만성질환횟수"
            .sprDetail_급여.Cells(5, 4).Tag = "만성질환1"

            .sprDetail_급여.Cells(6, 2).Tag = "일반횟수"
            .sprDetail_급여.Cells(6, 4).Tag = "일반1"

            .sprDetail_급여.Cells(7, 2).Tag = "내소정횟수"
            .sprDetail_급여.Cells(7, 4).Tag = "내소정1"

            .sprDetail_급여.Cells(8, 2).Tag = "중환자실횟수"
            .sprDetail_급여.Cells(8, 4).Tag = "중환자실1"

            .sprDetail_급여.Cells(9, 2).Tag = "격리병실횟수"
            .sprDetail_급여.Cells(9, 4).Tag = "격리병실1"

            .sprDetail_급여.Cells(10, 2).Tag = "신생아횟수"
            .sprDetail_급여.Cells(10, 4).Tag = "신생아1"

            .sprDetail_급여.Cells(11, 2).Tag = "입원료기타횟수"
            .sprDetail_급여.Cells(11, 4).Tag = "입원료기타1"

            .sprDetail_급여.Cells(12, 4).Tag = "식대1"

            .sprDetail_급여.Cells(13, 2).Tag = "안치료횟수"
            .sprDetail_급여.Cells(13, 4).Tag = "안치료1"

            .sprDetail_급여.Cells(14, 2).Tag = "내복횟수"
            .sprDetail_급여.Cells(14, 4).Tag = "내복1"
            .sprDetail_급여.Cells(14, 6).Tag = "내복2"

            .sprDetail_급여.Cells(15, 2).Tag = "외용횟수"
            .sprDetail_급여.Cells(15, 4).Tag = "외용1"
            .sprDetail_급여.Cells(15, 6).Tag = "외용2"

            .sprDetail_급여.Cells(16, 2).Tag = "처방전횟수"
            .sprDetail_급여.Cells(16, 4).Tag = "처방전1"

            .sprDetail_급여.Cells(17, 2).Tag = "피하근육횟수"
            .sprDetail_급여.Cells(17, 4).Tag = "피하근육1"
            .sprDetail_급여.Cells(17, 6).Tag = "피하근육2"

            .sprDetail_급여.Cells(18, 2).Tag = "정맥내횟수"
            .sprDetail_급여.Cells(18, 4).Tag = "정맥내1"
            .sprDetail_급여.Cells(18, 6).Tag = "정맥내2"

            ' Row 19 tags both amount columns but has no count tag in column 2.
            .sprDetail_급여.Cells(19, 4).Tag = "수액제1"
            .sprDetail_급여.Cells(19, 6).Tag = "수액제2"

            .sprDetail_급여.Cells(20, 2).Tag = "주사료기타횟수"
            .sprDetail_급여.Cells(20, 4).Tag = "주사료기타1"
            .sprDetail_급여.Cells(20, 6).Tag = "주사료기타2"

            ' This tag has no numeric suffix, unlike the neighbouring item amount tags in column
            ' 4, so a lookup must use the string exactly as written.
            .sprDetail_급여.Cells(21, 4).Tag = "특정재료"

            .sprDetail_급여.Cells(22, 2).Tag = "수혈횟수"
            .sprDetail_급여.Cells(22, 4).Tag = "수혈1"
            .sprDetail_급여.Cells(22, 6).Tag = "수혈2"

            .sprDetail_급여.Cells(23, 2).Tag = "마취료횟수"
            .sprDetail_급여.Cells(23, 4).Tag = "마취료1"
            .sprDetail_급여.Cells(23, 6).Tag = "마취료2"

            .sprDetail_급여.Cells(24, 2).Tag = "이학요법횟수"
            .sprDetail_급여.Cells(24, 4).Tag = "이학요법1"
            .sprDetail_급여.Cells(24, 6).Tag = "이학요법2"

            .sprDetail_급여.Cells(25, 2).Tag = "정신요법횟수"
            .sprDetail_급여.Cells(25, 4).Tag = "정신요법1"
            .sprDetail_급여.Cells(25, 6).Tag = "정신요법2"

            .sprDetail_급여.Cells(26, 2).Tag = "처치수술횟수"
            .sprDetail_급여.Cells(26, 4).Tag = "처치수술1"
            .sprDetail_급여.Cells(26, 6).Tag = "처치수술2"

            .sprDetail_급여.Cells(27, 2).Tag = "캐스트횟수"
            .sprDetail_급여.Cells(27, 4).Tag = "캐스트1"
            .sprDetail_급여.Cells(27, 6).Tag = "캐스트2"

            .sprDetail_급여.Cells(28, 2).Tag = "자체검사횟수"
            .sprDetail_급여.Cells(28, 4).Tag = "자체검사1"
            .sprDetail_급여.Cells(28, 6).Tag = "자체검사2"

            .sprDetail_급여.Cells(29, 4).Tag = "위탁관리1"

            .sprDetail_급여.Cells(30, 2).Tag = "위탁검사횟수"
            .sprDetail_급여.Cells(30, 4).Tag = "위탁검사1"

            .sprDetail_급여.Cells(31, 2).Tag = "진단횟수"
            .sprDetail_급여.Cells(31, 4).Tag = "진단1"
            .sprDetail_급여.Cells(31, 6).Tag = "진단2"

            .sprDetail_급여.Cells(32, 2).Tag = "치료횟수"
            .sprDetail_급여.Cells(32, 4).Tag = "치료1"
            .sprDetail_급여.Cells(32, 6).Tag = "치료2"

            .sprDetail_급여.Cells(33, 2).Tag = "정액수가횟수"
            .sprDetail_급여.Cells(33, 4).Tag = "정액수가1"

            .sprDetail_급여.Cells(34, 2).Tag = "CT횟수"
            .sprDetail_급여.Cells(34, 4).Tag = "CT1"
            .sprDetail_급여.Cells(34, 6).Tag = "CT2"

            .sprDetail_급여.Cells(35, 2).Tag = "MRI횟수"
            .sprDetail_급여.Cells(35, 4).Tag = "MRI1"
            .sprDetail_급여.Cells(35, 6).Tag = "MRI2"

            .sprDetail_급여.Cells(36, 2).Tag = "PET횟수"
            .sprDetail_급여.Cells(36, 4).Tag = "PET1"
            .sprDetail_급여.Cells(36, 6).Tag = "PET2"

            ' Row 37 closes the item rows with a single total. Row 38 gets no tag, and the
            ' prefixed groups that follow start at row 39.
            .sprDetail_급여.Cells(37, 4).Tag = "특수장비총액"

            ' Seven groups, prefixed A, B, D, E, U, V and W, each take three consecutive rows for
            ' 의약품, 치료재료 and 진료행위, with amounts in columns 4 and 6. One untagged row separates the
            ' groups, so a group starting at row r is followed by the next one at r + 4. For
            ' example, A starts at 39 and B at 43, and the pattern continues up to W at 63.
            .sprDetail_급여.Cells(39, 4).Tag = "A의약품1"
            .sprDetail_급여.Cells(39, 6).Tag = "A의약품2"
            .sprDetail_급여.Cells(40, 4).Tag = "A치료재료1"
            .sprDetail_급여.Cells(40, 6).Tag = "A치료재료2"
            .sprDetail_급여.Cells(41, 4).Tag = "A진료행위1"
            .sprDetail_급여.Cells(41, 6).Tag = "A진료행위2"

            .sprDetail_급여.Cells(43, 4).Tag = "B의약품1"
            .sprDetail_급여.Cells(43, 6).Tag = "B의약품2"
            .sprDetail_급여.Cells(44, 4).Tag = "B치료재료1"
            .sprDetail_급여.Cells(44, 6).Tag = "B치료재료2"
            .sprDetail_급여.Cells(45, 4).Tag = "B진료행위1"
            .sprDetail_급여.Cells(45, 6).Tag = "B진료행위2"

            .sprDetail_급여.Cells(47, 4).Tag = "D의약품1"
            .sprDetail_급여.Cells(47, 6).Tag = "D의약품2"
            .sprDetail_급여.Cells(48, 4).Tag = "D치료재료1"
            .sprDetail_급여.Cells(48, 6).Tag = "D치료재료2"
            .sprDetail_급여.Cells(49, 4).Tag = "D진료행위1"
            .sprDetail_급여.Cells(49, 6).Tag = "D진료행위2"

            .sprDetail_급여.Cells(51, 4).Tag = "E의약품1"
            .sprDetail_급여.Cells(51, 6).Tag = "E의약품2"
            .sprDetail_급여.Cells(52, 4).Tag = "E치료재료1"
            .sprDetail_급여.Cells(52, 6).Tag = "E치료재료2"
            .sprDetail_급여.Cells(53, 4).Tag = "E진료행위1"
            .sprDetail_급여.Cells(53, 6).Tag = "E진료행위2"

            .sprDetail_급여.Cells(55, 4).Tag = "U의약품1"
            .sprDetail_급여.Cells(55, 6).Tag = "U의약품2"
            .sprDetail_급여.Cells(56, 4).Tag = "U치료재료1"
            .sprDetail_급여.Cells(56, 6).Tag = "U치료재료2"
            .sprDetail_급여.Cells(57, 4).Tag = "U진료행위1"
            .sprDetail_급여.Cells(57, 6).Tag = "U진료행위2"

            .sprDetail_급여.Cells(59, 4).Tag = "V의약품1"
            .sprDetail_급여.Cells(59, 6).Tag = "V의약품2"
            .sprDetail_급여.Cells(60, 4).Tag = "V치료재료1"
            .sprDetail_급여.Cells(60, 6).Tag = "V치료재료2"
            .sprDetail_급여.Cells(61, 4).Tag = "V진료행위1"
            .sprDetail_급여.Cells(61, 6).Tag = "V진료행위2"

            .sprDetail_급여.Cells(63, 4).Tag = "W의약품1"
            .sprDetail_급여.Cells(63, 6).Tag = "W의약품2"
            .sprDetail_급여.Cells(64, 4).Tag = "W치료재료1"
            .sprDetail_급여.Cells(64, 6).Tag = "W치료재료2"
            .sprDetail_급여.Cells(65, 4).Tag = "W진료행위1"
            .sprDetail_급여.Cells(65, 6).Tag = "W진료행위2"

            ' From row 66 on, the rows are totals and claim figures, tagged mostly in column 4
            ' only; rows 68, 69, 71 and 72 also tag column 6.
            .sprDetail_급여.Cells(66, 4).Tag = "보훈등100분의100본인부담총액"
            .sprDetail_급여.Cells(67, 4).Tag = "비급여총액"
            .sprDetail_급여.Cells(68, 4).Tag = "소계1"
            .sprDetail_급여.Cells(68, 6).Tag = "소계2"

            ' The rate and the added amount share row 69, with the rate in column 4 and the amount
            ' in column 6.
            .sprDetail_급여.Cells(69, 4).Tag = "가산율"
            .sprDetail_급여.Cells(69, 6).Tag = "가산금"

            .sprDetail_급여.Cells(70, 4).Tag = "의료급여비용총액"
            .sprDetail_급여.Cells(71, 4).Tag = "본인일부부담금"
            .sprDetail_급여.Cells(71, 6).Tag = "장애인의료비"
            .sprDetail_급여.Cells(72, 4).Tag = "청구액"
            .sprDetail_급여.Cells(72, 6).Tag = "진료비총액"

            ' Rows 73 to 80 carry one column 4 tag each, and row 80 is the highest row index this
            ' method touches.
            .sprDetail_급여.Cells(73, 4).Tag = "보훈청구액"
            .sprDetail_급여.Cells(74, 4).Tag = "100/100본인부담금"
            .sprDetail_급여.Cells(75, 4).Tag = "보훈일부부담금"

            .sprDetail_급여.Cells(76, 4).Tag = "100미만총액"
            .sprDetail_급여.Cells(77, 4).Tag = "100미만본인부담금"
            .sprDetail_급여.Cells(78, 4).Tag = "100미만청구액"
            .sprDetail_급여.Cells(79, 4).Tag = "100미만보훈청구액"

            .sprDetail_급여.Cells(80, 4).Tag = "대지급금"
        End With
    End Sub

    ''' <summary>
    ''' Tags sprDetail_자보, where only rows 0 and 1 have count tags in column 2. Every other row tags
    ''' column 4 for the first amount and, for some items, column 6 for the second. Rows 6 and 7 get
    ''' no tags. Indexes reach row 48 and column 6, so the grid needs at least 49 rows and 7
    ''' columns.
    ''' </summary>
    Private Sub SetTag_Y_07()
        With frmDetail_Y

            .sprDetail_자보.Cells(0, 2).Tag = "초진횟수"
            .sprDetail_자보.Cells(0, 4).Tag = "초진1"
            .sprDetail_자보.Cells(1, 2).Tag = "재진횟수"
            .sprDetail_자보.Cells(1, 4).Tag = "재진1"

            .sprDetail_자보.Cells(2, 4).Tag = "의약품1"

            .sprDetail_자보.Cells(3, 4).Tag = "응급회송1"
            .sprDetail_자보.Cells(4, 4).Tag = "선택진료비1"
            ' Leading digits in tags such as 1기타1, 4기타1, 5선택진료비1, 8선택진료비1 and 10선택진료비1 keep
            ' otherwise repeated item names distinct, so each tag string in this grid appears
            ' once.
            .sprDetail_자보.Cells(5, 4).Tag = "1기타1"

            .sprDetail_자보.Cells(8, 4).Tag = "일반1"

            .sprDetail_자보.Cells(9, 4).Tag = "내소정1"

            .sprDetail_자보.Cells(10, 4).Tag = "중환자실1"

            .sprDetail_자보.Cells(11, 4).Tag = "격리병실1"

            .sprDetail_자보.Cells(12, 4).Tag = "신생아1"

            .sprDetail_자보.Cells(13, 4).Tag = "입원료기타1"

            ' Meal charges are split over two rows here, 기본식대1 at row 14 and 가산식대1 at row 15,
            ' while the 급여 grid uses a single 식대1.
            .sprDetail_자보.Cells(14, 4).Tag = "기본식대1"

            .sprDetail_자보.Cells(15, 4).Tag = "가산식대1"

            .sprDetail_자보.Cells(16, 4).Tag = "상급병실료1"

            .sprDetail_자보.Cells(17, 4).Tag = "내복1"

            .sprDetail_자보.Cells(18, 4).Tag = "외용1"

            .sprDetail_자보.Cells(19, 4).Tag = "처방전1"

            .sprDetail_자보.Cells(20, 4).Tag = "피하근육1"
            .sprDetail_자보.Cells(20, 6).Tag = "피하근육2"

            .sprDetail_자보.Cells(21, 4).Tag = "정맥내1"
            .sprDetail_자보.Cells(21, 6).Tag = "정맥내2"

            .sprDetail_자보.Cells(22, 4).Tag = "수액제1"
            .sprDetail_자보.Cells(22, 6).Tag = "수액제2"

            .sprDetail_자보.Cells(23, 4).Tag = "4기타1"
            .sprDetail_자보.Cells(23, 6).Tag = "4기타2"

            .sprDetail_자보.Cells(24, 4).Tag = "특정재료1"

            .sprDetail_자보.Cells(25, 4).Tag = "수혈1"
            .sprDetail_자보.Cells(25, 6).Tag = "수혈2"

            .sprDetail_자보.Cells(26, 4).Tag = "마취1"
            .sprDetail_자보.Cells(26, 6).Tag = "마취2"

            .sprDetail_자보.Cells(27, 4).Tag = "5선택진료비1"

            .sprDetail_자보.Cells(28, 4).Tag = "이학요법1"
            .sprDetail_자보.Cells(28, 6).Tag = "이학요법2"

            .sprDetail_자보.Cells(29, 4).Tag = "정신요법1"
            .sprDetail_자보.Cells(29, 6).Tag = "정신요법2"

            .sprDetail_자보.Cells(30, 4).Tag = "처치수술1"
            .sprDetail_자보.Cells(30, 6).Tag = "처치수술2"

            .sprDetail_자보.Cells(31, 4).Tag = "캐스트1"
            .sprDetail_자보.Cells(31, 6).Tag = "캐스트2"

            ' This tag is set on column 4, like the other amounts in this grid.
            .sprDetail_자보.Cells(32, 4).Tag = "8선택진료비1"
            .sprDetail_자보.Cells(33, 4).Tag = "8기타1"
            .sprDetail_자보.Cells(33, 6).Tag = "8기타2"
            .sprDetail_자보.Cells(34, 4).Tag = "자체검사1"
            .sprDetail_자보.Cells(34, 6).Tag = "자체검사2"
            .sprDetail_자보.Cells(35, 4).Tag = "위탁검사관리1"
            .sprDetail_자보.Cells(36, 4).Tag = "위탁검사1"
            .sprDetail_자보.Cells(37, 4).Tag = "진단1"
            .sprDetail_자보.Cells(37, 6).Tag = "진단2"
            .sprDetail_자보.Cells(38, 4).Tag = "치료1"
            .sprDetail_자보.Cells(38, 6).Tag = "치료2"

            .sprDetail_자보.Cells(39, 4).Tag = "10선택진료비1"
            ' 환자납부액 takes both amount columns at row 40, while 환자납부총액 at row 47 takes only column
            ' 4.
            .sprDetail_자보.Cells(40, 4).Tag = "환자납부액1"
            .sprDetail_자보.Cells(40, 6).Tag = "환자납부액2"
            .sprDetail_자보.Cells(41, 4).Tag = "CT1"
            .sprDetail_자보.Cells(41, 6).Tag = "CT2"
            .sprDetail_자보.Cells(42, 4).Tag = "MRI1"
            .sprDetail_자보.Cells(42, 6).Tag = "MRI2"
            .sprDetail_자보.Cells(43, 4).Tag = "PET1"
            .sprDetail_자보.Cells(43, 6).Tag = "PET2"
            .sprDetail_자보.Cells(44, 4).Tag = "소계1"
            .sprDetail_자보.Cells(44, 6).Tag = "소계2"
            ' As in the 급여 grid, the rate and the added amount share a row, here row 45, in
            ' columns 4 and 6.
            .sprDetail_자보.Cells(45, 4).Tag = "가산율"
            .sprDetail_자보.Cells(45, 6).Tag = "가산금"
            .sprDetail_자보.Cells(46, 4).Tag = "진료비총액"

            .sprDetail_자보.Cells(47, 4).Tag = "환자납부총액"
            .sprDetail_자보.Cells(48, 4).Tag = "청구액"
        End With
    End Sub

    ''' <summary>
    ''' Tags sprDetail_산재 with one amount per row in column 3 for rows 0 to 34, leaving no row in
    ''' that range untagged. The only other column used is column 2 at row 32. The grid needs at
    ''' least 35 rows and 4 columns for these indexes.
    ''' </summary>
    Private Sub SetTag_Y_08()
        With frmDetail_Y

            .sprDetail_산재.Cells(0, 3).Tag = "초진1"
            .sprDetail_산재.Cells(1, 3).Tag = "재진1"
            .sprDetail_산재.Cells(2, 3).Tag = "의약품1"
            .sprDetail_산재.Cells(3, 3).Tag = "응급회송1"
            .sprDetail_산재.Cells(4, 3).Tag = "입원료1"
            ' Tags containing 소계 follow each block of item rows: 1소계1 comes after rows 0 to 4,
            ' 3소계1 after rows 6 to 16, 3소계123_1 sits directly below it at row 18, and 4소계1 comes
            ' after rows 19 to 30.
            .sprDetail_산재.Cells(5, 3).Tag = "1소계1"

            .sprDetail_산재.Cells(6, 3).Tag = "약가1"
            .sprDetail_산재.Cells(7, 3).Tag = "식대1"
            .sprDetail_산재.Cells(8, 3).Tag = "의지보조기1"
            .sprDetail_산재.Cells(9, 3).Tag = "재료대1"
            .sprDetail_산재.Cells(10, 3).Tag = "이송료1"
            .sprDetail_산재.Cells(11, 3).Tag = "혈액1"
            .sprDetail_산재.Cells(12, 3).Tag = "MRI1"
            .sprDetail_산재.Cells(13, 3).Tag = "초음파1"
            .sprDetail_산재.Cells(14, 3).Tag = "치과보철료1"
            .sprDetail_산재.Cells(15, 3).Tag = "확인수수료1"
            .sprDetail_산재.Cells(16, 3).Tag = "3기타1"
            .sprDetail_산재.Cells(17, 3).Tag = "3소계1"

            .sprDetail_산재.Cells(18, 3).Tag = "3소계123_1"

            .sprDetail_산재.Cells(19, 3).Tag = "검사료1"
            .sprDetail_산재.Cells(20, 3).Tag = "방사선료1"
            .sprDetail_산재.Cells(21, 3).Tag = "CT1"
            .sprDetail_산재.Cells(22, 3).Tag = "처방조제료1"
            .sprDetail_산재.Cells(23, 3).Tag = "주사료1"
            .sprDetail_산재.Cells(24, 3).Tag = "마취료1"
            .sprDetail_산재.Cells(25, 3).Tag = "재활물리치료1"
            .sprDetail_산재.Cells(26, 3).Tag = "정신요법1"
            .sprDetail_산재.Cells(27, 3).Tag = "처치수술1"
            .sprDetail_산재.Cells(28, 3).Tag = "캐스트1"
            .sprDetail_산재.Cells(29, 3).Tag = "보행훈련1"
            .sprDetail_산재.Cells(30, 3).Tag = "4기타1"
            .sprDetail_산재.Cells(31, 3).Tag = "4소계1"

            ' Row 32 is the only row with two tags, 가산율 in column 2 and 가산금1 in column 3, like the
            ' rate-and-amount rows of the other two grids. The rows below it hold 4소계+가산액1 and
            ' 총계1.
            .sprDetail_산재.Cells(32, 2).Tag = "가산율"

            .sprDetail_산재.Cells(32, 3).Tag = "가산금1"
            .sprDetail_산재.Cells(33, 3).Tag = "4소계+가산액1"
            .sprDetail_산재.Cells(34, 3).Tag = "총계1"

        End With
    End Sub

End Class
