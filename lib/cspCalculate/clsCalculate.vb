Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

' Stands in for the EMR's benefit calculation engine cspCalculate (also loaded by DllReflection("cspCalculate.dll", "clsCalculate")).
' Only the members the claim check calls: a day's calculation and its preparation, error code merge,
' long-term care patient group lookup, ich read. Without the fee schedule an amount is the line's amount
' (else price x dose x times x days), and the co-payment is split at the kibon rate of the type.
Namespace cspCalculate
    Public Class clsCalculate

        ''' <summary>Hands the engine the connection and the site (WSREC) and workplace (WKSREC) settings. Hanbang comes with each calculation.</summary>
        Public Sub dllSetting(ByVal con As MySql.Data.MySqlClient.MySqlConnection, ByVal oWSREC As cspVarSetup.VarSetup.WSRECORD,
                              ByVal oWKSREC() As cspVarSetup.clsVarSetup.KwaSuRec, ByVal Hanbang As Boolean, ByVal b1 As Boolean, ByVal b2 As Boolean)
            myCon = con : WSREC = oWSREC : WKSREC = oWKSREC
        End Sub

        ''' <summary>Moves a day's treatment (adR.jyR) into calculation lines (adR.trR) and sums the totals; also fills the age.</summary>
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
                tr.Kumak = jy.Kumak : tr.inOut = "Z" ' Z: an in-house line written to the statement (gn)
                If tr.Kumak = 0 Then tr.Kumak = trKumak(tr)
                ' Surcharge type 1: the line amount is Kumak1 (no surcharge amount Kumak2 here)
                tr.Gasan = "1" : tr.Kumak1 = tr.Kumak
                adR.trR(i) = tr
                adR.totR.chongKumak += tr.Kumak
                ' Drugs (03 medication, 04 injection) also count as drug cost
                If Trim(tr.hCode) = "03" Or Trim(tr.hCode) = "04" Then adR.totR.yakKumak += tr.Kumak
            Next
        End Sub

        ''' <summary>
        ''' Base rates (kibon) by number for the workplace and Y/H, started by Symd. A row for the type wins over the
        ''' common ('') row, and a later start over an earlier one.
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

        ''' <summary>A line's amount: price x dose x times x days. A blank quantity counts as 1.</summary>
        Public Shared Function trKumak(ByVal tr As treatmentRecord) As Double
            Return RoundD(tr.Danga * If(tr.Ilto = 0, 1, tr.Ilto) * If(tr.Haesu = 0, 1, tr.Haesu) * If(tr.Chongto = 0, 1, tr.Chongto), 0, True, "+")
        End Function

        ''' <summary>Splits a day's total into co-payment and claim and sets ackGubun and Jy.</summary>
        Public Sub bonCalculate(ByRef totR As totalRecord, ByRef swR As swRecord, ByVal kbysR As kibonRecord, ByVal wjR As wjtRecord, ByVal itR As ittRecord,
                                ByVal Weibgu As String, ByVal Yuhyung As String, ByVal Ymd As String, ByRef Jy As String,
                                ByVal Gongsang As String, ByVal Chojae As String, ByVal SaupKiho As String, ByVal Saup As String, ByVal resClinic As String)
            totR.bonKumak = RoundD(totR.chongKumak * bonRate(kbysR, wjR, Weibgu, Yuhyung), 0, True, "-")
            totR.chungKumak = totR.chongKumak - totR.bonKumak
            If totR.chongKumak > 0 Then
                Jy = "1"
                If Trim(totR.ackGubun) = "" Then totR.ackGubun = "000"
            End If
        End Sub

        ''' <summary>
        ''' Co-payment rate from kibon, at the numbers the statement split of the claim check reads: health insurance
        ''' KiYs(8) outpatient and KiYs(220) inpatient, medical aid KiYs(10) for class 2 and 7, else KiYs(9).
        ''' General and insurance-100% pay all; car insurance and industrial accident nothing.
        ''' </summary>
        Private Function bonRate(ByVal kbysR As kibonRecord, ByVal wjR As wjtRecord, ByVal Weibgu As String, ByVal Yuhyung As String) As Double
            Select Case Trim(Yuhyung)
                Case "04" : Return kbysR.KiYs(If(Trim(Weibgu) = "1", 220, 8)) / 100
                Case "05" : Return kbysR.KiYs(If(Trim(wjR.Jongbl) = "2" OrElse Trim(wjR.Jongbl) = "7", 10, 9)) / 100
                Case "06", "09" : Return 1
                Case Else : Return 0
            End Select
        End Function

        ''' <summary>Adds a code to the tab-separated error code list (code|Jy|...) unless it is there.</summary>
        Public Function errorCodeMerge(ByVal errorCodes As String, ByVal errorCode As String) As String
            If Trim(errorCodes) = "" Then Return errorCode
            For Each entry As String In Split(errorCodes, vbTab)
                If Split(entry, "|")(0) = Split(errorCode, "|")(0) Then Return errorCodes
            Next
            Return errorCodes & vbTab & errorCode
        End Function

        ''' <summary>Long-term care patient group: the latest skDRG of the diagnoses started by ldrgYmd; its start goes to LndomiYmd, the admission to ibmd1.</summary>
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

        ''' <summary>Reads one ich row (inpatient claim period).</summary>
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
            Dim dt As DataTable = My_SELECT(myCon, " SELECT * FROM ich WHERE ch_auto = @Auto ", WSREC.DBDir, New With {.Auto = CLng(chAuto)})
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return False
            ichR = ichReadFromRs(dt.Rows(0))
            Return True
        End Function

    End Class
End Namespace
