' EMR 공용 계산 도움 함수 (입원 기간, 점수당 단가, 코드 이름, SAM 파일) 와 산재 API 송신.
Imports System.IO
Imports System.Net

Namespace cspModCommon

    Public Module clsCalcModule
        ''' <summary>SAM 파일 내용 (KS C 5601).</summary>
        Public Function samfileToString(ByVal fileName As String) As String
            Return File.ReadAllText(fileName, modCommon.KSC)
        End Function

        ''' <summary>급여제한 구분 코드의 이름 (codemyung 종류 "급여제한").</summary>
        Public Function getResGubunName(ByVal code As String) As String
            Return modCommon.CodeMyungSeek("급여제한", Trim(code & ""))
        End Function

        ''' <summary>유형·날짜의 점수당 단가 (jumdanga: jd_yuhyung, jd_symd, jd_danga, 가장 가까운 이전 시작일).</summary>
        Public Function getJumdanga(ByVal saup As String, ByVal ymd As String, ByVal yuhyung As String,
                                    Optional ByVal kind As Integer = 0, Optional ByVal hanbang As Boolean = False) As Double
            Dim dt = modCommon.My_SELECT(modCommon.myCon,
                "SELECT jd_danga FROM jumdanga WHERE jd_yuhyung = @yuhyung AND jd_symd <= @ymd ORDER BY jd_symd DESC LIMIT 1",
                modCommon.WSREC.DBDir, New With {yuhyung, .ymd = GetOnlyNumber(ymd)})
            Return If(dt.Rows.Count = 0, 0, modCommon.myVal(dt.Rows(0)(0)))
        End Function

        ''' <summary>입원(ibymd) 의 마지막 기간 종료일 (ich).</summary>
        Public Function teymdSeek(ByVal chart As String, ByVal ibymd As String) As String
            Return IchValue("SELECT IFNULL(MAX(ch_endymd), '') FROM ich WHERE ch_chart = @chart AND ch_ibymd = @ibymd", chart, ibymd, "")
        End Function

        ''' <summary>청구일(chungymd) 이 든 입원 기간의 시작일 (ich).</summary>
        Public Function spStartymdSeek(ByVal chart As String, ByVal ibymd As String, ByVal chungymd As String) As String
            Return IchValue("SELECT IFNULL(MAX(ch_startymd), '') FROM ich WHERE ch_chart = @chart AND ch_ibymd = @ibymd AND ch_startymd <= @ymd",
                            chart, ibymd, chungymd)
        End Function

        ''' <summary>같은 입원에서 청구일까지의 기간 순번 (1부터, ich).</summary>
        Public Function reIbwonIndexSeek(ByVal chart As String, ByVal ibymd As String, ByVal teymd As String, ByVal chungymd As String,
                                         ByVal claimTeymd As String, ByVal yuhyung As String) As Integer
            Return CInt(Val(IchValue("SELECT COUNT(*) FROM ich WHERE ch_chart = @chart AND ch_ibymd = @ibymd AND ch_startymd <= @ymd",
                                     chart, ibymd, chungymd)))
        End Function

        ''' <summary>
        ''' 보훈 감면액: Sw13 "S" 는 본인부담의 90%, "Y" 는 60% (10원 미만 절사) 를 exemptKumak 로.
        ''' 감면 환자("Y") 이고 apply 면 그만큼을 본인부담(pBonKumak) 에서 빼 청구(pBChungKumak) 로 옮긴다.
        ''' </summary>
        Public Sub 보훈감면환자계산(ByVal sw13 As String, ByVal 감면환자 As String, ByRef bonKumak As Double, ByRef hyBonKumak As Double,
                                ByRef covidBonKumak As Double, ByRef jiwonKumak As Double, ByVal bChung As Double,
                                ByRef pBonKumak As Double, ByRef pBChungKumak As Double, ByRef exemptKumak As Double,
                                Optional ByVal apply As Boolean = True)
            Dim rate = If(UCase(Trim(sw13)) = "S", 0.9, If(UCase(Trim(sw13)) = "Y", 0.6, 0))
            exemptKumak = modCommon.RoundD(bonKumak * rate, 1, True, "-")
            pBonKumak = bonKumak
            pBChungKumak = bChung
            If apply AndAlso UCase(Trim(감면환자)) = "Y" Then
                pBonKumak = bonKumak - exemptKumak
                pBChungKumak = bChung + exemptKumak
            End If
        End Sub

        Private Function IchValue(ByVal sql As String, ByVal chart As String, ByVal ibymd As String, ByVal ymd As String) As String
            Dim dt = modCommon.My_SELECT(modCommon.myCon, sql, "cs2002", New With {chart, ibymd, ymd})
            Return Trim(dt.Rows(0)(0) & "")
        End Function
    End Module

    ''' <summary>산재(근로복지공단) 청구 API: 주소는 설정 파일 [Comwel] ApiUrl.</summary>
    Public Module clsComwelAPIModule
        ''' <summary>
        ''' apiPath 로 params(JSON) 를 보낸다. 인증키·핀코드·요양기관번호·사업자번호는 머리글로.
        ''' 응답 본문은 rtnMessage. HTTP 성공이면 True.
        ''' </summary>
        Public Function comwelAPISend(ByVal apiPath As String, ByVal authKey As String, ByVal pinCode As String, ByVal yoyangNo As String,
                                      ByVal saupNo As String, ByVal params As String, ByRef rtnMessage As String) As Boolean
            Try
                Using wc As New WebClient With {.Encoding = Text.Encoding.UTF8}
                    wc.Headers(HttpRequestHeader.ContentType) = "application/json"
                    wc.Headers("authKey") = authKey & ""
                    wc.Headers("pinCode") = pinCode & ""
                    wc.Headers("yoyangNo") = yoyangNo & ""
                    wc.Headers("saupNo") = saupNo & ""
                    rtnMessage = wc.UploadString(modCommon.IniValue("Comwel", "ApiUrl").TrimEnd("/"c) & apiPath, params)
                End Using
                Return True
            Catch ex As WebException
                rtnMessage = ex.Message
                modCommon.ErrLog2("산재API " & apiPath & ": " & ex.Message, True)
                Return False
            End Try
        End Function

        Public Function base64Encoding(ByVal content As String) As String
            Return Convert.ToBase64String(modCommon.KSC.GetBytes(content & ""))
        End Function

        Public Function GetOnlyNumber(ByVal s As String) As String
            Return New String((s & "").Where(Function(c) Char.IsDigit(c)).ToArray())
        End Function
    End Module

End Namespace
