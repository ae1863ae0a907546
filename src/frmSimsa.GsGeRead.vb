' Loads one record's detail rows from two MySQL tables into spreadsheet grids on this form and on
' frmDetail2. gsRead fills sprSk from the gs table and sets display state from the loaded data: it
' picks an option button from the result column and shows or hides column groups. geRead reads the
' ge table and lays out frmDetail2.sprYs row by row, with header rows, a summed number row, date
' separators and detail lines. Both build their filters from the shared gData and deR values, and
' they exit early when no rows match.
Imports braneTec.modChunggu
Imports braneTec.modCommonSimsa
Imports cspModComSpread.modComSpread
Imports cspModCommon.modCommon
Imports braneTec.modSimchk
Imports braneTec.modSimsa
Imports braneTec.modUtil
Imports FarPoint.Win.Spread

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Escapes quote and backslash characters with MySqlHelper.EscapeString so that values can be
    ''' spliced into the quoted SQL literals below; Nothing is turned into "" first.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Naewonil holds one character per day of the month; a day counts when its character, trimmed,
    ''' is neither "0" nor empty (a day past the string's end is no visit).
    ''' </summary>
    Private Function FirstDateSeek(Naewonil As String, Ym As String, Optional LastDate As Boolean = False) As String
        If LastDate Then
            ' With Naewonil "00120", this backward scan returns Ym & "04", and the forward scan
            ' below returns Ym & "03".
            For i As Integer = 31 To 1 Step -1
                If Trim(Mid(Naewonil, i, 1)) <> "0" AndAlso Trim(Mid(Naewonil, i, 1)) <> "" Then
                    FirstDateSeek = Ym & Format(i, "00")
                    Exit Function
                End If
            Next
        Else
            For i As Integer = 1 To 31
                If Trim(Mid(Naewonil, i, 1)) <> "0" AndAlso Trim(Mid(Naewonil, i, 1)) <> "" Then
                    FirstDateSeek = Ym & Format(i, "00")
                    Exit Function
                End If
            Next
        End If

        ' Reached only when no day character qualifies, for example with an empty or all-zero
        ' Naewonil.
        FirstDateSeek = ""
    End Function


    Private Sub gsRead()
        Dim dt As DataTable
        Dim SqlStr As String
        Dim TbName As String
        Dim i As Integer
        ' Chooses which name table the subquery reads, based on deR.dbYh.
        TbName = If(UCase(deR.dbYh) = "Y", "sk", "hsk")

        SqlStr = " SELECT gs_skcode, "
        ' When gs_etc3 is blank, the name comes from the newest sk row (highest sk_ymd) for that
        ' code; otherwise gs_etc3 is shown as is.
        SqlStr = SqlStr & vbCrLf & " CASE WHEN gs_etc3 = '' THEN (SELECT sk_kormyung FROM " & WSREC.DBDir & "." & TbName & " WHERE sk_code = gs_skcode ORDER By sk_ymd DESC LIMIT 1) "
        SqlStr = SqlStr & vbCrLf & "      ELSE gs_etc3 "
        SqlStr = SqlStr & vbCrLf & "      END sk_kormyung, "
        SqlStr = SqlStr & vbCrLf & " gs_etc4, gs_susul, gs_kwamok,  gs_sanghae, gs_specialcode,  gs_ymd, ' ', gs_result, gs_skgubun, gs_etc1, gs_etc2"
        ' The physical table name is "gs" followed by the deR.dbGFile suffix, so each file value
        ' points at its own table.
        SqlStr = SqlStr & vbCrLf & " FROM gs" & deR.dbGFile & " "
        SqlStr = SqlStr & vbCrLf & " WHERE gs_section = '" & SqlText(gData.Section) & "' "
        SqlStr = SqlStr & vbCrLf & " AND gs_saup = '" & SqlText(deR.dbSaup) & "' "
        SqlStr = SqlStr & vbCrLf & " AND gs_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        SqlStr = SqlStr & vbCrLf & " AND gs_chart = '" & SqlText(gData.Chart) & "' "
        SqlStr = SqlStr & vbCrLf & " AND gs_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        SqlStr = SqlStr & vbCrLf & " AND gs_ackgubun = '" & SqlText(gData.ackGubun) & "' "
        SqlStr = SqlStr & vbCrLf & " AND gs_gidup = '" & SqlText(gData.giDup) & "' "

        ' The week filter is added only when the weibgu value is "2".
        If deR.dbWeibgu = "2" Then
            SqlStr = SqlStr & vbCrLf & " AND gs_week = '" & SqlText(deR.dbWeek) & "' "
        End If

        SqlStr = SqlStr & vbCrLf & " ORDER BY gs_dup ASC "

        dt = My_SELECT(myCon, SqlStr, deR.dbGDbName)

        ' With no matching rows the sub returns before binding, so sprSk keeps whatever it showed
        ' before.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        ' Binding the DataTable replaces the sheet's rows, and later lookups such as Columns("결과")
        ' depend on the sheet having columns with those labels.
        sprSk.Sheets(0).DataSource = dt

        '검사 - 영업소 일때 만 
        If gData.Yuhyung = "08" Then
            Dim gubun As String
            gubun = ""
            With sprSk.Sheets(0)
                For intRow As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    ' Only the first non-empty result value decides the option. With values ""
                    ' then "2", OptSan5 is checked first, and OptSan2 is checked on the next row.
                    If gubun = "" Then
                        gubun = .Cells(intRow, .Columns("결과").Index).Value
                        If gubun = "1" Then '제거
                            OptSan1.Checked = True
                        ElseIf gubun = "2" Then '분립
                            OptSan2.Checked = True
                        ElseIf gubun = "6" Then '분할
                            OptSan3.Checked = True
                        ElseIf gubun = "3" Then '합병
                            OptSan4.Checked = True
                        Else         '부진정
                            OptSan5.Checked = True
                        End If
                    End If
                Next
            End With
        End If


        With sprSk.Sheets(0)
            If gData.Yuhyung = "07" Then
                ' Columns(a, b) covers the whole span from the first named column to the second,
                ' so every column between them is hidden or shown together.
                .Columns(.Columns("상해").Index, .Columns("특정").Index).Visible = False
                .Columns(.Columns("면허종류").Index, .Columns("면허번호").Index).Visible = False
            Else
                .Columns(.Columns("상해").Index, .Columns("특정").Index).Visible = True
                .Columns(.Columns("면허종류").Index, .Columns("면허번호").Index).Visible = True
            End If

        End With

        dt = Nothing
    End Sub

    Private Sub geRead()
        Dim dt As DataTable
        Dim SqlStr As String
        Dim strGyobu As String
        Dim i As Integer
        Dim rowCnt As Integer
        Dim gyobuNum As Single '교부번호
        Dim oldGyobu, oldDate As String

        oldGyobu = ""
        oldDate = ""

        SqlStr = " SELECT ge_ymd, ge_gyobu, ge_ilsu, ge_dup, ge_ycode, ge_ysmyung, ge_yewe, ge_ilto, ge_haesu, ge_chongto, ge_etc2, ge_etc3 "
        SqlStr = SqlStr & vbCrLf & " FROM ge" & deR.dbGFile & "  "
        SqlStr = SqlStr & vbCrLf & " WHERE ge_saup = '" & SqlText(deR.dbSaup) & "' "
        SqlStr = SqlStr & vbCrLf & " AND ge_weibgu = '" & SqlText(deR.dbWeibgu) & "'  "
        SqlStr = SqlStr & vbCrLf & " AND ge_chart = '" & SqlText(gData.Chart) & "' "
        SqlStr = SqlStr & vbCrLf & " AND ge_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        SqlStr = SqlStr & vbCrLf & " AND ge_ackgubun = '" & SqlText(gData.ackGubun) & "'  "
        SqlStr = SqlStr & vbCrLf & " AND ge_gidup = '" & SqlText(gData.giDup) & "'  "

        If deR.dbWeibgu = "2" Then
            SqlStr = SqlStr & vbCrLf & " AND ge_week = '" & SqlText(deR.dbWeek) & "' "
        End If

        SqlStr = SqlStr & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

        dt = My_SELECT(myCon, SqlStr, deR.dbGDbName)

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        '교부번호 
        With frmDetail2.sprYs.Sheets(If(deR.dbYuhyung = "08", 1, 0))
            .RowCount = dt.Rows.Count * 5
        End With

        i = 0
        ' The sheet here is chosen by deR.dbYuhyung, while gsRead tests gData.Yuhyung.
        Dim isGum As Boolean = (deR.dbYuhyung = "08")

        For Each dr As DataRow In dt.Rows
            With frmDetail2.sprYs.Sheets(If(isGum, 1, 0))
                ' Rows are sorted by date then number, so each distinct (ge_ymd, ge_gyobu) pair
                ' arrives as a consecutive run and gets exactly one header row.
                If dr("ge_ymd") <> oldDate Or oldGyobu <> dr("ge_gyobu") Then
                    .Cells(i, 1).Text = "교부번호:"
                    ' The number is zero-padded to five digits, so "42" is shown as "00042".
                    .Cells(i, 2).Text = Trim(dr("ge_ymd") & "") & " - " & Format(Val(Trim(dr("ge_gyobu") & "")), "00000")
                    .Cells(i, 7).Text = Trim(dr("ge_ilsu") & "")
                    .Cells(i, .Columns("구분").Index).Text = "GN"
                    If Trim(dr("ge_gyobu")) <> "" Then
                        gyobuNum = gyobuNum + Trim(dr("ge_gyobu") & "")
                    End If
                    i = i + 1
                    oldDate = Trim(dr("ge_ymd") & "")
                    oldGyobu = Trim(dr("ge_gyobu") & "")
                End If
            End With
        Next

        '점검번호
        With frmDetail2.sprYs.Sheets(If(isGum, 1, 0))
            .Cells(i, 1).Text = "점검번호:"
            strGyobu = gyobuNum
            .Cells(i, 2).Text = "                " & Format(Val(strGyobu), "00000")
            ' Resetting the trackers makes the second pass emit a separator before the first
            ' group.
            oldDate = ""
            oldGyobu = ""
            i = i + 1

            '점검자 & 시간 & 면허 등등
            For Each dr As DataRow In dt.Rows
                ' Keeps the UI responsive while many rows are written.
                Application.DoEvents()
                If oldDate <> Trim(dr("ge_ymd") & "") Or oldGyobu <> Trim(dr("ge_gyobu") & "") Then
                    ' Val then Format turns an eight-digit value like 12345678 into "1234/56/78".
                    ' The span merges seven cells starting at column 1.
                    .Cells(i, 1).Text = "(" & Format(Val(Trim(dr("ge_ymd") & "")), "0000/00/00") & ")"
                    .AddSpanCell(i, 1, 1, 7)
                    .Cells(i, 2).Text = "------------------------------------------------"
                    i = i + 1
                End If

                .Cells(i, 0).Text = Trim(dr("ge_dup") & "")
                .Cells(i, 1).Text = Trim(dr("ge_ycode") & "") '면허번호
                .Cells(i, 2).Text = Trim(dr("ge_ysmyung") & "") '용도명
                .Cells(i, 3).Text = Trim(dr("ge_etc2") & "")
                If Not IsDBNull(dr("ge_ilto")) Then
                    ' A stored "0" is shown as a blank cell, while DBNull leaves the cell
                    ' untouched.
                    If dr("ge_ilto") = "0" Then
                        .Cells(i, 8).Text = ""
                    Else
                        .Cells(i, 8).Text = Trim(dr("ge_ilto") & "")
                    End If
                End If
                If Not IsDBNull(dr("ge_haesu")) Then
                    If dr("ge_haesu") = "0" Then
                        .Cells(i, 6).Text = ""
                    Else
                        .Cells(i, 6).Text = Trim(dr("ge_haesu") & "")    '해수
                    End If
                End If
                If Not IsDBNull(dr("ge_chongto")) Then
                    If dr("ge_chongto") = "0" Then
                        .Cells(i, 7).Text = ""
                    Else
                        .Cells(i, 7).Text = Trim(dr("ge_chongto") & "")
                    End If
                End If
                .Cells(i, .Columns("구분").Index).Text = "GE"
                ' The 가감구분 column is filled only on sheet 0.
                If Not isGum Then
                    CellX(frmDetail2.sprYs.Sheets(If(isGum, 1, 0)), i, "가감구분").Text = Trim(dr("ge_etc3") & "") '가감구분
                End If
                oldDate = Trim(dr("ge_ymd") & "")
                oldGyobu = Trim(dr("ge_gyobu") & "")
                i = i + 1
            Next
        End With

        With frmDetail2.sprYs.Sheets(If(deR.dbYuhyung = "08", 1, 0))
            ' Drops the unused rows left over from the five-per-record allocation.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
        dt = Nothing
    End Sub

End Class
