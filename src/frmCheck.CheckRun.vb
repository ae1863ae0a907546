Option Strict Off
Option Explicit On

Imports cspModCommon
Imports cspModCommon.modCommon

Partial Public Class frmCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>Conditions of one check-history row: the current claim conditions (deR) and the options chosen on the claims screen.</summary>
    Private Sub checkHistoryRecordSetting(ByRef chisR As checkHistoryRecord)
        chisR.Initialize()
        With deR
            chisR.Week = .dbWeek : chisR.Ym = .dbYm : chisR.Sde = .dbSde : chisR.Weibgu = .dbWeibgu : chisR.Gubun = .dbGubun
            chisR.Chasu = .dbChasu : chisR.Chunggu = CStr(.dbChunggu) : chisR.Saup = .dbSaup
            ' When the start and end types match after trimming, the untrimmed start type is
            ' stored. Otherwise both are joined as a range, for example "1" and "3" give "1-3".
            chisR.Yuhyung = If(Trim(.dbSYuhyung) = Trim(.dbEYuhyung), .dbSYuhyung, .dbSYuhyung & "-" & .dbEYuhyung)
            chisR.Symd = .dbSymd : chisR.Eymd = .dbEymd : chisR.sChart = .dbStartChart : chisR.eChart = .dbEndChart
        End With
        With _frmChungGu
            ' Each claims-screen checkbox is stored as the string "1" or "0".
            chisR.juminChk = If(.chkNotJumin.Checked, "1", "0")
            chisR.simChk = If(.chkNotEnd.Checked, "1", "0")
            chisR.delChk = If(.chkDelete.Checked, "1", "0")
            chisR.skChk = If(.chkNotSk.Checked, "1", "0")
        End With
        ' Ymd is the date the history row is built, as 8 digits (year, month, day). It is not a
        ' claim date.
        chisR.Ymd = Format(Now, "yyyyMMdd")
    End Sub

    ''' <summary>Number of the check-history row just inserted.</summary>
    Private Function gumAutoSeek(ByVal historyTable As String) As Double
        ' Returns the largest gum_auto in the table, which is the new row only when read right
        ' after the insert. An empty table gives 0.
        Return myVal(My_SELECT(myCon, " SELECT IFNULL(MAX(gum_auto), 0) AS gum_auto FROM " & historyTable & " ", WSREC.DBDir).Rows(0)("gum_auto"))
    End Function

    ''' <summary>Puts the checked claim on the batch list (one row for each type that got statements).</summary>
    Private Sub chasuListInsert(ByRef odeR As modChunggu.DBEntri)
        ' Reads the distinct types among this week, site and weibgu's statements in the per-file
        ' gi table of the claim's database. No statements means no batch rows.
        Dim dt As DataTable = My_SELECT(myCon, " SELECT DISTINCT gi_yuhyung FROM gi" & odeR.dbGFile &
                                               " WHERE gi_week = @dbWeek AND gi_saup = @dbSaup AND gi_weibgu = @dbWeibgu ",
                                        odeR.dbGDbName, New With {odeR.dbWeek, odeR.dbSaup, odeR.dbWeibgu})
        For Each dR As DataRow In dt.Rows
            ' & "" turns a NULL type into an empty string.
            chasuListTableInsert(odeR.dbYh, odeR.dbSaup, odeR.dbYm, odeR.dbWeibgu, odeR.dbSde, odeR.dbGubun, odeR.dbChasu, dR("gi_yuhyung") & "",
                                 odeR.dbWeek, CStr(odeR.dbChunggu), odeR.dbSymd, odeR.dbEymd, "", "", False, False)
        Next
    End Sub

    ''' <summary>
    ''' Checks the job: a supplementary claim needs its old batch, and a batch already registered under another claim kind is not checked.
    ''' </summary>
    Private Function clChungGuCheck(ByVal odeR As modChunggu.DBEntri, ByVal Chunggu As String) As Boolean
        ' This is a string comparison. "" and "0" fail it, while "1", "2" and "10" pass because
        ' "10" sorts after "1".
        If Trim(odeR.dbChasu) < "1" Then
            Msg("청구차수를 확인하세요.!!", MessageBoxButtons.OK, 1, "") : Return False
        End If
        ' A Chunggu of "1" requires dbOldChasu.
        If Trim(Chunggu) = "1" And Trim(odeR.dbOldChasu) = "" Then
            Msg("보완청구의 구차수를 확인하세요.!!", MessageBoxButtons.OK, 1, "") : Return False
        End If
        ' Looks for the same batch (kind, site, month, sde, gubun, round, week) registered under
        ' another Chunggu and not marked cl_dc = '1'.
        Dim dt As DataTable = My_SELECT(myCon, " SELECT cl_chunggu FROM chasulist WHERE cl_yh = @Yh AND cl_saup = @dbSaup AND cl_ym = @dbYm " &
                                               " AND cl_weibgu = @dbWeibgu AND cl_sde = @dbSde AND cl_gubun = @dbGubun AND cl_chasu = @dbChasu " &
                                               " AND cl_week = @dbWeek AND cl_chunggu <> @Chunggu AND cl_dc <> '1' ", WSREC.DBDir,
                                        New With {.Yh = If(UCase(odeR.dbYh) = "H", "1", "0"), odeR.dbSaup, odeR.dbYm, odeR.dbWeibgu, odeR.dbSde,
                                                  odeR.dbGubun, odeR.dbChasu, odeR.dbWeek, Chunggu})
        If dt.Rows.Count > 0 Then
            Msg(odeR.dbChasu & "차는 이미 다른 청구구분으로 등록된 차수입니다.!!", MessageBoxButtons.OK, 1, "") : Return False
        End If
        Return True
    End Function

    ''' <summary>True when this claim (deR) has already been prepared (EDI claim written, chasu).</summary>
    Private Function ChasuCheck() As Boolean
        ' A missing chasu table means nothing has been prepared yet.
        If Not TableExist(myCon, "", WSREC.DBDir, "chasu", False) Then Return False
        Return My_SELECT(myCon, " SELECT chasu_chasu FROM chasu WHERE chasu_ym = @dbYm AND chasu_sde = @dbSde AND chasu_gubun = @dbGubun " &
                                " AND chasu_chasu = @dbChasu AND chasu_week = @dbWeek AND chasu_saup = @dbSaup AND chasu_weibgu = @dbWeibgu ",
                         WSREC.DBDir, New With {deR.dbYm, deR.dbSde, deR.dbGubun, deR.dbChasu, deR.dbWeek, deR.dbSaup, deR.dbWeibgu}).Rows.Count > 0
    End Function

    ''' <summary>True when the doctors' working days of this month (docilsu, for the graded index) are registered.</summary>
    Private Function docIlsuSeek() As Boolean
        TableExist(myCon, "", WSREC.DBDir, "docilsu", True)
        ' One matching row is enough. Only di_index '0' rows with weibgu '' or '2' count, which is
        ' the same filter chajisuStart sums.
        Return My_SELECT(myCon, " SELECT di_jinchal FROM docilsu WHERE di_index = '0' AND di_saup = @dbSaup AND di_ym = @dbYm " &
                                " AND di_week = @dbWeek AND di_weibgu IN ( '', '2' ) ", WSREC.DBDir,
                         New With {deR.dbSaup, deR.dbYm, deR.dbWeek}).Rows.Count > 0
    End Function

    ''' <summary>Screen for the doctors' working days.</summary>
    Private Sub docIlsuAddShow()
        ' The form is disposed explicitly, because a form shown with ShowDialog is not disposed
        ' when it closes.
        Dim frmA As New frmDocIlsu
        frmA.Hanbang = (UCase(deR.dbYh) = "H")
        frmA.firstSetting(deR.dbYm, deR.dbWeek)
        frmA.ShowDialog()
        frmA.Dispose()
    End Sub

    ''' <summary>
    ''' Oriental outpatient graded index: from the month's average visits per doctor per day (statement visit days / doctors' working days)
    ''' (up to 75: 100%, up to 100: 90%, up to 150: 75%, above: 50%) sets the index, and the claim cut is written to gi_chachungkum and gt.
    ''' </summary>
    Private Sub chajisuStart()
        Dim cjR As New modCheck.chajisuRecord
        cjR.Initialize()
        ' The anonymous properties take the names dbSaup, dbYm and dbWeek, which is what lets
        ' @dbSaup and the other parameters bind. Both queries below share this object.
        Dim prm = New With {deR.dbSaup, deR.dbYm, deR.dbWeek}
        Dim di As DataTable = My_SELECT(myCon, " SELECT COUNT(*) AS cnt, IFNULL(SUM(di_jinilsu), 0) AS ilsu, IFNULL(SUM(di_movesu), 0) AS movesu FROM docilsu " &
                                               " WHERE di_index = '0' AND di_saup = @dbSaup AND di_ym = @dbYm AND di_week = @dbWeek AND di_weibgu IN ( '', '2' ) ",
                                        WSREC.DBDir, prm)
        cjR.doctorCnt = CInt(myVal(di.Rows(0)("cnt")))
        cjR.workingIlsu = CInt(myVal(di.Rows(0)("ilsu")))
        cjR.moveIlsu = CInt(myVal(di.Rows(0)("movesu")))
        ' With no working days the index is left alone and gi/gt are not touched. This also keeps
        ' the division below from dividing by zero.
        If cjR.workingIlsu < 1 Then Exit Sub

        Dim gi As DataTable = My_SELECT(myCon, " SELECT IFNULL(SUM(gi_ilsu), 0) AS haesu, IFNULL(SUM(gi_chung), 0) AS chung FROM gi" & deR.dbGFile &
                                               " WHERE gi_saup = @dbSaup AND gi_week = @dbWeek AND gi_weibgu = '2' ",
                                        deR.dbGDbName, prm)
        cjR.jinHaesu = CInt(myVal(gi.Rows(0)("haesu")))
        cjR.jinKumak = myVal(gi.Rows(0)("chung"))
        ' dbYm is read as a year (first 4 characters) and a month (characters 5–6), so a leap-year
        ' February yields 29.
        cjR.monthIlsu = Date.DaysInMonth(CInt(Strings.Left(deR.dbYm, 4)), CInt(Mid(deR.dbYm, 5, 2)))
        cjR.monthTotWorkingilsu = cjR.workingIlsu
        ' Example: 3000 visit days over 40 working days gives 75, which falls in the first band
        ' because the bounds are inclusive, so the index is 1. A total of 4100 gives 102.5, so the
        ' index is 0.75.
        cjR.dayAverJinhaesu = RoundD(cjR.jinHaesu / cjR.workingIlsu, 2, False)
        Select Case cjR.dayAverJinhaesu
            Case Is <= 75 : cjR.chaJisu = 1
            Case Is <= 100 : cjR.chaJisu = 0.9
            Case Is <= 150 : cjR.chaJisu = 0.75
            Case Else : cjR.chaJisu = 0.5
        End Select
        ' This is the total cut for the gt row. For example, a claim of 1,000,000 at index 0.75
        ' gives 250,000 before rounding.
        cjR.Chachung = RoundD(cjR.jinKumak * (1 - cjR.chaJisu), 1, True, "-")

        ' Each statement's cut is floored to tens. For example, a gi_chung of 12345 at index 0.9
        ' gives 1234.5, which becomes 1230. The sum of these per-row cuts can differ from
        ' Chachung. An index of 1 writes 0.
        My_EXECUTE(myCon, " UPDATE gi" & deR.dbGFile & " SET gi_chachungkum = FLOOR(gi_chung * (1 - @chaJisu) / 10) * 10 " &
                          " WHERE gi_saup = @dbSaup AND gi_week = @dbWeek AND gi_weibgu = '2' ", deR.dbGDbName,
                   New With {cjR.chaJisu, deR.dbSaup, deR.dbWeek})
        ' The index is stored as a whole percent, so 0.75 becomes 75. The WHERE clause has no week
        ' filter, so every weibgu '2' gt row of this site in the file is updated.
        My_EXECUTE(myCon, " UPDATE gt" & deR.dbGFile & " SET gt_doctorcnt = @doctorCnt, gt_sililsu = @workingIlsu, gt_chongilsu = @monthIlsu, " &
                          " gt_dayhaesu = @dayAverJinhaesu, gt_chajisu = @jisu, gt_chachung = @Chachung, gt_jinhaesu = @jinHaesu " &
                          " WHERE gt_saup = @dbSaup AND gt_weibgu = '2' ", deR.dbGDbName,
                   New With {cjR.doctorCnt, cjR.workingIlsu, cjR.monthIlsu, cjR.dayAverJinhaesu, .jisu = CInt(cjR.chaJisu * 100), cjR.Chachung,
                             cjR.jinHaesu, deR.dbSaup})
    End Sub

End Class
