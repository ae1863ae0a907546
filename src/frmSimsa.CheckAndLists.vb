Imports cspModCommon.modCommon
Imports braneTec.modChunggu

Partial Public Class frmSimsa

    ''' <summary>
    ''' Choosing a treatment tab (sTabNaeyok) reloads that tab's result screen (put on the panel the first time) for the current patient and period.
    ''' Period: outpatient first and last visit, inpatient claim start and end (as in the diagnosis editor). Tab 5, progress notes, has nothing to read.
    ''' </summary>
    Private Sub sTabNaeyok_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles sTabNaeyok.SelectedTabChanged
        If Trim(gData.Chart) = "" Then Exit Sub
        Dim sChart As String = gData.Chart
        Dim sSymd As String = If(deR.dbWeibgu = "2", gData.Firstymd, gData.Chungymd)
        Dim sEymd As String = If(deR.dbWeibgu = "2", gData.Lastymd, gData.Teymd)

        Select Case sTabNaeyok.SelectedTabIndex
            Case 1
                If Not sPnl2.Controls.Contains(frmLabResultListCopy) Then labResultShow()
                frmLabResultListCopy.labResultList(sChart, sSymd, sEymd)
            Case 2
                If Not sPnl3.Controls.Contains(frmXrayResultListCopy) Then xrayResultShow()
                frmXrayResultListCopy.xrayResultList(sChart, sSymd, sEymd)
            Case 3
                If Not sPnl4.Controls.Contains(frmPandokResultListCopy) Then pandokResultShow()
                frmPandokResultListCopy.readingResultList(sChart, sSymd, sEymd)
            Case 4
                If Not sPnl5.Controls.Contains(frmPtResultListCopy) Then ptResultShow()
                frmPtResultListCopy.ptResultList(sChart, sSymd, sEymd)
            Case 6
                If Not sPnl6.Controls.Contains(frmWardNsCopy) Then wardNsShow()
                frmWardNsCopy.nsList(sChart, sSymd, sEymd)
            Case 7
                If Not sPnl7.Controls.Contains(frmWardVitalCopy) Then wardVitalShow()
                frmWardVitalCopy.vitalList(sChart, sSymd, sEymd)
            Case 8
                If Not sPnl8.Controls.Contains(frmWardNtpCopy) Then wardNtpShow()
                frmWardNtpCopy.ntpList(sChart, sSymd, sEymd)
            Case 9
                If Not sPnl9.Controls.Contains(frmWardNtprCopy) Then wardNtprShow()
                frmWardNtprCopy.ntprList(sChart, sSymd, sEymd)
            Case 10
                If Not sPnl10.Controls.Contains(frmWardActingCopy) Then wardActingShow()
                frmWardActingCopy.actingList(sChart, sSymd, sEymd, deR.dbSaup)
            Case 11
                If Not sPnl11.Controls.Contains(frmFoodHistoryCopy) Then foodHistoryShow()
                frmFoodHistoryCopy.foodList(sChart, sSymd, sEymd)
        End Select
    End Sub

    ''' <summary>
    ''' Medical-aid eligibility: looks up the current patient's eligibility on the first treatment day and shows it beside the statement's type, class and insurer code.
    ''' </summary>
    Private Sub btnCareSupply_Click(sender As Object, e As EventArgs) Handles btnCareSupply.Click
        If Trim(gData.Chart) = "" Then Exit Sub
        Dim Ymd As String = If(deR.dbWeibgu = "2", gData.Firstymd, gData.Chungymd)
        Dim Jumin As String = If(Trim(gData.Jumin) <> "", gData.Jumin, Trim(lblJumin.Text))

        If Not _frmChungGu.careRequest(clsCareObject, deR.dbSaup, Jumin, gData.Suname, Ymd, "", "", "") Then
            Msg("자격조회에 실패하였습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Dim cr As careRecord = _frmChungGu.careRead(deR.dbSaup, gData.Chart, "", Ymd, Jumin, gData.Suname)

        Msg(gData.Suname & " (" & Dtrim(Ymd) & ") 자격조회 결과" & vbCrLf & vbCrLf &
            "유형 : " & cr.Yuhyung & If(Trim(cr.Yuhyung) <> Trim(gData.Yuhyung), "  (명세서 " & gData.Yuhyung & ")", "") & vbCrLf &
            "종별 : " & CodeMyungSeek("종별", cr.Jongbl, False, "", False) & vbCrLf &
            "사업기호 : " & cr.Saupkiho & If(Trim(cr.Saupkiho) <> Trim(gData.saupKiho), "  (명세서 " & gData.saupKiho & ")", "") & vbCrLf &
            "취득일자 : " & Dtrim(cr.Chymd) & vbCrLf &
            "적용기간 : " & Dtrim(cr.Symd) & " ~ " & Dtrim(cr.Eymd), MessageBoxButtons.OK, 1, "")
    End Sub

#Region "사전점검"
    ''' <summary>Claim number: year-month + "0001" for medical aid, "0000" otherwise (as in the check result tables).</summary>
    Private ReadOnly Property preCheckChungguNO As String
        Get
            Return deR.dbYm & If(Trim(gData.Yuhyung) = "05" Or deR.dbYuhyung = "05", "0001", "0000")
        End Get
    End Property

    ''' <summary>
    ''' Starts the pre-check program (setting [PreCheck] Program) with the claim number, the statement number and this window's handle.
    ''' When done, the program sends WM_COPYDATA ("A claim number") and beforeCheckBatchUpdate reads the results again.
    ''' </summary>
    Private Sub preCheckRun(ByVal args As String)
        Dim prog As String = Trim(IniValue("PreCheck", "Program"))
        If prog = "" OrElse Not IO.File.Exists(prog) Then
            Msg("사전점검 프로그램이 설정되어 있지 않습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Process.Start(New ProcessStartInfo(prog, args & " " & Me.Handle.ToInt64()) With {.WorkingDirectory = IO.Path.GetDirectoryName(prog)})
    End Sub

    ' Pre-check (current patient)
    Private Sub beforeCheck()
        If Trim(gData.Chart) = "" Then Exit Sub
        If Trim(gData.checkIlyun) = "" Then
            Msg("연계 일련번호가 없습니다. 청구검색을 다시 해 주세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        preCheckRun("P " & preCheckChungguNO & " " & gData.checkIlyun)
    End Sub

    ' Batch pre-check (every statement of this claim number)
    Private Sub beforeCheckBatch()
        If Msg(Format(Val(deR.dbYm), "0000년 00월") & " 청구자료 전체를 사전점검 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
        preCheckRun("A " & preCheckChungguNO)
    End Sub

    ''' <summary>The check program finished a claim number: reads the current patient's results again.</summary>
    Private Sub beforeCheckBatchUpdate(ByVal ChungguNO As String)
        If Trim(gData.Chart) = "" Or Trim(ChungguNO) <> preCheckChungguNO Then Exit Sub
        preCheckResultList(ChungguNO, gData.checkIlyun, gData.Firstymd)
    End Sub

    ''' <summary>Over-limit list: the patients of this batch whose co-payment passed the ceiling (with an over-ceiling amount).</summary>
    Private Sub LimitListLoad()
        Dim Sql As String = " SELECT gi_ilyun AS 일련번호, gi_chart AS 차트번호, gi_suname AS 수진자, gi_yuhyung AS 유형, " &
                            " gi_chong AS 총진료비, gi_bon AS 본인부담금, gi_schong AS 상한초과금 FROM gi" & deR.dbGFile &
                            " WHERE gi_saup = @Saup AND gi_weibgu = @Weibgu AND gi_week = @Week AND gi_schong > 0 ORDER BY gi_ilyun, gi_chart "
        cspPreCheck.modPreCheck.DetailShow("한도초과 목록", My_SELECT(myCon, Sql, deR.dbGDbName, New With {.Saup = deR.dbSaup, .Weibgu = deR.dbWeibgu, .Week = deR.dbWeek}))
    End Sub

    ''' <summary>Long-term care DRG list: opens the evaluation submission list (frmEDILDRGSubmit) with this batch's statements.</summary>
    Private Sub ltcDrgListLoad()
        TableExist(myCon, "", WSREC.DBDir, "ltcdrglist", True)
        Dim Sql As String = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile &
                            " WHERE gi_week = @Week AND gi_saup = @Saup AND gi_weibgu = @Weibgu AND gi_yulaek = '0' AND gi_etc22 <> '1' " &
                            " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC"
        Dim dt As DataTable = My_SELECT(myCon, Sql, deR.dbGDbName, New With {.Week = deR.dbWeek, .Saup = deR.dbSaup, .Weibgu = deR.dbWeibgu})
        If dt.Rows.Count = 0 Then Exit Sub
        ' Header kind: industrial accident "1", car insurance "2", others "0" (as on the EDI preparation screen)
        Dim myHeader As String = If(deR.dbYuhyung = "08", "1", If(deR.dbYuhyung = "07", "2", "0"))
        With New frmEDILDRGSubmit
            .deR = deR
            .FormSetting(deR.dbSaup, deR.dbYm, myHeader)
            .SubmitList(dt, deR.dbSaup, deR.dbYm, myHeader)
            .ShowDialog()
        End With
    End Sub
#End Region

    ''' <summary>Data the pre-check program sends with WM_COPYDATA (lParam).</summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)>
    Private Structure COPYDATASTRUCTURE
        Public dwData As IntPtr
        Public cbData As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> Public lpData As String
    End Structure

    Private lockedControl As Control

    ''' <summary>
    ''' Drawing lock (as Win32 LockWindowUpdate): a window handle suspends that window's layout, IntPtr.Zero releases it and repaints.
    ''' </summary>
    Private Function LockWindowUpdate(ByVal hWnd As IntPtr) As Boolean
        If hWnd = IntPtr.Zero Then
            If lockedControl IsNot Nothing Then
                lockedControl.ResumeLayout()
                lockedControl.Refresh()
                lockedControl = Nothing
            End If
        Else
            lockedControl = Control.FromHandle(hWnd)
            If lockedControl IsNot Nothing Then lockedControl.SuspendLayout()
        End If
        Return True
    End Function

End Class
