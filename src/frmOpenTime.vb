' Keeps one record per day in table gh under gh_saup '99', holding an HHmm time in gh_doctor and a
' 0/1 flag in gh_movesu, and lists the records for the month chosen in dtpYmd. firstSetting is the
' entry point: it derives a day from a yyyyMM string, sets both pickers, then fills the grid
' through ListLoad and loads the chosen day through jisuLoad. Save, delete and cancel each reset
' the time editor through Clear and refill the grid. Double-clicking a grid row copies that row
' back into the editors. The default time comes from WSREC.Setup5, or 0830 when that is blank.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports cspModCommon
Imports cspModComSpread

Public Class frmOpenTime

    Public Sub firstSetting(ByVal Ym As String)
        Call modComSpread.SpreadSetCursor(Me)

        Dim dayNo As Integer = Now.Day
        ' Today's day number is clamped to the month's length. For example, Ym "202302" on the
        ' 31st gives DaysInMonth(2023, 2) = 28, so Ymd becomes "20230228". If Ym fails the check,
        ' today's day is used unclamped.
        If Len(Ym) = 6 AndAlso IsNumeric(Ym) AndAlso Val(Mid(Ym, 1, 4)) >= 1 AndAlso Val(Mid(Ym, 5, 2)) >= 1 AndAlso Val(Mid(Ym, 5, 2)) <= 12 Then
            dayNo = Math.Min(dayNo, Date.DaysInMonth(CInt(Mid(Ym, 1, 4)), CInt(Mid(Ym, 5, 2))))
        End If
        Dim Ymd As String = Ym & Format(dayNo, "00")

        Dim bTime As String
        ' Colons are stripped, so a setting such as "08:30" becomes "0830".
        bTime = Replace(WSREC.Setup5, ":", "")
        If Trim(bTime) = "" Then bTime = "0830"

        dtpYmd.Value = (Format(Val(Ymd), "0000-00-00"))
        ' Val("0830") is 830, which Format turns into "08:30" and appends to the date text.
        dtpTime.Value = (Format(Val(Ymd), "0000-00-00") & " " & Format(Val(bTime), "00:00"))

        Call ListLoad()
        Call jisuLoad(Ymd)

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        Dim Ymd As String = Format(dtpYmd.Value, "yyyyMMdd")
        Dim Jisu As String = Format(dtpTime.Value, "HHmm")

        If Trim(Jisu) = "" Then Exit Sub

        Dim jisuf As String = CStr(0)
        If (chkJisu.Checked = True) Then jisuf = CStr(1)

        ' Date and time go in as yyyyMMdd and HHmm text, and the checkbox goes in as "1" or "0".
        ' REPLACE INTO overwrites an existing row that matches on the table's keys instead of
        ' adding another.
        Dim sSql As String = " REPLACE INTO gh "
        sSql += " ( gh_saup, gh_ymd, gh_doctor, gh_movesu, gh_jinsu, gh_username ) "
        sSql += " VALUES ( "
        sSql += " '99', '" & Ymd & "', '" & Jisu & "', '" & jisuf & "', '', '' ) "
        Call My_EXECUTE(myCon, sSql, WSREC.DBDir)

        ' Clear leaves dtpYmd untouched, so ListLoad refills the same month.
        Call Clear()
        Call ListLoad()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Call Clear()
        Call ListLoad()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        Dim Ymd As String = Format(dtpYmd.Value, "yyyyMMdd")
        ' DefaultButton2 makes No the preselected answer.
        If MsgBox(Format(Val(Ymd), "0000년 00월 00일") & " 자료를 삭제하시겠습까?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "가 나 다 (주)") = vbNo Then Exit Sub

        Dim sSql As String = " DELETE FROM gh "
        sSql += " WHERE gh_saup = '99'"
        sSql += " AND gh_ymd = '" & Ymd & "' "
        Call My_EXECUTE(myCon, sSql, WSREC.DBDir)

        Call Clear()
        Call ListLoad()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The reload runs on a click on the control, not on a change of its value.
    ''' </summary>
    Private Sub dtpYmd_Click(sender As Object, e As EventArgs) Handles dtpYmd.Click

        Dim Ymd As String = Format(dtpYmd.Value, "yyyyMMdd")
        Call ListLoad()
        Call jisuLoad(Ymd)
    End Sub

    Private Sub Clear()
        Dim bTime As String
        bTime = Replace(WSREC.Setup5, ":", "")
        If Trim(bTime) = "" Then bTime = "0830"

        ' The time picker is reset to today's date, which can differ from the date in dtpYmd.
        dtpTime.Value = Format(Now, "yyyy-MM-dd") & " " & Format(Val(bTime), "00:00")
        chkJisu.Checked = False
    End Sub

    Private Sub jisuLoad(ByVal Ymd As String)
        Dim dt As DataTable = Nothing

        Dim sSql As String = " SELECT * FROM gh "
        sSql += " WHERE gh_saup = '99' "
        sSql += " AND gh_ymd = '" & Ymd & "' "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)
        If dt.Rows.Count < 1 Then
            dt = Nothing
            ' When the date has no row, the time control keeps its current value and the flag is cleared.
            chkJisu.Checked = False
            Exit Sub
        End If

        Dim Jisu As String = Trim(dt.Rows(0).Item("gh_doctor") & "")
        Dim Jisuf As String = Trim(dt.Rows(0).Item("gh_movesu") & "")
        ' Any stored flag other than "1" counts as off.
        If Trim(Jisuf) <> "1" Then Jisuf = "0"
        dt = Nothing

        ' A stored time such as "0915" becomes Val 915 and is shown as "09:15".
        dtpTime.Value = Format(Val(Ymd), "0000-00-00") & " " & Format(Val(Jisu), "00:00")
        chkJisu.Checked = (Trim(Jisuf) = "1")
    End Sub


    Private Sub ListLoad()
        Dim dt As DataTable = Nothing

        Dim rtnRow As Integer = -1

        ' Holds the yyyyMM month key, which is compared with the first six characters of gh_ymd.
        Dim bTime As String = Format(dtpYmd.Value, "yyyyMM")

        Dim saup As String
        Dim Jisu As String
        Dim Gigi As String

        With sprList.Sheets(0)
            ' The grid is emptied first, so a month with no rows shows an empty list.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        Dim sSql As String = " SELECT * FROM gh "
        sSql += " WHERE gh_saup = '99' "
        sSql += " AND LEFT(gh_ymd, 6) = '" & bTime & "' "
        sSql += " ORDER BY gh_ymd ASC "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)
        If dt.Rows.Count < 1 Then
            dt = Nothing
            Exit Sub
        End If

        With sprList.Sheets(0)
            .RowCount = dt.Rows.Count
            For Each ro As DataRow In dt.Rows
                saup = Trim(ro.Item("gh_ymd") & "")
                Jisu = Trim(ro.Item("gh_doctor") & "")
                Gigi = Trim(ro.Item("gh_movesu") & "")

                If Trim(Gigi) <> "1" Then Gigi = "0"

                ' rtnRow starts at -1, so the first data row is written to index 0.
                rtnRow = rtnRow + 1

                .Cells(rtnRow, .Columns("일자").Index).Value = Format(Val(saup), "0000-00-00")
                .Cells(rtnRow, .Columns("개문시각").Index).Value = Format(Val(Jisu), "00:00")
                ' The checkbox cell is set only for flag "1". Other rows leave it empty.
                If Trim(Gigi) = "1" Then .Cells(rtnRow, .Columns("차등지수적용").Index).Value = True

            Next
        End With
        dt = Nothing

    End Sub

    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        ' Double-clicks on the row header are ignored.
        If e.RowHeader = True Then Exit Sub

        Dim saup As String
        Dim Jisu As String
        Dim gigi As String

        With sprList.Sheets(0)
            ' These lines reverse ListLoad's display formatting, so "2023-02-28" becomes
            ' "20230228" and "09:15" becomes "0915".
            saup = Replace(.Cells(e.Row, .Columns("일자").Index).Value, "-", "")
            Jisu = Replace(.Cells(e.Row, .Columns("개문시각").Index).Value, ":", "")

            gigi = CStr(0)
            If CBool(.Cells(e.Row, .Columns("차등지수적용").Index).Value) Then gigi = CStr(1)
        End With

        dtpYmd.Value = (Format(Val(saup), "0000-00-00"))
        dtpTime.Value = (Format(Val(saup), "0000-00-00") & " " & Format(Val(Jisu), "00:00"))

        If Trim(gigi) = "1" Then
            chkJisu.Checked = True
        Else
            chkJisu.Checked = False
        End If

    End Sub

End Class
