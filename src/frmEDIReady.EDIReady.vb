' Prepares one claim submission on the form: it checks the date gate, the license and the claim's
' data, builds the files through a routine chosen by claim type and version, then offers API
' sending or send conversion. EDIReady reads the shared deR record, the WKSREC and WSREC setups
' and controls on _frmChungGu, and it rewrites some WKSREC license fields on the way. sprChasu
' stays disabled from the medical-aid check to the end, and every exit after that point enables it
' again. siteIDSeek pairs a site ID with its partner ID.
Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon
Imports System.Runtime.InteropServices
Imports CspModCom
Imports cspModComSpread.subSpread
Imports CspComAPI

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An index of 1 marks the pre-check run, which is gated by date and ends with a reminder to
    ''' run the real claim. An index of 0 additionally sends through sendAPIChunggu. Any failed
    ''' check exits before files are touched.
    ''' </summary>
    Private Sub EDIReady(index As Integer)

        Dim Cnt2 As Integer
        Dim Rtn As Boolean
        Dim tmpYuhyung As String
        Dim ErrMsg As String
        Dim chkFlag As Boolean


        ' The comparison works on strings because both sides are fixed-width yyyyMMdd, so the
        ' string order matches the date order.
        If index = 1 And Format(Today, "yyyyMMdd") < "20100802" Then
            Msg("청구오류 사전점검 서비스 자료는 2010년 8월 2일부터 생성할수 있습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' For Yuhyung 7 the code comes from the first three characters of the combo. A result
        ' whose Val is below 1, such as a blank or a non-numeric prefix, becomes "00".
        If Val(deR.dbYuhyung) = 7 Then
            deR.dbJaboKiho = Trim(Strings.Left(_frmChungGu.cmbJaboKiho1.Text, 3))
            If Val(deR.dbJaboKiho) < 1 Then deR.dbJaboKiho = "00"
        End If

        '2022년 7월부터 본청구파일 생성시..
        If Trim(WKSREC(deR.dbSaup).kSetup10) = "M" Then
            ' Each claim type is checked against its own license field with mode "M". Types S, F,
            ' J and K skip the check entirely. A False result from licenseSeek aborts before
            ' anything is disabled or deleted.
            Select Case deR.dbGubun.ToUpper
                Case "D", "O" : If licenseSeek(deR.dbYh, "M", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup21) = False Then Exit Sub
                Case "L", "U" : If licenseSeek(deR.dbYh, "M", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup13) = False Then Exit Sub
                Case "N", "P" : If licenseSeek(deR.dbYh, "M", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup14) = False Then Exit Sub
                Case "T" : If licenseSeek(deR.dbYh, "M", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup29) = False Then Exit Sub
                Case "W" : If licenseSeek(deR.dbYh, "M", deR.dbPGubun, deR.dbPVersion, deR.dbWDRGLicense) = False Then Exit Sub
                Case "S", "F", "J", "K"
                Case Else
                    If licenseSeek(deR.dbYh, "M", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup3) = False Then Exit Sub
            End Select
        Else
            Select Case UCase(deR.dbGubun)
                Case "D", "O" : If licenseSeek(deR.dbYh, "L", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup22) = False Then Exit Sub
                Case "N", "P" : If licenseSeek(deR.dbYh, "L", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup19) = False Then Exit Sub
                Case "T" : If licenseSeek(deR.dbYh, "L", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup30) = False Then Exit Sub
                Case "W" : If licenseSeek(deR.dbYh, "L", deR.dbPGubun, deR.dbPVersion, deR.dbWDRGLicense) = False Then Exit Sub
                Case "S", "F", "J", "K"
                Case Else
                    If licenseSeek(deR.dbYh, "L", deR.dbPGubun, deR.dbPVersion, WKSREC(deR.dbSaup).kSetup18) = False Then Exit Sub
            End Select
            ' The licenses found in kSetup18 and kSetup19 are copied into kSetup3 and kSetup14, so
            ' any later reader of those fields sees the "L" values.
            WKSREC(deR.dbSaup).kSetup3 = WKSREC(deR.dbSaup).kSetup18
            WKSREC(deR.dbSaup).kSetup14 = WKSREC(deR.dbSaup).kSetup19
        End If
        If deR.dbGubun.ToUpper = "S" Or deR.dbGubun.ToUpper = "F" Then
            ' For S and F the alternate number is used with its hyphens stripped. Every other type
            ' uses Yoyangno as stored.
            tmpYuhyung = Replace(Trim(WKSREC(deR.dbSaup).SYoyangNo), "-", "")
        Else
            tmpYuhyung = Trim(WKSREC(deR.dbSaup).Yoyangno)
        End If

        ' This is a string comparison, so a value like "1" goes to BowanCheck while "0" falls
        ' through to the split check. A non-blank error message stops the run.
        If Trim(deR.dbChunggu) > "0" Then
            ErrMsg = BowanCheck()
            If Trim(ErrMsg) <> "" Then
                Msg(ErrMsg, MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        ElseIf Trim(deR.dbWeibgu) = "1" And (deR.dbGubun.ToUpper = "B" Or deR.dbGubun.ToUpper = "N" Or deR.dbGubun.ToUpper = "S" Or deR.dbGubun.ToUpper = "L" Or deR.dbGubun.ToUpper = "M" Or deR.dbGubun.ToUpper = "W" Or deR.dbGubun.ToUpper = "J" _
            Or deR.dbGubun.ToUpper = "K" Or deR.dbGubun.ToUpper = "U") Then
            ErrMsg = BunriCheck()
            If Trim(ErrMsg) <> "" Then
                Msg(ErrMsg, MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If

        ' sprChasu is disabled from here on, and each later path sets it back to True.
        sprChasu.Enabled = False

        ' The confirmation-number check runs only for a Weibgu of "1", with at least one listed
        ' option ticked and a Ym at or after the cutoff. The year-month strings are fixed width,
        ' so the >= comparison orders them correctly.
        If Trim(deR.dbWeibgu) = "1" And (_frmChungGu.optAll.CheckState = CheckState.Checked Or _frmChungGu.optBoho.CheckState = CheckState.Checked Or _frmChungGu.optNpboho.CheckState = CheckState.Checked Or _frmChungGu.optNpNoon.CheckState = CheckState.Checked Or _frmChungGu.optLDRG5.CheckState = CheckState.Checked Or _frmChungGu.optLDRG.CheckState = CheckState.Checked Or _frmChungGu.optWDRG5.CheckState = CheckState.Checked Or _frmChungGu.optWDRG.CheckState = CheckState.Checked) And Trim(deR.dbYm) >= "200707" Then
            lblinfo.Text = "의료급여 진료확인번호 체크중...."
            chkFlag = False
            ' Ticking chkNotAdmission passes True as the second argument to careAdmission.
            If _frmChungGu.chkNotAdmission.CheckState = CheckState.Checked Then chkFlag = True
            If careAdmission(tmpYuhyung, chkFlag) = False Then
                sprChasu.Enabled = True
                Exit Sub
            End If
        End If

        ' Nothing is generated unless EDIDirSeek succeeds. When it does, the files from any
        ' previous run are cleared from both send folders first.
        If EDIDirSeek(deR.dbYm, deR.dbSYuhyung) = True Then

            SamFileDelete(EDISendDir)
            SamFileDelete(WSREC.EdiSendDir)


            Select Case deR.dbGubun.ToUpper
                Case "J", "K" ' 본청구 생성 작업임
                    Rtn = False
                    ' Setup127 is compared as a string, so "030" goes to V020JaboReady and exactly
                    ' "010" goes to V010JaboReady. Any other value leaves Rtn False and skips
                    ' conversion.
                    Select Case Trim(WSREC.Setup127)
                        Case Is >= "020" : V020JaboReady(tmpYuhyung, Rtn)
                        Case "010" : V010JaboReady(tmpYuhyung, Rtn)
                    End Select
                    If Rtn = True Then
                        If Msg("생성된자료를 송신변환 하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.Yes Then
                            ediConveting("07")
                        End If
                    End If
                Case "S", "F" ' 산재본청구 생성 작업임


                    Select Case Trim(WSREC.Setup77)
                        Case Is >= "071"
                            ' deCall is filled by V071SanjaeReady and reused as the input to the
                            ' API pre-check. The "070" path takes no Rtn, so no follow-up is
                            ' offered after it.
                            Dim deCall As New cspCalculateStructure.clsCalculateStructure.chasuRecord
                            V071SanjaeReady(tmpYuhyung, Rtn, deCall)
                            If Rtn = True Then
                                If cspModCommon.BaseListData.산재API연동.사용 Then
                                    If Msg("생성된자료를 사전점검하시겠습니까??", MessageBoxButtons.YesNo, 0, "") = DialogResult.Yes Then
                                        clsComwelAPI.check_Jinryobi_API(deCall)
                                    End If
                                End If
                            End If
                        Case "070" : V070SanjaeReady(tmpYuhyung)
                    End Select
                Case Else
                    Rtn = False
                    Select Case Trim(deR.dbGubun).ToUpper
                        Case "N", "P"
                            ' Versions are compared as strings, and the first matching Case wins.
                            ' For example, "091" uses V090NpReady with the real version, while
                            ' "088" uses V086NpReady fixed at "086". A version below the last
                            ' bound matches nothing and leaves Rtn False.
                            Select Case Trim(deR.dbPVersion)
                                Case Is >= "090" : V090NpReady(deR.dbPVersion, tmpYuhyung, Rtn)
                                Case Is >= "086" : V086NpReady("086", tmpYuhyung, Rtn)
                            End Select
                        Case "T"
                            Select Case Trim(deR.dbPVersion)
                                Case Is >= "090" : V090NpReady(deR.dbPVersion, tmpYuhyung, Rtn)
                                Case Is >= "087" : V087NpReady("087", tmpYuhyung, Rtn)
                            End Select
                        Case "D", "O"
                            Select Case Trim(deR.dbPVersion)
                                Case Is >= "092" : V092DrgReady(deR.dbPVersion, tmpYuhyung, Rtn)
                                Case Is >= "087" : V087DrgReady(deR.dbPVersion, tmpYuhyung, Rtn)
                            End Select

                        ' Every type not caught above, including B, L, M, W and U, uses the
                        ' general Ready routines.
                        Case Else
                            Select Case Trim(deR.dbPVersion)
                                Case Is >= "090" : V090Ready(deR.dbPVersion, tmpYuhyung, Rtn)
                                Case Is >= "087" : V087Ready(deR.dbPVersion, tmpYuhyung, Rtn)

                            End Select
                    End Select

                    If Rtn = True Then
                        ' subFormIng is cleared before sending or conversion is offered.
                        _frmChungGu.subFormIng = False
                        If index = 0 Then
                            ' The final argument carries the start Yuhyung only when the start and
                            ' end values are equal, and is empty when the run spans a range.
                            sendAPIChunggu(deR.dbGDbName, deR.dbGFile, UCase(deR.dbYh) = "H", deR.dbWeek, If(Trim(deR.dbSYuhyung) = Trim(deR.dbEYuhyung), deR.dbSYuhyung, ""))
                        End If
                        If Msg("생성된자료를 송신변환 하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.Yes Then
                            ediConveting("")
                        End If

                    End If
            End Select
            ' The next claim number is re-read and zero-padded, for example 7 becomes "0007".
            Cnt2 = _frmChungGu.ChungNoRead()
            _frmChungGu.txtChungguNo.Text = Format(Val(Cnt2), "0000")
            _frmChungGu.txtChamgo.Text = ""
            sprChasu.Enabled = True
            ' The pre-check run keeps txtTitle and warns instead, while a real run clears
            ' txtTitle.
            If index = 1 Then
                Msg("청구오류 사전점검후에 반드시 `시작`을 눌러 본청구 하셔야 합니다.!!", MessageBoxButtons.OK, 1, "")
            Else
                _frmChungGu.txtTitle.Text = ""
            End If
        Else
            sprChasu.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True for a listed site ID. For each ID ending in 1, conSiteID receives the partner
    ''' ID ending in 2, for example "10100011" gives "10100012". "10190009" returns True but leaves
    ''' conSiteID unchanged, and any other ID returns False.
    ''' </summary>
    Private Function siteIDSeek(siteID As String, Optional ByRef conSiteID As String = "") As Boolean
        Dim RtnDig As Boolean = True

        Select Case Trim(siteID)
            Case "10100001" : conSiteID = "10100002"
            Case "10100011" : conSiteID = "10100012"
            Case "10100021" : conSiteID = "10100022"
            Case "10100031" : conSiteID = "10100032"
            Case "10100041" : conSiteID = "10100042"
            Case "10100051" : conSiteID = "10100052"
            Case "10100061" : conSiteID = "10100062"
            Case "10100071" : conSiteID = "10100072"
            Case "10100081" : conSiteID = "10100082"
            Case "10100091" : conSiteID = "10100092"
            Case "10100211" : conSiteID = "10100212"
            Case "10100221" : conSiteID = 10100222
            Case "10100231" : conSiteID = 10100232
            Case "10190009"

            Case Else
                RtnDig = False
        End Select

        Return RtnDig
    End Function

End Class
