' Sets which action buttons, panels and grid columns the claim form shows or enables. It reads the
' option boxes on the linked _frmChungGu form and setup flags held in WSREC and WKSREC. ButtonSet
' finds the first checked claim-type option and applies that type's mix of Enabled and Visible
' states, mostly split on whether optIb is checked. ReadyFormSetting fills the site ID, runs the
' _ib or _we setup and then calls ButtonSet last, so button states follow the chosen type.
' Double-clicking a row in sprChasu loads that round into _frmChungGu and reruns ReadyFormSetting;
' right-clicking offers lock or unlock.
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon
Imports cspModComRecord.RecordModule
Imports ComPublic.RecordModule
Imports cspCalculateStructure.cspCalculateClass
Imports cspCalculate
Imports cspModComSpread.SpreadModule
Imports cspControls.controlModule
Imports cspRefInterface.ReferalModule
Imports cspModCommon.CommonModule
Imports ComPublic
Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports cspChungGu.modChunggu

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

''' <summary>
''' Shared by ReadyFormSetting and any caller that changes the claim-type options, so the button
''' layout matches the current option on _frmChungGu.
''' </summary>
Public Sub ButtonSet()
    ' ButtonGonghySet runs first. The blocks below then only switch btnDocIlsu and btnWorkingIlsu
    ' on and never hide them, so either button stays as it was when its condition fails.
    Call ButtonGonghySet()
    If _frmChungGu.chkHan.Checked Then
        ' UCase makes the UseChuna test case-insensitive, so "y" also counts. Both UseChuna and
        ' HanbangYn must hold.
        If UCase(WSREC.UseChuna) = "Y" And WSREC.HanbangYn = True Then

            btnDocIlsu.Visible = True
        End If
        If WSREC.HanbangYn = True Then

            btnWorkingIlsu.Visible = True
        End If
    End If

    ' Stays empty when no listed option is checked. Then no Case below matches and every button
    ' keeps its previous state. When several options are checked, the first one in this chain
    ' wins, for example optAll over optBohum.
    Dim tSpname As String = ""
    If _frmChungGu.optAll.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optAll.Name
    ElseIf _frmChungGu.optBohum.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optBohum.Name
    ElseIf _frmChungGu.optBoho.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optBoho.Name
    ElseIf _frmChungGu.optLDRG.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optLDRG.Name
    ElseIf _frmChungGu.optLDRG4.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optLDRG4.Name
    ElseIf _frmChungGu.optLDRG5.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optLDRG5.Name
    ElseIf _frmChungGu.optTusuk.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optTusuk.Name
    ElseIf _frmChungGu.optNosuk.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optNosuk.Name
    ElseIf _frmChungGu.optNpboho.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optNpboho.Name
    ElseIf _frmChungGu.optNpNoon.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optNpNoon.Name
    ElseIf _frmChungGu.optWDRG.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optWDRG.Name
    ElseIf _frmChungGu.optWDRG4.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optWDRG4.Name
    ElseIf _frmChungGu.optWDRG5.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optWDRG5.Name
    ElseIf _frmChungGu.optSanjae.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optSanjae.Name
    ElseIf _frmChungGu.optSanHu.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optSanHu.Name
    ElseIf _frmChungGu.opt100.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.opt100.Name
    ElseIf _frmChungGu.optIlban.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optIlban.Name
    ElseIf _frmChungGu.optDrg.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optDrg.Name
    ElseIf _frmChungGu.optDrgBohoon.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optDrgBohoon.Name
    ElseIf _frmChungGu.optBohoon.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optBohoon.Name
    ElseIf _frmChungGu.optJabo.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optJabo.Name
    ElseIf _frmChungGu.optJaboLDRG.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optJaboLDRG.Name
    ElseIf _frmChungGu.optHomeHospice.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optHomeHospice.Name
    ElseIf _frmChungGu.optHomeHospice4.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optHomeHospice4.Name
    ElseIf _frmChungGu.optHomeHospice5.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optHomeHospice5.Name
    ElseIf _frmChungGu.optBohoonLDRG.CheckState = CheckState.Checked Then
        tSpname = _frmChungGu.optBohoonLDRG.Name
    End If

    ' Control names are upper-cased before matching, so "optLDRG4" becomes "OPTLDRG4". optTusuk,
    ' opt100, optIlban and the three optHomeHospice options have no Case, so they leave the
    ' buttons unchanged.
    Select Case tSpname.ToUpper
        Case "OPTBOHO", "OPTBOHUM", "OPTALL"
            ' Recurring rule: with optIb checked, only btnDivide is usable and btnReady and
            ' btnPrevReady are disabled. Unchecked gives the reverse, so btnDivide is never
            ' enabled together with btnReady here.
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnDivide.Enabled = True
                btnReady.Enabled = False
                btnPrevReady.Enabled = False
            Else
                btnDivide.Enabled = False
                btnReady.Enabled = True
                btnPrevReady.Enabled = True
            End If
            ' The admission list appears only for OPTBOHO and OPTALL with optIb checked; OPTBOHUM
            ' always hides it. AndAlso skips the name test when optIb is unchecked.
            If _frmChungGu.optIb.CheckState = CheckState.Checked AndAlso
                (tSpname.ToUpper = "OPTBOHO" Or tSpname.ToUpper = "OPTALL") Then
                btnAdmissionList.Visible = True
                _frmChungGu.chkNotAdmission.Visible = True
            Else
                btnAdmissionList.Visible = False
                _frmChungGu.chkNotAdmission.Visible = False
            End If
            cmdLDRGSubmit.Visible = False
            _frmChungGu.pnlJabokiho.Visible = False
            cmdCareIlsu.Visible = False
            cmdWDRGList.Visible = False

        Case "OPTWDRG", "OPTWDRG4", "OPTWDRG5"
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnDivide.Enabled = True
                btnReady.Enabled = False
                btnPrevReady.Enabled = False
            Else
                btnDivide.Enabled = False
                btnReady.Enabled = True
                btnPrevReady.Enabled = True
            End If
            ' Of the three WDRG options, OPTWDRG4 never shows the admission list.
            If _frmChungGu.optIb.CheckState = CheckState.Checked AndAlso
                (tSpname.ToUpper = "OPTWDRG5" Or tSpname.ToUpper = "OPTWDRG") Then
                btnAdmissionList.Visible = True
                _frmChungGu.chkNotAdmission.Visible = True
            Else
                btnAdmissionList.Visible = False
                _frmChungGu.chkNotAdmission.Visible = False
            End If
            cmdLDRGSubmit.Visible = False
            _frmChungGu.pnlJabokiho.Visible = False
            cmdCareIlsu.Visible = False
            ' Both setups must be "Y" (case-insensitive). Nothing in this branch hides cmdWDRGList
            ' otherwise, so it keeps its earlier visibility.
            If UCase(WSREC.Setup104) = "Y" And UCase(WSREC.Setup238) = "Y" Then
                cmdWDRGList.Visible = True
            End If

        Case "OPTJABO", "OPTJABOLDRG"
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnDivide.Enabled = True
                btnReady.Enabled = False
                btnPrevReady.Enabled = False
            Else
                btnDivide.Enabled = False
                btnReady.Enabled = True
                btnPrevReady.Enabled = True
            End If
            btnAdmissionList.Visible = False
            _frmChungGu.chkNotAdmission.Visible = False
            ' Only the LDRG variant of this type gets the submit button. pnlJabokiho is shown in
            ' this branch alone.
            If tSpname.ToUpper = "OPTJABOLDRG" Then
                cmdLDRGSubmit.Visible = True
            Else
                cmdLDRGSubmit.Visible = False
            End If
            _frmChungGu.pnlJabokiho.Visible = True
            cmdCareIlsu.Visible = False
            cmdWDRGList.Visible = False

        Case "OPTSANJAE", "OPTSANHU"
            ' Runs each time this branch is reached, using myCon and WSREC.DBDir. This branch
            ' never sets btnDivide or btnReady, so both keep whatever state they had before.
            Call TableCreate(myCon, "", WSREC.DBDir, "careilsu")
            btnAdmissionList.Visible = False
            _frmChungGu.chkNotAdmission.Visible = False
            ' Uses And, not AndAlso, so the WKSREC lookup by deR.dbSaup runs even when optIb is
            ' unchecked.
            If _frmChungGu.optIb.CheckState = CheckState.Checked And
                    UCase(WKSREC(deR.dbSaup).kSetup4) = "Y" Then
                cmdLDRGSubmit.Visible = True
            Else
                cmdLDRGSubmit.Visible = False
            End If
            ' Disabled for both options whatever optIb says, unlike most other branches.
            btnPrevReady.Enabled = False
            _frmChungGu.pnlJabokiho.Visible = False
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                cmdCareIlsu.Visible = True
            Else
                cmdCareIlsu.Visible = False
            End If
            cmdWDRGList.Visible = False

        ' btnDivide stays disabled even with optIb checked, but the admission list still follows
        ' optIb.
        Case "OPTNPNOON"
            btnDivide.Enabled = False
            btnReady.Enabled = True
            btnPrevReady.Enabled = True
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnAdmissionList.Visible = True
                _frmChungGu.chkNotAdmission.Visible = True
            Else
                btnAdmissionList.Visible = False
                _frmChungGu.chkNotAdmission.Visible = False
            End If
            cmdLDRGSubmit.Visible = False
            _frmChungGu.pnlJabokiho.Visible = False
            cmdCareIlsu.Visible = False
            cmdWDRGList.Visible = False

        ' Same split as the OPTBOHO branch, except the admission list depends on optIb alone.
        Case "OPTNPBOHO"
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnDivide.Enabled = True
                btnReady.Enabled = False
                btnPrevReady.Enabled = False
            Else
                btnDivide.Enabled = False
                btnReady.Enabled = True
                btnPrevReady.Enabled = True
            End If
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnAdmissionList.Visible = True
                _frmChungGu.chkNotAdmission.Visible = True
            Else
                btnAdmissionList.Visible = False
                _frmChungGu.chkNotAdmission.Visible = False
            End If
            cmdLDRGSubmit.Visible = False
            _frmChungGu.pnlJabokiho.Visible = False
            cmdCareIlsu.Visible = False
            cmdWDRGList.Visible = False

        Case "OPTNOSUK"
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnDivide.Enabled = True
                btnReady.Enabled = False
                btnPrevReady.Enabled = False
            Else
                btnDivide.Enabled = False
                btnReady.Enabled = True
                btnPrevReady.Enabled = True
            End If
            btnAdmissionList.Visible = False
            _frmChungGu.chkNotAdmission.Visible = False
            cmdLDRGSubmit.Visible = False
            _frmChungGu.pnlJabokiho.Visible = False
            cmdCareIlsu.Visible = False
            cmdWDRGList.Visible = False

        Case "OPTLDRG4", "OPTLDRG5", "OPTLDRG", "OPTBOHOONLDRG"
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnDivide.Enabled = True
                btnReady.Enabled = False
                btnPrevReady.Enabled = False
            Else
                btnDivide.Enabled = False
                btnReady.Enabled = True
                btnPrevReady.Enabled = True
            End If
            ' Only OPTLDRG and OPTLDRG5 can show the admission list. OPTLDRG4 and OPTBOHOONLDRG
            ' never do, yet all four always show cmdLDRGSubmit.
            If _frmChungGu.optIb.CheckState = CheckState.Checked AndAlso
                (tSpname.ToUpper = "OPTLDRG5" Or tSpname.ToUpper = "OPTLDRG") Then
                btnAdmissionList.Visible = True
                _frmChungGu.chkNotAdmission.Visible = True
            Else
                btnAdmissionList.Visible = False
                _frmChungGu.chkNotAdmission.Visible = False
            End If
            cmdLDRGSubmit.Visible = True
            _frmChungGu.pnlJabokiho.Visible = False
            cmdCareIlsu.Visible = False
            cmdWDRGList.Visible = False

        ' A fixed layout that ignores optIb: btnReady and btnPrevReady are usable, btnDivide is
        ' not, and every extra control is hidden.
        Case "OPTDRG", "OPTDRGBOHOON"
            btnDivide.Enabled = False
            btnReady.Enabled = True
            btnPrevReady.Enabled = True
            btnAdmissionList.Visible = False
            _frmChungGu.chkNotAdmission.Visible = False
            cmdLDRGSubmit.Visible = False
            _frmChungGu.pnlJabokiho.Visible = False
            cmdCareIlsu.Visible = False
            cmdWDRGList.Visible = False

        ' Follows the optIb split but never shows the admission list or any extra control.
        Case "OPTBOHOON"
            If _frmChungGu.optIb.CheckState = CheckState.Checked Then
                btnDivide.Enabled = True
                btnReady.Enabled = False
                btnPrevReady.Enabled = False
            Else
                btnDivide.Enabled = False
                btnReady.Enabled = True
                btnPrevReady.Enabled = True
            End If
            btnAdmissionList.Visible = False
            _frmChungGu.chkNotAdmission.Visible = False
            cmdLDRGSubmit.Visible = False
            _frmChungGu.pnlJabokiho.Visible = False
            cmdCareIlsu.Visible = False
            cmdWDRGList.Visible = False

    End Select
