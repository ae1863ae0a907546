' Gathers move conditions from the parent form, lists patients to move month by month, shows past
' move records from the bc table, and drives a move run. DataMove_Jogun fills the shared MovR
' record from the parent form's controls, and the list, history and move code all read MovR, so it
' must run first. btnOk_Click locks the buttons, calls BcSave before and after either IbwonMove or
' WereMove, then unlocks them. ReadFromIbwon maps one joined row of it_ and ch_ columns into an
' IbwonRecord.
#Region "Imports"
Imports braneTec.modCalculate
Imports cspModCommon.modCommon
Imports Newtonsoft.Json

#End Region

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

#Region "입원마감"
    ''' <summary>
    ''' Builds an IbwonRecord from one row that carries both it_ and ch_ columns, trimming text
    ''' fields so DBNull becomes an empty string through the &amp; "" concatenation.
    ''' </summary>
    Private Function ReadFromIbwon(dRr As DataRow) As IbwonRecord
        ReadFromIbwon = New IbwonRecord

        ReadFromIbwon.Chart = dRr("it_chart")
        ReadFromIbwon.IbYmd = dRr("it_ibymd")

        ReadFromIbwon.Chart = Trim(dRr("it_chart") & "")
        ReadFromIbwon.IbYmd = Trim(dRr("it_ibymd") & "")
        ReadFromIbwon.IbTime = GetStr(Trim(dRr("it_ibtime") & ""), 0)
        ' Keeps the first two and last two characters, so "09:30" becomes "09" + "30" = "0930";
        ' values shorter than four characters are left as they are.
        If Len(Trim(ReadFromIbwon.IbTime)) >= 4 Then
            ReadFromIbwon.IbTime = Mid(Trim(ReadFromIbwon.IbTime), 1, 2) + Mid(Trim(ReadFromIbwon.IbTime), Len(Trim(ReadFromIbwon.IbTime)) - 1, 2)
        End If
        ' A midnight value "0000" is stored as empty rather than as a time.
        If Trim(ReadFromIbwon.IbTime) = "0000" Then ReadFromIbwon.IbTime = ""

        ReadFromIbwon.Saup = Trim(dRr("it_saup") & "")
        ReadFromIbwon.Jinchal = Trim(dRr("it_jinchal") & "")
        ReadFromIbwon.Chojae = Trim(dRr("it_chojae") & "")
        ReadFromIbwon.ToyakIlsu = Trim(dRr("ch_toyakilsu") & "")
        ReadFromIbwon.Tetime = GetStr(Trim(dRr("ch_tetime") & ""), 0)
        If Len(Trim(ReadFromIbwon.Tetime)) >= 4 Then
            ' The slice here is taken from the trimmed raw ch_tetime column, not from the GetStr
            ' result checked on the line above.
            ReadFromIbwon.Tetime = Mid(Trim(dRr("ch_tetime") & ""), 1, 2) + Mid(Trim(dRr("ch_tetime") & ""), Len(Trim(dRr("ch_tetime") & "")) - 1, 2)
        End If
        If Trim(ReadFromIbwon.Tetime) = "0000" Then ReadFromIbwon.Tetime = ""

        ReadFromIbwon.BsCode = Trim(dRr("it_bscode") & "")
        ReadFromIbwon.Chamoney = Trim(dRr("it_chamoney") & "")
        ReadFromIbwon.Sikdae = Trim(dRr("it_sikdae") & "")
        ReadFromIbwon.Doload = GetStr(Trim(dRr("it_doload") & ""), 0)
        ReadFromIbwon.IbLoad = GetStr(Trim(dRr("it_ibload") & ""), 0)
        ReadFromIbwon.Chamgo = Trim(dRr("it_chamgo") & "")
        ReadFromIbwon.Gongsang = Trim(dRr("it_gongsang") & "")
        ReadFromIbwon.Gongjae = Trim(dRr("it_gongje") & "")
        ReadFromIbwon.DrgCode = Trim(dRr("it_drgcode") & "")
        ReadFromIbwon.Yuhyung = Trim(dRr("ch_yuhyung"))
        ' Start and end dates each fill two fields: chungYmd and Startymd both get ch_startymd,
        ' and Teymd and Endymd both get ch_endymd.
        ReadFromIbwon.chungYmd = Trim(dRr("ch_startymd") & "")
        ReadFromIbwon.Teymd = Trim(dRr("ch_endymd") & "")
        ReadFromIbwon.Startymd = Trim(dRr("ch_startymd") & "")
        ReadFromIbwon.Endymd = Trim(dRr("ch_endymd") & "")
        ReadFromIbwon.Jabo = Trim(dRr("ch_jabo") & "")
        ReadFromIbwon.JaboYn = ""
        ' JaboYn is "Y" only when ch_jabo is exactly "1"; any other value leaves it empty.
        If Trim(dRr("ch_jabo") & "") = "1" Then ReadFromIbwon.JaboYn = "Y"
        ReadFromIbwon.Kwamok = Trim(dRr("ch_kwamok") & "")
        ReadFromIbwon.Gubun = Trim(dRr("ch_gubun") & "")
        ' The stay length always starts at 0 here.
        ReadFromIbwon.IbwonIlsu = 0
        ReadFromIbwon.Suname = Trim(dRr("it_suname") & "")
        ReadFromIbwon.SimChk = Trim(dRr("ch_simchk") & "")
        ReadFromIbwon.GumChk = Trim(dRr("ch_etc10") & "")
    End Function
