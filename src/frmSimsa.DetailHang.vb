Partial Public Class frmSimsa

    ''' <summary>
    ''' Statement print items: the Tags that SetTag_Y_* / SetTag_H_* put on the detail screen
    ''' (frmDetail_Yang/Han.sprDetail). DetailSet copies each from the detail sheet into the cell of
    ''' the same Tag on the print form (cspChungGu명세서_*.xml); a Tag missing from either sheet is
    ''' skipped, so a list that several claim types print holds the Tags of all of them. Western
    ''' (Hang*), oriental (H_Hang*); auto insurance *_07, industrial accident *_08.
    ''' </summary>
    Partial Structure DetailHang
        'Western: 1 consultation, 2 admission and meals, 3 medication, 4 injection, 5 anaesthesia,
        ' 6 procedures, 7 tests, 8 special materials, 9 physical and psychiatric therapy, 10 CT, MRI,
        ' PET, S fixed fee, T rows, A~W letter groups, amount rows
        Public Shared Hang1 As String() = {"초진횟수", "초진1", "초진2", "재진횟수", "재진1", "재진2", "의약품횟수", "의약품1",
            "응급회송횟수", "응급회송1", "가정간호1", "가정간호2", "만성질환횟수", "만성질환1"}
        Public Shared Hang1_2 As String() = {"일반횟수", "일반1", "내소정횟수", "내소정1", "중환자실횟수", "중환자실1", "격리병실횟수", "격리병실1",
            "신생아횟수", "신생아1", "입원료기타횟수", "입원료기타1", "기본식대1", "가산식대1", "식대1", "안치료횟수", "안치료1"}
        '처방전2 is on the oriental auto insurance sheet, whose print takes this list
        Public Shared Hang2 As String() = {"내복횟수", "내복1", "내복2", "외용횟수", "외용1", "외용2", "처방전횟수", "처방전1", "처방전2"}
        Public Shared Hang3 As String() = {"피하근육횟수", "피하근육1", "피하근육2", "정맥내횟수", "정맥내1", "정맥내2", "수액제횟수", "수액제1", "수액제2",
            "주사료기타횟수", "주사료기타1", "주사료기타2", "특정재료"}
        Public Shared Hang4 As String() = {"수혈횟수", "수혈1", "수혈2", "마취료횟수", "마취료1", "마취료2"}
        Public Shared Hang5 As String() = {"처치수술횟수", "처치수술1", "처치수술2", "캐스트횟수", "캐스트1", "캐스트2"}
        Public Shared Hang6 As String() = {"자체검사횟수", "자체검사1", "자체검사2", "위탁관리1", "위탁검사횟수", "위탁검사1"}
        Public Shared Hang7 As String() = {"진단횟수", "진단1", "진단2", "치료횟수", "치료1", "치료2"}
        Public Shared Hang8 As String() = {"특수재료", "특수재료총액"}
        Public Shared Hang9 As String() = {"이학요법횟수", "이학요법1", "이학요법2", "정신요법횟수", "정신요법1", "정신요법2"}
        Public Shared Hang10 As String() = {"CT횟수", "CT1", "CT2", "MRI횟수", "MRI1", "MRI2", "PET횟수", "PET1", "PET2", "특수장비총액"}
        'The selective benefit (100미만) amounts are among the amount rows, which the oriental prints take too
        Public Shared HangL As String() = {}
        Public Shared HangS As String() = {"정액수가횟수", "정액수가1"}
        Public Shared HangT As String() = {"T치료재료1", "T치료재료2", "T진료행위1", "T진료행위2"}
        Public Shared HangA As String() = {"A의약품1", "A의약품2", "A치료재료1", "A치료재료2", "A진료행위1", "A진료행위2"}
        'D and E (western sheets only) have no list of their own in the prints: they go with B
        Public Shared HangB As String() = {"B의약품1", "B의약품2", "B치료재료1", "B치료재료2", "B진료행위1", "B진료행위2",
            "D의약품1", "D의약품2", "D치료재료1", "D치료재료2", "D진료행위1", "D진료행위2",
            "E의약품1", "E의약품2", "E치료재료1", "E치료재료2", "E진료행위1", "E진료행위2"}
        Public Shared HangU As String() = {"U의약품1", "U의약품2", "U치료재료1", "U치료재료2", "U진료행위1", "U진료행위2"}
        Public Shared HangV As String() = {"V의약품1", "V의약품2", "V치료재료1", "V치료재료2", "V진료행위1", "V진료행위2"}
        Public Shared HangW As String() = {"W의약품1", "W의약품2", "W치료재료1", "W치료재료2", "W진료행위1", "W진료행위2"}
        Public Shared Kumak_04 As String() = {"보훈등100분의100본인부담총액", "비급여총액", "소계1", "소계2", "가산율", "가산금", "상한차액총액", "수진자총액",
            "요양급여비용총액", "본인일부부담금", "청구액", "진료비총액", "보훈청구액", "100/100본인부담금", "보훈본인부담금",
            "100미만총액", "100미만본인부담금", "100미만청구액", "100미만보훈청구액"}
        'Inpatient (_1) and outpatient (_2): the detail screen fills these for either visit type
        Public Shared Kumak_04_1 As String() = {"지원금", "장애인의료비", "본인부담상한액초과금"}
        Public Shared Kumak_04_2 As String() = {"지원금", "장애인의료비", "본인부담상한액초과금"}
        Public Shared Kumak_05 As String() = {"보훈등100분의100본인부담총액", "비급여총액", "소계1", "소계2", "가산율", "가산금", "의료급여비용총액",
            "요양급여비용총액", "본인일부부담금", "장애인의료비", "청구액", "진료비총액", "보훈청구액", "100/100본인부담금", "보훈일부부담금",
            "보훈본인부담금", "100미만총액", "100미만본인부담금", "100미만청구액", "100미만보훈청구액", "대지급금"}
        'Oriental: 1 consultation, 2 admission and meals, 3 medication, then tests, acupuncture,
        ' moxibustion and cupping, treatment and others
        Public Shared H_Hang1 As String() = {"초진횟수", "초진1", "초진2", "재진횟수", "재진1", "재진2", "1기타1", "가정간호1"}
        Public Shared H_Hang1_2 As String() = {"일반횟수", "일반1", "내소정횟수", "내소정1", "중환자실횟수", "중환자실1", "집중치료횟수", "집중치료1",
            "기본식대1", "가산식대1", "식대1", "안치료1"}
        Public Shared H_Hang2 As String() = {"내복횟수", "내복1", "처방전횟수", "처방전2"}
        Public Shared H_Hang3 As String() = {"양도락횟수", "양도락2", "맥전도횟수", "맥전도2", "경락기능횟수", "경락기능2", "5기타횟수", "5기타2"}
        Public Shared H_Hang4 As String() = {"침술횟수", "침술2", "구술횟수", "구술2", "부항술횟수", "부항술2"}
        Public Shared H_Hang5 As String() = {"처치료횟수", "처치료2", "4기타횟수", "4기타2"}
        'Auto insurance
        Public Shared Hang1_07 As String() = {"초진횟수", "초진1", "재진횟수", "재진1", "의약품1", "응급회송1", "선택진료비1", "1기타1", "일반1", "내소정1",
            "중환자실1", "격리병실1", "신생아1", "입원료기타1", "기본식대1", "가산식대1", "상급병실료1"}
        Public Shared Hang3_07 As String() = {"피하근육1", "피하근육2", "정맥내1", "정맥내2", "수액제1", "수액제2", "4기타1", "4기타2"}
        Public Shared Hang4_07 As String() = {"수혈1", "수혈2", "마취1", "마취2", "5선택진료비1"}
        Public Shared Hang5_07 As String() = {"처치수술1", "처치수술2", "캐스트1", "캐스트2", "8선택진료비1", "8기타1", "8기타2"}
        Public Shared Hang6_07 As String() = {"자체검사1", "자체검사2", "위탁검사관리1", "위탁검사1"}
        Public Shared Hang7_07 As String() = {"진단1", "진단2", "치료1", "치료2", "10선택진료비1"}
        Public Shared Hang8_07 As String() = {"특정재료1"}
        Public Shared Hang9_07 As String() = {"이학요법1", "이학요법2", "정신요법1", "정신요법2"}
        Public Shared Hang10_07 As String() = {"CT1", "CT2", "MRI1", "MRI2", "PET1", "PET2"}
        'The auto insurance sheet has no fixed-fee row
        Public Shared HangS_07 As String() = {}
        Public Shared Kumak_07 As String() = {"환자납부액1", "환자납부액2", "소계1", "소계2", "가산율", "가산금", "진료비총액", "환자납부총액", "청구액"}
        Public Shared H_Hang1_07 As String() = {"초진1", "재진1", "1기타1", "가정간호1", "선택진료비1", "일반1", "내소정1", "집중치료1", "기본식대1",
            "가산식대1", "상급병실료1"}
        Public Shared H_Hang3_07 As String() = {"양도락횟수", "양도락2", "맥전도횟수", "맥전도2", "경락기능횟수", "경락기능2", "5기타횟수", "5기타2"}
        Public Shared H_Hang4_07 As String() = {"침술횟수", "침술2", "구술횟수", "구술2", "부항술횟수", "부항술2"}
        Public Shared H_Hang5_07 As String() = {"처치료횟수", "처치료2", "4기타횟수", "4기타2"}
        Public Shared H_Kumak_07 As String() = {"환자납부액1", "환자납부액2", "소계1", "소계2", "가산율", "가산금", "진료비총액", "환자납부총액", "청구액"}
        'Industrial accident: 1 consultation and admission, 3 drugs, meals, materials ... (3
        ' subtotal), 4 tests, procedures ... (4 subtotal), add-on rate and amount, total
        Public Shared Hang1_08 As String() = {"초진1", "재진1", "의약품1", "응급회송1", "입원료1", "1소계1"}
        Public Shared Hang3_08 As String() = {"약가1", "식대1", "의지보조기1", "재료대1", "이송료1", "혈액1", "MRI1", "초음파1", "치과보철료1",
            "확인수수료1", "3기타1", "3소계1", "3소계123_1"}
        Public Shared Hang4_08 As String() = {"검사료1", "방사선료1", "CT1", "처방조제료1", "주사료1", "마취료1", "재활물리치료1", "정신요법1", "처치수술1",
            "캐스트1", "보행훈련1", "4기타1", "4소계1", "가산율", "가산금1", "4소계+가산액1", "총계1"}
        Public Shared H_Hang1_08 As String() = {"초진1", "재진1", "의약품1", "일반1", "내소정1", "집중치료1"}
        Public Shared H_Hang3_08 As String() = {"약가1", "식대1", "재료대1", "이송료1", "확인수수료1", "3기타1", "3소계1", "3소계123_1"}
        Public Shared H_Hang4_08 As String() = {"침술1", "구술1", "부항술1", "처치료1", "양도락1", "맥전도1", "경락기능1", "처방조제료1", "4기타1",
            "4소계1", "가산율", "가산금1", "4소계+가산액1", "총계1"}
    End Structure

    ''' <summary>
    ''' Name of a diagnosis result code (as in the result list of the diagnosis editor): industrial
    ''' accident 1 "치유" ... 7 "특진", others 1 "계속" ... 9 "퇴원(종결)".
    ''' </summary>
    Private Function getSkResultName(ByVal Result As String, ByVal Yuhyung As String) As String
        Dim names As String() = If(Trim(Yuhyung) = "08",
                                   {"", "치유", "사망", "전원", "중지", "계속", "요양중사망", "특진", "", ""},
                                   {"", "계속", "이송", "회송", "사망", "", "", "", "", "퇴원(종결)"})
        Dim i As Integer = CInt(Val(Trim(Result & "")))
        Return If(i >= 1 And i <= 9, names(i), "")
    End Function

End Class
