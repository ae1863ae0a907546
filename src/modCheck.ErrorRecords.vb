' Turns claim-check results into error lists and keeps a table of reviewed errors. A name table,
' indexed by numeric error code, is filled first, because both insert routines look names up in it
' by code. Header fields from a check-subject record are copied onto an error list, and errors are
' then appended to that list's erR array, either one at a time or by parsing a tab/pipe-delimited
' string. Each appended error also raises one of four per-category counters. Rows of the
' exerrorlist table are read into exErrorListRecord values and written back by an insert, update
' or soft delete, chosen by whether the row already exists and by its Dc flag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports cspModCommon.clsCalcModule
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Partial Module modCheck
    ''' <summary>
    ''' Fills the code-to-name table that errorRecordInsert and errorRecordsInsert read through
    ''' oeclR(code).errorName. Only the codes listed here get a name, and several ranges such as
    ''' 63–69, 102–109, 119 and 133–149 are skipped. Index 0 is never named, so a blank or
    ''' non-numeric code resolves to an unnamed slot. Codes above 1000 fall outside the array and
    ''' raise an error when looked up.
    ''' </summary>
    Public Sub errorMessageSetting(ByRef eclR() As errorCodeListRecord)
        ' Dropping the old array before ReDim Preserve means nothing from an earlier call
        ' survives. The result is a fresh array with indices 0 to 1000.
        eclR = Nothing
        ReDim Preserve eclR(1000)

        eclR(1).errorName = "수진자명 입력오류"
        eclR(2).errorName = "주민번호 입력오류"
        eclR(3).errorName = "사업장기호 입력오류"
        eclR(4).errorName = "의료급여 종별 입력오류"
        eclR(5).errorName = "보험유형 상이 오류"
        eclR(6).errorName = "정율.정액 오류"
        eclR(7).errorName = "상병기호 부재오류"
        eclR(8).errorName = "정율(정액) 상병개시일자 오류"
        eclR(9).errorName = "입퇴원 부재 오류"
        eclR(10).errorName = "총금액 본인부담 미만오류"
        eclR(11).errorName = "가입자성명 입력오류"
        eclR(12).errorName = "DRG코드 부재오류"
        eclR(13).errorName = "정신과 정액자료 오류"
        eclR(14).errorName = "의사등록오류(사업자,과목)"
        eclR(15).errorName = "상병개시일자 상이 오류"
        eclR(16).errorName = "일투여량 미입력오류"
        eclR(17).errorName = "총투여일수 미입력오류"
        eclR(18).errorName = "항목코드 부재오류"
        eclR(19).errorName = "전산코드 부재오류"
        eclR(20).errorName = "위탁검사 요양기호 부재오류"
        eclR(21).errorName = "단가 부재오류"
        eclR(22).errorName = "인적사항 부재오류"
        eclR(23).errorName = "통원종료일 부재오류"
        eclR(24).errorName = "상병과목 부재오류"
        eclR(25).errorName = "보험증번호 입력오류 "
        eclR(26).errorName = "입원일자 입력오류 "
        eclR(27).errorName = "퇴원일자 입력오류 "
        eclR(28).errorName = "입원청구일자 입력오류 "
        eclR(29).errorName = "입원경로나 도착경로 입력오류 "
        eclR(30).errorName = "교부번호 오류"
        eclR(31).errorName = "주민번호 상이 오류"
        eclR(32).errorName = "초재진구분이 8(기타)인 차트"
        eclR(33).errorName = "의료급여 신생아 산모주민번호 입력오류"
        eclR(34).errorName = "정신과협진환자 상해외인코드(E) 미입력오류"
        eclR(35).errorName = "한방협진환자 상해외인코드(C) 미입력오류"
        eclR(36).errorName = "저함량 배수처방 특정내역(JT010) 미입력 오류"
        eclR(37).errorName = "가산구분 부재오류"
        eclR(38).errorName = "코드(약가)구분 부재오류"
        eclR(39).errorName = "미등록상병 입력오류"
        eclR(40).errorName = "의료급여기관기호 입력오류"
        eclR(41).errorName = "수진자 중복입력 오류"
        eclR(42).errorName = "입퇴원과목 입력오류"
        eclR(43).errorName = "진료내역 부재오류"
        eclR(44).errorName = "준용코드 준용식 미입력오류"
        eclR(45).errorName = "성별과 다른상병 입력오류"
        eclR(46).errorName = "주상병으로 입력할수 없는 상병 주상병입력오류(2017년 7월 이전 V,W,X,Y로 시작되는 상병) "
        eclR(47).errorName = "코드구분(7-협약재료대)입력오류"
        eclR(48).errorName = "상병 불완전코드 입력오류"
        eclR(49).errorName = "내용액제 처방 특정내역(JT017) 미입력 오류"
        eclR(50).errorName = "6세미만입원 특정기호(F004)미입력오류"
        eclR(51).errorName = "입원본인부담상한금액(6개월 2백만원) 초과환자 상한제 미분리오류"
        eclR(52).errorName = "심야마취및처치,수술 특정내역(JS010) 미입력오류"
        eclR(53).errorName = "의료급여 진료확인번호 부재오류"
        eclR(54).errorName = "입원보험 2007년 7월 1일 이전 이후 미분리오류"
        eclR(55).errorName = "신생아(생후28일미만)입원 특정기호(F005)미입력오류"
        eclR(56).errorName = "사용중지된 상병 입력오류"
        eclR(57).errorName = "입원본인부담상한제 청구기간(6개월,1년) 미분리오류"
        eclR(58).errorName = "DRG입원기간과 진료기간상이오류"
        eclR(59).errorName = "암중증질환,산정특례(희귀질환)등록자,틀니(75세이상) 등록번호(MT014) 미입력오류 "
        eclR(60).errorName = "산재EDI 업체명부재오류"
        eclR(61).errorName = "산재EDI 재해발생일자부재오류"
        eclR(62).errorName = "산재EDI 사업체성립기호부재오류"
        eclR(70).errorName = "개문시각입력오류(2010년 7월 1일 적용)"
        eclR(71).errorName = "개문시각이전진료자료오류(2010년 7월 1일 적용)"
        eclR(72).errorName = "실거래가 상한단과 초과 오류(2010년 10월 1일 적용) "
        eclR(73).errorName = "치매치료약제 검사결과 특정내역(JT007) 미입력 오류(2011년 10월 1일 청구분부터)"
        eclR(74).errorName = "수술일자 기재수술 특정내역(JT013) 미입력 오류"
        eclR(75).errorName = "향정신성약물 장기처방 특정내역(JT014) 미입력 오류"
        eclR(77).errorName = "협의진찰료 확인코드 미입력오류(2014년 8월 1일 적용)"
        eclR(78).errorName = "가정간호 간호사 면허번호 미입력오류(2017년 9월 1일 적용)"
        eclR(79).errorName = "사회사업 사회복지사 면허번호 미입력오류(2017년 9월 1일 적용)"
        eclR(80).errorName = "장기요양-기간오류(입원기간 7일 미만)"
        eclR(81).errorName = "장기요양-질 점검표 부재오류"
        eclR(82).errorName = "장기요양-패혈증 점검표 부재오류"
        eclR(83).errorName = "장기요양-폐렴 점검표 부재오류"
        eclR(84).errorName = "장기요양-욕창군궤양 점검표 부재오류"
        eclR(85).errorName = "장기요양-미등록 질병군 번호오류"
        eclR(86).errorName = "장기요양-질병군번호 미발생오류"
        eclR(87).errorName = "장기요양-질병군분류프로그램 오류"
        eclR(88).errorName = "장기요양-욕창성궤양 장기요양구분 입력오류  "
        eclR(89).errorName = "장기요양-패렴 장기요양구분 입력오류"
        eclR(90).errorName = "장기요양-패혈증 장기요양구분 입력오류"
        eclR(91).errorName = "장기요양-ADL 측정일자오류"
        eclR(92).errorName = "장기요양-질 점검표 작성일자오류"
        eclR(93).errorName = "장기요양-욕창성궤양 점검표 평가일자오류"
        eclR(94).errorName = "장기요양-폐렴 점검표 진단일자오류"
        eclR(95).errorName = "장기요양-패혈증 점검표 진단일자오류"
        eclR(96).errorName = "장기요양-환자평가표 부재오류"
        eclR(97).errorName = "장기요양-환자평가표 작성일자오류(해당월 개시일자로 부터 10일이내)"
        eclR(98).errorName = "장기요양-청구분리오류(월별청구)"
        eclR(99).errorName = "장기요양-체내출혈 점검표 부재오류"
        eclR(100).errorName = "장기요양-체내출혈 점검표 진단일자오류"
        eclR(101).errorName = "장기요양-특정구분이 폐렴(패혈증)인경우 폐렴(패혈증)상병 미입력오류"
        eclR(110).errorName = "건강검진 실시당일 진찰료산정사유(JT018) 미입력오류"
        eclR(111).errorName = "조산아(저체중아) 등록번호(MT051) 미입력오류"
        eclR(112).errorName = "요양시설환자 가정간호시 시설기호 미입력 오류(2020년 1월 1일 적용)"
        eclR(113).errorName = "요양병원 입원 중 진료의뢰시 의뢰기관 미입력 오류(2020년 1월 1일 적용)"
        eclR(114).errorName = "요양병원 환자안전관리료 수동입력시 6인실초과병실 입력오류"
        eclR(115).errorName = "산정특례기간 입퇴원 미분리 오류"
        eclR(116).errorName = "입퇴원 미분리 오류(2024년 종별가산율 변경)"
        eclR(117).errorName = "입퇴원 미분리 오류(2024년 7월 17일 보훈감면변경)"
        eclR(118).errorName = "일차의료 만성질환 상병(I10~I13, I15, E10~E14) 미입력오류 "
        eclR(120).errorName = "주상병 면허번호 미기재오류(2013년 7월 1일 적용)"
        eclR(121).errorName = "만성질환 관리 시범사업(IA982) 참고사항(JX999) 미입력오류 "
        eclR(122).errorName = "의료급여 입원 2017년 3월 12일 미분리오류 "
        eclR(123).errorName = "소아입원 미분리오류(생후28일이전이후, 6세미만이전이후, 16세이전이후)"
        eclR(124).errorName = "소아입원 2017년 9월 30일 미분리오류"
        eclR(125).errorName = "중증치매산정특례대상자 MT052(치매질환 사전승인번호) 미입력오류"
        eclR(126).errorName = "신경인지기능검사 JT023(개별검사 시행일과 세부검사항목) 미입력오류"
        eclR(127).errorName = "마취료초빙료 마취의사정보 미입력오류"
        eclR(128).errorName = "특정내역(MT059) 미입력오류"
        eclR(129).errorName = "검체채취(격리해제)일자 미입력오류"
        eclR(130).errorName = "한방추나요법 심평원 미제출 코드 청구오류(2019년 4월 8일 적용)"
        eclR(131).errorName = "한방추나요법 실시시간 미기재오류-자동차보험(2019년 4월 8일 적용)"
        eclR(132).errorName = "한방침술 경혈미입력오류(경혈필수입력인경우)"
        eclR(150).errorName = "사용중지코드입력오류"
        eclR(151).errorName = "특정내역(MT014) 자릿수 오류(건강보험 10자리, 의료급여 15자리)"
        eclR(152).errorName = "코로나19 원스톱 진료기관 통합진료료 청구일자오류(2022년 8월 22일이후 청구가능)"
        eclR(153).errorName = "연명의료코드 특정내역(JT035) 미입력 오류"
        eclR(170).errorName = "자동차보험 본인부담 100%환자"
        eclR(180).errorName = "산재보험 본인부담 100%환자"
        eclR(200).errorName = "DRG-DRG점검표 부재오류"
        eclR(201).errorName = "DRG-DRG해당환자 입퇴원등록오류(DRG미등록)"
        eclR(202).errorName = "DRG-DRG등록환자 DRG분류코드 미생성오류(DRG상병,수술코드미기재)"
        eclR(203).errorName = "DRG-입원시부터 6일이하 입퇴원분리오류"
        eclR(204).errorName = "DRG-DRG입원일수 30초과 입퇴원미분리오류"
        eclR(205).errorName = "DRG-공휴,심야수술 수술일시 입력오류(DRG점검표)"
        eclR(206).errorName = "DRG-마취종류 미입력오류(2013년 7월 1일 적용)"
        eclR(207).errorName = "DRG-다빈치로봇수술 특정내역(MT042) 미기재 오류"
        eclR(208).errorName = "DRG-코드 미적용(코드없음) 오류"
        eclR(209).errorName = "DRG-수정체수술 인공수정체 제외유형 상이 오류(2020년 1월 1일 적용)"
        eclR(210).errorName = "DRG-수정체수술 인공수정체 재료대 미입력 오류(2020년 1월 1일 적용)"
        eclR(211).errorName = "DRG-산부인과 가산점수산정시 특정내역(MT041) 미기재 오류"
        eclR(250).errorName = "진료의뢰(회송)시범사업-특정내역(MT066-진료의뢰(회송)번호) 미입력 오류(2020년 11월 1일 적용)"
        eclR(251).errorName = "상급종합병원 구조전환 지원사업-특정내역(MT066-진료의뢰회송번호) 미입력 오류"
        eclR(252).errorName = "상급종합병원 구조전환 지원사업-특정내역(MT076-진료협력병원 등 회송환자 관리료 회송 확인번호) 미입력 오류(2020년 11월 1일 적용)"
        eclR(300).errorName = "자보EDI 사고접수번호 미기재오류(2013년 7월 1일 적용)"
        eclR(301).errorName = "자보EDI 지급보증번호 미기재오류(2013년 7월 1일 적용)"
        eclR(302).errorName = "자보EDI 보험사코드 미기재오류(2013년 7월 1일 적용)"
        eclR(303).errorName = "자보EDI 미등록 보험사코드 기재오류(2013년 7월 1일 적용)"
        eclR(304).errorName = "자보EDI 입원미분리오류(2013년 7월 1일 이전,이후 미분리)"
        eclR(305).errorName = "자보EDI 첩약,생약제제 준용산술 미입력오류"
        eclR(306).errorName = "자보EDI 한방물리요법 참고사항(JX999) 미입력 오류"
        eclR(307).errorName = "자보EDI 한방물리요법 준용산술 미입력 오류"
        eclR(308).errorName = "자보EDI 약침술 준용산술 미입력 오류"
        eclR(309).errorName = "자보EDI 진료의뢰 의료기관 미선택 오류"
        eclR(310).errorName = "자동차보험 한방첩약 심평원 미제출 코드 청구오류(2024년 4월 21일 적용)"
        ' Code 76 is assigned here, out of numeric order beside the hospice entries. Every line
        ' writes its own slot, so the order of these assignments has no effect.
        eclR(76).errorName = "호스피스-암중증질환자 아닌경우"
        eclR(400).errorName = "호스피스-진료의뢰당일 의료기관 미선택 오류"
        eclR(410).errorName = "가정형호스피스-의사 방문기간 입력오류"
        eclR(411).errorName = "가정형호스피스-간호사 방문기간 입력오류"
        eclR(412).errorName = "가정형호스피스-임종기간 입력오류"
        eclR(413).errorName = "가정형호스피스-사회복지사 방문기간 입력오류"
        eclR(414).errorName = "가정형호스피스-교통비 소요시간 입력오류"
        eclR(415).errorName = "가정형호스피스-특정기호(V301, V302, V303, V304) 미입력오류"
        eclR(416).errorName = "가정형호스피스-간호사 면허번호 미입력 오류"
        eclR(417).errorName = "가정형호스피스-사회복지사 자격번호 미입력 오류"
        eclR(500).errorName = "한방첩약시범사업-심평원 미제출 기준처방 청구오류"
        eclR(501).errorName = "한방첩약시범사업-기준처방내 한약제 미입력오류"
        eclR(502).errorName = "한방첩약시범사업-상병입력오류(주상병)"
        eclR(503).errorName = "한방첩약시범사업-상병입력오류(제1부상병)"
        eclR(504).errorName = "한방첩약시범사업-첩약미입력오류"

    End Sub

    ''' <summary>
    ''' Copies only the identifying claim fields: business, ward/outpatient, chart, type, dates,
    ''' name, department and the two it-fields. The counters and the erR array of elR are left
    ''' untouched, so errors already appended keep their counts.
    ''' </summary>
    Public Sub errorListHeaderSetting(ByRef elR As errorListRecord, ByVal cclR As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord)
        elR.Saup = cclR.Saup
        elR.Weibgu = cclR.Weibgu
        elR.Chart = cclR.Chart
        elR.Yuhyung = cclR.Yuhyung
        elR.Ymd = cclR.Ymd
        elR.Suname = cclR.Suname
        elR.Ibymd = cclR.Ibymd
        elR.Startymd = cclR.Startymd
        elR.Endymd = cclR.Endymd
        elR.Jabo = cclR.Jabo
        elR.Kwamok = cclR.Kwamok
        elR.itVcode = cclR.itVcode
        elR.itSanghae = cclR.itSanghae
    End Sub

    ''' <summary>
    ''' Parses a packed error string in which entries are separated by tabs and each entry is
    ''' "code|Jy|ysCode|yCode|ysMyung|Extend". Every entry is recorded with index "A", so each one
    ''' adds to errorCount. For example, "12|X|A1|B2|nm|e" followed by a tab and "45|Y" appends two
    ''' records, codes 12 and 45.
    ''' </summary>
    Private Sub errorRecordsInsert(ByRef oelR As errorListRecord, ByRef oeclR() As errorCodeListRecord, ByVal errorCodes As String, ByVal Ymd As String)
        Dim stk() As String = Nothing
        Dim i As Integer
        Dim stk2() As String = Nothing
        Dim oerR As errorRecord

        oerR = New errorRecord
        ' A blank or whitespace-only string appends nothing and changes no counter.
        If Trim(errorCodes) <> "" Then
            stk = Nothing
            ReDim Preserve stk(0)
            stk = Split(errorCodes, vbTab)
            If IsArray(stk) Then
                For i = 0 To UBound(stk)
                    stk2 = Split(stk(i), "|")
                    If IsArray(stk2) Then
                        ' Short entries are padded to six fields, so reading stk2(1) through
                        ' stk2(5) cannot go out of range. For "45|Y", stk2 grows from upper bound
                        ' 1 to 5, and fields 2–5 become Nothing.
                        If UBound(stk2) < 5 Then
                            ReDim Preserve stk2(5)
                        End If
                        Call oerR.Initialize()
                        oerR.Index = "A"
                        oerR.Jy = stk2(1)
                        oerR.errorCode = stk2(0)
                        ' The lookup uses myVal on the code text. A code outside 0–1000 makes this
                        ' index fail and stops the loop, so the remaining entries are not
                        ' inserted.
                        oerR.errorName = oeclR(CInt(myVal(stk2(0)))).errorName
                        oerR.Ymd = Ymd
                        oerR.ysCode = stk2(2)
                        oerR.yCode = stk2(3)
                        oerR.ysMyung = stk2(4)
                        oerR.Extend = stk2(5)
                        ' The parsed values are forwarded rather than the oerR object.
                        ' errorRecordInsert builds its own record and looks the name up again,
                        ' here with no extra message.
                        Call errorRecordInsert(oelR, oeclR, oerR.Index, oerR.errorCode, oerR.errorName, oerR.Ymd, oerR.Jy, oerR.ysCode, oerR.yCode, oerR.ysMyung, oerR.Extend, "")
                    End If
                Next i
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds one error record and appends it to oelR.erR. The name is the table entry for the code
    ''' followed by addMessage. For code "45" with addMessage " (K35)", the name is entry 45's text
    ''' plus " (K35)". Val reads the leading digits, so "12a" gives slot 12, and "" gives slot 0,
    ''' which has no name.
    ''' </summary>
    Public Sub errorRecordInsert(ByRef oelR As errorListRecord, ByRef oeclR() As errorCodeListRecord, ByVal errIndex As String, ByVal errorCode As String, ByVal errorName As String, Optional ByVal Ymd As String = "", Optional ByVal Jy As String = "", Optional ByVal ysCode As String = "", Optional ByVal yCode As String = "", Optional ByVal ysMyung As String = "", Optional ByVal Extend As String = "", Optional ByVal addMessage As String = "")
        Dim oerR As errorRecord
        Dim eCount As Integer

        oerR = New errorRecord
        Call oerR.Initialize()
        oerR.Index = errIndex
        oerR.errorCode = errorCode
        oerR.errorName = oeclR(CInt(Val(errorCode))).errorName & addMessage
        oerR.Jy = Jy
        oerR.Ymd = Ymd
        oerR.ysCode = ysCode
        oerR.yCode = yCode
        oerR.ysMyung = ysMyung
        oerR.Extend = Extend

        ' Upper-casing lets "a" and "A" count alike. An index other than A, B, C or D is still
        ' appended but raises no counter, so the counter total can be lower than the number of
        ' records.
        Select Case UCase(errIndex)
            Case "A" : oelR.errorCount += 1
            Case "B" : oelR.jaeryoCount += 1
            Case "C" : oelR.extendCount += 1
            Case "D" : oelR.junyongCount += 1
        End Select
        ' Appends after the current last element, which requires erR to be an allocated array
        ' already. Element 0 is never written here. If erR starts with upper bound 0, the first
        ' error lands in 1 and the second in 2. The array is reallocated once per call.
        eCount = UBound(oelR.erR) + 1
        ReDim Preserve oelR.erR(eCount)
        oelR.erR(eCount) = oerR

    End Sub

    ''' <summary>
    ''' Maps one exerrorlist row onto a fresh record. Appending "" turns a DBNull column into an
    ''' empty string before Trim, so missing text comes back as "". eel_auto is assigned without
    ''' that guard and relies on Option Strict Off for the conversion.
    ''' </summary>
    Public Function eelReadFromDr(ByVal dR As DataRow) As exErrorListRecord
        Dim eelR As exErrorListRecord
        eelR = New exErrorListRecord
        Call eelR.Initialize()

        eelR.Auto = dR("eel_auto")
        eelR.Chart = Trim(dR("eel_chart") & "")
        eelR.Yuhyung = Trim(dR("eel_yuhyung") & "")
        eelR.Suname = Trim(dR("eel_suname") & "")
        eelR.errorCode = Trim(dR("eel_errorcode") & "")
        eelR.errorName = Trim(dR("eel_errorname") & "")
        eelR.ysCode = Trim(dR("eel_yscode") & "")
        eelR.ysName = Trim(dR("eel_ysname") & "")
        eelR.Dc = Trim(dR("eel_dc") & "")
        eelR.inUser = Trim(dR("eel_inuser") & "")
        eelR.upUser = Trim(dR("eel_upuser") & "")
        eelR.dcUser = Trim(dR("eel_dcuser") & "")
        eelR.inDate = Trim(dR("eel_indate") & "")
        eelR.upDate = Trim(dR("eel_update") & "")
        eelR.dcDate = Trim(dR("eel_dcdate") & "")
        eelR.Etc1 = Trim(dR("eel_etc1") & "")
        eelR.Etc2 = Trim(dR("eel_etc2") & "")
        eelR.Etc3 = Trim(dR("eel_etc3") & "")
        eelR.Etc4 = Trim(dR("eel_etc4") & "")
        eelR.Etc5 = Trim(dR("eel_etc5") & "")
        eelReadFromDr = eelR
    End Function

    ''' <summary>
    ''' A row is matched on chart, type, error code, auto number and ysCode together. A matched row
    ''' with Dc "1" is soft-deleted. A matched row with any other Dc value only gets its update
    ''' stamp. An unmatched record is inserted with all of its fields.
    ''' </summary>
    Public Sub eelTableInsert(ByVal eelR As exErrorListRecord, ByVal userID As String)
        If eelExist(eelR.Chart, eelR.Yuhyung, eelR.errorCode, eelR.Auto, eelR.ysCode) = True Then
            If Trim(eelR.Dc) = "1" Then
                Call eelDeleteTable(eelR, userID)
            Else
                Call eelUpdateTable(eelR, userID)
            End If
        Else
            Call eelInsertTable(eelR, userID)
        End If
    End Sub

    ''' <summary>
    ''' Only records who touched the row and when. Names, codes and Etc fields in eelR are not
    ''' written, so changes to them are not persisted by this path.
    ''' </summary>
    Private Sub eelUpdateTable(ByVal eelR As exErrorListRecord, ByVal userID As String)
        Dim strQuery As String
        strQuery = " UPDATE exerrorlist SET "
        strQuery = strQuery & " eel_upuser = '" & sqlText(userID) & "', "
        ' The timestamp is stored as a 14-digit string: year, month, day, hour, minute and second.
        ' eelReadFromDr reads these stamps back as plain text in this same form.
        strQuery = strQuery & " eel_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
        ' Auto is placed into the SQL unquoted, so it must be numeric text for the statement to
        ' parse.
        strQuery = strQuery & " WHERE eel_auto = " & eelR.Auto & " "
        Call My_EXECUTE(myCon, strQuery, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Soft delete: the row stays in the table, with eel_dc set to '1' and the user and time of
    ''' deletion recorded.
    ''' </summary>
    Public Sub eelDeleteTable(ByVal eelR As exErrorListRecord, ByVal userID As String)
        Dim strQuery As String
        strQuery = " UPDATE exerrorlist SET "
        strQuery = strQuery & " eel_dc = '1', "
        strQuery = strQuery & " eel_dcuser = '" & sqlText(userID) & "', "
        strQuery = strQuery & " eel_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
        strQuery = strQuery & " WHERE eel_auto = " & eelR.Auto & " "
        Call My_EXECUTE(myCon, strQuery, WSREC.DBDir)
    End Sub

    Public Sub eelInsertTable(ByVal eelR As exErrorListRecord, ByVal userID As String)
        Dim strQuery As String
        ' With MySQL's REPLACE INTO, a row whose primary or unique key matches is removed and
        ' written again. The row then takes exactly the values below, and earlier update or delete
        ' stamps are lost.
        strQuery = " REPLACE INTO exerrorlist "

        strQuery = strQuery & " ( eel_auto, eel_chart, eel_yuhyung, eel_suname, eel_errorcode, eel_errorname, eel_yscode, eel_ysname, eel_dc, eel_inuser, eel_upuser, eel_dcuser, eel_indate, eel_update, "
        strQuery = strQuery & " eel_dcdate, eel_etc1, eel_etc2, eel_etc3, eel_etc4, eel_etc5 ) "
        strQuery = strQuery & " VALUES ( "
        ' Text values pass through sqlText before being wrapped in quotes. Auto is the only value
        ' written without quotes.
        strQuery = strQuery & " " & eelR.Auto & ", '" & sqlText(eelR.Chart) & "', '" & sqlText(eelR.Yuhyung) & "', '" & sqlText(eelR.Suname) & "', '" & sqlText(eelR.errorCode) & "', '" & sqlText(eelR.errorName) & "', '" & sqlText(eelR.ysCode) & "', '" & sqlText(eelR.ysName) & "', "
        ' The insert stamp is set to the current time. The update user, delete user, update date
        ' and delete date are written as empty strings, and Dc is taken from the record as given.
        strQuery = strQuery & " '" & sqlText(eelR.Dc) & "', '" & sqlText(userID) & "', '', '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & sqlText(eelR.Etc1) & "', '" & sqlText(eelR.Etc2) & "', '" & sqlText(eelR.Etc3) & "', '" & sqlText(eelR.Etc4) & "', '" & sqlText(eelR.Etc5) & "' ) "
        Call My_EXECUTE(myCon, strQuery, WSREC.DBDir)
    End Sub

End Module