#End Region

#Region "웨스프리머그린"
    ' 웨스프리머그린 조회
    Private Function DataMove_List_We() As String
        ' The start date is captured before the scan and returned unchanged.
        Dim sYmd As String = MovR.sYmd
        Dim r As Integer = 0

        With Me
            .sprDataMove.Sheets(1).Visible = True
            .sprDataMove.ActiveSheetIndex = 1

            With .sprDataMove.Sheets(1)
                .Columns(.Columns("C").Index).Label = "C"

                ' The sheet is cleared and emptied so rows from an earlier search never remain.
                If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)

                .RowCount = 0
            End With

            Dim sFirstYmd = MovR.sYmd
            Dim H_Gubun As String = ""
            Dim N_Gubun As String = ""

            HanbangGubun(MovR.Saup, H_Gubun, N_Gubun)

            ' The yyyyMM strings are fixed-width digits, so text comparison orders them by date;
            ' 20231115 to 20240210 visits 202311, 202312, 202401 and 202402.
            While Mid(sFirstYmd, 1, 6) <= Mid(MovR.eYmd, 1, 6)
                Dim tYr As Integer = Mid(sFirstYmd, 1, 4)
                Dim tMn As Integer = Mid(sFirstYmd, 5, 2)

                ' Each month's records live in their own table, named "jr" plus yyyyMM, and this
                ' table name is kept in a shared form field.
                JrTable = "jr" & Strings.Left(sFirstYmd, 6)

                ' A month whose table does not exist is skipped, and the loop still advances to
                ' the next month.
                If TableExist(myCon, H_Gubun, MovR.dbJDbName, JrTable, False) = True Then
                    Dim sSql As String = " SELECT *, " + Decryptsql("jr_jumin", "jrjumin") & " FROM " & JrTable & " "

                    sSql = sSql & vbLf & " WHERE jr_saup = '" & MovR.Saup & "' "
                    sSql = sSql & vbLf & " AND jr_weibgu = '2' "
                    ' Each monthly table is filtered by the whole sYmd to eYmd range, not by that
                    ' month alone.
                    sSql = sSql & vbLf & " AND jr_ymd >= '" & MovR.sYmd & "' "
                    sSql = sSql & vbLf & " AND jr_ymd <= '" & MovR.eYmd & "' "

                    ' A type code of "00" adds no type filter, while "04" takes every code up to
                    ' "04" by string comparison.
                    If MovR.Yuh <> "00" Then
                        If Trim(MovR.Yuh) = "04" Then
                            sSql = sSql & vbCrLf & "  AND jr_yuhyung <= '04' "
                        Else
                            sSql = sSql & vbCrLf & "  AND jr_yuhyung = '" & MovR.Yuh & "' "
                        End If
                    End If
                    sSql = sSql & vbCrLf & "  AND jr_chojae NOT iN ( '8', 'E' ) "

                    sSql = sSql & vbLf & " AND jr_dc <> '1' "

                    ' Grouping gives one listed row for each chart and type pair.
                    sSql = sSql & vbLf & " GROUP BY jr_chart, jr_yuhyung "

                    sSql = sSql & vbLf & " ORDER BY jr_chart ASC, jr_yuhyung ASC, jr_dd ASC "

                    Dim dt As DataTable = My_SELECT(myCon, sSql, MovR.dbJDbName)

                    ' An empty month is skipped, and the scan goes on to the next month.
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                    Else

                    ' r carries on across months, so each month's rows are appended below the
                    ' earlier ones.
                    .sprDataMove.Sheets(1).RowCount = r + dt.Rows.Count

                    For Each dRr As DataRow In dt.Rows
                        With .sprDataMove.Sheets(1)
                            .Cells(r, .Columns("C").Index).Value = False
                            ' The chart number is zero-padded to eight digits, so "123" shows as
                            ' "00000123".
                            .Cells(r, .Columns("차트번호").Index).Value = Format(Val(Trim(dRr("jr_chart"))), "00000000")
                            .Cells(r, .Columns("수진자명").Index).Value = dRr("jr_suname")
                            .Cells(r, .Columns("유형").Index).Value = CodeMyungSeek("유형", dRr("jr_yuhyung"), False, "", False)
                            .Cells(r, .Columns("유형코드").Index).Value = dRr("jr_yuhyung")

                            ' The tag joins the two flags, so jr_simsa "1" and jr_etc20 "" give
                            ' "1".
                            .Rows(r).Tag = Trim(dRr("jr_simsa") & "") & Trim(dRr("jr_etc20") & "")

                            If Trim(dRr("jr_etc20") & "") = "1" Then .Rows(r).ForeColor = Color.Blue

                            ' Red is set after blue, so a row flagged by both turns red when
                            ' MovR.MoveNot is on.
                            If Trim(dRr("jr_simsa") & "") = "1" Then
                                If MovR.MoveNot = True Then .Rows(r).ForeColor = Color.Red
                            End If
                        End With

                        r += 1
                    Next
                    End If
                End If

                ' December rolls over to January of the next year, and the day is reset to "01"
                ' below.
                tMn += 1
                If tMn > 12 Then
                    tYr += 1
                    tMn = 1
                End If
                sFirstYmd = Format(Val(tYr), "0000") & Format(Val(tMn), "00") & "01"
            End While
        End With

        Return sYmd
    End Function
