' Decides, for one calculation record, which stage a running programme has reached and whether the
' current row should be saved. testWorkStatusCheck and nextStatusCheck both read the flag fields
' of adR.swR together with its testWorkStatus text. testWorkStatusCheck looks for the closing
' stage ("R" or "LAST"), and nextStatusCheck looks for a stage that is still open ("FIRST", "Y",
' or anything but "LAST"). getSaveStatus reads the data table that holds the rows, the global
' WSREC and WKSREC settings, and the date of the next row. The three functions only read their
' inputs and change no shared state.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports cspCalculateStructure
Imports cspCalculateStructure.clsCalculateStructure
Imports cspDrawPrint.clsPrint
Imports cspModCommon
Imports cspModels.clsModels
Imports cspModels.clsModels.calculateTable
Partial Module modCheck
    ''' <summary>
    ''' Returns True as soon as any one branch matches, and every branch returns True, so the result
    ''' is the OR of all the conditions; reordering the branches does not change it. Each comparison
    ''' passes through UCase, so "y", "r" and "last" match just like the upper-case forms. reGaesan
    ''' plays no part in the result.
    ''' </summary>
    Private Function testWorkStatusCheck(adR As clsCalculateStructure.calculateDateRecord, reGaesan As Boolean) As Boolean
        ' Sw32 is the only flag here that accepts "S" as well as "Y", and its stage must be
        ' "LAST". Sw39 below also accepts both values, but it pairs them with "R".
        If UCase(adR.swR.Sw32) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "LAST" Then       '결핵
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.Sw32) = "S" AndAlso UCase(adR.swR.testWorkStatus) = "LAST" Then       '결핵
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.Sw33) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then      '암 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.Sw39) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then      'v 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.Sw39) = "S" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then      'v 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.opTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then      '건강보험 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.Sw52) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then      '산재 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.smartTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then      'Smart 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.mediRePrescribe) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '의보장기처방 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.choronaSupport) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '의보장기처방 진행중
            testWorkStatusCheck = True
        ElseIf adR.swR.isInspect = True AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '심사 진행중
            testWorkStatusCheck = True

        ElseIf UCase(adR.swR.coronaHomeTherapy) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 재택초기 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.coronaTherapyCenter) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 거점초기 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.fastAntigenTest) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 신속항원검사
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.coronaConfrontationTherapy) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 대면진료상담료 진행중
            testWorkStatusCheck = True

        ElseIf UCase(adR.swR.coronaSisulVisit) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 재택외줄래상재진 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.Sw38) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 재택5분초과 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.coronaSisulTherapy) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 재택외래나 거점재진 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.coronaPsySisulVisit) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 정신보건시설방문 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.coronaJangSisulVisit) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '코로나 장애인(노인)시설방문 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.sisulOutCheck) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '시설 외래진료 진행중
            testWorkStatusCheck = True

        ElseIf UCase(adR.swR.herbsTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "R" Then     '한방 진행중
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.chronicTestWork) = "Y" AndAlso UCase(adR.swR.voucherTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "LAST" Then     '만성질확 - 본인부담상한제 등록(바우처는 체점이 해당된 경우이기 때문에 숫조건으로)
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.chronicTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "LAST" Then     '만성질확 - 본인부담상한제 등록(바우처는 체점이 해당된 경우이기 때문에 숫조건으로)
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.voucherTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "LAST" Then     '본인부담상한제 - 바우처만 해당되어서 마지막검진
            testWorkStatusCheck = True

        ElseIf UCase(adR.swR.장애인주치의) = "Y" AndAlso UCase(adR.swR.장애인주치의검진바우처) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "LAST" Then         '장애인주치의관리료-영유아검진주기더 커서 LAST에서
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.장애인주치의) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "LAST" Then         '장애인주치의관리료-영유아검진주기더 커서 LAST에서
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.장애인주치의검진바우처) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "LAST" Then         '장애인주치의관리료-영유아검진주기더 커서 LAST에서
            testWorkStatusCheck = True

        ElseIf UCase(adR.swR.일차의료방문진료시범사업) = "Y" And UCase(adR.swR.testWorkStatus) = "LAST" Then            '일차의료방문진료시범사업
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.outConsult) = "Y" And UCase(adR.swR.testWorkStatus) = "LAST" Then         '외래협진
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.외래산정특례협진여부) = "Y" And UCase(adR.swR.testWorkStatus) = "LAST" Then         '외래협진 새로운 방식(22.08.02)
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.일차의료만성질환) = "Y" And UCase(adR.swR.testWorkStatus) = "LAST" Then         '일차의료만성질환
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.본인부담차등대상) = "Y" And UCase(adR.swR.testWorkStatus) = "LAST" Then         '본인부담차등대상
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.상종구조전환진료의뢰) = "Y" And UCase(adR.swR.testWorkStatus) = "LAST" Then         '상종구조의뢰관리료
            testWorkStatusCheck = True
        ElseIf UCase(adR.swR.상종구조전환회송관리) = "Y" And UCase(adR.swR.testWorkStatus) = "LAST" Then            '상종구조회송관리료
            testWorkStatusCheck = True
        Else
            testWorkStatusCheck = False
        End If
    End Function
    ''' <summary>
    ''' Mirrors testWorkStatusCheck but looks for a stage that is still open. For the same flag the
    ''' two stages never overlap: for example, chronicTestWork = "Y" with testWorkStatus = "LAST"
    ''' makes testWorkStatusCheck True and this function False. A stage of "" makes this function
    ''' True and the other False.
    ''' </summary>
    Private Function nextStatusCheck(adR As clsCalculateStructure.calculateDateRecord, reGaesan As Boolean) As Boolean
        ' Sw32 waits for "FIRST" here, while testWorkStatusCheck waits for "LAST". Every branch
        ' from here through herbsTestWork also needs reGaesan = False, so with reGaesan = True
        ' none of them can return True.
        If UCase(adR.swR.Sw32) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "FIRST" AndAlso reGaesan = False Then       '결핵
            nextStatusCheck = True
        ElseIf UCase(adR.swR.Sw32) = "S" AndAlso UCase(adR.swR.testWorkStatus) = "FIRST" AndAlso reGaesan = False Then       '결핵
            nextStatusCheck = True
        ElseIf UCase(adR.swR.Sw33) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then      '암 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.Sw39) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then       '일반 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.Sw39) = "S" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then      '일반 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.opTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then      '건강보험 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.Sw52) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then      '산재 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.smartTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then      '의보 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.mediRePrescribe) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '의보 장기처방진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.choronaSupport) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '의보 장기처방진행중
            nextStatusCheck = True
        ElseIf adR.swR.isInspect = True AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '심사 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.coronaHomeTherapy) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 재택초진 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.coronaTherapyCenter) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 거점초진 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.fastAntigenTest) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 신속항원검사
            nextStatusCheck = True
        ElseIf UCase(adR.swR.coronaConfrontationTherapy) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 대면진료상담료 진행중
            nextStatusCheck = True


        ElseIf UCase(adR.swR.coronaSisulVisit) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 재택외줄래상재진 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.Sw38) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 재택5분초과 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.coronaSisulTherapy) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 재택외래나 거점재진 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.coronaPsySisulVisit) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 정신보건시설방문 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.coronaJangSisulVisit) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '코로나 장애인(노인)시설방문 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.sisulOutCheck) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '시설 외래진료 진행중
            nextStatusCheck = True

        ElseIf UCase(adR.swR.herbsTestWork) = "Y" AndAlso UCase(adR.swR.testWorkStatus) = "Y" AndAlso reGaesan = False Then     '한방 진행중
            nextStatusCheck = True
        ElseIf UCase(adR.swR.chronicTestWork) = "Y" And UCase(adR.swR.voucherTestWork) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then     '만성질확 - 본인부담상한제 등록
            nextStatusCheck = True
        ElseIf UCase(adR.swR.chronicTestWork) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then     '만성질확 - 본인부담상한제 등록
            nextStatusCheck = True
        ElseIf UCase(adR.swR.voucherTestWork) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then     '일반에서 바우처가 제일 나중에 검진해서인 듯
            nextStatusCheck = True
        ElseIf UCase(adR.swR.장애인주치의) = "Y" And UCase(adR.swR.장애인주치의검진바우처) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then         '장애인주치의관리료-영유아검진주기더 커서
            nextStatusCheck = True
        ElseIf UCase(adR.swR.장애인주치의) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then         '장애인주치의관리료-영유아검진주기더 커서
            nextStatusCheck = True
        ElseIf UCase(adR.swR.장애인주치의검진바우처) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then         '장애인주치의관리료-영유아검진주기더 커서
            nextStatusCheck = True

        ElseIf UCase(adR.swR.일차의료방문진료시범사업) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then            '일차의료방문진료시범사업
            nextStatusCheck = True
        ElseIf UCase(adR.swR.outConsult) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then         '외래협진
            nextStatusCheck = True
        ElseIf UCase(adR.swR.외래산정특례협진여부) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then         '외래협진 새로운 방식(22.08.02)
            nextStatusCheck = True
        ElseIf UCase(adR.swR.일차의료만성질환) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then         '일차의료만성질환
            nextStatusCheck = True
        ElseIf UCase(adR.swR.본인부담차등대상) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then         '본인부담차등대상
            nextStatusCheck = True
        ElseIf UCase(adR.swR.상종구조전환진료의뢰) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then         '상종구조의뢰관리료
            nextStatusCheck = True
        ElseIf UCase(adR.swR.상종구조전환회송관리) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then            '상종구조회송관리료
            nextStatusCheck = True
        Else
            nextStatusCheck = False
        End If
    End Function

    ''' <summary>
    ''' Returns whether the record at index Row of dT should be treated as saveable. The answer is
    ''' False only when the local mode is "M" or the business setting kSetup28 is "Y", and the next
    ''' row has the same date as adR. Row is expected to be a valid index into dT.Rows.
    ''' </summary>
    Private Function getSaveStatus(dT As DataTable, Row As Integer, adR As clsCalculateStructure.calculateDateRecord) As Boolean
        '2023-06-04 보고서지적에 따라 마지막으로 수정일자로 최근데이타를 이전데이타와 같은 날자에 생성되도록함
        Dim rtnSt As Boolean = False
        ' Or evaluates both operands, so WKSREC(adR.jrR.Saup) is indexed even when WSREC.Local is
        ' already "M". Trim and UCase let values such as " m" or "y " count as well.
        If UCase(Trim(WSREC.Local)) = "M" Or UCase(Trim(WKSREC(adR.jrR.Saup).kSetup28)) = "Y" Then
            ' When there is no next row, the result is True. For example, with 5 rows and Row = 4,
            ' 5 <= 5 holds and the next-row lookup is skipped.
            If dT.Rows.Count <= Row + 1 Then
                rtnSt = True
            Else
                With dT.Rows(Row + 1)
                    ' Appending "" turns a DBNull cell into an empty string before Trim runs. Both
                    ' dates are compared as trimmed text, so "20230604" and "20230604 " are
                    ' treated as equal, and the result stays False.
                    If Trim(adR.jrR.Ymd) <> Trim(.Item("jr_ymd") & "") Then
                        rtnSt = True
                    End If
                End With
            End If
        Else
            ' Without either setting, each row is saveable regardless of its neighbour's date.
            rtnSt = True
        End If
        ' The result is gathered in rtnSt and assigned once, so each branch above only has to set
        ' the True case.
        getSaveStatus = rtnSt
    End Function
End Module
