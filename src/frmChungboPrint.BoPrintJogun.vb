' Builds the print conditions for the claim-print form from the options checked on `_frmChungGu`
' and from this form's own controls. `BoPrintJogun` writes a gubun letter and a yuhyung code into
' `deR` and `gData`, checks the chart range and builds the claim file name and category code. The
' chart boxes' Enter handler needs `_frmChungGu.Jogun(deR)` to succeed first, then `BoPrintJogun`,
' and only then lists receipt numbers from a table named after the file. The category combo is
' rebuilt on each drop-down, and `categoryCodeSeek` turns its key into a six-digit code.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Linq.Expressions
Imports braneTec.modChunggu
Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports cspModels
Imports cspModComSpread.modComSpread
Imports cspDrawPrint
Imports cspRefInterface.ISelect
Imports cspControls
Imports Newtonsoft.Json

Partial Public Class frmChungboPrint
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "'변수 및 개체선언 ---------------------------------------------------------------------------------"

#End Region

    ''' <summary>
    ''' Holds per-business-number print totals in two parallel sets, suffix 1 and suffix 2, plus
    ''' extra amount fields. Counts are Long and money amounts are Double.
    ''' </summary>
    Private Structure PrintKumakGaesan
        Public saupKiho As String                                       '제1호(사업장기호)
        Public saupMyung As String
        Public ChongSu1 As Long                                         '전체내역 총건수
        Public JungyulSu1 As Long                                       '중증등재(면제) 건수
        Public JungyulaekSu1 As Long                                    '중증등재(면제)금액
        Public JungaekSu1 As Long                                       '중증외 인원
        Public ChongKumak1 As Double                                    '총진료비
        Public BoninKumak1 As Double                                    '본인부담금
        Public ChungKumak1 As Double                                    '청구금액
        Public SangKumak1 As Double                                     '상계금액

        Public ChongSu2 As Long                                         '비급여내역 총건수 합계
        Public JungyulSu2 As Long                                       '비급여내역 중복제외건수 합계
        Public JungyulaekSu2 As Long                                    '비급여내역 총금액 합계
        Public JungaekSu2 As Long                                       '비급여내역 중복건제외 금액
        Public ChongKumak2 As Double                                    '총진료비
        Public BoninKumak2 As Double                                    '본인부담금
        Public ChungKumak2 As Double                                    '청구금액
        Public SangKumak2 As Double                                     '상계금액
        Public Jangkikum As Double                                      '장기요양보험금액
        Public ChachungKumak As Double                                  '차등수가제 차등수가금액
        Public Jinchalhaesu As Long                                     '진찰일 횟수
        Public Newonilsu As Long
        Public ChongTuilsu As Long                                      '총투약일수
        Public Tuakilsu As Long
        Public DaebulKumak As Double                                    '계약정보등록 대불금
        Public JiwonKumak As Double
        Public BChungKumak As Double                                    '계약정보등록 청구금
        Public DrugmarginKumak As Double                                '계약정보등록 사후정산금2
        Public SchongKumak As Double                                    '계약정보등록 추가지급금
        Public bhBonKumak As Double '복지부본인부담금
        Public pChongKumak As Double '상병수당 총진료비
        Public pBonKumak As Double       '본인부담금
        Public pChungKumak As Double '청구금액
        Public pBChungKumak As Double '계약청구금액
        Public uChongKumak As Double '계약정보 추가지급금
    End Structure

    ''' <summary>
    ''' Maps a category key to a six-digit code using one of two tables. The table depends on
    ''' whether the trimmed `Weibgu` is "1"; any other value, blank included, uses the second table.
    ''' </summary>
    Private Function categoryCodeSeek(Weibgu As String, pGubun As String) As String
        Dim rtnCode As String
        ' The first table accepts keys 10 to 15. Any unlisted key, including "", returns "".
        If Trim(Weibgu) = "1" Then
            Select Case pGubun
                Case "10" : rtnCode = "110000"
                Case "11" : rtnCode = "110001"
                Case "12" : rtnCode = "110002"
                Case "13" : rtnCode = "110003"
                Case "14" : rtnCode = "110004"
                Case "15" : rtnCode = "110020"
                Case Else : rtnCode = ""
            End Select
        Else
            ' The second table accepts keys 10 to 20. For example, `Weibgu` "2" with key "13"
            ' returns "210021", while key "21" returns "".
            Select Case pGubun
                Case "10" : rtnCode = "210000"
                Case "11" : rtnCode = "210011"
                Case "12" : rtnCode = "210012"
                Case "13" : rtnCode = "210021"
                Case "14" : rtnCode = "210031"
                Case "15" : rtnCode = "210032"
                Case "16" : rtnCode = "210033"
                Case "17" : rtnCode = "210034"
                Case "18" : rtnCode = "210041"
                Case "19" : rtnCode = "210042"
                Case "20" : rtnCode = "210051"
                Case Else : rtnCode = ""
            End Select
        End If
        Return rtnCode
    End Function

    ''' <summary>
    ''' Returns False only when the chart range is reversed; the message is shown here, so callers
    ''' just stop. Expects `deR.dbSaup`, `dbWeibgu`, `dbSde`, `dbChasu` and `dbYm` to be filled
    ''' already, as `Jogun` does in the Enter handler.
    ''' </summary>
    Public Function BoPrintJogun() As Boolean
#Region "'청구서출력 조건 -----------------------------------------------------------------------------------------"
        ' The first checked option in this ElseIf chain wins. If none is checked, the gubun and
        ' yuhyung values left from earlier calls stay in place.
        If _frmChungGu.optBoBohum.CheckState = CheckState.Checked Then '' 의료급여-보험자부담
            deR.dbYuhyung = "04"
            deR.dbGubun = "b"
        ElseIf _frmChungGu.optBoBoho.CheckState = CheckState.Checked _
                Or _frmChungGu.optBohoKiho.CheckState = CheckState.Checked _
                Or _frmChungGu.optBo.CheckState = CheckState.Checked Then                                                    '' 의료급여-보호
            deR.dbYuhyung = "05"
            deR.dbGubun = "b"
            gData.Yuhyung = "05"
        ElseIf _frmChungGu.optBoIlban.CheckState = CheckState.Checked Then                                                           '' 일반건보
            deR.dbGubun = "i"
        ElseIf _frmChungGu.optBoJabo.CheckState = CheckState.Checked Or _frmChungGu.optJaboKiho.CheckState = CheckState.Checked Then '' 자보
            deR.dbYuhyung = "07"
            deR.dbGubun = "j"
            gData.Yuhyung = "07"
        ElseIf _frmChungGu.optBoJaboLDRG.CheckState = CheckState.Checked Or _frmChungGu.optBOJaboLDRGKiho.CheckState = CheckState.Checked Then '' 자보
            deR.dbYuhyung = "07"
            deR.dbGubun = "k"
            gData.Yuhyung = "07"
        ElseIf _frmChungGu.optBoSanjae.CheckState = CheckState.Checked Or _frmChungGu.OptSjKiho.CheckState = CheckState.Checked Then     '산재
            deR.dbYuhyung = "08"
            deR.dbGubun = "s"
            gData.Yuhyung = "08"
        ElseIf _frmChungGu.optBoSanHu.CheckState = CheckState.Checked Then   '산재후진
            deR.dbYuhyung = "08"
            deR.dbGubun = "f"
            gData.Yuhyung = "08"
        ElseIf _frmChungGu.optBo100.CheckState = CheckState.Checked Then                                                            '100% 본인부담청구
            deR.dbGubun = "a"
        ElseIf _frmChungGu.optBoNpboho.CheckState = CheckState.Checked Or _frmChungGu.optNpKiho.CheckState = CheckState.Checked Then  '아동양육한부모
            deR.dbGubun = "n"
            deR.dbYuhyung = "05"   '보호4종
            gData.Yuhyung = "05"   '보호4종
        ElseIf _frmChungGu.optBoNpNoon.CheckState = CheckState.Checked Then                                                         '눈매서머너
            deR.dbGubun = "p"
            deR.dbYuhyung = "05"   '보호4종
            gData.Yuhyung = "05"   '보호4종
        ElseIf _frmChungGu.optBoDrg.CheckState = CheckState.Checked Then                                                            '타사업 Drg
            deR.dbGubun = "d"
            deR.dbYuhyung = "04"
            gData.Yuhyung = "04"
        ElseIf _frmChungGu.optBoLDRG4.CheckState = CheckState.Checked Then                                                          '타사업 LDRG4
            deR.dbGubun = "l"
            deR.dbYuhyung = "04"
            gData.Yuhyung = "04"
        ElseIf _frmChungGu.optBoLDRG5.CheckState = CheckState.Checked Then                                                          '타사업 LDRG5
            deR.dbGubun = "l"
            deR.dbYuhyung = "05"
            gData.Yuhyung = "05"
        ElseIf _frmChungGu.optLDRGKiho.CheckState = CheckState.Checked Then
            deR.dbGubun = "l"
            deR.dbYuhyung = "05"
            gData.Yuhyung = "05"
        ElseIf _frmChungGu.optBoNosuk.CheckState = CheckState.Checked Then                                                          ' 노숙인 접수 
            deR.dbGubun = "c"
            deR.dbYuhyung = "05"
            gData.Yuhyung = "05"
        ElseIf _frmChungGu.optBoBohoon.CheckState = CheckState.Checked Then                                                         ' 국가보훈대상자 접수 
            deR.dbGubun = "m"
            deR.dbYuhyung = "04"
            gData.Yuhyung = "04"
        ElseIf _frmChungGu.optBoBohoonLDRG.CheckState = CheckState.Checked Then                                                         ' 국가보훈대상자 접수 
            deR.dbGubun = "u"
            deR.dbYuhyung = "04"
            gData.Yuhyung = "04"
        ElseIf _frmChungGu.optBoDrgBohoon.CheckState = CheckState.Checked Then                                                      ' 국가보훈Drg대상자 접수 
            deR.dbGubun = "o"
            deR.dbYuhyung = "04"
            gData.Yuhyung = "04"
            '-- 복지부본인부담금처리
        ElseIf _frmChungGu.optBoWDRG4.CheckState = CheckState.Checked Then
            deR.dbGubun = "w"
            deR.dbYuhyung = "04"
            gData.Yuhyung = "04"
        ElseIf _frmChungGu.optBoWDRG5.CheckState = CheckState.Checked Then
            deR.dbGubun = "w"
            deR.dbYuhyung = "05"
            gData.Yuhyung = "05"
        ElseIf _frmChungGu.optWDRGKiho.CheckState = CheckState.Checked Then
            deR.dbGubun = "w"
            deR.dbYuhyung = "05"
            gData.Yuhyung = "05"
        ElseIf _frmChungGu.optBoTusuk.CheckState = CheckState.Checked Then                                                          ' 건강안심
            deR.dbGubun = "t"
            deR.dbYuhyung = "05"
            gData.Yuhyung = "05"
            ' 호스피스 접수
        ElseIf _frmChungGu.optBoHomeHospice4.CheckState = CheckState.Checked Then                                                         '일반가정호스피스
            deR.dbGubun = "x"
            deR.dbYuhyung = "04"
            gData.Yuhyung = "04"
        ElseIf _frmChungGu.optBoHomeHospice5.CheckState = CheckState.Checked Then                                                         '일반가정호스피스
            deR.dbGubun = "x"
            deR.dbYuhyung = "05"
            gData.Yuhyung = "05"
        ElseIf _frmChungGu.optBoHerbs.CheckState = CheckState.Checked Then                                                         '탕전
            deR.dbGubun = "q"
            deR.dbYuhyung = "04"
            gData.Yuhyung = "04"
        End If

        ''' 전체청구Chart
        deR.dbAllChart = If(_frmChungGu.chkBoPrintAll.CheckState = CheckState.Checked, True, False)
        deR.dbGongjae = If(ChkGongje.CheckState = CheckState.Checked, True, False)
