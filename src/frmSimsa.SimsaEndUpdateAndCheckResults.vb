' Marks an inpatient claim as reviewed or not reviewed, sends four buttons to their loaders, fills
' a detail spreadsheet with check results, and opens a diagnosis editor from the sprSk grid.
' SimsaEndUpdate takes one of two paths: when dbWeibgu is "2" it walks gi rows and calls
' jinryoSimsaUpdate for each entry date; otherwise it updates ich and may then save a status
' record. The three result-list routines work the same way: clear frmDetail2.sprSmartCheck, query
' one table, size the sheet to the result, fill named columns, and return whether any row was
' found. Every value placed inside a quoted SQL literal here goes through SqlText. A right click
' on a sprSk column header shows txtGigan, which writes a number into the first grid row.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports cspModCommon

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' chk is the review flag that gets written. With dbWeibgu "2" the work goes through
    ''' jinryoSimsaUpdate, and ich is not touched; otherwise one ich UPDATE runs.
    ''' </summary>
    Private Sub SimsaEndUpdate(ByVal ogData As modChunggu.GumData, ByVal Gubun As String, ByVal chk As Integer, Optional ByVal Ymd As String = "", Optional ByVal isDelete As Boolean = False)
        Dim Sql$ = ""
        Dim Tbl As DataTable

        ' Each gi row's naewonil text is handed to NewonQuery, which fills NewonYmd. Each entry is
        ' then turned into the date dbYm & Newon. The Exit Sub below means pStatusSave never runs
        ' on this path.
        If deR.dbWeibgu = "2" Then
            Sql = " SELECT gi_inymd, gi_naewonil " _
            & " FROM gi" & deR.dbGFile _
            & vbCrLf & " WHERE  gi_saup = '" & SqlText(deR.dbSaup) & "' " _
            & vbCrLf & " AND gi_weibgu = '" & SqlText(deR.dbWeibgu) & "' " _
            & vbCrLf & " AND gi_chart = '" & SqlText(ogData.Chart) & "'  " _
            & vbCrLf & " AND gi_yuhyung  = '" & SqlText(deR.dbYuhyung) & "' " _
            & vbCrLf & " AND gi_week = '" & SqlText(deR.dbWeek) & "' "

            ' With an empty Ymd, every gi row for the chart, type and week is processed, not just
            ' one entry date.
            If Ymd <> "" Then Sql = Sql _
            & vbCrLf & " AND gi_inymd = '" & SqlText(Ymd) & "' "

            Tbl = My_SELECT(myCon, Sql, deR.dbGDbName)
            If Tbl.Rows.Count > 0 Then
                For Each irow As DataRow In Tbl.Rows
                    NewonQuery(Trim(irow("gi_naewonil") & ""))
                    ' The loops start at index 1, so element 0 is never used. A UBound of 0 means
                    ' nothing is updated; a UBound of 3 gives three calls for each table key.
                    If modChunggu.NewonYmd IsNot Nothing AndAlso UBound(NewonYmd) > 0 Then
                        Dim jkey$ = "jr"
                        For ix As Int32 = 1 To UBound(NewonYmd)
                            jinryoSimsaUpdate(Gubun, jkey & deR.dbYm, deR.dbJDbName, chk, deR.dbSaup, deR.dbWeibgu, deR.dbYm & NewonYmd(ix).Newon, ogData.Chart, ogData.Yuhyung)
                        Next
                        ' When Setup4 is "Y", the same dates are written a second time under the
                        ' key "cjr" & dbYm, so both key sets get the same chk.
                        If UCase(Trim(WSREC.Setup4)) = "Y" Then
                            jkey = "cjr"
                            For ix As Int32 = 1 To UBound(NewonYmd)
                                jinryoSimsaUpdate(Gubun, jkey & deR.dbYm, deR.dbJDbName, chk, deR.dbSaup, deR.dbWeibgu, deR.dbYm & NewonYmd(ix).Newon, ogData.Chart, ogData.Yuhyung)
                            Next
                        End If
                    End If
                Next
            End If
            Tbl = Nothing
            Exit Sub
        End If

        Try
            Sql = " UPDATE ich SET "
            Sql += " ch_simchk = '" & chk & "', "
            ' On a delete, chk is also copied into ch_etc10 in the same statement.
            If isDelete Then Sql += " ch_etc10 = '" & chk & "', "
            ' The timestamp is built by MySQL as a 14-digit year-to-second string from the server
            ' clock.
            Sql += " ch_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            Sql += " ch_upuser = '" & SqlText(cUsrR.ID) & "' "
            Sql += vbCrLf & " WHERE ch_chart = '" & SqlText(ogData.Chart) & "' "
            Sql += vbCrLf & " AND ch_yuhyung = '" & SqlText(ogData.Yuhyung) & "' "
            Sql += vbCrLf & " AND ch_ibymd = '" & SqlText(ogData.Ibymd) & "' "
            ' A blank Chungymd drops the start-date filter. Every start date that matches the
            ' other columns is then updated.
            If Trim(ogData.Chungymd) <> "" Then
                Sql += vbCrLf & " AND ch_startymd = '" & SqlText(ogData.Chungymd) & "' "
            End If
            Sql += vbCrLf & " AND ch_endymd = '" & SqlText(ogData.Teymd) & "' "
            Sql += vbCrLf & " AND ch_saup = '" & SqlText(deR.dbSaup) & "' "
            ' This is a string comparison. A blank or "0" sorts below "1" and selects every row
            ' with ch_jabo below '1'. A value such as "2" must match exactly.
            If Trim(ogData.jaboYN) < "1" Then
                Sql += vbCrLf & " AND ch_jabo < '1' "
            Else
                Sql += vbCrLf & " AND ch_jabo = '" & SqlText(ogData.jaboYN) & "' "
            End If
            Sql += vbCrLf & " AND ch_etc7 = '" & SqlText(ogData.itVcode) & "' "
            ' ch_etc5 is filtered only when jaboYN is "3", using the same below-"1" or exact-match
            ' rule on itSanghae.
            If Trim(ogData.jaboYN) = "3" Then
                If Trim(ogData.itSanghae) < "1" Then
                    Sql += vbCrLf & " AND ch_etc5 < '1' "
                Else
                    Sql += vbCrLf & " AND ch_etc5 = '" & SqlText(ogData.itSanghae) & "' "
                End If
            End If
            My_EXECUTE(myCon, Sql, WSREC.DBDir)
        Catch ex As Exception
            ' The error is logged and the routine returns, so the status save below does not run
            ' after a failed update.
            ErrLog2(If(Gubun = 0, "입원 화면심사 심사완료,완료취소", "입원 화면심사 삭제") & "시 오류 발생" & vbLf & Sql, False)
            Exit Sub
        End Try

        ' Reached only after the UPDATE succeeded. The status code "0200" is saved together with
        ' chk and the claim's date range.
        If BaseListR.청구마감.사용 Then
            cspModCommon.clsEnd.pStatusSave("0200", ogData.Chart, chk, ogData.Chungymd, ogData.Teymd, cUsrR, deR.dbSaup)
        End If
    End Sub
    ''' <summary>
    ''' Buttons are matched by their upper-cased control name, so each name in the Case list must
    ''' match a control in the Handles list.
    ''' </summary>
    Private Sub btnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnButton2.Click, btnButton4.Click, btnButton3.Click, btnButton1.Click
        Dim sName = sender.name.ToString
        Select Case sender.Name.ToString.ToUpper
            Case "BTNBUTTON1"
                LimitListLoad()
            Case "BTNBUTTON2"
                beforeCheck()
            Case "BTNBUTTON3"
                beforeCheckBatch()
            Case "BTNBUTTON4"
                ltcDrgListLoad()
        End Select
    End Sub
    ''' <summary>
    ''' Returns ch_etc4 of the first matching ich row and sets ch_etc9 through the ByRef spyGubun.
    ''' Both are "" when no row matches. Unlike the update above, start date and ch_jabo are always
    ''' matched exactly.
    ''' </summary>
    Private Function ichLdlIndexSeek(ByVal Chart As String, ByVal Ibymd As String, ByVal Yuhyung As String, ByVal Saup As String, ByVal Startymd As String, ByVal Jabo As String, ByRef spyGubun As String) As String
        Dim Sql = " SELECT ch_etc4, ch_etc9 FROM ich "
        Sql += vbLf & " WHERE ch_chart = '" & SqlText(Chart) & "' "
        Sql += vbLf & " AND ch_ibymd = '" & SqlText(Ibymd) & "' "
        Sql += vbLf & " AND ch_saup = '" & SqlText(Saup) & "' "
        Sql += vbLf & " AND ch_yuhyung = '" & SqlText(Yuhyung) & "' "
        Sql += vbLf & " AND ch_startymd = '" & SqlText(Startymd) & "' "
        Sql += vbLf & " AND ch_jabo = '" & SqlText(Jabo) & "' "

        Dim Tbl As DataTable = My_SELECT(myCon, Sql, WSREC.DBDir)

        If Tbl.Rows.Count < 1 Then
            spyGubun = ""
            ichLdlIndexSeek = ""
        Else
            spyGubun = Trim(Tbl.Rows(0).Item("ch_etc9") & "")
            ichLdlIndexSeek = Trim(Tbl.Rows(0).Item("ch_etc4") & "")
        End If
    End Function
    ''' <summary>
    ''' Convert.ToString turns Nothing into "", and EscapeString escapes quotes and special
    ''' characters. The caller still adds the surrounding single quotes.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function
    ''' <summary>
    ''' Results are shown only when sclReadFromChart finds a record. Otherwise sprSmartCheck keeps
    ''' whatever it showed before, because clearing happens inside smartCheckResultShow.
    ''' </summary>
    Private Sub smartCheckResultList()
        Dim sclR As smartCheckListRecord = Nothing

        If sclReadFromChart(sclR, "1", deR.dbYm, deR.dbWeek, deR.dbSaup, deR.dbWeibgu, gData.Chart, gData.Yuhyung,
                            "", "", "", gData.ackGubun, gData.Inymd, gData.giDup) Then smartCheckResultShow(sclR)
    End Sub
    Private Function smartCheckResultShow(ByVal osclR As smartCheckListRecord) As Boolean
        Dim Sql As String, Tbl As DataTable
        Dim scrR As smartCheckResultRecord = Nothing
        Dim sr As Integer
        Dim tColor As Color

        ' The sheet is cleared before the query, so an empty result leaves an empty grid and
        ' returns False.
        With frmDetail2.sprSmartCheck.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        Sql = " SELECT * FROM smartcheckresult "
        ' Auto is inserted without quotes as a numeric key, and scr_seq sets the order of the grid
        ' rows.
        Sql += vbCrLf & " WHERE scr_sclauto = " & osclR.Auto & " "
        Sql += vbCrLf & " ORDER BY scr_seq ASC "

        Tbl = My_SELECT(myCon, Sql, "")
        If Tbl.Rows.Count = 0 Then
            Tbl = Nothing
            smartCheckResultShow = False
        Else
            With frmDetail2.sprSmartCheck.Sheets(0)
                .RowCount = Tbl.Rows.Count

                For Each iRow As DataRow In Tbl.Rows
                    ' DoEvents keeps the window responsive on long lists, but it lets other events
                    ' run while the sheet is only partly filled.
                    System.Windows.Forms.Application.DoEvents()
                    scrR = scrReadFromRs(iRow)
                    .Cells(sr, .Columns("내역구분").Index).Text = scrGyobuNameSeek(scrR.Section, scrR.Gyobu)
                    .Cells(sr, .Columns("줄번호").Index).Text = Format(scrR.LineNO, "0000")
                    .Cells(sr, .Columns("병원코드").Index).Text = Trim(scrR.ysCode)
                    ' For section "1", column 2 is blanked and the name comes from yCodeNameSeek
                    ' on yCode. For other sections it comes from ysNameSeek on ysCode.
                    If Trim(osclR.Section) = "1" Then
                        .Cells(sr, 2).Text = ""
                    End If
                    .Cells(sr, .Columns("전산코드").Index).Text = Trim(scrR.yCode)
                    .Cells(sr, .Columns("코드명칭").Index).Text = If(Trim(osclR.Section) = "1", yCodeNameSeek(scrR.yCode, ""), ysNameSeek(scrR.ysCode))
                    .Cells(sr, .Columns("처방일자").Index).Text = Dtrim(scrR.Ymd)
                    ' scrGubunNameSeek returns the label and sets tColor by reference, and that
                    ' colour becomes the cell's text colour.
                    .Cells(sr, .Columns("점검구분").Index).Text = scrGubunNameSeek(scrR.Gubun, tColor)
                    .Cells(sr, .Columns("점검구분").Index).ForeColor = tColor
                    .Cells(sr, .Columns("오류코드").Index).Text = Trim(scrR.errorCode)
                    .Cells(sr, .Columns("오류메세지").Index).Text = Trim(scrR.errorMessage)
                    .Cells(sr, .Columns("제외").Index).Text = Trim(scrR.Exception)
                    .Cells(sr, .Columns("sclAuto").Index).Text = scrR.sclAuto
                    .Cells(sr, .Columns("Seq").Index).Text = scrR.Seq
                    ' Rows are made 10% taller than their preferred height; for example, 20
                    ' becomes 22.
                    .Rows(sr).Height = .GetPreferredRowHeight(sr) * 1.1
                    sr += 1
                Next
            End With
            Tbl = Nothing
            smartCheckResultShow = True
        End If
    End Function

    ''' <summary>
    ''' Uses the same clear-query-fill pattern, reading pcheckrslt by claim number and detail
    ''' sequence. Every row gets the same prescription date, taken from Symd.
    ''' </summary>
    Private Function preCheckResultList(ByVal ChungguNO As String, ByVal mIlyun As String, ByVal Symd As String) As Boolean
        Dim Sql As String, Tbl As DataTable
        Dim prlR As preCheckResultRecord = Nothing
        Dim sr As Integer

        With frmDetail2.sprSmartCheck.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        Sql = " SELECT * FROM pcheckrslt "
        Sql += vbCrLf & " WHERE cl_no = '" & SqlText(ChungguNO) & "' "
        ' Val turns mIlyun into a number, so "007" and "7" both give 7 inside the quoted value.
        Sql += vbCrLf & " AND dtl_seq = '" & Val(mIlyun) & "' "

        Tbl = My_SELECT(myCon, Sql, "")

        If Tbl.Rows.Count = 0 Then
            Tbl = Nothing
            Return False
        End If

        With frmDetail2.sprSmartCheck.Sheets(0)
            .RowCount = Tbl.Rows.Count

            For Each iRow As DataRow In Tbl.Rows
                System.Windows.Forms.Application.DoEvents()
                prlR = prlReadFromRs(iRow)
                .Cells(sr, .Columns("내역구분").Index).Value = prlR.dtl_Cls & " " & prlGubunNameSeek(prlR.dtl_Cls)
                ' The line number is padded to four digits, so "12" becomes "0012". Symd is shown
                ' with dashes, so 12345678 becomes "1234-56-78".
                .Cells(sr, .Columns("줄번호").Index).Value = Format(Val(prlR.line_NO), "0000")
                .Cells(sr, .Columns("처방일자").Index).Value = Format(Val(Symd), "0000-00-00")
                .Cells(sr, .Columns("점검구분").Index).Value = prlR.ck_ID
                .Cells(sr, .Columns("오류코드").Index).Value = Trim(prlR.msg_Numb)
                .Cells(sr, .Columns("오류메세지").Index).Value = Trim(prlR.msg_Desc)
                .Cells(sr, .Columns("제외").Index).Value = Trim(prlR.msg_Lvl)
                .Rows(sr).Height = .GetPreferredRowHeight(sr) * 1.1
                sr += 1
            Next
        End With
        Tbl = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Reads roicheckresult. Unlike preCheckResultList, rcr_ilyun is compared as escaped text
    ''' without Val, so "007" and "7" do not match. The code name lookup also passes Yakgu.
    ''' </summary>
    Private Function ROICheckResultList(ByVal ChungguNO As String, ByVal mIlyun As String, ByVal Symd As String) As Boolean
        Dim Sql As String, Tbl As DataTable
        Dim rcrR As roiCheckResultRecord = Nothing
        Dim sr As Integer

        With frmDetail2.sprSmartCheck.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        Sql = " SELECT * FROM roicheckresult "
        Sql += vbCrLf & " WHERE rcr_chungno = '" & SqlText(ChungguNO) & "' "
        Sql += vbCrLf & " AND rcr_ilyun = '" & SqlText(mIlyun) & "' "

        Tbl = My_SELECT(myCon, Sql, "")

        If Tbl.Rows.Count < 1 Then
            Tbl = Nothing
            ROICheckResultList = False
            Exit Function
        End If

        With frmDetail2.sprSmartCheck.Sheets(0)
            .RowCount = Tbl.Rows.Count

            For Each iRow As DataRow In Tbl.Rows
                System.Windows.Forms.Application.DoEvents()
                rcrR = rcrReadFromRs(iRow)
                .Cells(sr, .Columns("내역구분").Index).Value = rcrR.msgGubun & " " & roiMsgGubunNameSeek(rcrR.msgGubun)
                .Cells(sr, .Columns("줄번호").Index).Value = Format(Val(rcrR.lineNO), "0000")
                .Cells(sr, .Columns("전산코드").Index).Text = Trim(rcrR.yCode)
                .Cells(sr, .Columns("코드명칭").Index).Text = yCodeNameSeek(rcrR.yCode, rcrR.Yakgu)
                .Cells(sr, .Columns("처방일자").Index).Value = Format(Val(Symd), "0000-00-00")
                .Cells(sr, .Columns("점검구분").Index).Value = rcrR.msgType & " " & roiMsgTypeNameSeek(rcrR.msgType)
                .Cells(sr, .Columns("오류코드").Index).Value = Trim(rcrR.msgCode)
                .Cells(sr, .Columns("오류메세지").Index).Value = Trim(rcrR.msgName)
                .Cells(sr, .Columns("제외").Index).Value = Trim(rcrR.Except)
                .Rows(sr).Height = .GetPreferredRowHeight(sr) * 1.1
                sr += 1
            Next
        End With
        Tbl = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Only a right click on a column header shows the period box; clicks on body cells do nothing
    ''' here.
    ''' </summary>
    Private Sub sprSk_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles sprSk.CellClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.ColumnHeader Then
                txtGigan.Visible = True
                txtGigan.BringToFront()
                txtGigan.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A non-right double-click on a body cell copies grid rows 0 through the last non-empty data
    ''' row into Skgo. It then opens frmSkAdd modally and reloads the search if the editor reports a
    ''' change.
    ''' </summary>
    Private Sub sprSk_CellDoubleClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles sprSk.CellDoubleClick
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            If Not e.ColumnHeader Then
                ' After the reset, Skgo has one empty element. When the grid has no data, nRow is
                ' below 0 and the editor is not opened.
                Skgo = Nothing
                ReDim Preserve Skgo(0)

                If lblSuname.Text <> "" Then
                    With sprSk.Sheets(0)
                        Dim i&
                        Dim nRow% = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        If nRow >= 0 Then

                            For i = 0 To nRow
                                ReDim Preserve Skgo(i)
                                ' Dots are removed from the code, so "A01.2" is stored as "A012".
                                Skgo(i).Code = Replace(Trim(.Cells(i, .Columns("분류기호").Index).Text), ".", "")
                                Skgo(i).Myung = Trim(.Cells(i, .Columns("상병명").Index).Text)
                                Skgo(i).Part = Trim(.Cells(i, .Columns("P").Index).Text)
                                Skgo(i).Kwamok = Trim(.Cells(i, .Columns("과목").Index).Text)
                                Skgo(i).Sang = Trim(.Cells(i, .Columns("상해").Index).Text)
                                Skgo(i).Tki = Trim(.Cells(i, .Columns("특정").Index).Text)
                                Skgo(i).Gymd = Trim(.Cells(i, .Columns("개시일").Index).Text)
                                Skgo(i).Gyul = Trim(.Cells(i, .Columns("결과").Index).Text)
                                ' Only the first character of the cell is kept.
                                Skgo(i).skGubun = Mid(.Cells(i, .Columns("주").Index).Text, 1, 1)
                                Skgo(i).docKind = Trim(.Cells(i, .Columns("면허종류").Index).Text)
                                Skgo(i).docMeonheo = Trim(.Cells(i, .Columns("면허번호").Index).Text)
                            Next

                            Dim fSimsa = New frmSkAdd
                            fSimsa.MainForm = Me
                            fSimsa.deR = deR
                            fSimsa.gData = gData
                            ' dbYh "H" (in any case) selects the "hsk" table; any other value
                            ' selects "sk".
                            fSimsa.skTbl = If(UCase(deR.dbYh) = "H", "hsk", "sk")
                            ' The date range follows the same dbWeibgu split as SimsaEndUpdate.
                            ' Type "2" uses Firstymd and Lastymd; any other type uses the claim's
                            ' Chungymd and Teymd.
                            If deR.dbWeibgu = "2" Then
                                fSimsa.Firstymd = gData.Firstymd
                                fSimsa.Lastymd = gData.Lastymd
                            Else
                                fSimsa.Firstymd = gData.Chungymd
                                fSimsa.Lastymd = gData.Teymd
                            End If

                            fSimsa.skChanged = False
                            fSimsa.docKind = ""
                            fSimsa.docMeonheo = ""

                            ' The licence fields and the result come from the first grid row only.
                            ' Skgo always has at least that row here, because the loop above ran.
                            If UBound(Skgo) >= 0 Then
                                fSimsa.docKind = Skgo(0).docKind
                                fSimsa.docMeonheo = Skgo(0).docMeonheo
                                fSimsa.Result = Skgo(0).Gyul
                            End If

                            fSimsa.skDisplay()
                            fSimsa.Left = 0
                            fSimsa.Top = 2800
                            ' ShowDialog blocks until the editor closes, so skChanged is read
                            ' after the user has finished.
                            fSimsa.ShowDialog()

                            If fSimsa.skChanged Then
                                cmdGumsaek_Click(cmdGumsaek, Nothing)
                            End If
                            fSimsa.Dispose()
                            fSimsa = Nothing
                        End If
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub txtGigan_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGigan.Enter
        ' Selecting the first three characters lets new typing replace a short existing value.
        txtGigan.SelectionStart = 0
        txtGigan.SelectionLength = 3
    End Sub

    Private Sub txtGigan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGigan.KeyPress
        ' On Enter, a blank box is hidden with no change. A numeric value is written to row 0 of
        ' the 기간 column and the box is hidden. Any other text shows a message and keeps the box
        ' open.
        If e.KeyChar = Chr(13) Then
            If Trim(txtGigan.Text) <> "" Then
                If IsNumeric(txtGigan.Text) Then
                    With sprSk.Sheets(0)
                        .Cells(0, .Columns("기간").Index).Text = txtGigan.Text
                    End With
                    txtGigan.Visible = False
                Else
                    Msg("숫자로 입력해주세요.!!!", MessageBoxButtons.OK, 1, "")
                    txtGigan.Focus()
                End If
            Else
                txtGigan.Visible = False
            End If
        End If
    End Sub

    Private Sub txtGigan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGigan.Leave
    End Sub
    ''' <summary>
    ''' Tabs from index 6 to the last get the requested visibility. When they are shown, tabs 10 and
    ''' 11 are hidden again unless Setup206 and Setup202 are "Y". Hiding ignores both settings.
    ''' </summary>
    Private Sub tabVisibled(ByVal tVisibled As Boolean)
        Dim i%
        With sTabNaeyok
            For i = 6 To .Tabs.Count - 1
                .Tabs(i).Visible = tVisibled
            Next
        End With

        If tVisibled Then
            If UCase(cspModCommon.modCommon.WSREC.Setup206) <> "Y" Then
                sTabNaeyok.Tabs(10).Visible = False
            End If

            If UCase(cspModCommon.modCommon.WSREC.Setup202) <> "Y" Then
                sTabNaeyok.Tabs(11).Visible = False
            End If
        End If

    End Sub
End Class
