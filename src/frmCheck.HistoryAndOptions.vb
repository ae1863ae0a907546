' Holds the check form's history and option handlers. There are two record structures, buttons
' that open child forms, and option checkboxes that mirror named entries in clsBaseList. Most
' buttons first run _frmChungGu.Jogun on deR, fill in extra fields and then open a child form only
' if its firstSetting returns True. The list-update path runs in a fixed order: giSqlMaking builds
' a UNION ALL query over the gi batch tables, giDataSetSetting loads it, and listUpdateCheck asks
' giChartExist about each chart row. Rows not found are passed to endCheckUpdate. tongwonListRead
' expands one patient record into one copy per matching tr row for the claim month.
Option Strict Off
Option Explicit On

Imports braneTec.modChunggu
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmCheck

    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Public value type, so a plain Dim leaves its strings Nothing; Initialize sets every string
    ''' to empty and every number to zero before the record is used.
    ''' </summary>
    Public Structure checkHistoryRecord
        Dim Auto As Double           '일련번호
        Dim Week As String           '청구차수
        Dim Ym As String             '청구년월
        Dim Sde As String            '의/치과
        Dim Weibgu As String         '외/입원
        Dim Gubun As String          '종별
        Dim Chasu As String          '확정차수
        Dim Chunggu As String        '청구포함
        Dim Saup As String           '사업장기호
        Dim Yuhyung As String        '요양기호
        Dim Symd As String           '시작일자
        Dim Eymd As String           '종료일자
        Dim sChart As String         '시작차트
        Dim eChart As String         '종료차트
        Dim Cnt As Integer           '총환자
        Dim cCnt As Integer          '사전점검환자
        Dim rCnt As Integer          '적용환자
        Dim eCnt As Integer          '오류환자
        Dim juminChk As String       '주민체크옵션
        Dim simChk As String         '심사대상만
        Dim delChk As String         '4세미만대상제외
        Dim skChk As String          '4세미만대상제외
        Dim Ymd As String            '접수일자
        Dim Etc1 As String           '실적제외
        Dim Etc2 As String
        Dim Etc3 As String
        Dim sDate As String          '점검시작
        Dim eDate As String          '점검종료
        Dim Username As String       '작업자이름
        Dim Etc4 As String
        Dim Etc5 As String
        Public Sub Initialize()
            Auto = 0
            Week = ""
            Ym = ""
            Sde = ""
            Weibgu = ""
            Gubun = ""
            Chasu = ""
            Chunggu = ""
            Saup = ""
            Yuhyung = ""
            Symd = ""
            Eymd = ""
            sChart = ""
            eChart = ""
            Cnt = 0
            cCnt = 0
            rCnt = 0
            eCnt = 0
            juminChk = ""
            simChk = ""
            delChk = ""
            skChk = ""
            Ymd = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            sDate = ""
            eDate = ""
            Username = ""
            Etc4 = ""
            Etc5 = ""
        End Sub
    End Structure

    '2020-08-17 검증 추가
    Private Structure tongwonRecord
        Dim Saup As String
        Dim Yuhyung As String
        Dim Chart As String
        Dim Startymd As String
        Dim Endymd As String
        Dim Suname As String
        Dim Jumin As String
        Dim Username As String
        Dim encType As String
        Dim Check As String
        Dim Simga As String
        Dim upUser As String
        Dim inDate As String
        Dim upDate As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String

        ''' <summary>
        ''' trReadFromDr calls this before copying columns, so a field with no matching column stays
        ''' an empty string rather than Nothing.
        ''' </summary>
        Public Sub Initialize()
            Saup = ""
            Yuhyung = ""
            Chart = ""
            Startymd = ""
            Endymd = ""
            Suname = ""
            Jumin = ""
            Username = ""
            encType = ""
            Check = ""
            Simga = ""
            upUser = ""
            inDate = ""
            upDate = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Reads the active row of sprChasu: column 1 is the old batch number, column 8 the receipt
    ''' number, the first two characters of column 13 and the first character of column 14 the
    ''' values passed on as Yuhyung and week. An empty column 1 stops at once.
    ''' </summary>
    Private Sub modifyListShow()
        Dim DelChasu As String = ""
        Dim wChasu As String = ""
        Dim wWeek As String = ""
        Dim chasuSheet As FarPoint.Win.Spread.SheetView

        chasuSheet = sprChasu.ActiveSheet

        DelChasu = chasuSheet.Cells(chasuSheet.ActiveRowIndex, 1).Value
        If Trim(DelChasu) = "" Then Exit Sub

        Dim ackNo As String = Trim(chasuSheet.Cells(chasuSheet.ActiveRowIndex, 8).Value)
        wChasu = Microsoft.VisualBasic.Left(chasuSheet.Cells(chasuSheet.ActiveRowIndex, 13).Value, 2)
        wWeek = Microsoft.VisualBasic.Left(chasuSheet.Cells(chasuSheet.ActiveRowIndex, 14).Value, 1)

        chasuSheet = Nothing

        ' A missing receipt number only warns; answering Yes carries on with the rest of the
        ' checks.
        If Trim(ackNo) = "" Then
            If MsgBox("접수번호가 없습니다.!!" & vbCrLf & vbCrLf & "그래도, 계속하시겠습니까?", MsgBoxStyle.YesNo, "예시 회사") = MsgBoxResult.No Then Exit Sub
        End If

        Dim listIndex As Integer = 0
        With _frmChungGu
            .txtOldChasu.Text = DelChasu
            ' FindString returns -1 when no item starts with wWeek, which leaves the week combo
            ' with no selection before Jogun reads the form.
            listIndex = .cmbOldWeek.FindString(wWeek)
            .cmbOldWeek.SelectedIndex = listIndex
            .cmbChungYuhyung.SelectedValue = 1
        End With

        ' The old-batch fields of deR are written only after Jogun succeeds, so a False result
        ' leaves them untouched.
        If _frmChungGu.Jogun(deR) = False Then Exit Sub

        With deR
            .dbOldChasu = DelChasu
            .dbOldWeek = wWeek
            .dbChunggu = "1"
            .dbOFile = .dbSde & .dbGubun & .dbOldChasu & .dbYm  ' Claim tables of the old batch
        End With

        ' The old batch must differ from the current one and use the same week unit; each failed
        ' check shows a message and stops before the dialog.
        If Trim(deR.dbChasu) = Trim(deR.dbOldChasu) Then
            Msg("구차수와 현청구차수가 같습니다.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
        End If

        If Trim(deR.dbWeek) <> Trim(deR.dbOldWeek) Then
            Msg("구청구단위와 현청구단위가 다릅니다.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
        End If

        ' clChungGuCheck receives dbChunggu, which was set to "1" just above; False stops before
        ' the list form is created.
        If clChungGuCheck(deR, CStr(deR.dbChunggu)) = False Then Exit Sub

        ' The list opens modally only when firstSetting succeeds, so the reference is released
        ' after the dialog closes.
        Dim frmA = New frmCheckModifyList(_frmChungGu, Me)
        frmA.Yuhyung = wChasu
        frmA.deR = deR
        With frmA
            If .firstSetting() = True Then
                .ShowDialog()
            End If
        End With
        frmA = Nothing
    End Sub

    ''' <summary>
    ''' On Enter, a numeric entry shorter than nine characters is padded to eight digits and
    ''' searched as type 1. For example, a value of 123 from myVal becomes 00000123. Any other text,
    ''' including nine or more digits, is searched as type 3.
    ''' </summary>
    Private Sub txtSeek_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSeek.KeyDown
        Dim seekString As String = ""
        Dim seekType As Integer = 0

        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                seekString = Trim(txtSeek.Text)
                If IsNumeric(seekString) And Len(seekString) < 9 Then
                    seekString = Format(myVal(seekString), "00000000")
                    seekType = 1
                Else
                    seekType = 3
                End If
                modComSpread.SpreadSeek(sprChart, seekType, seekString, False, False)
        End Select
    End Sub

    ''' <summary>
    ''' Copies every sprChart row into cclRz starting at index 1, so slot 0 keeps its default and an
    ''' upper bound below 1 means the sheet had no rows. Controls are disabled while copying, and
    ''' DoEvents keeps the window responsive.
    ''' </summary>
    Private Sub cmdMissCheck_Click(sender As Object, e As System.EventArgs) Handles cmdMissCheck.Click
        Dim i As Integer = 0
        Dim j As Integer = 0

        If _frmChungGu.Jogun(deR) = False Then Exit Sub

        Dim cclRz(0) As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord

        formEnabled(False)

        j = 0
        With sprChart.ActiveSheet
            For i = 0 To .RowCount - 1
                Application.DoEvents()

                j = j + 1
                ReDim Preserve cclRz(j)
                cclRz(j) = spreadToStructure(i)
            Next
        End With

        formEnabled(True)

        If UBound(cclRz) < 1 Then
            Msg("선택된 환자가 없습니다.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
        End If

        ' This is a string comparison, so an empty batch number, or any value that sorts before
        ' "1", is rejected.
        If Trim(deR.dbChasu) < "1" Then
            Msg("청구차수를 확인하세요.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
        End If

        ' Opened modeless with Show, so this method returns while the list stays open. cclR and
        ' deR are handed over before firstSetting runs.
        Dim frmA = New frmCheckMissList(_frmChungGu, Me)
        frmA.cclR = cclRz
        frmA.deR = deR
        With frmA
            If .firstSetting() = True Then
                .Show()
            End If
        End With
        frmA = Nothing
    End Sub

    Private Sub cmdDocIlsu_Click(sender As Object, e As System.EventArgs) Handles cmdDocIlsu.Click
        docIlsuAddShow()
    End Sub

    Private Sub cmdOpenTime_Click(sender As Object, e As System.EventArgs) Handles cmdOpenTime.Click
        openTimeAddShow()
    End Sub

    ''' <summary>
    ''' This path does not call Jogun, so it passes whatever dbYm deR holds from the last Jogun
    ''' call.
    ''' </summary>
    Private Sub openTimeAddShow()
        Dim frmA = New frmOpenTime
        frmA.firstSetting(deR.dbYm)
        frmA.ShowDialog()
    End Sub

    ''' <summary>
    ''' The class is loaded by name from cspKicho.dll and TongwonLoad is called late-bound, which
    ''' Option Strict Off permits. The month picker value is sent formatted as yyyyMMdd.
    ''' </summary>
    Private Sub cmdTongwon_Click(sender As Object, e As System.EventArgs) Handles cmdTongwon.Click
        Dim wYear As String = ""

        wYear = Format(_frmChungGu.dtpMonth.Value, "yyyyMMdd")

        DllReflection("cspKicho.dll", "clsKicho").TongwonLoad(cUsrR, wYear)

    End Sub

    Private Sub cmdCheckHistoryList_Click(sender As Object, e As System.EventArgs) Handles cmdCheckHistoryList.Click
        Dim frmA = New frmCheckHistoryList
        frmA.deR = deR
        With frmA
            If .firstSetting() = True Then
                .ShowDialog()
            End If
        End With
        frmA = Nothing
    End Sub

    ''' <summary>
    ''' Refreshes the four checkboxes each time the popup opens. The first two come from
    ''' clsBaseList.Exists under "GUM", the last two from BaseListData.계산.
    ''' </summary>
    Private Sub cmdEtc_PopupOpen(sender As Object, e As System.EventArgs) Handles cmdEtc.PopupOpen
        If clsBaseList.Exists("GUM", "상한제분리") = True Then
            chkLimit.Checked = True
        Else
            chkLimit.Checked = False
        End If

        If clsBaseList.Exists("GUM", "DRG절사안함") = True Then
            chkDRGRound.Checked = True
        Else
            chkDRGRound.Checked = False
        End If

        chkHersCarEx.Checked = BaseListData.계산.자보첩약오류제외
        chkOutDemTerm.Checked = BaseListData.계산.외래치매검사1년

    End Sub

    ''' <summary>
    ''' Each option checkbox writes its own key: checked calls Replace, unchecked calls Delete, and
    ''' the popup reads the key back the next time it opens.
    ''' </summary>
    Private Sub chkLimit_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkLimit.CheckedChanged
        If chkLimit.Checked = True Then
            clsBaseList.Replace("GUM", "상한제분리")
        Else
            clsBaseList.Delete("GUM", "상한제분리")
        End If
    End Sub

    Private Sub chkDRGRound_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkDRGRound.CheckedChanged
        If chkDRGRound.Checked = True Then
            clsBaseList.Replace("GUM", "DRG절사안함")
        Else
            clsBaseList.Delete("GUM", "DRG절사안함")
        End If
    End Sub

    ''' <summary>
    ''' Keys in the 계산 group are read back through BaseListData.계산 rather than Exists.
    ''' </summary>
    Private Sub chkHersCarEx_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkHersCarEx.CheckedChanged
        If chkHersCarEx.Checked = True Then
            clsBaseList.Replace("계산", "자보첩약오류제외")
        Else
            clsBaseList.Delete("계산", "자보첩약오류제외")
        End If
    End Sub

    Private Sub chkOutDemTerm_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkOutDemTerm.CheckedChanged
        If chkOutDemTerm.Checked = True Then
            clsBaseList.Replace("계산", "외래치매검사1년")
        Else
            clsBaseList.Delete("계산", "외래치매검사1년")
        End If
    End Sub

    ''' <summary>
    ''' Clicking the message label refreshes deR through Jogun, then updates the target list against
    ''' the gi batch data.
    ''' </summary>
    Private Sub lblMessage1_Click(sender As Object, e As System.EventArgs) Handles lblMessage1.Click
        If _frmChungGu.Jogun(deR) = False Then Exit Sub

        listUpdateCheck(deR)
    End Sub

    ''' <summary>
    ''' Builds a DataTable.Select filter from the claim entry and the patient. Week, saup, weibgu,
    ''' chart and yuhyung are always matched. For weibgu "1" the filter adds the Ibymd, Startymd,
    ''' Endymd, Jabo and itVcode values, plus itSanghae when Jabo is "3"; otherwise it adds Ymd
    ''' against gi_inymd. Any exception, such as a missing column, counts as not found.
    ''' </summary>
    Private Function giChartExist(odeR As modChunggu.DBEntri, occlR As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord, giDs As DataSet) As Boolean

        If giDs Is Nothing OrElse giDs.Tables.Count = 0 Then
            Return False
        End If

        Dim dataTable As DataTable = giDs.Tables(0)
        Dim strFilter As String = ""

        Try
            strFilter = " gi_week = '" & filterText(odeR.dbWeek) & "' AND gi_saup = '" & filterText(odeR.dbSaup) & "' AND gi_weibgu = '" & filterText(odeR.dbWeibgu) & "' AND gi_chart = '" & filterText(occlR.Chart) & "' AND gi_yuhyung = '" & filterText(occlR.Yuhyung) & "' "
            If Trim(odeR.dbWeibgu) = "1" Then
                strFilter = strFilter & " AND gi_ibymd = '" & filterText(occlR.Ibymd) & "'" &
                                        " AND gi_chymd = '" & filterText(occlR.Startymd) & "'" &
                                        " AND gi_teymd = '" & filterText(occlR.Endymd) & "'" &
                                        " AND gi_etc1 = '" & filterText(occlR.Jabo) & "'" &
                                        " AND gi_etc15 = '" & filterText(occlR.itVcode) & "' "

                If Trim(occlR.Jabo) = "3" Then
                    If Trim(occlR.itSanghae) < "1" Then
                        ' A blank or low itSanghae matches any stored value that sorts below "1",
                        ' not only an exact match.
                        strFilter = strFilter & " AND gi_itsanghae < '1' "
                    Else
                        strFilter = strFilter & " AND gi_itsanghae = '" & filterText(occlR.itSanghae) & "' "
                    End If
                End If
            Else
                strFilter = strFilter & " And gi_inymd = '" & filterText(occlR.Ymd) & "' "
            End If

            If dataTable.Select(strFilter).Length < 1 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted DataTable filter literal; Nothing
    ''' becomes empty. For example, a'b becomes a''b.
    ''' </summary>
    Private Function filterText(value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Escapes the value for a quoted MySQL string literal with MySqlHelper.EscapeString; Nothing
    ''' becomes empty.
    ''' </summary>
    Private Function sqlText(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Lists the open batches in chasulist that match the entry, then builds one SELECT per batch
    ''' and joins them with UNION ALL. Returns an empty string when no batch matches, which
    ''' giDataSetSetting treats as no data.
    ''' </summary>
    Private Function giSqlMaking(odeR As DBEntri) As String

        Dim strSql As String = ""

        Dim sDt As DataTable

        Dim chkTable As String = ""
        Dim giTable As String = ""
        Dim whereStr As String = ""

        Dim allList As New List(Of String)

        '리스트 읽기
        strSql = " SELECT * FROM chasulist "
        ' dbYh "H" in any case maps to cl_yh "1"; every other value maps to "0".
        strSql &= " WHERE cl_yh = '" & If(UCase(odeR.dbYh) = "H", "1", "0") & "' "
        strSql &= " AND cl_saup = '" & sqlText(odeR.dbSaup) & "' "
        strSql &= " AND cl_ym = '" & sqlText(odeR.dbYm) & "' "
        strSql &= " AND cl_weibgu = '" & sqlText(odeR.dbWeibgu) & "' "
        strSql &= " AND cl_sde = '" & sqlText(odeR.dbSde) & "' "
        strSql &= " AND cl_gubun = '" & sqlText(odeR.dbGubun) & "' "
        ' The yuhyung filter applies only when the start and end codes are the same; otherwise
        ' batches of every yuhyung are included.
        If Trim(odeR.dbSYuhyung) = Trim(odeR.dbEYuhyung) Then
            strSql &= " AND cl_yuhyung = '" & sqlText(odeR.dbSYuhyung) & "' "
        End If
        strSql &= " AND cl_week = '" & sqlText(odeR.dbWeek) & "' "
        strSql &= " AND cl_chunggu = '0' "
        strSql &= " AND cl_dc <> '1' "
        sDt = My_SELECT(myCon, strSql, WSREC.DBDir)

        If sDt.Rows.Count < 1 Then
            sDt.Dispose() : sDt = Nothing        '메모리 해제
            Return ""
        End If

        For Each giRow As DataRow In sDt.Rows
            ' The table name joins gi, dbSde, the batch's cl_gubun and cl_chasu, and dbYm. For
            ' example, sde "1", gubun "2" and chasu "05" give gi1205 followed by the month string.
            chkTable = "gi" & odeR.dbSde & Trim(giRow("cl_gubun") & "") & Trim(giRow("cl_chasu") & "") & odeR.dbYm
            giTable = " SELECT * FROM " & chkTable & " "
            ' Each SELECT is filtered by that batch row's own week, saup, weibgu and yuhyung, so
            ' each part of the union reads only its own batch's rows.
            whereStr = " WHERE gi_week = '" & sqlText(Trim(giRow("cl_week") & "")) & "' "
            whereStr &= " AND gi_saup = '" & sqlText(Trim(giRow("cl_saup") & "")) & "' "
            whereStr &= " AND gi_weibgu = '" & sqlText(Trim(giRow("cl_weibgu") & "")) & "' "
            whereStr &= " AND gi_yuhyung = '" & sqlText(Trim(giRow("cl_yuhyung") & "")) & "' "

            allList.Add(giTable & whereStr)
        Next

        sDt.Dispose() : sDt = Nothing        '메모리 해제

        ' With a single batch the result is one plain SELECT with no UNION ALL.
        strSql = String.Join(" UNION ALL ", allList)

        Return strSql

    End Function

    ''' <summary>
    ''' Returns True only when the union query yields rows, read from the database named in
    ''' dbGDbName. ogiDs is assigned only on that path, so it is left as passed on every False
    ''' return.
    ''' </summary>
    Private Function giDataSetSetting(odeR As DBEntri, ByRef ogiDs As DataSet) As Boolean

        Dim giDs As DataSet
        Dim strSql As String

        strSql = giSqlMaking(odeR)
        If Trim(strSql) = "" Then
            Return False
        End If

        Try
            giDs = My_SELECT_dS(myCon, strSql, odeR.dbGDbName, "src")
            If giDs.Tables(0).Rows.Count = 0 Then
                giDs = Nothing
                Return False
            End If

            ' ogiDs is assigned before the primary key is set, so it holds the rows even if the
            ' key cannot be set.
            ogiDs = giDs

            With ogiDs.Tables(0)
                ' Setting this eight-column key throws if two rows share the same values, which
                ' UNION ALL across several gi tables can produce. The table is then used without
                ' a key, since lookups filter the rows with Select.
                Try
                    .PrimaryKey = { .Columns("gi_week"), .Columns("gi_saup"), .Columns("gi_weibgu"), .Columns("gi_chart"), .Columns("gi_yuhyung"), .Columns("gi_ackgubun"), .Columns("gi_inymd"), .Columns("gi_dup") }
                Catch keyEx As Exception
                End Try
            End With

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Walks sprChart up to the last row holding data. If no gi data loads, nothing is updated.
    ''' </summary>
    Private Sub listUpdateCheck(odeR As DBEntri)
        Dim i As Integer = 0
        Dim occlR As New cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord
        Dim giDs As DataSet = Nothing


        If giDataSetSetting(odeR, giDs) = False Then Exit Sub

        With sprChart.ActiveSheet
            For i = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                Application.DoEvents()
                ' Stopping here also skips targetListLoad, so the target list is not reloaded
                ' after an interrupted run.
                If _frmChungGu.subFormEnd = True Then Exit Sub

                occlR = spreadToStructure(i)
                ' Rows already present in the gi data are skipped; only the others are marked
                ' through endCheckUpdate with "0".
                If giChartExist(deR, occlR, giDs) = True Then Continue For

                Call endCheckUpdate(odeR, occlR, "0")
            Next i

            Call targetListLoad()

        End With
    End Sub

    ''' <summary>
    ''' Trim(x &amp; "") turns a DBNull column into an empty string before trimming. Column tr_simsa
    ''' is stored in Simga.
    ''' </summary>
    Private Function trReadFromDr(dR As DataRow) As tongwonRecord
        Dim trR As New tongwonRecord

        With trR
            .Initialize()

            .Saup = Trim(dR("tr_saup") & "")
            .Yuhyung = Trim(dR("tr_yuhyung") & "")
            .Chart = Trim(dR("tr_chart") & "")
            .Startymd = Trim(dR("tr_startymd") & "")
            .Endymd = Trim(dR("tr_endymd") & "")
            .Jumin = Trim(dR("tr_jumin") & "")
            .Username = Trim(dR("tr_username") & "")
            .encType = Trim(dR("tr_enctype") & "")
            .Check = Trim(dR("tr_check") & "")
            .Simga = Trim(dR("tr_simsa") & "")
            .upUser = Trim(dR("tr_upuser") & "")
            .inDate = Trim(dR("tr_indate") & "")
            .upDate = Trim(dR("tr_update") & "")
            .Etc1 = Trim(dR("tr_etc1") & "")
            .Etc2 = Trim(dR("tr_etc2") & "")
            .Etc3 = Trim(dR("tr_etc3") & "")
            .Etc4 = Trim(dR("tr_etc4") & "")
            .Etc5 = Trim(dR("tr_etc5") & "")
        End With

        Return trR
    End Function

    ''' <summary>
    ''' Reads tr rows for the patient's saup, chart and yuhyung whose tr_endymd starts with dbYm,
    ''' oldest start first. One copy of occlR per row is appended after the current last index of
    ''' ncclR. For example, an upper bound of 2 and three rows fill indexes 3 to 5. With no rows,
    ''' error 23 is recorded in odeR with the patient's Symd, ncclR is left unchanged and the
    ''' function returns False.
    ''' </summary>
    Private Function tongwonListRead(ByRef odeR As modChunggu.DBEntri, occlR As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord, ByRef ncclR() As cspCalculateStructure.clsCalculateStructure.checkSubjectListRecord) As Boolean
        Dim mySet As DataTable
        Dim strSql As String
        Dim trR As New tongwonRecord
        Dim cclCount As Integer = UBound(ncclR)

        strSql = " SELECT * FROM tr "
        strSql = strSql & " WHERE tr_saup = '" & sqlText(occlR.Saup) & "' "
        strSql = strSql & " AND tr_chart = '" & sqlText(occlR.Chart) & "' "
        strSql = strSql & " AND tr_yuhyung = '" & sqlText(occlR.Yuhyung) & "' "
        strSql = strSql & " AND tr_endymd LIKE '" & sqlText(odeR.dbYm) & "%' "
        strSql = strSql & " ORDER BY tr_startymd ASC "

        mySet = My_SELECT(myCon, strSql, WSREC.DBDir)
        If mySet.Rows.Count < 1 Then
            mySet.Dispose() : mySet = Nothing        '메모리 해제
            errorListHeaderSetting(odeR.elR, occlR)
            errorRecordInsert(odeR.elR, odeR.eclR, "A", "23", odeR.eclR(23).errorName, occlR.Symd, "", "", "", "", "", "")

            Return False
        End If

        For Each mR As DataRow In mySet.Rows
            trR = trReadFromDr(mR)

            cclCount = cclCount + 1
            ReDim Preserve ncclR(cclCount)
            ncclR(cclCount) = occlR

            ' Each copy keeps the patient's other fields; Symd, Startymd and Ymd take the row's
            ' start date, and Eymd and Endymd its end date.
            With ncclR(cclCount)
                .Symd = trR.Startymd
                .Eymd = trR.Endymd
                .Ymd = .Symd
                .Startymd = .Symd
                .Endymd = .Eymd
            End With
        Next

        mySet.Dispose() : mySet = Nothing        '메모리 해제


        Return True

    End Function

    ''' <summary>
    ''' Closing the dropdown reloads the target list so the choice just made takes effect.
    ''' </summary>
    Private Sub cmbCheckEx_DropDownClosed(sender As Object, e As System.EventArgs) Handles cmbCheckEx.DropDownClosed
        Call targetListLoad()
    End Sub

    Private Sub chkHersCarEx_Click(sender As Object, e As System.EventArgs) Handles chkHersCarEx.Click

    End Sub
End Class