#End Region
        ''' 전역변수 참조 -----------------------------------------------------------------------------------------
        gData.Saup = deR.dbSaup
        gData.Weibgu = deR.dbWeibgu
        '' ------------------------------------------------------------------------------------------------------------

        gData.StartChart = txtSChart.GetChart
        gData.EndChart = txtEChart.GetChart
        ' A blank start chart clears the end chart, meaning no chart limit. A start chart alone is
        ' copied into the end chart, so exactly one chart is selected.
        If Trim(gData.StartChart) <> "" Then
            If Trim(gData.EndChart) = "" Then gData.EndChart = gData.StartChart

            ' The check compares the trimmed strings character by character, not as numbers. For
            ' example, start "100" and end "99" pass, because "1" sorts before "9".
            If Trim(gData.StartChart) > Trim(gData.EndChart) Then
                Msg("시작차트가 종료차트보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
        Else
            gData.EndChart = ""
        End If
        deR.dbStartChart = gData.StartChart
        deR.dbEndChart = gData.EndChart

        ' The file name joins dbSde, the gubun letter from the chain above, dbChasu and dbYm in
        ' that order. The Enter handler prefixes it with "gi" to name the receipt list table.
        deR.dbGFile = deR.dbSde + deR.dbGubun + deR.dbChasu + deR.dbYm

        ' A selected value whose Val falls outside 10 to 99, such as "0" for all patients, is
        ' passed as "" and yields an empty category code. For example, "12" with `Weibgu` "1"
        ' gives "110002".
        deR.dbCategory = categoryCodeSeek(deR.dbWeibgu, CStr(If(Val(cmbCategory.SelectedValue) < 10 Or Val(cmbCategory.SelectedValue) > 99, "", cmbCategory.SelectedValue)))

        Return True
    End Function

    Private Sub sprPrint_CellClick(sender As Object, e As CellClickEventArgs) Handles sprPrint.CellClick
        ' Only clicks on a column header sort the grid; body cell clicks do nothing here.
        If e.ColumnHeader = True Then SpreadSort(sprPrint, e)
    End Sub

    ''' <summary>
    ''' Both chart boxes share this handler, and the sender tells which box gets the list. If either
    ''' condition builder fails, no search runs.
    ''' </summary>
    Private Sub txtSChart_Enter(sender As Object, e As EventArgs) Handles txtEChart.Enter, txtSChart.Enter
        ''' 접수번호 리스트 조회
        Dim obj As txtChartH = CType(sender, txtChartH)
        If _frmChungGu.Jogun(deR) = False Then Exit Sub
        If BoPrintJogun() = False Then Exit Sub
        obj.GiListSearch_Base(deR.dbGDbName, "gi" + deR.dbGFile, deR.dbYm, deR.dbWeibgu, deR.dbYuhyung)
    End Sub

    Private Sub cmbClass_DropDown(sender As Object, e As EventArgs) Handles cmbCategory.DropDown
        '''  콤보박스 항목 설정
        classComboSet()
    End Sub

    ''' <summary>
    ''' Rebuilt on every drop-down from the current `deR.dbWeibgu`, so the entries follow the same
    ''' two-way split as `categoryCodeSeek`. Each key other than "0" has a matching code there.
    ''' </summary>
    Private Sub classComboSet()
        Dim dic As New Dictionary(Of String, String)
        With dic
            .Add("0", "전체환자")
            If Trim(deR.dbWeibgu) = "1" Then
                .Add("10", "코로나19본인부담지원대상")
                .Add("11", "코로나19본인부담지원대상-확진환자")
                .Add("12", "코로나19본인부담지원대상-의사환자")
                .Add("13", "코로나19본인부담지원대상-원인미상폐렴")
                .Add("14", "코로나19본인부담지원대상-유증상자")
                .Add("15", "코로나19본인부담지원대상-취합검사")
            Else
                .Add("10", "코로나19본인부담지원대상")
                .Add("11", "호흡기전담클리닉-전화상담")
                .Add("12", "호흡기전담클리닉")
                .Add("13", "코로나19외래진료센터")
                .Add("14", "재택치료(의료기관주도형)")
                .Add("15", "재택치료(지자체주도형)")
                .Add("16", "재택치료(전화상담처방형)")
                .Add("17", "재택치료(의료상담센터형)")
                .Add("18", "신속항원검사 확진후 처방")
                .Add("19", "신속항원검사 확진후 처방(타상병)")
                .Add("20", "대면진료(코로나19확진자)")
            End If
        End With

        With cmbCategory
            ' Binding a dictionary through a BindingSource exposes KeyValuePair items. That is why
            ' the display and value members are "Value" and "Key".
            .DataSource = New BindingSource(dic, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
            ' Resets the selection to the "0" entry, so opening the list drops any earlier choice
            ' until the user picks again.
            .SelectedIndex = 0
        End With
    End Sub
End Class