End Sub

''' <summary>
''' Gubun 2 shows column 0 of sprChasu and any other value hides it. Column 0 is the lock flag read
''' by the right-click handler.
''' </summary>
Private Sub sprChasuSetting(Gubun As Integer)

    If Gubun = 2 Then
        sprChasu.Sheets(0).Columns(0).Visible = True

    Else
        sprChasu.Sheets(0).Columns(0).Visible = False
    End If


End Sub
''' <summary>
''' Acts only on a right-click by a user whose cUsrR.Part is "9". Other clicks and users get no
''' menu.
''' </summary>
Private Sub sprChasu_CellClick(sender As Object, e As CellClickEventArgs) Handles sprChasu.CellClick
    If e.Button = System.Windows.Forms.MouseButtons.Right AndAlso cUsrR.Part = "9" Then
        Dim SC As SheetView = sprChasu.Sheets(0)
        ' The active row's column 0 is converted to Boolean, so an empty or False cell counts as
        ' unlocked.
        Dim LockYn As Boolean = SC.Cells(SC.ActiveRowIndex, 0).Value
        SC = Nothing
        ' Exactly one of lock and lock-cancel is shown, chosen by the row's current flag. A locked
        ' row offers only cancel.
        If LockYn = True Then
            btnChungLock.Visible = False
            btnChungLockCancel.Visible = True
        Else
            btnChungLock.Visible = True
            btnChungLockCancel.Visible = False
        End If
        ' Attaches btnLock as the grid's context menu, carrying the lock and cancel items just
        ' set.
        Me.MenuBar.SetContextMenuEx(sprChasu, btnLock)
    End If

