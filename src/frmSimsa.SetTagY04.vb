Partial Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Labels cells of sprDetail_보험 by (row, column) so other code can find billing figures by key
    ''' instead of by position. The indices are bound to the sheet layout. Inserting or moving a row
    ''' or column in the sheet means shifting every index after it here. Running this again only
    ''' rewrites the same keys.
    ''' </summary>
    Private Sub SetTag_Y_04()
        ' The usual layout puts keys ending in 횟수 in column 2, the first amount in column 4 and
        ' the second amount in column 6. Rows with no count leave column 2 untagged.
        Me.frmDetail_Y.sprDetail_보험.Cells(0, 2).Tag = "초진횟수"
        ' Column 4 gets a tag on every row from 0 to 82 except the seven separator rows listed
        ' further down, so it is the one column where any row's first figure can be found. Column
        ' 2 is skipped on many rows and columns 6 and 7 are skipped on more.
        Me.frmDetail_Y.sprDetail_보험.Cells(0, 4).Tag = "초진1"
        ' Rows 0 and 1 put their second amount in column 7, not column 6.
        Me.frmDetail_Y.sprDetail_보험.Cells(0, 7).Tag = "초진2"

        ' Row 1 copies row 0's shape, with its second amount in column 7. Code that reads 재진2 or
        ' 초진2 from column 6 would get an untagged cell instead.
        Me.frmDetail_Y.sprDetail_보험.Cells(1, 2).Tag = "재진횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(1, 4).Tag = "재진1"
        Me.frmDetail_Y.sprDetail_보험.Cells(1, 7).Tag = "재진2"

        ' Rows 2 and 3 carry only a count and a first amount, so there are no 의약품2 or 응급회송2 keys
        ' to look up.
        Me.frmDetail_Y.sprDetail_보험.Cells(2, 2).Tag = "의약품횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(2, 4).Tag = "의약품1"

        Me.frmDetail_Y.sprDetail_보험.Cells(3, 2).Tag = "응급회송횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(3, 4).Tag = "응급회송1"

        ' This row has a second amount but no count cell.
        Me.frmDetail_Y.sprDetail_보험.Cells(4, 4).Tag = "가정간호1"
        ' 가정간호2 sits in column 6 while 초진2 and 재진2 sit in column 7. Only a lookup by key, not by a
        ' fixed column, finds every second amount.
        Me.frmDetail_Y.sprDetail_보험.Cells(4, 6).Tag = "가정간호2"

        ' Rows 5 to 11 all follow the count-plus-first-amount pattern. None of them has a key with
        ' suffix 2.
        Me.frmDetail_Y.sprDetail_보험.Cells(5, 2).Tag = "만성질환횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(5, 4).Tag = "만성질환1"

        Me.frmDetail_Y.sprDetail_보험.Cells(6, 2).Tag = "일반횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(6, 4).Tag = "일반1"

        Me.frmDetail_Y.sprDetail_보험.Cells(7, 2).Tag = "내소정횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(7, 4).Tag = "내소정1"

        Me.frmDetail_Y.sprDetail_보험.Cells(8, 2).Tag = "중환자실횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(8, 4).Tag = "중환자실1"

        Me.frmDetail_Y.sprDetail_보험.Cells(9, 2).Tag = "격리병실횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(9, 4).Tag = "격리병실1"

        Me.frmDetail_Y.sprDetail_보험.Cells(10, 2).Tag = "신생아횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(10, 4).Tag = "신생아1"

        Me.frmDetail_Y.sprDetail_보험.Cells(11, 2).Tag = "입원료기타횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(11, 4).Tag = "입원료기타1"

        ' Rows 12 and 13 tag only column 4.
        Me.frmDetail_Y.sprDetail_보험.Cells(12, 4).Tag = "기본식대1"
        ' Row 13 sits directly under row 12 with no separator. Inserting a row between them moves
        ' 가산식대1 and every key below it.
        Me.frmDetail_Y.sprDetail_보험.Cells(13, 4).Tag = "가산식대1"

        ' Rows 14 and 15 fill all three tagged columns: 2, 4 and 6. Row 16 (처방전) drops back to a
        ' count and a first amount only.
        Me.frmDetail_Y.sprDetail_보험.Cells(14, 2).Tag = "내복횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(14, 4).Tag = "내복1"
        Me.frmDetail_Y.sprDetail_보험.Cells(14, 6).Tag = "내복2"

        Me.frmDetail_Y.sprDetail_보험.Cells(15, 2).Tag = "외용횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(15, 4).Tag = "외용1"
        Me.frmDetail_Y.sprDetail_보험.Cells(15, 6).Tag = "외용2"

        Me.frmDetail_Y.sprDetail_보험.Cells(16, 2).Tag = "처방전횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(16, 4).Tag = "처방전1"

        Me.frmDetail_Y.sprDetail_보험.Cells(17, 2).Tag = "피하근육횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(17, 4).Tag = "피하근육1"
        Me.frmDetail_Y.sprDetail_보험.Cells(17, 6).Tag = "피하근육2"

        Me.frmDetail_Y.sprDetail_보험.Cells(18, 2).Tag = "정맥내횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(18, 4).Tag = "정맥내1"
        Me.frmDetail_Y.sprDetail_보험.Cells(18, 6).Tag = "정맥내2"

        Me.frmDetail_Y.sprDetail_보험.Cells(19, 2).Tag = "수액제횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(19, 4).Tag = "수액제1"
        Me.frmDetail_Y.sprDetail_보험.Cells(19, 6).Tag = "수액제2"

        ' Rows 17 through 20 each tag columns 2, 4 and 6. Row 21 then carries only one key, in
        ' column 4.
        Me.frmDetail_Y.sprDetail_보험.Cells(20, 2).Tag = "주사료기타횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(20, 4).Tag = "주사료기타1"
        Me.frmDetail_Y.sprDetail_보험.Cells(20, 6).Tag = "주사료기타2"

        ' This key has no 1 or 2 suffix, unlike the rows around it. 특수재료 on row 37 is the same.
        Me.frmDetail_Y.sprDetail_보험.Cells(21, 4).Tag = "특정재료"

        ' Rows 22 through 28 form an unbroken run of full rows. Each has a 횟수 key in column 2, a 1
        ' key in column 4 and a 2 key in column 6.
        Me.frmDetail_Y.sprDetail_보험.Cells(22, 2).Tag = "수혈횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(22, 4).Tag = "수혈1"
        Me.frmDetail_Y.sprDetail_보험.Cells(22, 6).Tag = "수혈2"

        Me.frmDetail_Y.sprDetail_보험.Cells(23, 2).Tag = "마취료횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(23, 4).Tag = "마취료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(23, 6).Tag = "마취료2"

        Me.frmDetail_Y.sprDetail_보험.Cells(24, 2).Tag = "이학요법횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(24, 4).Tag = "이학요법1"
        Me.frmDetail_Y.sprDetail_보험.Cells(24, 6).Tag = "이학요법2"

        Me.frmDetail_Y.sprDetail_보험.Cells(25, 2).Tag = "정신요법횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(25, 4).Tag = "정신요법1"
        Me.frmDetail_Y.sprDetail_보험.Cells(25, 6).Tag = "정신요법2"

        Me.frmDetail_Y.sprDetail_보험.Cells(26, 2).Tag = "처치수술횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(26, 4).Tag = "처치수술1"
        Me.frmDetail_Y.sprDetail_보험.Cells(26, 6).Tag = "처치수술2"

        Me.frmDetail_Y.sprDetail_보험.Cells(27, 2).Tag = "캐스트횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(27, 4).Tag = "캐스트1"
        Me.frmDetail_Y.sprDetail_보험.Cells(27, 6).Tag = "캐스트2"

        Me.frmDetail_Y.sprDetail_보험.Cells(28, 2).Tag = "자체검사횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(28, 4).Tag = "자체검사1"
        Me.frmDetail_Y.sprDetail_보험.Cells(28, 6).Tag = "자체검사2"

        ' Row 29 has no count. The count on row 30 belongs to 위탁검사, not to 위탁관리.
        Me.frmDetail_Y.sprDetail_보험.Cells(29, 4).Tag = "위탁관리1"
        ' The count for this row is keyed under 위탁검사횟수. Row 29's 위탁관리 has no count key at all.
        Me.frmDetail_Y.sprDetail_보험.Cells(30, 2).Tag = "위탁검사횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(30, 4).Tag = "위탁검사1"

        ' Rows 31 and 32 are adjacent full rows: 진단 on row 31 and 치료 on row 32, each with count,
        ' first and second amount.
        Me.frmDetail_Y.sprDetail_보험.Cells(31, 2).Tag = "진단횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(31, 4).Tag = "진단1"
        Me.frmDetail_Y.sprDetail_보험.Cells(31, 6).Tag = "진단2"
        Me.frmDetail_Y.sprDetail_보험.Cells(32, 2).Tag = "치료횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(32, 4).Tag = "치료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(32, 6).Tag = "치료2"

        ' 정액수가 has a count and a first amount but no second-amount key.
        Me.frmDetail_Y.sprDetail_보험.Cells(33, 2).Tag = "정액수가횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(33, 4).Tag = "정액수가1"

        ' Rows 34, 35 and 36 repeat the full three-column pattern for the CT, MRI and PET keys, in
        ' that row order.
        Me.frmDetail_Y.sprDetail_보험.Cells(34, 2).Tag = "CT횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(34, 4).Tag = "CT1"
        Me.frmDetail_Y.sprDetail_보험.Cells(34, 6).Tag = "CT2"
        Me.frmDetail_Y.sprDetail_보험.Cells(35, 2).Tag = "MRI횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(35, 4).Tag = "MRI1"
        Me.frmDetail_Y.sprDetail_보험.Cells(35, 6).Tag = "MRI2"
        Me.frmDetail_Y.sprDetail_보험.Cells(36, 2).Tag = "PET횟수"
        Me.frmDetail_Y.sprDetail_보험.Cells(36, 4).Tag = "PET1"
        Me.frmDetail_Y.sprDetail_보험.Cells(36, 6).Tag = "PET2"

        ' This key is a separate string from 특수재료총액 on row 40, column 6. A lookup for one never
        ' matches the other.
        Me.frmDetail_Y.sprDetail_보험.Cells(37, 4).Tag = "특수재료"

        ' In rows 38 and 39 the digit suffix marks the row, not the column. Column 4 holds both
        ' 치료재료 keys and column 6 holds both 진료행위 keys.
        Me.frmDetail_Y.sprDetail_보험.Cells(38, 4).Tag = "T치료재료1"
        ' In column 6, the 진료행위 keys end in 1 on row 38 and 2 on row 39.
        Me.frmDetail_Y.sprDetail_보험.Cells(38, 6).Tag = "T진료행위1"
        Me.frmDetail_Y.sprDetail_보험.Cells(39, 4).Tag = "T치료재료2"
        Me.frmDetail_Y.sprDetail_보험.Cells(39, 6).Tag = "T진료행위2"

        ' Row 40's keys end in 총액 rather than a digit, so code that builds keys by appending 1 or
        ' 2 cannot reach them.
        Me.frmDetail_Y.sprDetail_보험.Cells(40, 4).Tag = "특수장비총액"
        Me.frmDetail_Y.sprDetail_보험.Cells(40, 6).Tag = "특수재료총액"

        ' Rows 41, 45, 49, 53, 57, 61 and 65 stay untagged. Each letter group (A, B, D, E, U, V,
        ' W) takes three rows in this order: 의약품, 치료재료, 진료행위. Suffix 1 is in column 4 and suffix 2
        ' is in column 6.
        Me.frmDetail_Y.sprDetail_보험.Cells(42, 4).Tag = "A의약품1"
        ' With group index k counted in the order A=0, B=1, D=2, E=3, U=4, V=5, W=6, 의약품 sits on
        ' row 42+4k, 치료재료 on 43+4k, 진료행위 on 44+4k, and the untagged separator on 41+4k. For U, k=4
        ' gives rows 58, 59 and 60, with row 57 left blank.
        Me.frmDetail_Y.sprDetail_보험.Cells(42, 6).Tag = "A의약품2"

        Me.frmDetail_Y.sprDetail_보험.Cells(43, 4).Tag = "A치료재료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(43, 6).Tag = "A치료재료2"
        Me.frmDetail_Y.sprDetail_보험.Cells(44, 4).Tag = "A진료행위1"
        Me.frmDetail_Y.sprDetail_보험.Cells(44, 6).Tag = "A진료행위2"

        Me.frmDetail_Y.sprDetail_보험.Cells(46, 4).Tag = "B의약품1"
        Me.frmDetail_Y.sprDetail_보험.Cells(46, 6).Tag = "B의약품2"

        Me.frmDetail_Y.sprDetail_보험.Cells(47, 4).Tag = "B치료재료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(47, 6).Tag = "B치료재료2"
        Me.frmDetail_Y.sprDetail_보험.Cells(48, 4).Tag = "B진료행위1"
        Me.frmDetail_Y.sprDetail_보험.Cells(48, 6).Tag = "B진료행위2"

        Me.frmDetail_Y.sprDetail_보험.Cells(50, 4).Tag = "D의약품1"
        Me.frmDetail_Y.sprDetail_보험.Cells(50, 6).Tag = "D의약품2"

        Me.frmDetail_Y.sprDetail_보험.Cells(51, 4).Tag = "D치료재료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(51, 6).Tag = "D치료재료2"
        Me.frmDetail_Y.sprDetail_보험.Cells(52, 4).Tag = "D진료행위1"
        Me.frmDetail_Y.sprDetail_보험.Cells(52, 6).Tag = "D진료행위2"

        Me.frmDetail_Y.sprDetail_보험.Cells(54, 4).Tag = "E의약품1"
        Me.frmDetail_Y.sprDetail_보험.Cells(54, 6).Tag = "E의약품2"

        Me.frmDetail_Y.sprDetail_보험.Cells(55, 4).Tag = "E치료재료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(55, 6).Tag = "E치료재료2"
        Me.frmDetail_Y.sprDetail_보험.Cells(56, 4).Tag = "E진료행위1"
        Me.frmDetail_Y.sprDetail_보험.Cells(56, 6).Tag = "E진료행위2"

        Me.frmDetail_Y.sprDetail_보험.Cells(58, 4).Tag = "U의약품1"
        Me.frmDetail_Y.sprDetail_보험.Cells(58, 6).Tag = "U의약품2"

        Me.frmDetail_Y.sprDetail_보험.Cells(59, 4).Tag = "U치료재료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(59, 6).Tag = "U치료재료2"
        Me.frmDetail_Y.sprDetail_보험.Cells(60, 4).Tag = "U진료행위1"
        Me.frmDetail_Y.sprDetail_보험.Cells(60, 6).Tag = "U진료행위2"

        Me.frmDetail_Y.sprDetail_보험.Cells(62, 4).Tag = "V의약품1"
        Me.frmDetail_Y.sprDetail_보험.Cells(62, 6).Tag = "V의약품2"

        Me.frmDetail_Y.sprDetail_보험.Cells(63, 4).Tag = "V치료재료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(63, 6).Tag = "V치료재료2"
        Me.frmDetail_Y.sprDetail_보험.Cells(64, 4).Tag = "V진료행위1"
        Me.frmDetail_Y.sprDetail_보험.Cells(64, 6).Tag = "V진료행위2"

        Me.frmDetail_Y.sprDetail_보험.Cells(66, 4).Tag = "W의약품1"
        Me.frmDetail_Y.sprDetail_보험.Cells(66, 6).Tag = "W의약품2"

        Me.frmDetail_Y.sprDetail_보험.Cells(67, 4).Tag = "W치료재료1"
        Me.frmDetail_Y.sprDetail_보험.Cells(67, 6).Tag = "W치료재료2"
        Me.frmDetail_Y.sprDetail_보험.Cells(68, 4).Tag = "W진료행위1"
        Me.frmDetail_Y.sprDetail_보험.Cells(68, 6).Tag = "W진료행위2"

        ' Row 69 follows W's 진료행위 row 68 directly, with no separator. From here to row 82 every
        ' row tags column 4.
        Me.frmDetail_Y.sprDetail_보험.Cells(69, 4).Tag = "보훈등100분의100본인부담총액"

        ' Rows 69 and 70 tag column 4 only.
        Me.frmDetail_Y.sprDetail_보험.Cells(70, 4).Tag = "비급여총액"

        ' 소계 is the last key pair in the sheet that uses the 1 and 2 suffixes. Rows 72 to 81 pair
        ' differently named keys across columns 4 and 6 instead.
        Me.frmDetail_Y.sprDetail_보험.Cells(71, 4).Tag = "소계1"
        Me.frmDetail_Y.sprDetail_보험.Cells(71, 6).Tag = "소계2"
        ' Row 72 puts two unrelated key names side by side: 가산율 in column 4 and 가산금 in column 6.
        Me.frmDetail_Y.sprDetail_보험.Cells(72, 4).Tag = "가산율"
        Me.frmDetail_Y.sprDetail_보험.Cells(72, 6).Tag = "가산금"

        ' Row 73 pairs 상한차액총액 in column 4 with 수진자총액 in column 6. Row 74 below it uses column 4
        ' only.
        Me.frmDetail_Y.sprDetail_보험.Cells(73, 4).Tag = "상한차액총액"
        Me.frmDetail_Y.sprDetail_보험.Cells(73, 6).Tag = "수진자총액"

        ' Rows 74 and 77 tag column 4 alone. Rows 75 and 76 use both columns.
        Me.frmDetail_Y.sprDetail_보험.Cells(74, 4).Tag = "요양급여비용총액"

        ' Rows 75 and 76 each pair a column 4 key with a column 6 key. 지원금 and 청구액 are reached
        ' only through column 6.
        Me.frmDetail_Y.sprDetail_보험.Cells(75, 4).Tag = "본인일부부담금"
        Me.frmDetail_Y.sprDetail_보험.Cells(75, 6).Tag = "지원금"

        Me.frmDetail_Y.sprDetail_보험.Cells(76, 4).Tag = "장애인의료비"
        Me.frmDetail_Y.sprDetail_보험.Cells(76, 6).Tag = "청구액"

        ' Row 77's single key is the last one before the 78 to 81 block, in which every row tags
        ' both columns.
        Me.frmDetail_Y.sprDetail_보험.Cells(77, 4).Tag = "본인부담상한액초과금"

        Me.frmDetail_Y.sprDetail_보험.Cells(78, 4).Tag = "진료비총액"
        Me.frmDetail_Y.sprDetail_보험.Cells(78, 6).Tag = "보훈청구액"
        ' This key contains a slash. Lookups must match the text exactly, and it is not the same
        ' string as the 100미만 keys on rows 80 and 81.
        Me.frmDetail_Y.sprDetail_보험.Cells(79, 4).Tag = "100/100본인부담금"
        Me.frmDetail_Y.sprDetail_보험.Cells(79, 6).Tag = "보훈본인부담금"
        ' Rows 80 and 81 hold the four 100미만 keys: 총액 and 청구액 in column 4, and 본인부담금 and 보훈청구액 in
        ' column 6.
        Me.frmDetail_Y.sprDetail_보험.Cells(80, 4).Tag = "100미만총액"
        Me.frmDetail_Y.sprDetail_보험.Cells(80, 6).Tag = "100미만본인부담금"
        Me.frmDetail_Y.sprDetail_보험.Cells(81, 4).Tag = "100미만청구액"
        Me.frmDetail_Y.sprDetail_보험.Cells(81, 6).Tag = "100미만보훈청구액"
        ' Row 78 column 4 carries this same key, so two cells hold 진료비총액.
        Me.frmDetail_Y.sprDetail_보험.Cells(82, 4).Tag = "진료비총액"
    End Sub

End Class