#End Region

    ''' <summary>
    ''' Refreshes MovR from the parent form, then shows the history sheet and hides the list sheet.
    ''' </summary>
    Private Sub btnHistory_Click(sender As Object, e As EventArgs) Handles btnHistory.Click
        ' 셋업 마다 해야하니 주의
        DataMove_Jogun()

        Me.sprDataMove.Sheets(0).Visible = True
        Me.sprDataMove.Sheets(1).Visible = False

        DataMoveHistoryLoad()
    End Sub

    '스프레드 일수 셋팅
    Private Sub SpreadDaySetting()
        Dim sTimes As String = "01"
        Dim sMoveDate As Date

        ' sTimes "01" is converted to the day number 1, giving the first day of the selected
        ' month.
        sMoveDate = New Date(_frmChungGu.dtpMonth.Value.Year, _frmChungGu.dtpMonth.Value.Month, sTimes)

        Dim iDay As Integer = NalsuGaesan2(sMoveDate.Year, sMoveDate.Month)

        With Me.sprDataMove
            ' Switches the grid to sheet 1 as a side effect, and the day labels go on that sheet.
            .ActiveSheetIndex = 1
            With .ActiveSheet
                Dim x As Integer
                ' The loop is inclusive, so a 31-day month labels columns 3 through 33.
                For x = 3 To iDay + 2
                    .ColumnHeader.Cells(0, x).Value = (x - 2) & "일"
                Next
            End With

        End With
    End Sub

#Region "이동내역조회"
    '이동내역조회
    Private Sub DataMoveHistoryLoad()
        ' Loads bc rows into sheet 0, one row per saved move record.
        Me.sprDataMove.ActiveSheetIndex = 0

        Dim sSql As String = " SELECT * FROM bc "

        ' Only records whose whole start to end range lies inside sYmd to eYmd are returned.
        sSql = sSql & vbCrLf & " WHERE bc_startymd >='" & MovR.sYmd & "' "
        sSql = sSql & vbCrLf & " AND bc_endymd <= '" & MovR.eYmd & "' "
        sSql = sSql & vbCrLf & " ORDER BY bc_ymd "

        Dim dt As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            Me.sprDataMove.Sheets(0).RowCount = dt.Rows.Count

            Dim r As Integer = 0
            For Each dRr As DataRow In dt.Rows
                With Me.sprDataMove.Sheets(0)
                    .Cells(r, 0).Value = Dtrim(Trim(dRr("bc_ymd") & ""))
                    ' The view scrolls to the row dated today by dtpNow; if several rows match,
                    ' the last one wins.
                    If Trim(dRr("bc_ymd") & "") = Format(_frmChungGu.dtpNow.Value, "yyyyMMdd") Then
                        Me.sprDataMove.SetViewportTopRow(0, r)
                    End If
                    .Cells(r, 1).Value = Trim(dRr("bc_saup") & "")
                    .Cells(r, 2).Value = Trim(dRr("bc_weibgu") & "")
                    .Cells(r, 3).Value = Trim(dRr("bc_yuhyung") & "")
                    ' Stored dates such as "20240105" are shown as "2024-01-05".
                    .Cells(r, 4).Value = Format(Val(Trim(dRr("bc_startymd") & "")), "0000-00-00")
                    .Cells(r, 5).Value = Format(Val(Trim(dRr("bc_endymd") & "")), "0000-00-00")
                    .Cells(r, 6).Value = Trim(dRr("bc_startchart") & "")
                    .Cells(r, 7).Value = Trim(dRr("bc_endchart") & "")
                    .Cells(r, 8).Value = Trim(dRr("bc_notmove") & "")
                    ' Counts get thousands separators, so 12345 shows as "12,345".
                    .Cells(r, 9).Value = Format(Val(Trim(dRr("bc_jikjang") & "")), "#,0")
                    .Cells(r, 10).Value = Format(Val(Trim(dRr("bc_gukmin") & "")), "#,0")
                    .Cells(r, 11).Value = Format(Val(Trim(dRr("bc_boho") & "")), "#,0")
                    .Cells(r, 12).Value = Format(Val(Trim(dRr("bc_ilban") & "")), "#,0")
                    .Cells(r, 13).Value = Format(Val(Trim(dRr("bc_jabo") & "")), "#,0")
                    .Cells(r, 14).Value = Format(Val(Trim(dRr("bc_sanjae") & "")), "#,0")
                    .Cells(r, 15).Value = Format(Val(Trim(dRr("bc_100") & "")), "#,0")
                    .Cells(r, 16).Value = Format(Val(Trim(dRr("bc_chongsu") & "")), "#,0")
                    .Cells(r, 17).Value = Trim(dRr("bc_chamgo") & "")
                End With

                r += 1
            Next
        End If
    End Sub
#End Region

#Region "변수셋팅"
    ''' <summary>
    ''' Copies every move condition from the parent form into MovR and returns False when the
    ''' selected month does not match the end date.
    ''' </summary>
    Private Function DataMove_Jogun() As Boolean
        Dim S_Chart As String = ""
        Dim E_Chart As String = ""

        With _frmChungGu
            MovR.Saup = .cmbSaup.SelectedValue
            MovR.ChartAll = .chkAll.Checked
            ' Both chart bounds are always empty strings here.
            MovR.sChart = S_Chart
            MovR.eChart = E_Chart
            MovR.Chamgo = Trim(.txtMoveChamgo.Text)
            MovR.Yuh = .cmbYuhyung.SelectedValue
            MovR.Weibgu = "외래"
            If .optIb.Checked = True Then MovR.Weibgu = "입원"
            MovR.Ym = Format(.dtpMonth.Value, "yyyyMM")
            MovR.sYmd = Format(.dtpSymd.Value, "yyyyMMdd")
            MovR.eYmd = Format(.dtpEymd.Value, "yyyyMMdd")

            ' The work month must equal the end date's month; Ym 202402 with eYmd 20240310 shows a
            ' message and returns False.
            If MovR.Ym <> Strings.Left(MovR.eYmd, 6) Then
                MsgBox("해당년월을 먼저 변경하세요")
                Return False
            End If

            MovR.MoveNot = .chkMoveNot.Checked

            ' A "Y" setup flag takes the Mis, Setup38 and Setup39 folders, otherwise the Jinryo,
            ' Gdisk and Disk folders; each database name is that folder plus the business code.
            If UCase(WKSREC(MovR.Saup).kSetup11) = "Y" Then
                MovR.Hanbang = True
                MovR.dbJDbName = WSREC.MisDir & MovR.Saup

                If Trim(MovR.Weibgu) = "외래" Then
                    MovR.dbGDbName = WSREC.Setup38 & MovR.Saup
                Else
                    MovR.dbGDbName = WSREC.Setup39 & MovR.Saup
                End If
            Else
                MovR.Hanbang = False
                MovR.dbJDbName = WSREC.JinryoDir & MovR.Saup

                If Trim(MovR.Weibgu) = "외래" Then
                    MovR.dbGDbName = WSREC.GdiskDir & MovR.Saup
                Else
                    MovR.dbGDbName = WSREC.DiskDir & MovR.Saup
                End If
            End If
        End With

        Return True
    End Function
#End Region

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' The busy flag stays set for the whole run and is cleared on every exit path.
        _frmChungGu.subFormIng = True

        btnOk.Enabled = False
        btnHistory.Enabled = False

        Me.sprDataMove.ActiveSheetIndex = 1

        ' 셋업 마다 해야하니 주의
        If DataMove_Jogun() = False Then
            btnOk.Enabled = True
            btnHistory.Enabled = True
            _frmChungGu.subFormIng = False
            Exit Sub
        End If

        Dim iMoveBcAuto As Double = 0

        ' BcSave(0) runs before the move, and its return value is passed back to BcSave only when
        ' rows were found.
        iMoveBcAuto = BcSave(0)

        pnlMove.Visible = True
        cBar.IsRunning = True

        ' The inpatient option on the parent form chooses the inpatient move; otherwise the
        ' outpatient move runs.
        If _frmChungGu.optIb.Checked = True Then
            lblinfo.Text = "☆ 해당기간동안 입퇴원등록에서 진료마감일자를 입력한 데이타건수입니다."
            IbwonMove()
        Else
            lblinfo.Text = ""
            WereMove()
        End If

        pnlMove.Visible = False

        ' The empty check reads the row count of the active sheet after the move has run.
        If sprDataMove.ActiveSheet.RowCount < 1 Then
            Msg("이동할 자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
        Else
            BcSave(iMoveBcAuto)
            Msg("처방자료이동이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If

        btnOk.Enabled = True
        btnHistory.Enabled = True

        _frmChungGu.subFormIng = False
    End Sub

#Region "bcLastAutoSeek"
    ''' <summary>
    ''' LAST_INSERT_ID returns the last auto id made on this connection; the bc_ymd filter only
    ''' decides whether any row comes back, so a date with no bc rows gives 0.
    ''' </summary>
    Private Function bcLastAutoSeek(Ymd As String) As Double
        Dim sSql As String = " SELECT LAST_INSERT_ID() AS bcauto FROM bc "
        sSql &= " WHERE bc_ymd = '" & Ymd & "' "
        Dim dt As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        If dt.Rows.Count < 1 Then Return 0
        bcLastAutoSeek = dt.Rows(0).Item("bcauto")
    End Function
#End Region

End Class
