Option Strict Off
Option Explicit On
Partial Module modCheck
    Private Function ackGubunSetting(ByVal clsCalculate As cspCalculate.clsCalculate, ByRef ccR As checkCaculateRecord, ByRef adR As cspCalculateStructure.clsCalculateStructure.calculateDateRecord, Optional ByRef oJy As String = "") As String
        With adR.totR
            ' bonCalculateReady runs before the copy below, so for Weibgu "2" with Yuhyung "05"
            ' the bonGubun and admSpecialCode that bonCalculate reads come from msg4R.
            clsCalculate.bonCalculateReady(adR, ccR.wjR, True, "0")
            If Trim(adR.jrR.Weibgu) = "2" And Trim(adR.jrR.Yuhyung) = "05" Then
                .bonGubun = adR.msg4R.bonGubun
                .admSpecialCode = adR.msg4R.admSpecialcode
            End If
            ' Jy is reset to "0" before bonCalculate receives it. The branches below may then
            ' raise it to "1" or "2", and its final value is handed back through oJy.
            adR.jrR.Jy = "0"
            clsCalculate.bonCalculate(adR.totR, adR.swR, adR.kbysR, ccR.wjR, ccR.itR, adR.jrR.Weibgu, adR.jrR.Yuhyung, adR.jrR.Ymd, adR.jrR.Jy, adR.jrR.Gongsang, adR.jrR.Chojae, adR.jrR.SaupKiho, adR.jrR.Saup, adR.hinfoR.hinfoResClinic)

            ' This branch overwrites ackGubun with "000" whatever bonCalculate produced. The later
            ' branches fill ackGubun only while it is still blank, so among them the first one
            ' that matches wins.
            If UCase(adR.swR.Sw38) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" Then
                adR.jrR.Jy = "1"
                .ackGubun = "000"
            End If

            ' Jaboyn is compared as text, so "1" or "5" passes while "" and "0" fail, and "4" is
            ' excluded explicitly. UBound < 1 means the treatment and jy arrays hold no rows
            ' beyond the unused slot 0.
            If Trim(adR.jrR.Weibgu) = "1" And Trim(ccR.itR.Jaboyn) > "0" And Trim(ccR.itR.Jaboyn) <> "4" And .chongKumak = 0 And UBound(adR.trR) < 1 And UBound(adR.jyR) < 1 Then
                ' ackGubun is blanked only when the record date differs from cclR.Symd. On the
                ' start date it keeps what bonCalculate set.
                If Trim(adR.jrR.Ymd) <> Trim(ccR.cclR.Symd) Then
                    .ackGubun = ""
                End If
            End If

            ' A blank ackGubun becomes "090" with Jy "2" only when this flag is "Y" and
            ' testWorkStatus is "FIRST", both compared case-insensitively.
            If UCase(adR.swR.본인부담차등대상) = "Y" Then
                If UCase(adR.swR.testWorkStatus) = "FIRST" Then
                    If Trim(.ackGubun) = "" Then
                        .ackGubun = "090"
                        adR.jrR.Jy = "2"
                    End If
                End If
            End If

            If UCase(adR.swR.Sw39) = "S" Then
                If UCase(adR.swR.testWorkStatus) = "R" Then
                    If Trim(.ackGubun) = "" Then
                        .ackGubun = "000"
                        adR.jrR.Jy = "1"
                    End If
                End If
            End If


            ' Either transfer flag is enough, but only for testWorkStatus "FIRST" and a
            ' still-blank ackGubun.
            If UCase(adR.swR.상종구조전환진료의뢰) = "Y" Or UCase(adR.swR.상종구조전환회송관리) = "Y" Then
                If UCase(adR.swR.testWorkStatus) = "FIRST" Then
                    If Trim(.ackGubun) = "" Then
                        .ackGubun = "000"
                        adR.jrR.Jy = "1"
                    End If
                End If
            End If

            oJy = adR.jrR.Jy
            ackGubunSetting = .ackGubun
        End With
    End Function
    ''' <summary>
    ''' Returns the ayR slot for the given ackGubun, Jy and flag set, appending a new slot when none
    ''' matches. Slot 0 is never searched.
    ''' </summary>
    Private Function ayIndexSeek(ByRef ccR As checkCaculateRecord, ByVal ackGubun As String, ByVal Jy As String, ByVal oswR As cspCalculateStructure.clsCalculateStructure.swRecord) As Integer
        Dim i As Integer = 0

        Dim oLastIndex As Integer = 0
        Dim Exists As Boolean = False
        Dim resIndex As Integer = 0

        oLastIndex = UBound(ccR.ayR)
        ' For Weibgu "1" with a blank ackGubun, or Weibgu "2" with "999" and at least one row, the
        ' last slot is returned without searching. Under Weibgu "1" with no rows this returns 0.
        If (Trim(ccR.cclR.Weibgu) = "1" AndAlso Trim(ackGubun) = "") Or (Trim(ccR.cclR.Weibgu) = "2" AndAlso Trim(ackGubun) = "999" AndAlso oLastIndex > 0) Then
            ayIndexSeek = oLastIndex
            Exit Function
        End If

        With ccR
            For i = 1 To UBound(ccR.ayR)
                ' Under Weibgu "2", the first row still tagged "999" is claimed: its ackGubun is
                ' overwritten with the requested one, and its index is returned before it is
                ' checked for a match.
                If Trim(ccR.cclR.Weibgu) = "2" AndAlso Trim(ccR.ayR(i).ackGubun) = "999" Then
                    ccR.ayR(i).ackGubun = ackGubun
                    ayIndexSeek = i
                    Exit Function
                End If
                ' A match needs equal ackGubun, Jy and GajungYN, and at least one of the four
                ' herbs/sisul/mediRe/inspect values equal. Every remaining flag must also be
                ' equal, ignoring case.
                If (Trim(ccR.ayR(i).ackGubun) = Trim(ackGubun) And Trim(ccR.ayR(i).Jy) = Trim(Jy) And Trim(ccR.ayR(i).GajungYN = Trim(oswR.Gajungyn))) _
                    AndAlso ((UCase(ccR.ayR(i).herbsTestWork) = UCase(oswR.herbsTestWork)) Or (UCase(ccR.ayR(i).sisulOutCheck) = UCase(oswR.sisulOutCheck)) Or (UCase(ccR.ayR(i).mediRePrescribe) = UCase(oswR.mediRePrescribe)) Or (ccR.ayR(i).isInspect = oswR.isInspect)) _
                    AndAlso (UCase(ccR.ayR(i).testWorkStatus) = UCase(oswR.testWorkStatus)) _
                    AndAlso (ccR.ayR(i).otherStatus = oswR.otherStatus) _
                    AndAlso (UCase(ccR.ayR(i).coronaConfrontationTherapy) = UCase(oswR.coronaConfrontationTherapy)) _
                    AndAlso (UCase(ccR.ayR(i).coronaHomeTherapy) = UCase(oswR.coronaHomeTherapy)) _
                    AndAlso (UCase(ccR.ayR(i).coronaSisulVisit) = UCase(oswR.coronaSisulVisit)) _
                    AndAlso (UCase(ccR.ayR(i).Sw38) = UCase(oswR.Sw38)) _
                    AndAlso (UCase(ccR.ayR(i).coronaSisulTherapy) = UCase(oswR.coronaSisulTherapy)) _
                    AndAlso (UCase(ccR.ayR(i).coronaPsySisulVisit) = UCase(oswR.coronaPsySisulVisit)) _
                    AndAlso (UCase(ccR.ayR(i).coronaJangSisulVisit) = UCase(oswR.coronaJangSisulVisit)) _
                    AndAlso (UCase(ccR.ayR(i).장애인주치의) = UCase(oswR.장애인주치의)) _
                    AndAlso (UCase(ccR.ayR(i).장애인주치의검진바우처) = UCase(oswR.장애인주치의검진바우처)) _
                    AndAlso (UCase(ccR.ayR(i).일차의료방문진료시범사업) = UCase(oswR.일차의료방문진료시범사업)) _
                    AndAlso (UCase(ccR.ayR(i).outConsult) = UCase(oswR.outConsult)) _
                    AndAlso (UCase(ccR.ayR(i).외래산정특례협진여부) = UCase(oswR.외래산정특례협진여부)) _
                    AndAlso (UCase(ccR.ayR(i).Sw32) = UCase(oswR.Sw32)) _
                    AndAlso (UCase(ccR.ayR(i).일차의료만성질환) = UCase(oswR.일차의료만성질환)) _
                    AndAlso (UCase(ccR.ayR(i).일차의료만성질환시범사업) = UCase(oswR.일차의료만성질환시범사업)) _
                    AndAlso (UCase(ccR.ayR(i).본인부담차등대상) = UCase(oswR.본인부담차등대상)) _
                    AndAlso (UCase(ccR.ayR(i).상종구조전환진료의뢰) = UCase(oswR.상종구조전환진료의뢰)) _
                    AndAlso (UCase(ccR.ayR(i).상종구조전환회송관리) = UCase(oswR.상종구조전환회송관리)) Then

                    Exists = True
                    resIndex = i
                    Exit For
                End If
            Next
            ' When the loop ends without Exit For, i is UBound + 1, which is oLastIndex after the
            ' increment, so the new slot and the returned index agree. For example, with UBound 3
            ' the code adds slot 4 and returns 4. With no rows, i is 1 and slot 1 is added.
            If Not Exists Then
                oLastIndex += 1
                ReDim Preserve ccR.ayR(i)
                ccR.ayR(i).Initialize()
                resIndex = oLastIndex
            End If
            ayIndexSeek = resIndex
        End With
    End Function
    ''' <summary>
    ''' Uses the same search-or-append scheme as ayIndexSeek but matches on Sugagubun alone and has
    ''' no shortcut. The first unmatched call on an empty array adds and returns slot 1.
    ''' </summary>
    Private Function ayNpIndexSeek(ByRef ccR As checkCaculateRecord, ByVal sugaGubun As String) As Integer
        Dim i As Integer = 0

        Dim oLastIndex As Integer = 0
        Dim Exists As Boolean = False
        Dim resIndex As Integer = 0

        oLastIndex = UBound(ccR.ayR)

        With ccR
            For i = 1 To UBound(ccR.ayR)
                If (Trim(ccR.ayR(i).Sugagubun) = Trim(sugaGubun)) Then
                    Exists = True
                    resIndex = i
                    Exit For
                End If
            Next
            If Not Exists Then
                oLastIndex += 1
                ReDim Preserve ccR.ayR(i)
                ccR.ayR(i).Initialize()
                resIndex = oLastIndex
            End If
            ayNpIndexSeek = resIndex
        End With
    End Function
    Private Sub dateKwamokChamgoAdd(ByRef odeR As modChunggu.DBEntri, ByRef cdR As checkDateRecord, ByVal Ymd As String)
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim oldKey As String = ""
        Dim nYmd As String = ""

        ' All dkR entries are joined into one key such as "K1/D1/K2/D2" (subject, date, subject,
        ' date). No leading slash is written, because the first entry is added while oldKey is
        ' still blank.
        i = UBound(cdR.dkR)
        ' With no dkR entries, nothing is added at all.
        If i < 1 Then Exit Sub
        oldKey = ""
        For j = 1 To i
            If Trim(oldKey) = "" Then
                oldKey = cdR.dkR(j).Kwamok & "/" & cdR.dkR(j).Ymd
            Else
                oldKey = oldKey & "/" & cdR.dkR(j).Kwamok & "/" & cdR.dkR(j).Ymd
            End If
        Next
        With cdR
            For i = 1 To UBound(.trR)
                With .trR(i)
                    ' Only rows with hCode "01" and one of seven omCode values receive the joined
                    ' key as a JT002 note through chamgoAdd, tied to the row's Key.
                    If Trim(.hCode) = "01" And (Trim(.omCode) = "10" Or Trim(.omCode) = "14" Or Trim(.omCode) = "20" Or Trim(.omCode) = "21" Or Trim(.omCode) = "22" Or Trim(.omCode) = "23" Or Trim(.omCode) = "24") Then
                        nYmd = oldKey
                        ' For dbSde "S", the note is prefixed with the row's yCode, its name and
                        ' ",진찰료,".
                        If UCase(odeR.dbSde) = "S" Then
                            nYmd = .yCode & " " & Trim(.ysMyung) + ",진찰료," + nYmd
                        End If
                        Call chamgoAdd(cdR.cgR, nYmd, Ymd, "2", "JT002", .Key, 0, "", False, 0, False)
                    End If
                End With
            Next
        End With

    End Sub

    ''' <summary>
    ''' Cuts the string into 5-character chunks, with the last chunk possibly shorter, and drops any
    ''' chunk that is blank. For example, "ADC03     ADC05" gives three chunks, and only res(1) =
    ''' "ADC03" and res(2) = "ADC05" are kept. The result is 1-based with an empty res(0), so empty
    ''' input yields UBound 0.
    ''' </summary>
    Private Function drgStringToArray(ByVal drgSebu As String) As String()
        Dim res() As String = Nothing
        Dim tToken As String = ""
        Dim drgLen As Integer = 0
        Dim tLen As Integer = 0
        Dim i As Integer = 0
        Dim arrayCount As Integer = 0

        ReDim Preserve res(0)
        drgLen = Len(drgSebu)
        tLen = drgLen \ 5
        If (drgLen Mod 5) > 0 Then tLen += 1
        arrayCount = 0
        For i = 1 To tLen
            tToken = Mid(drgSebu, (i - 1) * 5 + 1, 5)
            If Trim(tToken) <> "" Then
                arrayCount += 1
                ReDim Preserve res(arrayCount)
                res(arrayCount) = tToken
            End If
        Next
        drgStringToArray = res
    End Function

    Private Function drgSebuNameSeek(ByVal drgSebu As String) As String
        Dim res As String = ""

        ' The match ignores case, and any code not listed gets an empty name.
        Select Case UCase(drgSebu)
            Case "ADC03"
                res = "복강경 수술"
            Case "ADC04"
                res = "양측 수술"
            Case "ADC05"
                res = "소절개 수술"
            Case Else
                res = ""
        End Select
        drgSebuNameSeek = res
    End Function

    ' DRG(다이아) 세부 항목
    Private Sub drgSebuInsert(ByRef trR() As cspCalculateStructure.clsCalculateStructure.treatmentRecord, ByVal drgSebu As String, ByVal Ibymd As String)
        Dim lineIndex As Integer = 0
        Dim hangmogIndex As Integer = 0
        Dim tR As New cspCalculateStructure.clsCalculateStructure.treatmentRecord
        Dim drgSebuList() As String = Nothing

        ' Each parsed code is appended as a new row after the current end of trR. Nothing is added
        ' when the string holds no non-blank chunk.
        drgSebuList = drgStringToArray(drgSebu)
        If UBound(drgSebuList) < 1 Then Exit Sub
        With tR
            hangmogIndex = UBound(trR)
            For lineIndex = 1 To UBound(drgSebuList)
                ' The same tR is cleared with Initialize on every pass, so no field carries over
                ' from the previous code.
                .Initialize()
                .inOut = "Z" ' Z : 청구 작성 시 Drg 세부항목 제외대상 구분자
                .ysCode = drgSebuList(lineIndex)
                .yCode = drgSebuList(lineIndex)
                .ysMyung = drgSebuNameSeek(.yCode)
                .Fymd = Ibymd
                .Lymd = Ibymd
                .Ilto = 1
                .Haesu = 1
                .Chongto = 1
                .hToyak = 1
                ' Every row has a quantity of one but a unit price and amounts of zero, so these
                ' rows carry the code and name without a charge.
                .Danga = 0
                .Kumak1 = 0
                .Kumak2 = 0
                .hCode = "14"
                .mCode = "56"
                .ehCode = "L"
                .emCode = "56"
                .Yakgu = "1"
                .Gasan = "1"
                ' drgIndex "2" and drgNotItem "1", together with the "Z" inOut marker, are what
                ' distinguish these rows from ordinary treatment rows.
                .drgIndex = "2"
                .drgNotItem = "1"
                ' cgR is rebuilt as a one-slot array holding only slot 0. This matches the 1-based
                ' convention elsewhere, where UBound < 1 means no entries.
                .cgR = Nothing
                ReDim Preserve .cgR(0)
                hangmogIndex += 1
                ReDim Preserve trR(hangmogIndex)
                trR(hangmogIndex) = tR
            Next
        End With
    End Sub
End Module
