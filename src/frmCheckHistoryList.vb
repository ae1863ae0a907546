' Shows a grid of past search runs for one billing month, read from the gumhis or hgumhis table.
' The caller sets deR and then calls firstSetting. firstSetting sets the option buttons from deR,
' sets the title and fills the grid through listLoad. The formLoaded flag keeps the option-change
' handlers from reloading while firstSetting is still setting the buttons. After that, each option
' change reloads the grid from the database.
Imports braneTec.modChunggu
Imports cspModCommon
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports Newtonsoft.Json
Public Class frmCheckHistoryList
    Public errorIndex As String

    ''' <summary>
    ''' Stays False until the first load succeeds, so option changes made inside firstSetting do not
    ''' trigger extra reloads.
    ''' </summary>
    Dim formLoaded As Boolean
    ''' <summary>
    ''' Must be assigned before firstSetting runs; its dbYm, dbYh and dbWeibgu values set the month
    ''' label, table choice and filter.
    ''' </summary>
    Public deR As DBEntri
    ''' <summary>
    ''' Returns False when the month has no history rows, and formLoaded then stays False.
    ''' </summary>
    Public Function firstSetting() As Boolean


        SpreadSetCursor(Me)

        ' Val turns "202403" into 202403, which the pattern shows as "2024년 03월".
        lblYm.Text = Format(Val(deR.dbYm), "0000년 00월")

        ' Without WSREC.HanbangYn the panel stays hidden and optYangbang is forced, so listLoad
        ' always reads gumhis. dbYh is compared case-insensitively.
        If WSREC.HanbangYn Then
            pnlHanbang.Visible = True
            If UCase(deR.dbYh) = "H" Then
                optHanbang.Checked = True
            Else
                optYangbang.Checked = True
            End If
        Else
            optYangbang.Checked = True
        End If

        ' Any dbWeibgu other than "1" selects optWe; this method never selects optAll.
        If Trim(deR.dbWeibgu) = "1" Then
            optIb.Checked = True
        Else
            optWe.Checked = True
        End If

        titleSetting()

        If listLoad() = False Then Return False
        formLoaded = True

        Return True
    End Function

    Private Sub titleSetting()
        If optHanbang.Checked Then
            lblTitle.Text = "한 방 검 색 과 거 내 역"
        ElseIf WSREC.HanbangYn Then
            lblTitle.Text = "양 방 검 색 과 거 내 역"
        Else
            lblTitle.Text = "검 색 과 거 내 역"
        End If

    End Sub
    Private Function listLoad() As Boolean
        Dim sql As String
        Dim dt As DataTable
        Dim rowIndex As Integer = -1
        Dim gumhisTable As String

        ' The table is chosen from the option button, not from deR.
        gumhisTable = If(optHanbang.Checked, "hgumhis", "gumhis")

        ' The grid is cleared first, so a reload that finds no rows leaves it empty.
        With sprList.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        ' optIb gives "1" and optWe gives "2". When neither is checked (optAll), "0" stays and the
        ' gum_weibgu filter is left out.
        Dim weibgu As String = "0"
        If optIb.Checked Then
            weibgu = "1"
        ElseIf optWe.Checked Then
            weibgu = "2"
        End If

        sql = " SELECT * FROM " & gumhisTable & ""
        ' Single quotes in the month are doubled so the value stays inside the SQL string literal.
        sql = sql & " WHERE gum_ym = '" & Replace(deR.dbYm, "'", "''") & "' "
        If Trim(weibgu) <> "0" Then
            sql = sql & " AND gum_weibgu = '" & weibgu & "' "
        End If

        sql = sql & " ORDER BY gum_weibgu ASC, gum_sde, gum_gubun ASC, gum_chasu ASC, gum_ymd ASC, gum_etc1 ASC  "

        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count < 1 Then
            Msg(Format(Val(deR.dbYm), "0000년 00월") & " 검색 과거내역이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            dt.Dispose()
            dt = Nothing
            Return False
        End If

        With sprList.ActiveSheet
            ' Cells are placed by column tag, looked up through this helper, not by fixed column
            ' positions.
            Dim Tidx = Function(TagStr As String) .Columns(TagStr).Index
            .RowCount = dt.Rows.Count
            For Each dtr As DataRow In dt.Rows
                rowIndex = rowIndex + 1

                ' Any gum_weibgu value other than "1" is shown as 외래.
                .Cells(rowIndex, Tidx("구분")).Value = If(Trim(dtr("gum_weibgu") & "") = "1", "입원", "외래")
                .Cells(rowIndex, Tidx("청구유형")).Value = sdeNameSeek(Trim(dtr("gum_sde") & ""))
                .Cells(rowIndex, Tidx("차수")).Value = Trim(dtr("gum_chasu") & "")
                .Cells(rowIndex, Tidx("청구단위")).Value = weekNameSeek(Trim(dtr("gum_week") & ""))
                ' For example, "20240315" becomes 20240315 and then "2024-03-15".
                .Cells(rowIndex, Tidx("청구일자")).Value = Format(Val(Trim(dtr("gum_ymd") & "")), "0000-00-00")
                ' gum_etc1 fills both this column and 시작일시.
                .Cells(rowIndex, Tidx("검색일시")).Value = Format(Val(Trim(dtr("gum_etc1") & "")), "0000-00-00 00:00:00")
                .Cells(rowIndex, Tidx("청구구분")).Value = chungguNameSeek(Trim(dtr("gum_chunggu") & ""), Trim(dtr("gum_etc3") & ""))
                .Cells(rowIndex, Tidx("사업자")).Value = Trim(dtr("gum_saup") & "")
                .Cells(rowIndex, Tidx("유형구분")).Value = chungYuhyungNameSeek(Trim(dtr("gum_gubun") & ""), "", "", True)
                .Cells(rowIndex, Tidx("보험유형")).Value = YuhyungSeek(Trim(dtr("gum_yuhyung") & ""))
                .Cells(rowIndex, Tidx("시작차트")).Value = Trim(dtr("gum_schart") & "")
                .Cells(rowIndex, Tidx("종료차트")).Value = Trim(dtr("gum_echart") & "")
                ' The count fields are copied as stored, without trimming or formatting.
                .Cells(rowIndex, Tidx("대상건수")).Value = dtr("gum_cnt")
                .Cells(rowIndex, Tidx("진행건수")).Value = dtr("gum_ccnt")
                .Cells(rowIndex, Tidx("청구건수")).Value = dtr("gum_rcnt")
                .Cells(rowIndex, Tidx("에러건수")).Value = dtr("gum_ecnt")
                .Cells(rowIndex, Tidx("주민체크")).Value = Trim(dtr("gum_juminchk") & "")
                .Cells(rowIndex, Tidx("심사체크")).Value = Trim(dtr("gum_simchk") & "")
                .Cells(rowIndex, Tidx("삭제체크")).Value = Trim(dtr("gum_delchk") & "")
                .Cells(rowIndex, Tidx("상병체크")).Value = Trim(dtr("gum_skchk") & "")
                .Cells(rowIndex, Tidx("의급체크")).Value = Trim(dtr("gum_etc2") & "")
                .Cells(rowIndex, Tidx("시작일시")).Value = Format(Val(Trim(dtr("gum_etc1") & "")), "0000-00-00 00:00:00")
                .Cells(rowIndex, Tidx("종료일시")).Value = Format(Val(Trim(dtr("gum_edate") & "")), "0000-00-00 00:00:00")
                .Cells(rowIndex, Tidx("검색차트")).Value = Trim(dtr("gum_etc3") & "")
            Next

        End With


        dt.Dispose()
        dt = Nothing

        Return True
    End Function

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frmCheckHistoryList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Both medicine-type options share this handler; the title is reset before the reload, and the
    ''' reload result is ignored.
    ''' </summary>
    Private Sub optYangbang_CheckValueChanged(sender As Object, e As EventArgs) Handles optYangbang.CheckValueChanged, optHanbang.CheckValueChanged
        If formLoaded = False Then Return
        titleSetting()
        listLoad()

    End Sub

    Private Sub optIb_CheckValueChanged(sender As Object, e As EventArgs) Handles optIb.CheckValueChanged, optWe.CheckValueChanged, optAll.CheckValueChanged
        If formLoaded = False Then Return
        listLoad()
    End Sub

End Class
