' Builds one header record (giR) from the entry ccR.ayR(Inx), checks it, works out its amounts,
' tests it for duplicates and writes it out. Control runs top to bottom. First a ladder of early
' exits skips entries that have no Ilsu, or that carry certain flags with no rows in trR or pcR.
' Next the header fields, Ilsu and Kigan and the chamgoAdd notes are filled in. Then
' bonCalculateReady, bonCalculate, diseasCheck and, for Sw1 "Y", bonDrgCalculate compute and
' verify the amounts. Some failed checks write an error through errorRecordInsert, and every
' failure returns False. Success inserts through giTableInsert, gtTableInsert and five Transaction
' callbacks on myCon, which are methods of giSaveVariable and so work from the ccR, iR, giR and
' odeR stored in it. Some ladder exits also return True without writing anything.
Option Strict Off
Option Explicit On

Imports cspModCommon

Partial Module modCheck

    ''' <summary>
    ''' Returns True when the entry at Inx was saved, or when a ladder branch that sets True skipped
    ''' it. Every other early exit returns False. odeR is ByRef and is passed to almost every helper
    ''' below. clsCalculate is only passed on to bonCalculateReady and bonCalculate.
    ''' </summary>
    Private Function giSettingAndSaveOne(ByRef odeR As modChunggu.DBEntri, ByVal ccR As checkCaculateRecord, ByVal Inx As Integer, ByVal clsCalculate As Object) As Boolean
        ' A new holder is made on each call, so no giR, iR or odeR state carries over from the
        ' previous entry. The Transaction callbacks at the end work from its fields.
        Dim giSaveVariable As New giVariableStructure
        giSaveVariable.ccR = ccR
        ' giR starts cleared, and Initialize is only reached after the skip ladder, so entries
        ' that leave early never build a header.
        giSaveVariable.giR = Nothing

        Dim dupKey As Integer

        Dim YM As String
        ' Default result: any Exit Function below that does not first set True returns False.
        giSettingAndSaveOne = False

        ' YM is scratch text reused for every chamgoAdd call. Each block assigns it before use, so
        ' a value left by an earlier block is never sent again.
        YM = ""
        dupKey = 0

        ' Inx picks the single entry of ccR.ayR that this call handles, and every later iR
        ' reference means that entry.
        giSaveVariable.iR = giSaveVariable.ccR.ayR(Inx)

        ' An entry with Ilsu below 1 is never saved and returns False. Every later branch also
        ' needs Ilsu > 0 and UBound below 1 for both trR and pcR. A flagged entry with any trR or
        ' pcR row past index 0 therefore falls through to the normal save.
        If giSaveVariable.iR.Ilsu < 1 Then
            Exit Function
        ElseIf UCase(giSaveVariable.iR.Sw39) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            Exit Function
        ElseIf UCase(giSaveVariable.iR.Sw39) = "S" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            Exit Function
        ElseIf UCase(giSaveVariable.iR.opTestWork) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            Exit Function
        ElseIf UCase(giSaveVariable.iR.Sw52) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            Exit Function
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ElseIf UCase(giSaveVariable.iR.chronicTestWork) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            ' From here on, flagged entries with no rows return True: they count as handled,
            ' although no header is built or inserted.
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.voucherTestWork) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.smartTestWork) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.mediRePrescribe) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ElseIf UCase(giSaveVariable.iR.choronaSupport) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf giSaveVariable.iR.isInspect AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.coronaHomeTherapy) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.coronaTherapyCenter) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.fastAntigenTest) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.coronaConfrontationTherapy) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.coronaSisulVisit) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.coronaSisulTherapy) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.coronaPsySisulVisit) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.coronaJangSisulVisit) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.sisulOutCheck) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.herbsTestWork) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.장애인주치의) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.장애인주치의검진바우처) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.일차의료방문진료시범사업) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.outConsult) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.외래산정특례협진여부) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.Sw32) = "S" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            Exit Function
        ElseIf UCase(giSaveVariable.iR.일차의료만성질환) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ElseIf UCase(giSaveVariable.iR.본인부담차등대상) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.상종구조전환진료의뢰) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        ElseIf UCase(giSaveVariable.iR.상종구조전환회송관리) = "Y" AndAlso giSaveVariable.iR.Ilsu > 0 AndAlso UBound(giSaveVariable.iR.trR) < 1 AndAlso UBound(giSaveVariable.iR.pcR) < 1 Then
            giSettingAndSaveOne = True
            Exit Function
        End If

        ' Reached only when Ilsu > 0 and no ladder branch matched. Either trR or pcR has rows past
        ' index 0, or none of the tested flags is set.
        giSaveVariable.giR.Initialize()

        giSaveVariable.giR.Week = Trim(odeR.dbWeek)
        giSaveVariable.giR.Saup = giSaveVariable.ccR.cclR.Saup
        giSaveVariable.giR.Weibgu = giSaveVariable.ccR.cclR.Weibgu
        giSaveVariable.giR.Chart = giSaveVariable.ccR.cclR.Chart
        giSaveVariable.giR.Yuhyung = giSaveVariable.ccR.cclR.Yuhyung
        ' Inymd takes the entry's Ymd only for Weibgu "2" outside Yuhyung "08". The error records
        ' further down use Chymd for Weibgu "1" and Inymd for all other records.
        If Trim(giSaveVariable.giR.Weibgu) = "2" And Trim(giSaveVariable.giR.Yuhyung) <> "08" Then
            giSaveVariable.giR.Inymd = Trim(giSaveVariable.iR.Ymd)
        End If

        ' Sutak is the numeric Yuhyung followed by "0", so Yuhyung must be numeric text for CInt.
        ' "05" gives "5" and then "50"; "01" is overridden to "4" and ends as "40".
        giSaveVariable.giR.Sutak = CStr(CInt(giSaveVariable.giR.Yuhyung))
        If Trim(giSaveVariable.giR.Yuhyung) = "01" Then
            giSaveVariable.giR.Sutak = "4"
        End If
        giSaveVariable.giR.Sutak = giSaveVariable.giR.Sutak & "0"

        ' These fields come from ccR.wjR. The next lines override some of them for particular
        ' Yuhyung values.
        giSaveVariable.giR.Saupkiho = giSaveVariable.ccR.wjR.SaupKiho
        giSaveVariable.giR.Jungno = giSaveVariable.ccR.wjR.Jungno
        ' For Yuhyung "05", a non-blank SisulKiho replaces Jungno; a blank one leaves the
        ' wjR.Jungno value in place.
        If Trim(giSaveVariable.giR.Yuhyung) = "05" And Trim(giSaveVariable.ccR.wjR.SisulKiho) <> "" Then giSaveVariable.giR.Jungno = Trim(giSaveVariable.ccR.wjR.SisulKiho)
        giSaveVariable.giR.Piboname = giSaveVariable.ccR.wjR.Piboname
        giSaveVariable.giR.Suname = giSaveVariable.ccR.wjR.Suname

        ' Comparing Left(dbYm, 6) as text works as a year-month test because both sides are
        ' fixed-width digits, e.g. "200708" >= "200707". When this holds with Yuhyung "05" and Wj2
        ' "1", Suname takes Wj3.
        If Trim(giSaveVariable.giR.Yuhyung) = "05" And Left(odeR.dbYm, 6) >= "200707" And Trim(giSaveVariable.ccR.wjR.Wj2) = "1" Then
            giSaveVariable.giR.Suname = giSaveVariable.ccR.wjR.Wj3
        End If
        giSaveVariable.giR.Jumin = giSaveVariable.ccR.wjR.Jumin
        giSaveVariable.giR.ackGubun = giSaveVariable.iR.ackGubun
        giSaveVariable.giR.Jy = giSaveVariable.iR.Jy

        ' yulAek is "0" only when ackGubun is "090" or "091" and Jy is "3" or "4". Every other
        ' combination gives "9", including "090" with Jy "1".
        Select Case Trim(giSaveVariable.giR.ackGubun)
            Case "090", "091"
                Select Case Trim(giSaveVariable.giR.Jy)
                    Case "3", "4"
                        giSaveVariable.giR.yulAek = "0"
                    Case Else
                        giSaveVariable.giR.yulAek = "9"
                End Select
            Case Else
                giSaveVariable.giR.yulAek = "9"
        End Select

        giSaveVariable.giR.machiJumin = giSaveVariable.iR.Machijumin
        giSaveVariable.giR.machiName = giSaveVariable.iR.Machiname
        giSaveVariable.giR.machiNo = giSaveVariable.iR.Machino

        ' Ilsu and Kigan come from the first branch that matches. With Jaboyn "2" to "5" or Sw31
        ' "Y", the counts are kept only for Yuhyung "08", Sanghae "4" or itVCode Z002/Z007/Z009,
        ' and even then are zeroed when 상종구조전환회송관리 is "Y". All other entries in this group get 0
        ' for both.
        If Trim(giSaveVariable.ccR.itR.Jaboyn) = "2" Or Trim(giSaveVariable.ccR.itR.Jaboyn) = "3" Or Trim(giSaveVariable.ccR.itR.Jaboyn) = "4" Or Trim(giSaveVariable.ccR.itR.Jaboyn) = "5" Or UCase(giSaveVariable.iR.Sw31) = "Y" Then
            If Trim(giSaveVariable.giR.Yuhyung) = "08" Then
                giSaveVariable.giR.Ilsu = giSaveVariable.iR.Ilsu
                giSaveVariable.giR.Kigan = giSaveVariable.iR.Ilsu + giSaveVariable.iR.ToyakIlsu
            ElseIf UCase(giSaveVariable.iR.Sanghae) = "4" Or UCase(giSaveVariable.iR.itVCode) = "Z002" Or UCase(giSaveVariable.iR.itVCode) = "Z007" Or UCase(giSaveVariable.iR.itVCode) = "Z009" Then
                If UCase(giSaveVariable.iR.상종구조전환회송관리) = "Y" Then
                    giSaveVariable.giR.Ilsu = 0
                    giSaveVariable.giR.Kigan = 0
                Else
                    giSaveVariable.giR.Ilsu = giSaveVariable.iR.Ilsu
                    giSaveVariable.giR.Kigan = giSaveVariable.iR.Ilsu + giSaveVariable.iR.ToyakIlsu
                End If
            Else
                giSaveVariable.giR.Ilsu = 0
                giSaveVariable.giR.Kigan = 0
            End If
        ElseIf Trim(giSaveVariable.ccR.itR.Jaboyn) = "1" Then
            If Trim(giSaveVariable.giR.Yuhyung) = "08" Then
                giSaveVariable.giR.Ilsu = giSaveVariable.iR.Ilsu
                giSaveVariable.giR.Kigan = giSaveVariable.iR.Ilsu + giSaveVariable.iR.ToyakIlsu
            Else
                ' For Jaboyn "1" outside Yuhyung "08", Ilsu is zeroed and Kigan is Ilsu +
                ' ToyakIlsu, raised to rDay if that is larger. For example, Ilsu 3, ToyakIlsu 4
                ' and rDay 10 give Kigan 10.
                giSaveVariable.giR.Kigan = giSaveVariable.iR.Ilsu + giSaveVariable.iR.ToyakIlsu
                If giSaveVariable.iR.rDay > giSaveVariable.giR.Kigan Then
                    giSaveVariable.giR.Kigan = giSaveVariable.iR.rDay
                End If
                giSaveVariable.giR.Ilsu = 0
            End If
        ElseIf Trim(giSaveVariable.giR.Yuhyung) = "08" And UCase(odeR.dbSde) = "E" Then
            ' Reached only when Jaboyn is none of "1" to "5" and Sw31 is not "Y". For Yuhyung "08"
            ' with dbSde "E", Kigan is ToyakIlsu alone, not Ilsu + ToyakIlsu.
            giSaveVariable.giR.Ilsu = giSaveVariable.iR.Ilsu
            giSaveVariable.giR.Kigan = giSaveVariable.iR.ToyakIlsu
        ElseIf Trim(giSaveVariable.giR.Yuhyung) = "07" And UCase(giSaveVariable.iR.Sanghae) = "U" Then
            giSaveVariable.giR.Ilsu = 0
            giSaveVariable.giR.Kigan = 0
        ElseIf UCase(giSaveVariable.iR.Sanghae) = "H" Then
            giSaveVariable.giR.Ilsu = 0
            giSaveVariable.giR.Kigan = 0
        ElseIf UCase(giSaveVariable.iR.Sw39) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "R" Then
            If UCase(giSaveVariable.iR.mansugAdded) = "Y" Then
                ' For Sw39 "Y" with status "R": mansugAdded "Y" keeps both counts in full. vsCode
                ' S008 sets Kigan to Ilsu with no ToyakIlsu added. Anything else zeroes Ilsu and
                ' keeps only ToyakIlsu as Kigan.
                giSaveVariable.giR.Ilsu = giSaveVariable.iR.Ilsu
                giSaveVariable.giR.Kigan = giSaveVariable.iR.Ilsu + giSaveVariable.iR.ToyakIlsu
            ElseIf UCase(giSaveVariable.iR.vsCode) = "S008" Then
                giSaveVariable.giR.Ilsu = giSaveVariable.iR.Ilsu
                giSaveVariable.giR.Kigan = giSaveVariable.iR.Ilsu
            Else
                giSaveVariable.giR.Ilsu = 0
                giSaveVariable.giR.Kigan = giSaveVariable.iR.ToyakIlsu
            End If
        ElseIf UCase(giSaveVariable.iR.Sw39) = "S" And UCase(giSaveVariable.iR.testWorkStatus) = "R" Then
            ' For Sw39 "S" with status "R", both counts are zeroed only for vsCode S029; other
            ' codes keep Ilsu and Ilsu + ToyakIlsu.
            If UCase(giSaveVariable.iR.vsCode) = "S029" Then
                giSaveVariable.giR.Ilsu = 0
                giSaveVariable.giR.Kigan = 0
            Else
                giSaveVariable.giR.Ilsu = giSaveVariable.iR.Ilsu
                giSaveVariable.giR.Kigan = giSaveVariable.iR.Ilsu + giSaveVariable.iR.ToyakIlsu
            End If
        ElseIf UCase(giSaveVariable.iR.Sw32) = "S" And UCase(giSaveVariable.iR.testWorkStatus) = "LAST" Then
            ' Sw32 "S" reaches this branch only with status "LAST", because Sw32 "S" entries with
            ' no rows already left at the ladder.
            giSaveVariable.giR.Ilsu = 0
            giSaveVariable.giR.Kigan = giSaveVariable.iR.ToyakIlsu
        ElseIf UCase(giSaveVariable.iR.herbsTestWork) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "R" Then
            ' Only an entry at Inx 1 or below keeps its Ilsu; later herbsTestWork entries carry 0.
            ' Kigan is ToyakIlsu when positive and 1 otherwise, so it is never 0 here: ToyakIlsu 0
            ' gives 1.
            giSaveVariable.giR.Ilsu = If(Inx > 1, 0, giSaveVariable.iR.Ilsu)
            giSaveVariable.giR.Kigan = If(giSaveVariable.iR.ToyakIlsu > 0, giSaveVariable.iR.ToyakIlsu, 1)
        ElseIf UCase(odeR.dbYh) <> "H" AndAlso UCase(giSaveVariable.iR.일차의료방문진료시범사업) = "Y" AndAlso UCase(giSaveVariable.iR.testWorkStatus) = "FIRST" AndAlso UCase(giSaveVariable.iR.일차의료방문진료타상병) = "Y" Then
            ' For these "FIRST" entries outside dbYh "H", Ilsu is dropped and only ToyakIlsu is
            ' kept as Kigan.
            giSaveVariable.giR.Ilsu = 0
            giSaveVariable.giR.Kigan = giSaveVariable.iR.ToyakIlsu
        ElseIf (UCase(giSaveVariable.iR.상종구조전환진료의뢰) = "Y" Or UCase(giSaveVariable.iR.상종구조전환회송관리) = "Y") AndAlso UCase(giSaveVariable.iR.testWorkStatus) = "FIRST" Then
            giSaveVariable.giR.Ilsu = 0
            giSaveVariable.giR.Kigan = 0
        Else
            ' In the default case Kigan = Ilsu + ToyakIlsu, raised to rDay only if rDay is larger.
            ' For example, Ilsu 2, ToyakIlsu 5 and rDay 3 give Kigan 7.
            giSaveVariable.giR.Ilsu = giSaveVariable.iR.Ilsu
            giSaveVariable.giR.Kigan = giSaveVariable.iR.Ilsu + giSaveVariable.iR.ToyakIlsu
            If giSaveVariable.iR.rDay > giSaveVariable.giR.Kigan Then
                giSaveVariable.giR.Kigan = giSaveVariable.iR.rDay
            End If
        End If

        ' Each note goes to chamgoAdd with the entry's cgR and Symd. When dbSde is "S", the value
        ' gets a text label and a comma in front; otherwise the bare value is sent. MedIlsu 7
        ' becomes "007" through Format "000".
        If giSaveVariable.iR.MedIlsu > 0 Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "원내투약일수(경구)," & Format(giSaveVariable.iR.MedIlsu, "000")
            Else
                YM = Format(giSaveVariable.iR.MedIlsu, "000")
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MS001", "", 0, "", False, 0, False)
        End If
        ' InjIlsu follows the same pattern under item MS002; a zero or negative count adds no
        ' note.
        If giSaveVariable.iR.InjIlsu > 0 Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "원내투약일수(주사제)," & Format(giSaveVariable.iR.InjIlsu, "000")
            Else
                YM = Format(giSaveVariable.iR.InjIlsu, "000")
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MS002", "", 0, "", False, 0, False)
        End If

        ' ToyakHaesu is padded to two digits: 5 becomes "05", while 123 stays "123" because Format
        ' does not cut digits.
        If giSaveVariable.iR.ToyakHaesu > 0 Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "의료급여 원내직접조제.투약횟수," & Format(giSaveVariable.iR.ToyakHaesu, "00")
            Else
                YM = Format(giSaveVariable.iR.ToyakHaesu, "00")
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT020", "", 0, "", False, 0, False)
        End If

        ' The Naewonil elements are joined with no separator, so giR holds them as one string in
        ' array order.
        giSaveVariable.giR.Naewonil = Join(giSaveVariable.iR.Naewonil, "")

        ' Gongsang is compared as text, so "0" or any value sorting before "1" is stored as "0".
        ' Other values, including letters such as "E" or "H", are copied unchanged and tested
        ' again further down.
        If Trim(giSaveVariable.iR.Gongsang) < "1" Then
            giSaveVariable.giR.Gongsangchk = "0"
        Else
            giSaveVariable.giR.Gongsangchk = giSaveVariable.iR.Gongsang
        End If
        giSaveVariable.giR.choHaesu = giSaveVariable.iR.Chocnt
        giSaveVariable.giR.choSimHaesu = giSaveVariable.iR.Chosimcnt
        giSaveVariable.giR.jaeHaesu = giSaveVariable.iR.Jaecnt
        giSaveVariable.giR.jaeSimHaesu = giSaveVariable.iR.Jaesimcnt
        giSaveVariable.giR.disChoSimHaesu = giSaveVariable.iR.disChosimcnt
        giSaveVariable.giR.disJaeSimHaesu = giSaveVariable.iR.disJaesimcnt
        giSaveVariable.giR.Jongbl = giSaveVariable.iR.Jongbl
        ' Gongjechk is fixed at "0" and Gongjeno is emptied; only the Yuhyung "08" branch below
        ' fills Gongjeno again.
        giSaveVariable.giR.Gongjechk = "0"
        giSaveVariable.giR.Gongjeno = ""
        giSaveVariable.giR.balhangHaesu = giSaveVariable.iR.Cherhaesu


        ' Where the dates come from depends on the record. Weibgu "2" with Yuhyung "08" takes
        ' Ibymd from wjR.Chymd and Chymd/Teymd from the entry's Symd/Eymd. Weibgu "1" takes all of
        ' them from ccR.itR. Otherwise, only entries with Symd from 20140901 and Tusukyn "Y" get
        ' Chymd and Teymd.
        If Trim(giSaveVariable.giR.Weibgu) = "2" And Trim(giSaveVariable.giR.Yuhyung) = "08" Then
            giSaveVariable.giR.Ibymd = giSaveVariable.ccR.wjR.Chymd
            giSaveVariable.giR.Chymd = giSaveVariable.iR.Symd
            giSaveVariable.giR.Teymd = giSaveVariable.iR.Eymd
        ElseIf Trim(giSaveVariable.giR.Weibgu) = "1" Then
            giSaveVariable.giR.FIbymd = Trim(giSaveVariable.ccR.itR.It10)
            giSaveVariable.giR.wfIbymd = ""
            ' wfIbymd stays empty unless Sw18 is "Y" and Chungymd passes this text date test.
            If UCase(giSaveVariable.iR.Sw18) = "Y" And Trim(giSaveVariable.ccR.itR.Chungymd) >= "20150715" Then		'2015.07.15
                giSaveVariable.giR.wfIbymd = giSaveVariable.ccR.itR.wdrgFirstDate
            End If
            giSaveVariable.giR.Ibymd = Trim(giSaveVariable.ccR.itR.Ibymd)
            giSaveVariable.giR.Chymd = Trim(giSaveVariable.ccR.itR.Chungymd)
            giSaveVariable.giR.Teymd = Trim(giSaveVariable.ccR.itR.Teymd)
            giSaveVariable.giR.teTime = Trim(giSaveVariable.ccR.itR.Tetime)
        ElseIf Trim(giSaveVariable.iR.Symd) >= "20140901" And UCase(giSaveVariable.iR.Tusukyn) = "Y" Then
            giSaveVariable.giR.Chymd = giSaveVariable.iR.Symd
            giSaveVariable.giR.Teymd = giSaveVariable.iR.Eymd
        End If

        ' sjGubun defaults to "0" and is taken from the entry only for Yuhyung "08". In that case
        ' Gongjeno, simsaChasu and nextIlyun also take wjR's Sagoymd, Upchemyung and Sungkiho.
        giSaveVariable.giR.sjGubun = "0"
        If Trim(giSaveVariable.giR.Yuhyung) = "08" Then
            giSaveVariable.giR.Gongjeno = giSaveVariable.ccR.wjR.Sagoymd
            giSaveVariable.giR.simsaChasu = giSaveVariable.ccR.wjR.Upchemyung
            giSaveVariable.giR.nextIlyun = giSaveVariable.ccR.wjR.Sungkiho
            giSaveVariable.giR.sjGubun = Trim(giSaveVariable.iR.sjGubun)
        ElseIf WSREC.preCheckUsing And (Trim(giSaveVariable.giR.Yuhyung) = "04" Or Trim(giSaveVariable.giR.Yuhyung) = "05") Then
            ' The pre-check's link serial, which the screen review passes to the pre-check program.
            giSaveVariable.giR.nextIlyun = nextIlyunSeek(odeR.dbYm, giSaveVariable.giR.Yuhyung)
        End If

        ' The order of these lines matters: the current Saupkiho is copied into jaboKiho before it
        ' is replaced by the entry's jaboKiho. Swapping the last two lines would lose the original
        ' value.
        If Trim(giSaveVariable.giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307" Then
            giSaveVariable.giR.acceptNO = giSaveVariable.iR.acceptNO
            giSaveVariable.giR.vouchNO = giSaveVariable.iR.vouchNO
            giSaveVariable.giR.jaboKiho = giSaveVariable.giR.Saupkiho
            giSaveVariable.giR.Saupkiho = giSaveVariable.iR.jaboKiho
        End If

        ' Sw12 "F006" is sent as item MT002. The later F007, F008, It21 and S027/S028 notes use
        ' the same item code with other values.
        If UCase(giSaveVariable.iR.Sw12) = "F006" Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "특정기호," & UCase(giSaveVariable.iR.Sw12)
            Else
                YM = UCase(giSaveVariable.iR.Sw12)
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT002", "", 0, "", False, 0, False)
        End If

        ' F007 needs all four conditions: Weibgu "1", Gongsang "E" or "F", It9 "1", and Jaboyn
        ' sorting before "1" as text.
        If Trim(giSaveVariable.giR.Weibgu) = "1" And (UCase(giSaveVariable.iR.Gongsang) = "E" Or UCase(giSaveVariable.iR.Gongsang) = "F") And Trim(giSaveVariable.ccR.itR.It9) = "1" And Trim(giSaveVariable.ccR.itR.Jaboyn) < "1" Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "특정기호,F007"
            Else
                YM = "F007"
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT002", "", 0, "", False, 0, False)
        End If

        ' Sw25 "Y" adds MT038 with value 2. The 보훈감면환자 block further down can add MT038 again with
        ' 4 or 9.
        If UCase(giSaveVariable.iR.Sw25) = "Y" Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "보훈본인부담구분코드,2"
            Else
                YM = "2"
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT038", "", 0, "", False, 0, False)
        End If

        ' MJ001 "Z" is limited to Yuhyung "07" with dbYm from 201307 and GajungYN "Y".
        If Trim(giSaveVariable.giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307" And UCase(giSaveVariable.iR.GajungYN) = "Y" Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "가정간호구분자,Z"
            Else
                YM = "Z"
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MJ001", "", 0, "", False, 0, False)
        End If

        ' The Bohun fields are cleared first, so only Sw13 "Y" or "S" fills them from Wj12 and
        ' Wj13; every other entry leaves them empty.
        giSaveVariable.giR.Bohun = ""
        giSaveVariable.giR.bohunNO = ""


        If UCase(giSaveVariable.iR.Sw13) = "Y" Or UCase(giSaveVariable.iR.Sw13) = "S" Then
            giSaveVariable.giR.Bohun = Trim(giSaveVariable.ccR.wjR.Wj12)
            giSaveVariable.giR.bohunNO = Trim(giSaveVariable.ccR.wjR.Wj13)
        End If

        '------------------------------------------------------------------------------------------------------
        If UCase(giSaveVariable.iR.Sw26) = "Y" Then
            ' With Sw26 "Y", a Gongsangchk of "H" or "G" is reset to "0", which keeps the H/G part
            ' of the Jiwon rules below from firing for these entries. Other Gongsang values stay
            ' as set above.
            Select Case UCase(giSaveVariable.iR.Gongsang)
                Case "H", "G"
                    giSaveVariable.giR.Gongsangchk = "0"
            End Select


            ' F008 is always added when Sw26 is "Y". The itVCode branch is only tried when Sw26 is
            ' not "Y".
            If UCase(odeR.dbSde) = "S" Then
                YM = "특정기호,F008"
            Else
                YM = "F008"
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT002", "", 0, "", False, 0, False)
        ElseIf Trim(giSaveVariable.iR.itVCode) <> "" Then
            ' For F008, F013 and F014, the value sent is It21 from ccR.itR, not the itVCode
            ' itself.
            Select Case UCase(giSaveVariable.iR.itVCode)
                Case "F008", "F013", "F014" ' 2019.01.01 
                    If UCase(odeR.dbSde) = "S" Then
                        YM = "특정기호," & UCase(giSaveVariable.ccR.itR.It21)
                    Else
                        YM = UCase(giSaveVariable.ccR.itR.It21)
                    End If
                    chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT002", "", 0, "", False, 0, False)
                Case "Z002", "Z005", "Z007", "Z009"
                    ' Z codes add notes only for Weibgu "1". All four add MT043 "3/02". Z002 and
                    ' Z009 then add an MX999 label chosen by spyGubun, Z005 adds a fixed label,
                    ' and Z007 adds no MX999 note.
                    If Trim(giSaveVariable.giR.Weibgu) = "1" Then
                        YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
                        chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)

                        Select Case UCase(giSaveVariable.iR.itVCode)
                            Case "Z002", "Z009"
                                YM = ""
                                Select Case UCase(giSaveVariable.iR.spyGubun)
                                    Case "A" : YM = "코로나19확진환자"
                                    Case "B" : YM = "코로나19의사환자"
                                    Case "C" : YM = "코로나19원인미상폐렴"
                                    Case "D" : YM = "코로나19유증상자"
                                End Select
                                ' Exit Select leaves only the inner Select Case, which skips the
                                ' MX999 note when spyGubun is not A to D.
                                If Trim(YM) = "" Then Exit Select
                                chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
                            Case "Z005"
                                YM = "D/재택전용생활치료센터"
                                chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
                        End Select
                    End If
            End Select
        End If
        ' MT040 needs Weibgu "2", jinHaesu above 1 and dbYm from 201309. It also needs either
        ' Yuhyung "05", or Yuhyung "04" with Gongsangchk "E" or "F". A jinHaesu of 1 adds nothing.
        If Trim(giSaveVariable.giR.Weibgu) = "2" And giSaveVariable.iR.jinHaesu > 1 And Trim(odeR.dbYm) >= "201309" And ((Trim(giSaveVariable.giR.Yuhyung) = "04" And (Trim(giSaveVariable.giR.Gongsangchk) = "E" Or Trim(giSaveVariable.giR.Gongsangchk) = "F")) Or Trim(giSaveVariable.giR.Yuhyung) = "05") Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "본인부담발생횟수," & Format(giSaveVariable.iR.jinHaesu, "00")
            Else
                YM = Format(giSaveVariable.iR.jinHaesu, "00")
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT040", "", 0, "", False, 0, False)
        End If

        ' gajungIndex is "1" only for Weibgu "2" with Yuhyung "04" or "05" and GajungYN "Y"; Etc14
        ' copies it.
        giSaveVariable.giR.gajungIndex = "0"
        '-----------------------------------------------------------------------------------------
        If Trim(giSaveVariable.giR.Weibgu) = "2" And (Trim(giSaveVariable.giR.Yuhyung) = "04" Or Trim(giSaveVariable.giR.Yuhyung) = "05") And UCase(giSaveVariable.iR.GajungYN) = "Y" Then
            giSaveVariable.giR.gajungIndex = "1"
        End If
        giSaveVariable.giR.Etc14 = giSaveVariable.giR.gajungIndex

        ' MT021, MT022 and MT023 are each added only when their itR code is in the listed set. For
        ' example, IbYuhyung "5" is skipped while TeYuhyung "9" is sent.
        If UCase(giSaveVariable.iR.Npyn) = "Y" And Trim(giSaveVariable.giR.Weibgu) = "1" And Trim(odeR.dbYm) >= "200901" Then
            Select Case Trim(giSaveVariable.ccR.itR.IbYuhyung)
                Case "1", "2", "3", "4", "9"
                    If UCase(odeR.dbSde) = "S" Then
                        YM = "입원유형," & giSaveVariable.ccR.itR.IbYuhyung
                    Else
                        YM = giSaveVariable.ccR.itR.IbYuhyung
                    End If
                    chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT021", "", 0, "", False, 0, False)
            End Select

            Select Case Trim(giSaveVariable.ccR.itR.TeYuhyung)
                Case "1", "2", "3", "9"
                    If UCase(odeR.dbSde) = "S" Then
                        YM = "퇴원유형," & giSaveVariable.ccR.itR.TeYuhyung
                    Else
                        YM = giSaveVariable.ccR.itR.TeYuhyung
                    End If
                    chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT022", "", 0, "", False, 0, False)
            End Select

            Select Case Trim(giSaveVariable.ccR.itR.TeStay)
                Case "1", "2", "9"
                    If UCase(odeR.dbSde) = "S" Then
                        YM = "퇴원후거주지," & giSaveVariable.ccR.itR.TeStay
                    Else
                        YM = giSaveVariable.ccR.itR.TeStay
                    End If
                    chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT023", "", 0, "", False, 0, False)
            End Select
        End If

        ' These Weibgu "2" blocks are separate Ifs, not an ElseIf chain, so an entry with several
        ' flags set gets the notes of every block that matches.
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.choronaSupport) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "R" Then
            If UCase(odeR.dbSde) = "S" Then
                YM = "국가재난의료비지원대상유형,3/02"
            Else
                YM = "3/02"
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            ' The MX999 label is added only for jrGubun "5" or "B"; other jrGubun values get the
            ' MT043 note alone.
            If Trim(giSaveVariable.iR.jrGubun) = "5" Or Trim(giSaveVariable.iR.jrGubun) = "B" Then
                YM = "H/재택치료"
                chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
            End If
        End If

        ' This MX999 note needs isInspect true and status "Y", and it adds no MT043 note.
        If Trim(giSaveVariable.giR.Weibgu) = "2" And giSaveVariable.iR.isInspect And UCase(giSaveVariable.iR.testWorkStatus) = "Y" Then
            YM = "C/건강진단결과서"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If

        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.coronaHomeTherapy) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "Y" And UCase(giSaveVariable.iR.coronaTherapy) = "Y" Then
            YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            YM = "H/재택치료"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If
        ' Unlike the blocks around it, MT043 here depends on status "Y", but the MX999 label is
        ' added whenever coronaTherapyCenter and coronaTherapy are both "Y".
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.coronaTherapyCenter) = "Y" And UCase(giSaveVariable.iR.coronaTherapy) = "Y" Then
            If UCase(giSaveVariable.iR.testWorkStatus) = "Y" Then
                YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
                chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            End If
            YM = "T/외래진료센터"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If
        ' fastAntigenTest uses status "R" rather than "Y" and does not need coronaTherapy.
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.fastAntigenTest) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "R" Then
            YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            YM = "H/재택치료"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.coronaConfrontationTherapy) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "Y" And UCase(giSaveVariable.iR.coronaTherapy) = "Y" Then
            YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            YM = "H/재택치료"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.coronaSisulVisit) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "Y" And UCase(giSaveVariable.iR.coronaTherapy) = "Y" Then
            YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            YM = "E/노인요양시설"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.coronaSisulTherapy) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "Y" And UCase(giSaveVariable.iR.coronaTherapy) = "Y" Then
            YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            YM = "G/요양시설"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.coronaPsySisulVisit) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "Y" And UCase(giSaveVariable.iR.coronaTherapy) = "Y" Then
            YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            YM = "E/정신요양재활시설"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.coronaJangSisulVisit) = "Y" And UCase(giSaveVariable.iR.testWorkStatus) = "Y" And UCase(giSaveVariable.iR.coronaTherapy) = "Y" Then
            YM = If(UCase(odeR.dbSde) = "S", "국가재난의료비지원대상유형,3/02", "3/02")
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT043", "", 0, "", False, 0, False)
            YM = "E/장애인거주시설"
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MX999", "", 0, "", False, 0, False)
        End If

        ' 한방검사비(5회 제한)
        If Trim(giSaveVariable.giR.Weibgu) = "2" And UCase(giSaveVariable.iR.herbsTestWork) = "Y" Then
            ' Status "Y" sends S028 and any other status sends S027. This call and the 보훈감면환자 call
            ' pass True as the last chamgoAdd argument, where the other calls pass False.
            If UCase(giSaveVariable.iR.testWorkStatus) = "Y" Then
                YM = "S028"
            Else
                YM = "S027"
            End If
            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT002", "", 0, "", False, 0, True)
        End If

        If UCase(giSaveVariable.iR.보훈감면환자) = "Y" Then
            YM = ""
            ' Only Sw13 "Y" (value 4) or "S" (value 9) produce a note. Any other Sw13 leaves YM
            ' empty, and the If below skips the call.
            Select Case UCase(giSaveVariable.iR.Sw13)
                Case "Y" : YM = "4" : If UCase(odeR.dbSde) = "S" Then YM = "보훈본인부담구분코드,4"
                Case "S" : YM = "9" : If UCase(odeR.dbSde) = "S" Then YM = "보훈본인부담구분코드,9"
            End Select

            If Trim(YM) <> "" Then
                chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT038", "", 0, "", False, 0, True)
            End If
        End If

        ' MT065 "D" needs Symd on or after 20240801, Sw5 "Y" and lastRoom "1". AndAlso stops at
        ' the first test that fails.
        If Trim(giSaveVariable.iR.Symd) >= "20240801" AndAlso Trim(giSaveVariable.iR.Sw5) = "Y" AndAlso Trim(giSaveVariable.ccR.itR.lastRoom) = "1" Then
            YM = "D"
            If UCase(odeR.dbSde) = "S" Then YM = "명세서분리유형,D"

            chamgoAdd(giSaveVariable.iR.cgR, YM, giSaveVariable.iR.Symd, "1", "MT065", "", 0, "", False, 0, False)
        End If


        ' Sex, Age and the Jinchal fields are copied into giR before categorySeek receives giR.
        giSaveVariable.giR.Sex = giSaveVariable.iR.Sex
        giSaveVariable.giR.Age = giSaveVariable.iR.Age
        giSaveVariable.giR.Jinchal = giSaveVariable.iR.Jinchal
        giSaveVariable.giR.jinchalName = giSaveVariable.iR.jinchalName

        giSaveVariable.giR.lastRoom = giSaveVariable.ccR.itR.lastRoom

        ' categorySeek runs before trR and pcR are sorted, so it gets them in their incoming
        ' order. bonCalculateReady and every step after it get the sorted arrays.
        giSaveVariable.giR.Category = categorySeek(giSaveVariable.giR, giSaveVariable.iR, odeR)
        treatmentSort(odeR, giSaveVariable.iR.trR, giSaveVariable.giR.Yuhyung, odeR.dbVersion)
        prescriptionSort(odeR, giSaveVariable.iR.pcR)

        ' A False result ends the call with False, and no errorRecordInsert call is made at this
        ' point.
        If Not bonCalculateReady(odeR, giSaveVariable.giR, giSaveVariable.iR, giSaveVariable.ccR.wjR, giSaveVariable.ccR.itR, clsCalculate) Then
            Exit Function
        End If

        If UCase(giSaveVariable.iR.herbsTestWork) = "Y" AndAlso UCase(giSaveVariable.iR.testWorkStatus) = "R" AndAlso giSaveVariable.iR.totR.chongKumak = 0 _
                AndAlso giSaveVariable.iR.totR.allChongKumak > 0 Then
            ' This test runs after bonCalculateReady, so it reads totR as it stands after that
            ' call. A herbsTestWork entry with status "R", chongKumak 0 and positive allChongKumak
            ' is relabelled ackGubun "100". yulAek was already derived from the old ackGubun and
            ' is not recomputed.
            giSaveVariable.giR.ackGubun = "100"
        End If

        '----------------------------------------------------------------------------------------------------------------------
        If Trim(giSaveVariable.iR.Sw1) = "Y" And Trim(giSaveVariable.ccR.itR.Ibymd) >= "20200101" And Left(giSaveVariable.iR.drgCode, 3) = "C05" And Trim(giSaveVariable.iR.drgExceptionIndex) < "1" _
                AndAlso Not giSaveVariable.iR.drgLensExist Then
            ' Sw1 "Y" entries with Ibymd from 20200101, a drgCode starting with C05,
            ' drgExceptionIndex below "1" and no drgLensExist are rejected with error 210 before
            ' bonCalculate runs.
            errorRecordInsert(odeR.elR, odeR.eclR, "A", "210", odeR.eclR(210).errorName, giSaveVariable.iR.Symd)
            Exit Function
        End If

        ' The result of bonCalculate is not checked; the flow always goes on to diseasCheck.
        bonCalculate(odeR, giSaveVariable.giR, giSaveVariable.iR, giSaveVariable.ccR.wjR, giSaveVariable.ccR.itR, clsCalculate)
        '----------------------------------------------------------------------------------------------------------------------
        If Not diseasCheck(odeR, giSaveVariable.iR, giSaveVariable.giR.Yuhyung, giSaveVariable.giR.Weibgu, giSaveVariable.ccR.itR.Jaboyn) Then
            ' If diseasCheck fails, the call ends with False and no error is recorded at this
            ' point.
            Exit Function
        End If

        ' Yuhyung is compared as text: "04" < "06" passes, "07" fails, and "08" passes through the
        ' second test.
        If giSaveVariable.iR.hkR(8, 1).Haesu > 0 And UCase(Trim(giSaveVariable.iR.Susulyn)) = "Y" And (Trim(giSaveVariable.giR.Yuhyung) < "06" Or Trim(giSaveVariable.giR.Yuhyung) = "08") Then
            giSaveVariable.iR.dsR(1).Susul = "9"
        End If

        ' These checks use only dsR(1). When dsR has nothing past index 0, all of them are
        ' skipped.
        If UBound(giSaveVariable.iR.dsR) > 0 Then
            giSaveVariable.iR.dsR(1).skGubun = "1"
            ' Before 20170701, an skCode starting with V, W, X or Y is rejected with error 46 and
            ' dated with Chymd for Weibgu "1", else Inymd. From that date on, skNotMainSeek
            ' decides, and the error is dated with dsR(1).Symd.
            If Trim(giSaveVariable.iR.dsR(1).Symd) < "20170701" Then
                Select Case UCase(Left(giSaveVariable.iR.dsR(1).skCode, 1))
                    Case "V", "W", "X", "Y"
                        errorRecordInsert(odeR.elR, odeR.eclR, "A", "46", odeR.eclR(46).errorName, If(giSaveVariable.giR.Weibgu = "1", giSaveVariable.giR.Chymd, giSaveVariable.giR.Inymd))
                        Exit Function
                End Select
            Else
                If skNotMainSeek(giSaveVariable.iR.dsR(1).skCode, giSaveVariable.iR.dsR(1).Symd) Then
                    errorRecordInsert(odeR.elR, odeR.eclR, "A", "46", odeR.eclR(46).errorName, giSaveVariable.iR.dsR(1).Symd)
                    Exit Function
                End If
            End If
            '>>>>-------------------------------------------------------------------------------------------2013.07.01
            If Trim(giSaveVariable.iR.dsR(1).Symd) >= "20130701" And Trim(giSaveVariable.giR.Yuhyung) <= "05" Then
                ' For Weibgu "1" with Jaboyn below "1", the entry's docKind and docMeonheo
                ' overwrite those of dsR(1). In every case that passes the date and Yuhyung test,
                ' both fields must end up non-blank or error 120 is recorded.
                If Trim(giSaveVariable.giR.Weibgu) = "1" And Trim(giSaveVariable.ccR.itR.Jaboyn) < "1" Then
                    giSaveVariable.iR.dsR(1).docKind = giSaveVariable.iR.docKind
                    giSaveVariable.iR.dsR(1).docMeonheo = giSaveVariable.iR.docMeonheo
                End If
                If Trim(giSaveVariable.iR.dsR(1).docKind) = "" Or Trim(giSaveVariable.iR.dsR(1).docMeonheo) = "" Then
                    errorRecordInsert(odeR.elR, odeR.eclR, "A", "120", odeR.eclR(120).errorName, giSaveVariable.iR.dsR(1).Symd)
                    Exit Function
                End If
            End If
        End If
        ''>>>>-------------------------------------------------------------------------------------------2013.07.01
        ''>>>>-------------------------------------------------------------------------------------------99.08.11
        If UCase(Trim(giSaveVariable.iR.Sw1)) = "Y" Then
            ' bonDrgCalculate runs after the dsR checks and only for Sw1 "Y"; a False result ends
            ' the call with False.
            If Not bonDrgCalculate(odeR, giSaveVariable.giR, giSaveVariable.iR, giSaveVariable.ccR.wjR, giSaveVariable.ccR.itR) Then
                Exit Function
            End If
        End If
        ''>>>>-------------------------------------------------------------------------------------------99.08.11

        If Trim(giSaveVariable.giR.Yuhyung) = "04" And UCase(giSaveVariable.iR.Sw29) = "Y" Then
            ' Moves the whole Chung amount into Bon before rounding. For example, Bon 1000 and
            ' Chung 4500 give Bon 5500 before RoundD, and Chung becomes 0.
            giSaveVariable.giR.Bon = giSaveVariable.giR.Bon + giSaveVariable.giR.Chung
            giSaveVariable.giR.Chung = 0
            giSaveVariable.giR.Bon = RoundD(giSaveVariable.giR.Bon, 1, True, "-")
        End If
        ' prevJupsuNO starts empty and is filled only by the branches below.
        giSaveVariable.giR.prevJupsuNO = ""

        ' With dbBowanCheck, the previous identifiers are taken straight from cclR, and Etc3 and
        ' prevJupsuNO both get jupsuNO.
        If odeR.dbBowanCheck Then
            giSaveVariable.giR.beforeIlyun = giSaveVariable.ccR.cclR.Ilyun
            giSaveVariable.giR.Etc3 = giSaveVariable.ccR.cclR.jupsuNO
            giSaveVariable.giR.prevJupsuNO = giSaveVariable.giR.Etc3
            giSaveVariable.giR.Sayu = giSaveVariable.ccR.cclR.Sayu
            giSaveVariable.giR.simsaChasu = giSaveVariable.ccR.cclR.simsaChasu
        ElseIf Trim(giSaveVariable.giR.Weibgu) = "1" And (UCase(odeR.dbSde) = "E" Or UCase(odeR.dbSde) = "D") And (Trim(giSaveVariable.giR.Yuhyung) <= "05" Or Trim(giSaveVariable.giR.Yuhyung) = "07") Then
            ' For dbGubun "L" or "K" with It5 "1" and Ibymd from 20050701, a stay whose Ibymd
            ' differs from Chungymd is marked Chunggu "3". When the claim month equals the month
            ' of Ibymd, beforeIlyun and prevJupsuNO are set to fixed all-nines values.
            If (UCase(odeR.dbGubun) = "L" Or UCase(odeR.dbGubun) = "K") And Trim(giSaveVariable.ccR.itR.It5) = "1" And Trim(giSaveVariable.ccR.itR.Ibymd) >= "20050701" Then
                If Trim(giSaveVariable.ccR.itR.Gubun) = "1" Or Trim(giSaveVariable.ccR.itR.Gubun) = "2" Then
                    If Trim(giSaveVariable.ccR.itR.Ibymd) <> Trim(giSaveVariable.ccR.itR.Chungymd) Then
                        If Left(odeR.dbYm, 6) = Left(giSaveVariable.ccR.itR.Ibymd, 6) Then
                            giSaveVariable.giR.Chunggu = "3"
                            giSaveVariable.giR.beforeIlyun = "99999"
                            giSaveVariable.giR.prevJupsuNO = "9999999"
                        Else
                            giSaveVariable.giR.Chunggu = "3"
                            If (UCase(odeR.dbGubun) = "J" Or UCase(odeR.dbGubun) = "K") And Trim(giSaveVariable.ccR.itR.Ibymd) < "20130701" And Trim(giSaveVariable.ccR.itR.Chungymd) = "20130701" Then
                                giSaveVariable.giR.beforeIlyun = "99999"
                                giSaveVariable.giR.prevJupsuNO = "9999999"
                            End If
                        End If
                    End If
                End If
            Else
                ' And binds more tightly than Or, so the last test reads (Sw1 "Y" And dbYm >=
                ' "201207") Or Sw1 <> "Y". Sw1 "Y" entries before 201207 are excluded and all
                ' others pass; BunriCheck then decides whether Chunggu becomes "3".
                If (Trim(giSaveVariable.ccR.itR.Gubun) = "1" Or Trim(giSaveVariable.ccR.itR.Gubun) = "2") And Trim(giSaveVariable.ccR.itR.Ibymd) <> Trim(giSaveVariable.ccR.itR.Chungymd) And (UCase(giSaveVariable.iR.Sw1) = "Y" And Trim(odeR.dbYm) >= "201207" Or UCase(giSaveVariable.iR.Sw1) <> "Y") Then
                    If BunriCheck(giSaveVariable.giR.Chart, giSaveVariable.ccR.itR.Ibymd, giSaveVariable.giR.Yuhyung, giSaveVariable.giR.Saup, giSaveVariable.ccR.itR.Chungymd, giSaveVariable.ccR.itR.Jaboyn) Then
                        giSaveVariable.giR.Chunggu = "3"
                        If (UCase(odeR.dbGubun) = "J" Or UCase(odeR.dbGubun) = "K") And Trim(giSaveVariable.ccR.itR.Ibymd) < "20130701" And Trim(giSaveVariable.ccR.itR.Chungymd) = "20130701" Then
                            giSaveVariable.giR.beforeIlyun = "99999"
                            giSaveVariable.giR.prevJupsuNO = "9999999"
                        End If
                    End If
                End If
            End If
        End If

        If Trim(giSaveVariable.giR.Weibgu) = "1" Then
            ' Style is "0" for Weibgu "1" only when Gubun is "2" and It20 is not "1". Every other
            ' Weibgu "1" case gets "1", and all other Weibgu values get "0".
            If Trim(giSaveVariable.ccR.itR.Gubun) = "2" AndAlso Trim(giSaveVariable.ccR.itR.It20) <> "1" Then
                giSaveVariable.giR.Style = "0"
            Else
                giSaveVariable.giR.Style = "1"
            End If
        Else
            giSaveVariable.giR.Style = "0"
        End If

        ' dupKey is looked up here, before the duplicate check, but is stored into giR.Dup only
        ' just before the inserts.
        dupKey = maxGiDupSeek(giSaveVariable.giR, odeR.dbGFile, odeR.dbGDbName)

        If Not odeR.dbNotDuplicateCheck Then
            Dim chartNO As String
            chartNO = ""
            ' This check is skipped when dbNotDuplicateCheck is set. A hit records error 41 with
            ' chartNO in the message text and returns False.
            If chartDuplicateCheck(odeR, giSaveVariable.giR.Week, giSaveVariable.giR.Section, giSaveVariable.giR.Saup, giSaveVariable.giR.Weibgu, giSaveVariable.giR.Chart, giSaveVariable.giR.Jumin, chartNO) Then
                errorRecordInsert(odeR.elR, odeR.eclR, "A", "41", odeR.eclR(41).errorName, If(giSaveVariable.giR.Weibgu = "1", giSaveVariable.giR.Chymd, giSaveVariable.giR.Inymd), "", "", "", "", "", "( " & chartNO & "번과 중복 )")
                Exit Function
            End If
        End If

        '------------------------------------------------------------------------ 2007-03-02 F019/F030추가 중
        If Trim(giSaveVariable.giR.Weibgu) = "1" And Trim(giSaveVariable.giR.Yuhyung) = "04" And Trim(giSaveVariable.giR.Chymd) >= "20040701" Then
            ' LimitCheck runs for Weibgu "1", Yuhyung "04" from 20040701 unless one of these
            ' applies: Setup242 "Y" with Chymd at or after Setup162; Setup242 "P" with the same
            ' date test and It14 "9"; the site's kSetup4 "Y" from 20200101; Sw30 "S"; or itVCode
            ' Z002/Z005/Z007/Z009. Those records instead get Daebulkum 0 and an ichKumakUpdate
            ' call.
            If Not ((UCase(WSREC.Setup242) = "Y" And Trim(giSaveVariable.giR.Chymd) >= Trim(WSREC.Setup162)) Or (UCase(WSREC.Setup242) = "P" And Trim(giSaveVariable.giR.Chymd) >= Trim(WSREC.Setup162) And Trim(giSaveVariable.ccR.itR.It14) = "9")) _
                        And Not (UCase(WKSREC(giSaveVariable.giR.Saup).kSetup4) = "Y" And Trim(giSaveVariable.giR.Chymd) >= "20200101") _
                        And UCase(giSaveVariable.iR.Sw30) <> "S" And UCase(giSaveVariable.iR.itVCode) <> "Z002" And UCase(giSaveVariable.iR.itVCode) <> "Z005" And UCase(giSaveVariable.iR.itVCode) <> "Z007" And UCase(giSaveVariable.iR.itVCode) <> "Z009" Then
                Dim errorCode As String
                errorCode = ""
                ' Bon is checked without ibwonRoomBonKumak and chunaBonKumak and restored only
                ' after LimitCheck passes. On failure the function exits with the error code
                ' LimitCheck left in errorCode.
                giSaveVariable.giR.Bon = giSaveVariable.giR.Bon - giSaveVariable.iR.totR.ibwonRoomBonKumak - giSaveVariable.iR.totR.chunaBonKumak
                If Not LimitCheck(odeR, giSaveVariable.giR, giSaveVariable.iR.kbysR, giSaveVariable.ccR.itR.It4, errorCode, giSaveVariable.ccR.itR.It14, giSaveVariable.ccR.itR.It15, giSaveVariable.ccR.itR.chAuto) Then
                    ' The error code string left by LimitCheck also indexes eclR, through myVal,
                    ' to fetch its name.
                    errorRecordInsert(odeR.elR, odeR.eclR, "A", errorCode, odeR.eclR(myVal(errorCode)).errorName, If(giSaveVariable.giR.Weibgu = "1", giSaveVariable.giR.Chymd, giSaveVariable.giR.Inymd))
                    Exit Function
                Else
                    giSaveVariable.giR.Bon = giSaveVariable.giR.Bon + giSaveVariable.iR.totR.ibwonRoomBonKumak + giSaveVariable.iR.totR.chunaBonKumak
                End If
            Else
                giSaveVariable.giR.Daebulkum = 0
                ichKumakUpdate(giSaveVariable.ccR.itR.chAuto, giSaveVariable.giR.Bon, giSaveVariable.giR.Daebulkum)
            End If
            '--------------------------------------------------------------------------------------------------------------------------
            '-------------------------------------------------------------------------------------[2] 비급여절삭금액 
        ElseIf Trim(giSaveVariable.giR.Weibgu) = "2" And Trim(giSaveVariable.giR.Yuhyung) = "04" And Trim(giSaveVariable.iR.Symd) >= "20040701" Then
            ' Daebulkum is the part of Bon above KiYs(193) when that limit is positive. For
            ' example, Bon 15000 and a limit of 10000 give 5000; a limit of 0 leaves Daebulkum
            ' unchanged.
            If giSaveVariable.giR.Bon > giSaveVariable.iR.kbysR.KiYs(193) And giSaveVariable.iR.kbysR.KiYs(193) > 0 Then
                giSaveVariable.giR.Daebulkum = giSaveVariable.giR.Bon - giSaveVariable.iR.kbysR.KiYs(193)
            End If
        End If

        ' Jiwon and Daebulkum follow the first rule that matches. Sw26 for Yuhyung "04" wins over
        ' both the percentage rule and the H/G rule.
        If Trim(giSaveVariable.giR.Yuhyung) = "04" And UCase(giSaveVariable.iR.Sw26) = "Y" Then
            giSaveVariable.giR.Jiwon = giSaveVariable.giR.Bon + giSaveVariable.iR.totR.ghKumak
            giSaveVariable.giR.Daebulkum = 0

        ElseIf Trim(giSaveVariable.giR.Yuhyung) = "04" And UCase(giSaveVariable.iR.Sw20) = "Y" And UCase(giSaveVariable.iR.Sw13) <> "Y" And UCase(giSaveVariable.iR.Sw13) <> "S" _
             And UCase(giSaveVariable.giR.Gongsangchk) <> "4" And UCase(giSaveVariable.giR.Gongsangchk) <> "7" And UCase(giSaveVariable.giR.Gongsangchk) <> "H" And UCase(giSaveVariable.iR.Sw32) <> "Y" Then
            ' Jiwon is KiYs(257) percent of Bon, rounded by the four-argument Round; for example,
            ' Bon 10000 at 30 gives 3000 before rounding. Records with Sw13 "Y"/"S", Gongsangchk
            ' "4", "7" or "H", or Sw32 "Y" are excluded.
            giSaveVariable.giR.Jiwon = Round(CSng(giSaveVariable.giR.Bon * (giSaveVariable.iR.kbysR.KiYs(257) / 100)), 1, True, "+")
            giSaveVariable.giR.Daebulkum = 0

        ElseIf UCase(giSaveVariable.giR.Gongsangchk) = "H" Or UCase(giSaveVariable.giR.Gongsangchk) = "G" Or (UCase(giSaveVariable.iR.Sw32) = "Y" AndAlso UCase(giSaveVariable.iR.testWorkStatus) = "FIRST") Then
            ' From 201907, with kSetup10 "M", kSetup4 not "Y" and Gongsangchk not "G",
            ' ibwonRoomBonKumak is subtracted from Bon itself, so the stored Bon shrinks as well
            ' as Jiwon.
            If Trim(odeR.dbYm) >= "201907" And UCase(WKSREC(giSaveVariable.giR.Saup).kSetup10) = "M" And UCase(WKSREC(giSaveVariable.giR.Saup).kSetup4) <> "Y" And UCase(giSaveVariable.giR.Gongsangchk) <> "G" Then
                giSaveVariable.giR.Bon = giSaveVariable.giR.Bon - giSaveVariable.iR.totR.ibwonRoomBonKumak
            End If
            If Trim(giSaveVariable.giR.Yuhyung) = "04" Then
                ' For Yuhyung "04" with Gongsangchk "G", pBonKumak is added back. For example, Bon
                ' 8000, chunaBonKumak 1000 and pBonKumak 500 give Jiwon 7500.
                giSaveVariable.giR.Jiwon = giSaveVariable.giR.Bon - giSaveVariable.iR.totR.chunaBonKumak
                If UCase(giSaveVariable.giR.Gongsangchk) = "G" Then
                    giSaveVariable.giR.Jiwon = giSaveVariable.giR.Jiwon + giSaveVariable.giR.pBonKumak
                End If
            Else
                giSaveVariable.giR.Jiwon = giSaveVariable.giR.Bon - giSaveVariable.iR.totR.chunaBonKumak
            End If
            giSaveVariable.giR.Daebulkum = 0
        End If

        ' Sw1 "Y" records have these totals cleared only after all the amount rules above have
        ' run.
        If UCase(Trim(giSaveVariable.iR.Sw1)) = "Y" Then
            giSaveVariable.giR.Hap1 = 0
            giSaveVariable.giR.Hap2 = 0
            giSaveVariable.giR.Gasanyul = 0
            giSaveVariable.giR.Gasankum = 0
            giSaveVariable.giR.ctChong = 0
        End If

        ASDate(giSaveVariable.giR.Yuhyung)

        ' dsR is grown to index 1 when it is empty so that dsR(1).skCode can be passed; ReDim
        ' Preserve keeps element 0.
        If Trim(giSaveVariable.giR.Yuhyung) = "05" And Trim(giSaveVariable.giR.Weibgu) = "1" And Trim(giSaveVariable.giR.Chymd) >= "20070701" Then
            If UBound(giSaveVariable.iR.dsR) = 0 Then
                ReDim Preserve giSaveVariable.iR.dsR(1)
            End If
            nMessage4InSave(giSaveVariable.giR, giSaveVariable.ccR.itR.Jaboyn, giSaveVariable.ccR.itR.Kwamok, giSaveVariable.iR.ToyakIlsu, giSaveVariable.iR.dsR(1).skCode)
        End If

        giSaveVariable.giR.Dup = dupKey

        ' The Transaction callbacks below are instance methods of giSaveVariable, so odeR must be
        ' stored in it before they run.
        giSaveVariable.odeR = odeR

        ' giTableInsert and gtTableInsert run before the Transaction calls on myCon, and both get
        ' the finished giR with Dup already set.
        giTableInsert(odeR, giSaveVariable.giR, giSaveVariable.ccR.itR)

        gtTableInsert(odeR, giSaveVariable.giR)

        '청구 테이블 업데이트s

        Transaction(myCon, AddressOf giSaveVariable.HospitalMainTransaction, True)

        ' 명세서 자료 생성함
        Transaction(myCon, AddressOf giSaveVariable.KyesanTransaction, True)
        ' Each Transaction call gets myCon, one callback and True. They run in this fixed order,
        ' after the HospitalMainTransaction call above.
        Transaction(myCon, AddressOf giSaveVariable.IpwonTransaction, True)
        Transaction(myCon, AddressOf giSaveVariable.TooyakTransaction, True)
        Transaction(myCon, AddressOf giSaveVariable.ChojebangTransaction, True)

        '청구 테이블 업데이트e
        If Not onSimsa Then
            ' spreadInsert and the counters run only when onSimsa is False. Sex and BirthDay come
            ' from wjR, not from the Sex copied into giR earlier.
            spreadInsert(giSaveVariable.giR, giSaveVariable.ccR.wjR.Sex, giSaveVariable.ccR.wjR.BirthDay)

            endCount()
            errCount(odeR.elR)
        End If

        ' Reached only after every check has passed and all the inserts and Transaction calls have
        ' run.
        giSettingAndSaveOne = True
    End Function

End Module
