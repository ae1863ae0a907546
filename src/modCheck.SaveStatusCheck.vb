' Decides, per calculated date record, whether the day's result may be saved, and drives saving of
' the per-record results. changeDayCheck looks one row ahead in the date-ordered table to see when
' a day ends. At that point it asks saveStatusCheck whether the record's flags allow saving, and
' passes the answer back through giAdd. giSettingAndSave refuses to run once errors are logged or
' when no record has a positive Ilsu, then saves each record in turn. chamgoDisplay only writes
' the chamgo entries to the log.
Imports cspModCommon.modCommon
Imports cspCalculateStructure.clsCalculateStructure
Partial Module modCheck
    ''' <summary>
    ''' Starts at True and can only move to False. Every flag comparison goes through UCase, so a
    ''' lower-case "y" or "first" counts the same as upper case.
    ''' </summary>
    Private Function saveStatusCheck(ByVal adR As calculateDateRecord, ByVal reGaesan As Boolean) As Boolean

        saveStatusCheck = True

        ' When otherTherapy is set, only the otherStatus test below decides the result, and none
        ' of the flag checks in the Else branch are consulted.
        If UCase(adR.swR.otherTherapy) = "Y" Then
            If adR.swR.otherStatus < UBound(adR.swR.otherIndexes) Then '재산정에서 추가된 일수 Save를 하지않는다(임신 및 분만관리지도료, 저출산위험임신부수가, 내원일수)
                saveStatusCheck = False
            End If
        Else
            ' These cases block saving only on a first calculation (reGaesan False). Sw32 needs
            ' testWorkStatus "FIRST", while every other flag here needs "Y", and Sw32 and Sw39
            ' also accept "S". With reGaesan True none of them applies.
            If (UCase(adR.swR.Sw32) = "Y" And UCase(adR.swR.testWorkStatus) = "FIRST" And reGaesan = False) Or
               (UCase(adR.swR.Sw32) = "S" And UCase(adR.swR.testWorkStatus) = "FIRST" And reGaesan = False) Or
               (UCase(adR.swR.Sw33) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.Sw39) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.Sw39) = "S" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.opTestWork) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.Sw52) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.smartTestWork) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.mediRePrescribe) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.choronaSupport) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (adR.swR.isInspect = True And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.coronaHomeTherapy) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.coronaTherapyCenter) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.fastAntigenTest) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.coronaConfrontationTherapy) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.coronaSisulVisit) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.coronaSisulTherapy) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.coronaPsySisulVisit) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.coronaJangSisulVisit) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.sisulOutCheck) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Or
               (UCase(adR.swR.herbsTestWork) = "Y" And UCase(adR.swR.testWorkStatus) = "Y" And reGaesan = False) Then
                saveStatusCheck = False
            End If

            ' From here on each flag blocks saving whenever testWorkStatus is anything other than
            ' "LAST", whether or not reGaesan is set. For example, outConsult "Y" with status "Y"
            ' gives False.
            If UCase(adR.swR.chronicTestWork) = "Y" And UCase(adR.swR.voucherTestWork) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                'voucherTestWork 만 있는것은 상병을 업으므로 표시 한다.
                saveStatusCheck = False
            End If

            If UCase(adR.swR.chronicTestWork) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.voucherTestWork) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                'voucherTestWork 만 있는것은 상병을 업으므로 표시 한다.
                saveStatusCheck = False
            End If

            If UCase(adR.swR.장애인주치의) = "Y" And UCase(adR.swR.장애인주치의검진바우처) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.장애인주치의) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.장애인주치의검진바우처) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.일차의료방문진료시범사업) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.outConsult) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.외래산정특례협진여부) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.일차의료만성질환) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.본인부담차등대상) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.상종구조전환진료의뢰) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If

            If UCase(adR.swR.상종구조전환회송관리) = "Y" And UCase(adR.swR.testWorkStatus) <> "LAST" Then
                saveStatusCheck = False
            End If
        End If

    End Function
    ''' <summary>
    ''' Returns True when the current row ends a unit to be closed. giAdd is ByRef and is assigned
    ''' only on some of the True paths, so on the other paths the caller's value is kept.
    ''' </summary>
    Private Function changeDayCheck(ByVal dT As DataTable, ByVal Row As Integer, ByVal adR As calculateDateRecord, ByRef giAdd As Boolean, ByVal reGaesan As Boolean) As Boolean
        Dim dR As DataRow
        changeDayCheck = False

        ' CType fails at run time if jrR.Saup cannot be converted to Integer. When neither setting
        ' holds, every row is treated as its own closing point.
        If UCase(Trim(WSREC.Local)) = "M" Or UCase(Trim(WKSREC(CType(adR.jrR.Saup, Integer)).kSetup28)) = "Y" Then '검진관련 외에는 적용 하지않는다.

            ' Row is zero-based, so with 5 rows, Row 4 is the last one (5 <= 5) and there is no
            ' next row to look ahead to.
            If dT.Rows.Count <= (Row + 1) Then
                giAdd = saveStatusCheck(adR, reGaesan)
                changeDayCheck = True
            Else
                dR = dT.Rows(Row + 1)
                If Trim(adR.jrR.Ymd) <> Trim(dR("jr_ymd") & "") Then '다음날짜가 달라지면
                    giAdd = saveStatusCheck(adR, reGaesan)
                    changeDayCheck = True
                ElseIf Trim(adR.jrR.Ymd) = Trim(dR("jr_ymd") & "") And Trim(dR("jr_weibgu") & "") = "2" Then   '다음날짜가 2수술이면
                    changeDayCheck = True
                ElseIf Trim(adR.jrR.Weibgu) = "2" And UCase(adR.swR.Npyn) = "Y" Then
                    giAdd = True  '마지막 입원(외출후)으로 만들기 위하여...
                    changeDayCheck = True
                End If
                dR = dT.Rows(Row)
            End If
        Else
            giAdd = saveStatusCheck(adR, reGaesan)
            changeDayCheck = True
        End If
    End Function
    ''' <summary>
    ''' Returns True when no entry from index 1 upward has Ilsu above zero. Index 0 is never
    ''' checked, and an array whose upper bound is 0 yields True.
    ''' </summary>
    Private Function ayRecordCheck(ByVal ayR() As ayRecord) As Boolean
        Dim I As Integer = 0

        ayRecordCheck = False

        ayRecordCheck = True

        For I = 1 To UBound(ayR)
            If ayR(I).Ilsu > 0 Then
                ayRecordCheck = False
                Exit For
            End If
        Next

    End Function
    ''' <summary>
    ''' Returns False at once if errors are already recorded in odeR.elR, so nothing is saved after
    ''' an earlier failure.
    ''' </summary>
    Private Function giSettingAndSave(ByRef odeR As DBEntri, ByVal ccR As checkCaculateRecord, ByVal clsCalculate As Object) As Boolean
        Dim I As Integer = 0
        Dim ayCnt As Integer = 0
        Dim giSaveError As Boolean = False

        ayCnt = UBound(ccR.ayR)

        If odeR.elR.errorCount > 0 Then
            giSettingAndSave = False
            Exit Function
        End If

        ' This guard also ensures ayR(1) exists before it is read below, because an upper bound of
        ' 0 makes ayRecordCheck return True and the function exits here.
        If ayRecordCheck(ccR.ayR) = True Then
            Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "06", odeR.eclR(6).errorName, ccR.cclR.Startymd, "", "", "", "", "", "")
            giSettingAndSave = False
            Exit Function
        End If

        ' When there is more than one record, the first record is marked with 일차의료방문진료타상병 before
        ' saving.
        If UCase(ccR.ayR(1).일차의료방문진료시범사업) = "Y" Then
            If ayCnt > 1 Then
                ccR.ayR(1).일차의료방문진료타상병 = "Y"
            End If
        End If

        ' A failing record does not stop the loop, so every record is attempted. The function
        ' returns True only if each giSettingAndSaveOne call succeeded.
        For I = 1 To ayCnt
            If giSettingAndSaveOne(odeR, ccR, I, clsCalculate) = False Then
                giSaveError = True
            End If
        Next

        giSettingAndSave = Not giSaveError

    End Function

    ''' <summary>
    ''' Writes one log line per entry, from index 0 to the upper bound, as the index, an arrow,
    ''' spCode and Chamgo.
    ''' </summary>
    Private Sub chamgoDisplay(ByVal cgR() As chamgoRecord)
        Dim I As Integer = 0

        For I = 0 To UBound(cgR)
            Call ErrLog2(CStr(I) & " ===> " & cgR(I).spCode & "  : " & cgR(I).Chamgo, False)
        Next

    End Sub

End Module