End Sub
Private Sub sprChasu_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) _
    Handles sprChasu.CellDoubleClick
    ' Clears the contents of every cell in sprMyungdan before a new round loads, so old names
    ' don't mix with the new ones. Rows are not removed, only cleared.
    Dim SC As SheetView = Me.sprMyungdan.Sheets(0)
    If SC.RowCount > 0 Then
        SC.ClearRange(0, 0, SC.RowCount, SC.ColumnCount, True)
    End If
    SC = Nothing
    ' Column 1 of the clicked row goes into txtChasu. This runs before ChungNoRead, Jogun and the
    ' grid handler.
    _frmChungGu.txtChasu.Text = sprChasu.Sheets(0).Cells(e.Row, 1).Value
    ' Val then Format pads to four digits, so "27" becomes "0027". A non-numeric result becomes
    ' "0000".
    _frmChungGu.txtChungguNo.Text = Format(Val(_frmChungGu.ChungNoRead()), "0000")
    Call _frmChungGu.Jogun(deR)

    Call _frmChungGu.sprChasuCellDoubleClick(deR, sprChasu.Sheets(0), e)

    ' optWe checked selects setup 2 (_we); anything else selects 1 (_ib).
    If _frmChungGu.optWe.CheckState = CheckState.Checked Then
        Call ReadyFormSetting(2)
    Else
        Call ReadyFormSetting(1)
    End If

    If sprChasu.Sheets(0).Cells(e.Row, 15).Value = 1 Then
    End If

