Partial Public Class frmSimsa

    ''' <summary>
    ''' Statement print items: Tag lists used to copy values between cells of the same Tag on the
    ''' print form (cspChungGu명세서_*.xml) and the detail screen (frmDetail_Yang/Han.sprDetail). Taken
    ''' in item order they give the item order of the form. Western (Hang*), oriental (H_Hang*);
    ''' auto insurance *_07, industrial accident *_08 (the same as the Tags of the industrial
    ''' accident detail).
    ''' </summary>
    Partial Structure DetailHang
        'Western: 1 consultation ~ 10 CT, MRI etc., L selective benefit, S fixed fee, T palliative,
        ' A~W other items, amount rows
        Public Shared Hang1 As String() = {"진찰료_1", "진찰료_2"}
        Public Shared Hang1_2 As String() = {"입원료_1", "입원료_2", "식대_1", "식대_2"}
        Public Shared Hang2 As String() = {"투약조제행위료_1", "투약조제행위료_2", "투약조제약품비_1", "투약조제약품비_2"}
        Public Shared Hang3 As String() = {"주사행위료_1", "주사행위료_2", "주사약품비_1", "주사약품비_2"}
        Public Shared Hang4 As String() = {"마취료_1", "마취료_2"}
        Public Shared Hang5 As String() = {"처치수술료_1", "처치수술료_2"}
        Public Shared Hang6 As String() = {"검사료_1", "검사료_2"}
        Public Shared Hang7 As String() = {"영상진단료_1", "영상진단료_2"}
        Public Shared Hang8 As String() = {"치료재료대_1", "치료재료대_2"}
        Public Shared Hang9 As String() = {"재활물리치료료_1", "재활물리치료료_2", "정신요법료_1", "정신요법료_2"}
        Public Shared Hang10 As String() = {"CT_1", "CT_2", "MRI_1", "MRI_2", "PET_1", "PET_2", "초음파_1", "초음파_2"}
        Public Shared HangL As String() = {"선별급여_1", "선별급여_2"}
        Public Shared HangS As String() = {"정액_1", "정액_2"}
        Public Shared HangT As String() = {"완화의료_1", "완화의료_2"}
        Public Shared HangA As String() = {"A항_1", "A항_2"}
        Public Shared HangB As String() = {"B항_1", "B항_2"}
        Public Shared HangU As String() = {"U항_1", "U항_2"}
        Public Shared HangV As String() = {"V항_1", "V항_2"}
        Public Shared HangW As String() = {"W항_1", "W항_2"}
        Public Shared Kumak_04 As String() = {"1소계", "2소계", "가산율", "가산금", "총액", "본인부담금", "청구액"}
        Public Shared Kumak_04_1 As String() = {"지원금", "장기본인부담금", "대불금"}
        Public Shared Kumak_04_2 As String() = {"처방전발행횟수", "지원금", "대불금"}
        Public Shared Kumak_05 As String() = {"1소계", "2소계", "가산율", "가산금", "총액", "본인부담금", "장기본인부담금", "청구액", "대불금"}
        'Oriental: 1 consultation ~ 5 acupuncture, moxibustion, cupping etc.
        Public Shared H_Hang1 As String() = {"진찰료_1", "진찰료_2"}
        Public Shared H_Hang1_2 As String() = {"입원료_1", "입원료_2", "식대_1", "식대_2"}
        Public Shared H_Hang2 As String() = {"투약조제행위료_1", "투약조제행위료_2", "투약조제약품비_1", "투약조제약품비_2"}
        Public Shared H_Hang3 As String() = {"검사료_1", "검사료_2"}
        Public Shared H_Hang4 As String() = {"침술료_1", "침술료_2", "구술료_1", "구술료_2", "부항술료_1", "부항술료_2"}
        Public Shared H_Hang5 As String() = {"한방물리요법료_1", "한방물리요법료_2", "약침술료_1", "약침술료_2"}
        'Auto insurance
        Public Shared Hang1_07 As String() = {"진찰료_1", "입원료_1", "식대_1"}
        Public Shared Hang3_07 As String() = {"주사행위료_1", "주사약품비_1"}
        Public Shared Hang4_07 As String() = {"마취료_1"}
        Public Shared Hang5_07 As String() = {"처치수술료_1"}
        Public Shared Hang6_07 As String() = {"검사료_1"}
        Public Shared Hang7_07 As String() = {"영상진단료_1"}
        Public Shared Hang8_07 As String() = {"치료재료대_1"}
        Public Shared Hang9_07 As String() = {"재활물리치료료_1", "정신요법료_1"}
        Public Shared Hang10_07 As String() = {"CT_1", "MRI_1", "초음파_1"}
        Public Shared HangS_07 As String() = {"정액_1"}
        Public Shared Kumak_07 As String() = {"1소계", "2소계", "가산율", "가산금", "총액", "본인부담금", "청구액"}
        Public Shared H_Hang1_07 As String() = {"진찰료_1", "입원료_1", "식대_1"}
        Public Shared H_Hang3_07 As String() = {"검사료_1"}
        Public Shared H_Hang4_07 As String() = {"침술료_1", "구술료_1", "부항술료_1"}
        Public Shared H_Hang5_07 As String() = {"한방물리요법료_1", "약침술료_1"}
        Public Shared H_Kumak_07 As String() = {"1소계", "2소계", "가산율", "가산금", "총액", "본인부담금", "청구액"}
        'Industrial accident: Tags of the industrial accident sheet of the detail screen (1+2+3
        ' subtotal, 4 subtotal, rate, add-on, 4 subtotal + add-on, total)
        Public Shared Hang1_08 As String() = {"진찰료_1", "입원료_1", "식대_1"}
        Public Shared Hang3_08 As String() = {"3소계123_1", "4소계1"}
        Public Shared Hang4_08 As String() = {"가산율", "가산금1", "4소계+가산액1", "총계1"}
        Public Shared H_Hang1_08 As String() = {"진찰료_1", "입원료_1", "식대_1"}
        Public Shared H_Hang3_08 As String() = {"3소계123_1", "4소계1"}
        Public Shared H_Hang4_08 As String() = {"가산율", "가산금1", "4소계+가산액1", "총계1"}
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
