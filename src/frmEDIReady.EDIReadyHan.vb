' Builds the EDI claim file for the current claim settings held in deR, after a chain of gate
' checks. The checks run in order: the service start date for pre-check runs, the program license,
' supplement or separation checks, chuna and doctor working-day checks, and medical-aid admission
' numbers. Any failed check ends the run. It then empties the send directories and dispatches by
' claim kind to a version-specific builder, which reports through hangmokyn whether data was made.
' Finally it refreshes the claim number shown on the parent claim form.
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread
Imports cspModCommon
Imports cspModComRecord.modComRecord
Imports cspCalculate.clsCalculateFormula
Imports cspModComSpread.modComSpread
Imports cspVarSetup.varSetup
Imports cspModels.dbCare
Imports cspCalculateStructure
Imports FarPoint.Win
Imports ComPublic.modComPublic
Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

#Region "Variable Setting"
#End Region

    ''' <summary>
    ''' Index 1 makes data for the pre-claim error check and ends with a reminder to run the real
    ''' claim; Index 0 is the real claim and is the only mode that calls sendAPIChunggu.
    ''' </summary>
    Private Sub EDIReady_Han(ByVal Index As Integer)
        Dim iCHungguNo As Integer
        Dim ErrMsg As String, yoyangNo As String

        ' Dates are compared as fixed-width yyyyMMdd strings, so text order matches calendar
        ' order.
        If Index = 1 And Format(Today, "yyyyMMdd") < "20100802" Then
            Msg("청구오류 사전점검 서비스 자료는 2010년 8월 2일부터 생성할수 있습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Takes the first three characters of the combo text; text that is blank or not a positive
        ' number gives Val below 1 and becomes "00".
        If Val(deR.dbYuhyung) = 7 Then
            deR.dbJaboKiho = Trim(Strings.Left(_frmChungGu.cmbJaboKiho1.Text, 3)) '보장구
            If Val(deR.dbJaboKiho) < 1 Then deR.dbJaboKiho = "00"
        End If

        ' Kinds S, F, J and K skip the license check. In the non-M path, kSetup20 is copied into
        ' kSetup9 afterwards. Both failure exits happen before the spread is disabled.
        If Trim(WKSREC(deR.dbSaup).kSetup10) = "M" Then
            Select Case deR.dbGubun.ToUpper
                Case "S", "F", "J", "K" '~// 선별급여
                Case Else
                    If licenseSeek(deR.dbYh, "M", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup9) = False Then Exit Sub
            End Select
        Else
            Select Case UCase(deR.dbGubun)
                Case "S", "F", "J", "K" '~// 선별급여
                Case Else
                    If licenseSeek(deR.dbYh, "L", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup20) = False Then GoTo exitX
            End Select
            WKSREC(deR.dbSaup).kSetup9 = WKSREC(deR.dbSaup).kSetup20
        End If
        ' For S and F, the number comes from SYoyangNo with hyphens removed, so "12-345" becomes
        ' "12345".
        yoyangNo = Trim(WKSREC(deR.dbSaup).Yoyangno)
        If deR.dbGubun.ToUpper = "S" Or deR.dbGubun.ToUpper = "F" Then
            yoyangNo = Replace(Trim(WKSREC(deR.dbSaup).SYoyangNo), "-", "")
        End If

        ' This is a string comparison, so any value sorting after "0" counts as a supplement claim
        ' and gets BowanCheck. Otherwise, only weibgu "1" with kinds B, M, S, J or K gets
        ' BunriCheck. A non-blank message stops the run.
        If Trim(CStr(deR.dbChunggu)) > "0" Then
            ErrMsg = BowanCheck()
            If Trim(ErrMsg) <> "" Then
                Msg(ErrMsg, MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        Else
            If Trim(deR.dbWeibgu) = "1" And (deR.dbGubun.ToUpper = "B" Or
                                               deR.dbGubun.ToUpper = "M" Or
                                               deR.dbGubun.ToUpper = "S" Or
                                               deR.dbGubun.ToUpper = "J" Or
                                               deR.dbGubun.ToUpper = "K") Then
                ErrMsg = BunriCheck()
                If Trim(ErrMsg) <> "" Then
                    Msg(ErrMsg, MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
            End If
        End If

        ' The flag is cleared before the chuna check, which runs only from 201904 on, for kinds B
        ' and J, when chuna is enabled on a Hanbang setup.
        deR.dbChunaExist = False
        If UCase(WSREC.UseChuna) = "Y" And WSREC.HanbangYn = True And Trim(deR.dbYm) >= "201904" And (UCase(deR.dbGubun) = "B" Or UCase(deR.dbGubun) = "J") Then
            If chunaDoctorIlsuCheck(deR) = False Then GoTo exitX
        End If

        If Trim(deR.dbYm) >= "202101" And UCase(deR.dbGubun) = "J" Then
            '~~관리료와 요양비는 진료의사 업무가능일자 별도로 사용
            If docWorkingIlsuCheck(deR) = False Then GoTo exitX
        End If

        ' The spread stays disabled while data is built and is re-enabled when the build ends.
        sprChasu.Enabled = False
        ' Admission numbers are checked only for weibgu "1" from 200707 on, when at least one of
        ' the listed claim options is ticked. The chkNotAdmission tick is passed on as isChecked.
        If Trim(deR.dbWeibgu) = "1" And
            (_frmChungGu.optAll.CheckState = CheckState.Checked _
            Or _frmChungGu.optBoho.CheckState = CheckState.Checked _
            Or _frmChungGu.optNpboho.CheckState = CheckState.Checked _
            Or _frmChungGu.optNpNoon.CheckState = CheckState.Checked _
            Or _frmChungGu.optLDRG5.CheckState = CheckState.Checked _
            Or _frmChungGu.optLDRG.CheckState = CheckState.Checked _
            Or _frmChungGu.optWDRG5.CheckState = CheckState.Checked _
            Or _frmChungGu.optWDRG.CheckState = CheckState.Checked) And
        Trim(deR.dbYm) >= "200707" Then

            lblinfo.Text = "의료급여 진료확인번호 체크중...."
            Dim isChecked As Boolean = False
            If _frmChungGu.chkNotAdmission.CheckState = CheckState.Checked Then
                isChecked = True
            End If

            If careAdmission(yoyangNo, isChecked) = False Then
                GoTo exitX
            End If
        End If


        ' Both send directories are emptied only after the directory lookup succeeds, so old files
        ' are not mixed with new output.
        If EDIDirSeek(deR.dbYm, deR.dbSYuhyung) = False Then GoTo exitX
        SamFileDelete(EDISendDir)
        SamFileDelete(WSREC.EdiSendDir)
        Dim hangmokyn As Boolean = False
        ' For J and K, a Setup127 that is neither "010" nor at least "020" builds nothing.
        ' hangmokyn then stays False and no conversion prompt appears.
        Select Case deR.dbGubun.ToUpper
            Case "J", "K"
                hangmokyn = False
                Select Case Trim(WSREC.Setup127)
                    Case Is >= "020"
                        V020JaboReady_Han(yoyangNo, hangmokyn)
                    Case "010"
                        V010JaboReady_Han(yoyangNo, hangmokyn)
                End Select
                If hangmokyn = True Then
                    If Msg("생성된자료를 송신변환 하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.Yes Then
                        ediConveting("07")
                    End If
                End If
            ' For S and F, only the "071"+ builder fills hangmokyn and a chasuRecord that the API
            ' pre-check can take. The "070" builder leaves hangmokyn False.
            Case "S", "F"
                Select Case Trim(WSREC.Setup77)
                    Case Is >= "071"
                        Dim SanjaeFile As clsCalculateStructure.chasuRecord
                        SanjaeFile = New clsCalculateStructure.chasuRecord
                        V071SanjaeReady_Han(yoyangNo, hangmokyn, SanjaeFile)
                        If hangmokyn Then
                            If BaseListData.산재API연동.사용 AndAlso
                                    Msg("생성된자료를 사전점검하시겠습니까??", MessageBoxButtons.YesNo, 0, "") = DialogResult.Yes Then
                                clsComwelAPI.check_Jinryobi_API(SanjaeFile)
                            End If
                        End If
                    Case "070" : V070SanjaeReady_Han(yoyangNo)
                End Select
            ' Other kinds build only when PVersion is at least "087". For the API send, dbSYuhyung
            ' is passed only when the start and end types match; otherwise an empty string is
            ' passed.
            Case Else
                hangmokyn = False
                If Trim(deR.dbPVersion) >= "087" Then
                    If UCase(deR.dbGubun) = "Q" Then
                        V561Ready_Han(deR.dbPVersion, yoyangNo, hangmokyn)
                    Else
                        V087Ready_Han(deR.dbPVersion, yoyangNo, hangmokyn)
                    End If
                End If
                If hangmokyn = True Then
                    If Index = 0 Then '~~실제청구 생성
                        sendAPIChunggu(deR.dbGDbName, deR.dbGFile, UCase(deR.dbYh) = "H", deR.dbWeek,
                                       If(Trim(deR.dbSYuhyung) = Trim(deR.dbEYuhyung), deR.dbSYuhyung, ""))
                    End If
                    If Msg("생성된자료를 송신변환 하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.Yes Then
                        ediConveting("")
                    End If
                End If
        End Select

        ' The claim number is re-read after any branch and shown zero-padded, so 7 becomes "0007".
        iCHungguNo = _frmChungGu.ChungNoRead()
        _frmChungGu.txtChungguNo.Text = Format(Val(iCHungguNo), "0000")
        _frmChungGu.txtChamgo.Text = ""

        sprChasu.Enabled = True
        If Index = 1 Then
            Msg("청구오류 사전점검후에 반드시 `시작`을 눌러 본청구 하셔야 합니다.!!", MessageBoxButtons.OK, 1, "")
        Else
            _frmChungGu.txtTitle.Text = ""
        End If
' Failed checks jump here, so the spread is re-enabled on every exit made after it was disabled.
exitX:
        sprChasu.Enabled = True
    End Sub

#Region "Designer Control Definition"
#End Region

End Class
