' Shared EMR calculation helpers (admission periods, unit price per point, code names, SAM files)
' and the industrial accident API send.
Imports System.IO
Imports System.Net

Namespace cspModCommon

    Public Module clsCalcModule
        ''' <summary>SAM file contents (KS C 5601).</summary>
        Public Function samfileToString(ByVal fileName As String) As String
            Return File.ReadAllText(fileName, modCommon.KSC)
        End Function

        ''' <summary>Name of a benefit restriction code (codemyung kind "급여제한").</summary>
        Public Function getResGubunName(ByVal code As String) As String
            Return modCommon.CodeMyungSeek("급여제한", Trim(code & ""))
        End Function

        ''' <summary>
        ''' Unit price per point for the type and date (jumdanga: jd_yuhyung, jd_symd, jd_danga,
        ''' latest start date not after it).
        ''' </summary>
        Public Function getJumdanga(ByVal saup As String, ByVal ymd As String, ByVal yuhyung As String,
                                    Optional ByVal kind As Integer = 0, Optional ByVal hanbang As Boolean = False) As Double
            Dim dt = modCommon.My_SELECT(modCommon.myCon,
                "SELECT jd_danga FROM jumdanga WHERE jd_yuhyung = @yuhyung AND jd_symd <= @ymd ORDER BY jd_symd DESC LIMIT 1",
                modCommon.WSREC.DBDir, New With {yuhyung, .ymd = GetOnlyNumber(ymd)})
            Return If(dt.Rows.Count = 0, 0, modCommon.myVal(dt.Rows(0)(0)))
        End Function

        ''' <summary>End date of the last period of the admission (ibymd) (ich).</summary>
        Public Function teymdSeek(ByVal chart As String, ByVal ibymd As String) As String
            Return IchValue("SELECT IFNULL(MAX(ch_endymd), '') FROM ich WHERE ch_chart = @chart AND ch_ibymd = @ibymd", chart, ibymd, "")
        End Function

        ''' <summary>
        ''' Start date of the admission period that holds the claim date (chungymd) (ich).
        ''' </summary>
        Public Function spStartymdSeek(ByVal chart As String, ByVal ibymd As String, ByVal chungymd As String) As String
            Return IchValue("SELECT IFNULL(MAX(ch_startymd), '') FROM ich WHERE ch_chart = @chart AND ch_ibymd = @ibymd AND ch_startymd <= @ymd",
                            chart, ibymd, chungymd)
        End Function

        ''' <summary>
        ''' Number of the period in the same admission up to the claim date (from 1, ich).
        ''' </summary>
        Public Function reIbwonIndexSeek(ByVal chart As String, ByVal ibymd As String, ByVal teymd As String, ByVal chungymd As String,
                                         ByVal claimTeymd As String, ByVal yuhyung As String) As Integer
            Return CInt(Val(IchValue("SELECT COUNT(*) FROM ich WHERE ch_chart = @chart AND ch_ibymd = @ibymd AND ch_startymd <= @ymd",
                                     chart, ibymd, chungymd)))
        End Function

        ''' <summary>
        ''' Veterans' reduction: Sw13 "S" is 90% of the patient share, "Y" 60% (below 10 won cut
        ''' off), into exemptKumak. For a reduced patient ("Y") with apply, that amount moves from
        ''' the patient share (pBonKumak) to the claim (pBChungKumak).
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

    ''' <summary>
    ''' Industrial accident (Comwel) claims API: the address is [Comwel] ApiUrl in the settings
    ''' file.
    ''' </summary>
    Public Module clsComwelAPIModule
        ''' <summary>
        ''' Sends params (JSON) to apiPath, with the auth key, PIN, institution number and business
        ''' number as headers. The response body goes to rtnMessage. True on HTTP success.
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
