Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

' 급여 계산 엔진 (DllReflection("cspCalculate.dll", "clsCalculate")로도 불린다).
' 청구검색이 부르는 멤버만 둔다: 하루 진료의 계산 준비와 계산, 오류코드 병합, 요양병원 환자군 조회, ich 읽기.
' 수가 기준표가 없으므로 금액은 처방 줄의 금액(없으면 단가 x 일투 x 횟수 x 총투)을 더하고, 본인부담은 유형별 기본 비율로 나눈다.
Namespace cspCalculate
    Public Class clsCalculate

        ''' <summary>계산 엔진에 연결과 병원(WSREC)·사업장(WKSREC) 설정을 넘긴다. 한방 여부는 계산마다 따로 받는다.</summary>
        Public Sub dllSetting(ByVal con As MySql.Data.MySqlClient.MySqlConnection, ByVal oWSREC As cspVarSetup.VarSetup.WSRECORD,
                              ByVal oWKSREC() As cspVarSetup.clsVarSetup.KwaSuRec, ByVal Hanbang As Boolean, ByVal b1 As Boolean, ByVal b2 As Boolean)
            myCon = con : WSREC = oWSREC : WKSREC = oWKSREC
        End Sub

        ''' <summary>하루 진료(adR.jyR)를 계산 줄(adR.trR)로 옮기고 총액을 모은다. 진료 기본값(한방, 나이)도 채운다.</summary>
        Public Sub bonCalculateReady(ByRef adR As calculateDateRecord, ByVal wjR As wjtRecord, ByVal checkMode As Boolean, ByVal reGubun As String)
            If adR.jyR Is Nothing Then ReDim adR.jyR(0)
            ReDim adR.trR(UBound(adR.jyR))
            adR.totR.Initialize()
            adR.swR.Nai = adR.jrR.Age
            For i As Integer = 1 To UBound(adR.jyR)
                Dim jy As jyRecord = adR.jyR(i)
                Dim tr As New treatmentRecord
                tr.Initialize()
                tr.Ymd = jy.Ymd : tr.Symd = jy.Ymd : tr.Lymd = jy.Ymd
                tr.ysCode = jy.ysCode : tr.yCode = If(Trim(jy.yCode) = "", jy.ysCode, jy.yCode) : tr.ysMyung = jy.Myung
                tr.Gu = jy.Gu : tr.hCode = jy.hCode : tr.mCode = jy.mCode : tr.seCode = jy.seCode : tr.Basis = jy.Basis
                tr.Danga = jy.Danga : tr.Ilto = jy.Ilto : tr.originIlto = jy.Ilto : tr.Haesu = jy.Haesu
                tr.Chongto = If(jy.Chongto > 0, jy.Chongto, 1) : tr.hToyak = jy.Htoyak : tr.Wecode = jy.Wecode
                tr.Gumsaymd = jy.Gumsaymd : tr.Changeymd = jy.Changeymd : tr.extendCode = jy.Extendcode
                tr.dpGubun = jy.dpGubun : tr.Yakgu = jy.Yakgu : tr.Junyong = jy.JGubun : tr.Key = jy.Key
                tr.docKind = jy.docKind : tr.docMeonheo = jy.docMeonheo : tr.tewonYak = jy.TewonYak
                tr.Kumak = jy.Kumak : tr.inOut = "Z" ' Z: 명세서(gn)에 쓰는 원내 진료 줄
                If tr.Kumak = 0 Then tr.Kumak = trKumak(tr)
                ' 가산 구분 1: 명세서 줄 금액은 Kumak1 (가산 금액 Kumak2는 이 계산에 없다)
                tr.Gasan = "1" : tr.Kumak1 = tr.Kumak
                adR.trR(i) = tr
                adR.totR.chongKumak += tr.Kumak
                ' 약제(투약 03, 주사 04)는 약제비에도 모은다
                If Trim(tr.hCode) = "03" Or Trim(tr.hCode) = "04" Then adR.totR.yakKumak += tr.Kumak
            Next
        End Sub

        ''' <summary>
        ''' 기본요율(kibon): 사업장·양한방의 항목 번호별 요율 중 기준일(Symd)까지 시작한 값. 유형을 적은 행이 공통('') 행보다,
        ''' 늦게 시작한 행이 먼저 시작한 행보다 앞선다.
        ''' </summary>
        Public Function kibonRead(ByVal Saup As String, ByVal Symd As String, ByVal Yuhyung As String, ByVal Hanbang As Boolean) As kibonRecord
            Dim r As New kibonRecord
            r.Initialize()
            Dim dt As DataTable = My_SELECT(myCon, " SELECT ki_no, ki_value FROM kibon WHERE ki_saup = @Saup AND ki_yh = @Yh AND ki_yuhyung IN ( '', @Yuhyung ) " &
                                                   " AND ki_symd <= @Symd ORDER BY ki_yuhyung ASC, ki_symd ASC ", WSREC.DBDir,
                                            New With {Saup, .Yh = If(Hanbang, "H", "Y"), Yuhyung, Symd})
            For Each dR As DataRow In dt.Rows
                Dim no As Integer = CInt(myVal(dR("ki_no")))
                If no >= 0 AndAlso no <= UBound(r.KiYs) Then r.KiYs(no) = myVal(dR("ki_value"))
            Next
            Return r
        End Function

        ''' <summary>진료 줄의 금액: 단가 x 1회량(일투) x 횟수 x 총투(일수). 비어 있는 수량은 1로 본다.</summary>
        Public Shared Function trKumak(ByVal tr As treatmentRecord) As Double
            Return RoundD(tr.Danga * If(tr.Ilto = 0, 1, tr.Ilto) * If(tr.Haesu = 0, 1, tr.Haesu) * If(tr.Chongto = 0, 1, tr.Chongto), 0, True, "+")
        End Function

        ''' <summary>하루 총액을 본인부담과 청구액으로 나누고 승인구분(ackGubun)과 진료구분(Jy)을 정한다.</summary>
        Public Sub bonCalculate(ByRef totR As totalRecord, ByRef swR As swRecord, ByVal kbysR As kibonRecord, ByVal wjR As wjtRecord, ByVal itR As ittRecord,
                                ByVal Weibgu As String, ByVal Yuhyung As String, ByVal Ymd As String, ByRef Jy As String,
                                ByVal Gongsang As String, ByVal Chojae As String, ByVal SaupKiho As String, ByVal Saup As String, ByVal resClinic As String)
            totR.bonKumak = RoundD(totR.chongKumak * bonRate(Weibgu, Yuhyung), 0, True, "-")
            totR.chungKumak = totR.chongKumak - totR.bonKumak
            If totR.chongKumak > 0 Then
                Jy = "1"
                If Trim(totR.ackGubun) = "" Then totR.ackGubun = "000"
            End If
        End Sub

        ''' <summary>유형별 본인부담 기본 비율: 건강보험 외래 30%·입원 20%, 의료급여 외래 15%·입원 10%, 일반과 보험100% 전액, 자보와 산재 0.</summary>
        Private Function bonRate(ByVal Weibgu As String, ByVal Yuhyung As String) As Double
            Select Case Trim(Yuhyung)
                Case "04" : Return If(Trim(Weibgu) = "1", 0.2, 0.3)
                Case "05" : Return If(Trim(Weibgu) = "1", 0.1, 0.15)
                Case "06", "09" : Return 1
                Case Else : Return 0
            End Select
        End Function

        ''' <summary>탭으로 이어진 오류코드 목록(code|Jy|...)에 코드를 더한다. 같은 코드가 이미 있으면 그대로 둔다.</summary>
        Public Function errorCodeMerge(ByVal errorCodes As String, ByVal errorCode As String) As String
            If Trim(errorCodes) = "" Then Return errorCode
            For Each entry As String In Split(errorCodes, vbTab)
                If Split(entry, "|")(0) = Split(errorCode, "|")(0) Then Return errorCodes
            Next
            Return errorCodes & vbTab & errorCode
        End Function

        ''' <summary>요양병원 환자군(정액) 코드: 기준일까지 시작한 상병 중 가장 늦은 환자군(skDRG). 그 상병의 시작일을 LndomiYmd로, 입원일을 ibmd1로 돌려준다.</summary>
        Public Function LTCDRGSeek(ByVal Yoyangno As String, ByVal Saup As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jumin As String,
                                   ByVal Ibymd As String, ByVal Chungymd As String, ByVal ldrgYmd As String, ByVal jsR() As jsRecord,
                                   Optional ByVal Gubun As String = "", Optional ByRef ibmd1 As String = "", Optional ByRef LndomiYmd As String = "",
                                   Optional ByVal tHanbang As Boolean = False) As String
            Dim code As String = ""
            LndomiYmd = ""
            ibmd1 = Ibymd
            If jsR Is Nothing Then Return ""
            For i As Integer = 1 To UBound(jsR)
                If Trim(jsR(i).skDRG) <> "" AndAlso Trim(jsR(i).Symd) <= Trim(ldrgYmd) AndAlso Trim(jsR(i).Symd) >= Trim(LndomiYmd) Then
                    code = Trim(jsR(i).skDRG)
                    LndomiYmd = Trim(jsR(i).Symd)
                End If
            Next
            Return code
        End Function

        ''' <summary>ich(입원 청구기간) 한 행을 읽는다.</summary>
        Public Function ichReadFromRs(ByVal dR As DataRow) As ichRecord
            Dim r As New ichRecord
            r.Initialize()
            r.Auto = myVal(dR("ch_auto")) : r.itAuto = myVal(dR("ch_itauto")) : r.Chart = dR("ch_chart") & ""
            r.Ibymd = dR("ch_ibymd") & "" : r.Saup = dR("ch_saup") & "" : r.Yuhyung = dR("ch_yuhyung") & ""
            r.Startymd = dR("ch_startymd") & "" : r.Endymd = dR("ch_endymd") & "" : r.Jabo = dR("ch_jabo") & ""
            r.Kwamok = dR("ch_kwamok") & "" : r.Gubun = dR("ch_gubun") & "" : r.ToyakIlsu = CInt(myVal(dR("ch_toyakilsu")))
            r.TeTime = dR("ch_tetime") & "" : r.simChk = dR("ch_simchk") & "" : r.Sang = dR("ch_sang") & ""
            r.bonKumak = myVal(dR("ch_bonkumak"))
            r.Etc1 = dR("ch_etc1") & "" : r.Etc2 = dR("ch_etc2") & "" : r.Etc3 = dR("ch_etc3") & "" : r.Etc4 = dR("ch_etc4") & ""
            r.Etc5 = dR("ch_etc5") & "" : r.Etc6 = dR("ch_etc6") & "" : r.Etc7 = dR("ch_etc7") & "" : r.Etc8 = dR("ch_etc8") & ""
            r.Etc9 = dR("ch_etc9") & "" : r.Etc10 = dR("ch_etc10") & "" : r.Etc11 = dR("ch_etc11") & "" : r.Etc12 = dR("ch_etc12") & ""
            r.Etc13 = dR("ch_etc13") & "" : r.Etc14 = dR("ch_etc14") & ""
            Return r
        End Function

        Public Function ichReadFromAuto(ByVal chAuto As Double, ByRef ichR As ichRecord) As Boolean
            Dim dt As DataTable = My_SELECT(myCon, " SELECT * FROM ich WHERE ch_auto = " & CLng(chAuto) & " ", WSREC.DBDir)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return False
            ichR = ichReadFromRs(dt.Rows(0))
            Return True
        End Function

    End Class
End Namespace
