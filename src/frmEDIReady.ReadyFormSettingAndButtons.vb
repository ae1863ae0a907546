' Switches the EDI ready form and the linked _frmChungGu options between two layouts, and opens
' the helper dialogs that its buttons lead to. ReadyFormSetting_ib and ReadyFormSetting_we decide
' which buttons and option boxes are enabled or visible, based on the checked options and the
' WSREC and WKSREC setup flags. Each dialog handler first calls _frmChungGu.Jogun(deR) and stops
' if it returns False, then hands the shared deR record to the dialog it opens. Both ready buttons
' run EDIReadyStart, which keeps subFormIng set on _frmChungGu while EDIReady or EDIReady_Han
' runs.
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModCommon.clsCalcModule
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Layout for the _ib mode. The button states set in the first lines are only defaults, because
    ''' the option checks below overwrite them. Setup flags are compared through UCase, so "y" and
    ''' "Y" both count.
    ''' </summary>
    Public Sub ReadyFormSetting_ib()
        btnDivide.Enabled = True
        btnReady.Enabled = False
        btnPrevReady.Enabled = False
        btnAdmissionList.Visible = True
        _frmChungGu.chkNotAdmission.Visible = True
        _frmChungGu.optDrg.Enabled = True
        _frmChungGu.optNpNoon.Enabled = True
        ' Setup104 and Setup238 only ever enable their LDRG and WDRG options here. When a flag is
        ' not "Y", those options keep whatever Enabled state they already had.
        If UCase(WSREC.Setup104) = "Y" Then
            _frmChungGu.optLDRG4.Enabled = True
            _frmChungGu.optLDRG5.Enabled = True
            _frmChungGu.optLDRG.Enabled = True
        End If
        If UCase(WSREC.Setup238) = "Y" Then
            _frmChungGu.optWDRG4.Enabled = True
            _frmChungGu.optWDRG5.Enabled = True
            _frmChungGu.optWDRG.Enabled = True
        End If
        ' Divide and the two ready buttons are mutually exclusive. Any DRG-type option, or a
        ' cmbChungYuhyung value of "1" or "2", enables ready and previous-ready and disables
        ' divide; otherwise the reverse.
        If _frmChungGu.optDrg.CheckState = CheckState.Checked Or _frmChungGu.optDrgBohoon.CheckState = CheckState.Checked Or _frmChungGu.optNpNoon.CheckState = CheckState.Checked Or _frmChungGu.cmbChungYuhyung.SelectedValue = "1" Or _frmChungGu.cmbChungYuhyung.SelectedValue = "2" Then
            btnDivide.Enabled = False
            btnReady.Enabled = True
            btnPrevReady.Enabled = True
        Else
            btnDivide.Enabled = True
            btnReady.Enabled = False
            btnPrevReady.Enabled = False
        End If

        ' The week combo stays usable only when kSetup12 for the current deR.dbSaup is "Y" and
        ' optWe is checked. In every other case it is reset to its first entry and locked.
        If UCase(WKSREC(deR.dbSaup).kSetup12) = "Y" And _frmChungGu.optWe.CheckState = CheckState.Checked Then
        Else
            _frmChungGu.cmbWeek.SelectedIndex = 0
            _frmChungGu.cmbWeek.Enabled = False
        End If

        ' The admission list button and chkNotAdmission share one visibility, shown only for these
        ' six options.
        If _frmChungGu.optAll.CheckState = CheckState.Checked Or _frmChungGu.optBoho.CheckState = CheckState.Checked Or _frmChungGu.optNpboho.CheckState = CheckState.Checked Or _
             _frmChungGu.optNpNoon.CheckState = CheckState.Checked Or _frmChungGu.optLDRG5.CheckState = CheckState.Checked Or _frmChungGu.optWDRG5.CheckState = CheckState.Checked Then
            btnAdmissionList.Visible = True
            _frmChungGu.chkNotAdmission.Visible = True
        Else
            btnAdmissionList.Visible = False
            _frmChungGu.chkNotAdmission.Visible = False
        End If

        ' The LDRG submit button is touched only when kSetup4 is "Y"; when it is Nothing or
        ' anything else, its visibility stays as it was. Because And binds tighter than Or, the
        ' trailing kSetup4 test applies only to the grouped Sanjae, SanHu and JaboLDRG options.
        If WKSREC(deR.dbSaup).kSetup4 IsNot Nothing Then
            If WKSREC(deR.dbSaup).kSetup4.ToUpper() = "Y" Then
                If _frmChungGu.optLDRG4.CheckState = CheckState.Checked Or _frmChungGu.optLDRG5.CheckState = CheckState.Checked Or _frmChungGu.optLDRG.CheckState = CheckState.Checked Or _
                     (_frmChungGu.optSanjae.CheckState = CheckState.Checked Or _frmChungGu.optSanHu.CheckState = CheckState.Checked Or _frmChungGu.optJaboLDRG.CheckState = CheckState.Checked) And WKSREC(deR.dbSaup).kSetup4.ToUpper() = "Y" Then
                    cmdLDRGSubmit.Visible = True
                Else
                    cmdLDRGSubmit.Visible = False
                End If
            End If
        End If

        _frmChungGu.optDrgBohoon.Enabled = True
        _frmChungGu.optJaboLDRG.Enabled = True
        _frmChungGu.optTusuk.Enabled = False

        If _frmChungGu.optSanjae.CheckState = CheckState.Checked Or _frmChungGu.optSanHu.CheckState = CheckState.Checked Then
            cmdCareIlsu.Visible = True
        Else
            cmdCareIlsu.Visible = False
        End If
        ' Hidden first, so it shows only when a WDRG option is checked and both Setup104 and
        ' Setup238 are "Y".
        cmdWDRGList.Visible = False
        If _frmChungGu.optWDRG4.CheckState = CheckState.Checked Or _frmChungGu.optWDRG5.CheckState = CheckState.Checked Or _frmChungGu.optWDRG.CheckState = CheckState.Checked Then
            If UCase(WSREC.Setup104) = "Y" And UCase(WSREC.Setup238) = "Y" Then
                cmdWDRGList.Visible = True
            End If
        End If
        _frmChungGu.optHomeHospice4.Enabled = False
        _frmChungGu.optHomeHospice5.Enabled = False
        _frmChungGu.optHomeHospice.Enabled = False
        btnGajung.Visible = False
    End Sub

    ''' <summary>
    ''' Layout for the _we mode. Ready and previous-ready are on with no divide step, DRG-type
    ''' options are disabled, Tusuk is enabled and the Gajung button is shown.
    ''' </summary>
    Private Sub ReadyFormSetting_we()
        btnDivide.Enabled = False
        btnReady.Enabled = True
        btnPrevReady.Enabled = True
        btnAdmissionList.Visible = False
        _frmChungGu.chkNotAdmission.Visible = False
        _frmChungGu.optDrg.Enabled = False
        _frmChungGu.optNpNoon.Enabled = False
        _frmChungGu.optLDRG4.Enabled = False
        _frmChungGu.optLDRG5.Enabled = False
        _frmChungGu.optLDRG.Enabled = False
        _frmChungGu.optWDRG4.Enabled = False
        _frmChungGu.optWDRG5.Enabled = False
        _frmChungGu.optWDRG.Enabled = False
        _frmChungGu.optDrgBohoon.Enabled = False
        _frmChungGu.optJaboLDRG.Enabled = False
        _frmChungGu.optTusuk.Enabled = True
        If WKSREC(deR.dbSaup).kSetup12.ToUpper() = "Y" Then
        Else
            _frmChungGu.cmbWeek.SelectedIndex = 0
            _frmChungGu.cmbWeek.Enabled = False
        End If
        btnAdmissionList.Visible = False
        _frmChungGu.chkNotAdmission.Visible = False
        cmdLDRGSubmit.Visible = False
        cmdCareIlsu.Visible = False
        cmdWDRGList.Visible = False
        ' The home hospice options need both Setup238 and Setup50 set to "Y".
        If WSREC.Setup238.ToUpper() = "Y" And WSREC.Setup50.ToUpper() = "Y" Then
            _frmChungGu.optHomeHospice4.Enabled = True
            _frmChungGu.optHomeHospice5.Enabled = True
            _frmChungGu.optHomeHospice.Enabled = True
        Else
            _frmChungGu.optHomeHospice4.Enabled = False
            _frmChungGu.optHomeHospice5.Enabled = False
            _frmChungGu.optHomeHospice.Enabled = False
        End If
        btnGajung.Visible = True
    End Sub

    Private Sub cmdLDRGSubmit_Click(sender As Object, e As EventArgs) Handles cmdLDRGSubmit.Click
        LDRGSubmit()
    End Sub

    ''' <summary>
    ''' Loads the gi rows for the current week, saup and weibgu from the table named by deR.dbGFile,
    ''' then opens frmEDILDRGSubmit with them. Nothing is shown when deR.dbChasu is empty, the table
    ''' is missing, or the query returns no rows.
    ''' </summary>
    Private Sub LDRGSubmit()
        If _frmChungGu.Jogun(deR) = False Then Exit Sub
        Dim strSQL As String, strTable As String, dt As DataTable, myHeader As String
        cspModCommon.modCommon.TableExist(myCon, "", WSREC.DBDir, "ltcdrglist", True)
        If deR.dbChasu <> "" Then
            strTable = "gi" & deR.dbGFile
            If Not cspModCommon.modCommon.TableExist(myCon, "gumsaek", deR.dbGDbName, strTable, False) Then
                Msg(Format(Val(deR.dbYm), "0000년 00월") & " " & deR.dbChasu & "차 검색자료가 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' The decrypted gi_jumin is added as an extra gijumin column next to all stored
            ' columns.
            strSQL = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM " & strTable & " "
            strSQL &= vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
            strSQL &= vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
            strSQL &= vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
            strSQL &= vbCrLf & " AND gi_yulaek = '0' "
            ' Chooses the gi_yuhyung filter from the checked option. The comparison is on
            ' two-digit strings, so "03" < "05" holds and "12" does not. optAll, optLDRG and any
            ' unmatched option add no type filter.
            If _frmChungGu.optBohum.CheckState = CheckState.Checked Or _frmChungGu.optDrg.CheckState = CheckState.Checked Or _frmChungGu.optLDRG4.CheckState = CheckState.Checked Then
                strSQL &= vbCrLf & " AND gi_yuhyung < '05' "
            ElseIf _frmChungGu.optBoho.CheckState = CheckState.Checked Or _frmChungGu.optNpboho.CheckState = CheckState.Checked Or _frmChungGu.optLDRG5.CheckState = CheckState.Checked Then
                strSQL &= vbCrLf & " AND gi_yuhyung = '05' "
            Else
                If _frmChungGu.optAll.Checked = True Or _frmChungGu.optLDRG.Checked = True Then
                Else
                    If _frmChungGu.optSanjae.CheckState = CheckState.Checked Then
                        strSQL &= vbCrLf & " AND gi_yuhyung = '08' "
                    ElseIf _frmChungGu.optJabo.CheckState = CheckState.Checked Or _frmChungGu.optJaboLDRG.CheckState = CheckState.Checked Then
                        strSQL &= vbCrLf & " AND gi_yuhyung = '07' "
                    End If
                End If
            End If
            ' Rows with gi_yulaek "0" and gi_etc22 other than "1" are kept. They are ordered by
            ' chart, type, in-date and gubun.
            strSQL &= vbCrLf & " AND gi_etc22 <> '1' "
            strSQL &= vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC"
            dt = My_SELECT(myCon, strSQL, deR.dbGDbName)

            If dt.Rows.Count = 0 Then
                dt = Nothing
                Exit Sub
            End If

            ' myHeader goes to both FormSetting and SubmitList: "1" for Sanjae or SanHu, "2" for
            ' JaboLDRG, "0" otherwise.
            If _frmChungGu.optSanjae.CheckState = CheckState.Checked Or _frmChungGu.optSanHu.CheckState = CheckState.Checked Then
                myHeader = "1"
            ElseIf _frmChungGu.optJaboLDRG.CheckState = CheckState.Checked Then
                myHeader = "2"
            Else
                myHeader = "0"
            End If

            dt.Select()
            ' The dialog opens at the mouse pointer, runs modally and is disposed once it closes.
            With New frmEDILDRGSubmit
                .Location = New Point(MousePosition.X, MousePosition.Y)
                .deR = deR

                .FormSetting(deR.dbSaup, deR.dbYm, myHeader)
                .SubmitList(dt, deR.dbSaup, deR.dbYm, myHeader)
                .ShowDialog()
                .Dispose()
            End With
            dt = Nothing

        End If


    End Sub

    Private Sub cmdGh_Click(sender As Object, e As EventArgs) Handles cmdGh.Click
        ghFormShow(cmdGh.Tag)
    End Sub

    ''' <summary>
    ''' Opens frmPT for the given type and month, formatted as yyyy-MM from dtpMonth. Type "8" is
    ''' modal and blocks until closed; every other type opens modeless.
    ''' </summary>
    Private Sub ghFormShow(ghType As String)
        Dim frmPT As New frmPT
        If _frmChungGu.Jogun(deR) = False Then Exit Sub
        With frmPT
            .ghType = ghType
            .Month = Format(_frmChungGu.dtpMonth.Value, "yyyy-MM")
            .deR = deR
            .firstSetting()
            Select Case Trim(ghType)
                Case "8"
                    .ShowDialog()
                Case Else
                    .Show()
            End Select
        End With
    End Sub

    Private Sub cmdWDRGList_Click(sender As Object, e As EventArgs) Handles cmdWDRGList.Click
        wDrgList()
    End Sub

    ''' <summary>
    ''' Needs a non-empty dbChasu. The list is shown only when firstSetting returns True, and the
    ''' form is disposed in both cases.
    ''' </summary>
    Private Sub wDrgList()
        If _frmChungGu.Jogun(deR) = False Then Exit Sub
        If deR.dbChasu = "" Then Exit Sub
        Dim w_DrgList As New frmEDIWDRGList

        w_DrgList.Location = New Point(MousePosition.X, MousePosition.Y)
        w_DrgList.deR = deR
        If w_DrgList.firstSetting Then
            w_DrgList.ShowDialog()
        End If
        w_DrgList.Dispose()
        w_DrgList = Nothing

    End Sub

    Private Sub cmdCareIlsu_Click(sender As Object, e As EventArgs) Handles cmdCareIlsu.Click
        If _frmChungGu.Jogun(deR) = False Then Exit Sub
        With New frmEDICareIlsu
            .Location = New Point(MousePosition.X, MousePosition.Y)
            .deR = deR
            .firstSetting()
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Needs a non-empty dbChasu. The admission dialog is shown only when AdmissionList returns
    ''' True.
    ''' </summary>
    Private Sub btnAdmissionList_Click(sender As Object, e As EventArgs) Handles btnAdmissionList.Click
        If _frmChungGu.Jogun(deR) = False Then Exit Sub
        If deR.dbChasu = "" Then Exit Sub
        With New frmEDICareAdmission
            .deR = deR
            If .AdmissionList Then
                .ShowDialog()
            End If
        End With
    End Sub

    ''' <summary>
    ''' For weibgu "1", chasuListTermSeek runs first with "1" when dbYh is "H" and "0" otherwise.
    ''' The doctor dialog then opens only if firstSetting accepts the deR period values.
    ''' </summary>
    Private Sub docIlsuShow(ByVal diIndex As String)
        Dim frmDoctorIlsu As New frmDoctorIlsu
        If _frmChungGu.Jogun(deR) = False Then Exit Sub
        If Trim(deR.dbWeibgu) = "1" Then
            Call modChunggu.chasuListTermSeek(If(UCase(deR.dbYh) = "H", "1", "0"), deR.dbSaup, deR.dbYm, deR.dbWeibgu, deR.dbSde, deR.dbGubun, deR.dbChasu, deR.dbWeek, deR.dbSymd, deR.dbEymd)
        End If
        With frmDoctorIlsu
            .diIndex = diIndex
            If .firstSetting(deR.dbYm, deR.dbWeek, deR.dbWeibgu, deR.dbSymd, deR.dbEymd) Then
                .ShowDialog()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Disabled while the run is in progress so a second click cannot start another, then enabled
    ''' again afterwards.
    ''' </summary>
    Private Sub btnReady_Click(sender As Object, e As EventArgs) Handles btnReady.Click
        btnReady.Enabled = False
        EDIReadyStart(0)
        btnReady.Enabled = True
    End Sub

    ''' <summary>
    ''' Index 0 is a normal ready run and 1 is a previous ready run. subFormIng is set True just
    ''' before the run and set back to False on the run's exit paths after the first Jogun check.
    ''' </summary>
    Private Sub EDIReadyStart(Index As Integer)
        licenseAdd(deR.dbYm)
        If chkTest.Checked Then
            licenseAddTest()
        End If
        If _frmChungGu.Jogun(deR) = False Then Exit Sub

        ' The ASDate result is passed to EDIReadyJogun, which decides whether the run may
        ' continue.
        Dim checkAS As Boolean = ASDate()

        If _frmChungGu.EDIReadyJogun(deR, checkAS, True) = False Then
            _frmChungGu.subFormIng = False
            Exit Sub
        End If

        If Trim(deR.dbWeibgu) = "1" Then
            Call modChunggu.chasuListTermSeek(If(UCase(deR.dbYh) = "H", "1", "0"), deR.dbSaup, deR.dbYm, deR.dbWeibgu, deR.dbSde, deR.dbGubun, deR.dbChasu, deR.dbWeek, deR.dbSymd, deR.dbEymd)
        End If
        ' Stores the mode on deR, so EDIReady and EDIReady_Han receive it both there and as an
        ' argument.
        deR.dbPrevCheck = Index
        ' A previous run also needs siteIDSeek to succeed on deR.dbSiteID.
        If Index = 1 Then
            If siteIDSeek(deR.dbSiteID, deR.dbSiteID) = False Then
                _frmChungGu.subFormIng = False
                Exit Sub
            End If
        End If
        _frmChungGu.subFormIng = True

        ' chkYang selects EDIReady; otherwise EDIReady_Han runs with the same index.
        If _frmChungGu.chkYang.CheckState = CheckState.Checked Then
            Call EDIReady(Index)
        Else
            Call EDIReady_Han(Index)
        End If

        _frmChungGu.subFormIng = False

    End Sub

    ''' <summary>
    ''' Same guard as btnReady_Click, but starts a previous run with index 1.
    ''' </summary>
    Private Sub btnPrevReady_Click(sender As Object, e As EventArgs) Handles btnPrevReady.Click
        btnPrevReady.Enabled = False
        EDIReadyStart(1)
        btnPrevReady.Enabled = True
    End Sub

End Class