End Sub

    ''' <summary>
    ''' Fills the site ID, runs the layout for Weibgu and finally calls ButtonSet, so button states
    ''' are applied after the _ib or _we setup.
    ''' </summary>
    Public Sub ReadyFormSetting(Weibgu As Integer)
        Dim tSaup As String = _frmChungGu.cmbSaup.SelectedValue
        ' For dbGubun "S" or "F" (any case), the ID comes from kSetup5 keyed by the combo's
        ' selected value. Otherwise it comes from EdiAcceptID keyed by deR.dbSaup. Strings.Left
        ' keeps at most 8 characters, so a 10-character value is cut to its first 8 and a shorter
        ' one is kept whole.
        If deR.dbGubun.ToUpper = "S" Or deR.dbGubun.ToUpper = "F" Then
            _frmChungGu.txtSiteID.Text = Strings.Left(WKSREC(tSaup).kSetup5, 8)
        Else
            _frmChungGu.txtSiteID.Text = Strings.Left(WKSREC(deR.dbSaup).EdiAcceptID, 8)
        End If
        ' Only 1 selects the _ib setup; 2, 0 or any other value runs the _we setup.
        If Weibgu = 1 Then
            Call ReadyFormSetting_ib()
        Else
            Call ReadyFormSetting_we()

        End If
        ' A button per claim type (industrial accident also makes careilsu)
        Call ButtonSet()

    End Sub
End Class
