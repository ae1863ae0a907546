' Loads the chasu rows for one month into the sprChasuList grid on pnlEDIChasu, turning stored
' codes into display labels, and wires the buttons that open and close that panel or lock and
' unlock the row selected in sprChasu through _frmChungGu. TempTableQuery reads one of five tables
' named by a prefix plus deR.dbGFile and gives the result a composite primary key. careExistSeek
' reports whether careilsu holds a row for the current deR.dbSaup and a key. The remaining
' handlers only forward a fixed code to docIlsuShow or ghFormShow.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.CellType.NumberCellType
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both the lock and cancel buttons share this handler and differ only by the Tag they pass on
    ''' unchanged to chasuListEnd; the list is reloaded afterwards so the grid shows the new state.
    ''' </summary>
    Private Sub btnChungLock_Click(sender As Object, e As EventArgs) Handles btnChungLock.Click, btnChungLockCancel.Click
        Dim intChasuNo As Double
        With sprChasu.Sheets(0)
            ' CDbl throws if column 12 of the active row is empty or not numeric.
            intChasuNo = CDbl(.Cells(.ActiveRowIndex, 12).Value)
        End With
        _frmChungGu.chasuListEnd(intChasuNo, sender.tag)
        EDIReadyChasuListLoad()
    End Sub


    Private Sub btnChasu_Click(sender As Object, e As EventArgs) Handles btnChasu.Click
        ' The panel is shown before Jogun runs, so if Jogun returns False it stays visible with
        ' whatever it held before.
        pnlEDIChasu.Visible = True
        If _frmChungGu.Jogun(deR) Then
            EDIChasuLoad(deR.dbYm)
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        pnlEDIChasu.Visible = False
    End Sub
    ''' <summary>
    ''' Returns False and shows a message when the month has no rows; the grid has already been
    ''' emptied by then, so it stays blank.
    ''' </summary>
    Public Function EDIChasuLoad(ByVal Ym As String) As Boolean
        Dim strSql As String
        Dim strChasu As String
        Dim intChasuNo As Integer
        Dim strChasuReal As String
        Dim strSaup As String
        Dim strWeibGu As String
        Dim strChamgo As String
        Dim strChunggu As String
        Dim strChasuOld As String
        Dim strChungYmd As String
        Dim intRow As Integer
        Dim strEtc1 As String
        Dim strChasuWeek As String
        Dim strHan As String
        Dim strEtc2 As String
        Dim strEtc3 As String

        With sprChasuList.Sheets(0)
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' The CASE turns chasu_week '0' into the monthly label and '1' to '6' into that digit plus
        ' the week suffix, e.g. '3' becomes "3주차 청구"; any other value, NULL included, gets the
        ' combined label.
        strSql = " SELECT chasu_gubun, chasu_chungno, chasu_chasu, chasu_saup, chasu_weibgu, chasu_chamgo, chasu_chunggu, chasu_oldchasu, chasu_ymd, chasu_etc1,  " & vbLf &
                 vbTab & "CASE WHEN chasu_week = '0' then '월단위 청구'" & vbLf &
                 vbTab & vbTab & vbTab & "WHEN chasu_week = '1' then concat(chasu_week ,'주차 청구')" & vbLf &
                 vbTab & vbTab & vbTab & "WHEN chasu_week = '2' then concat(chasu_week ,'주차 청구')" & vbLf &
                 vbTab & vbTab & vbTab & "WHEN chasu_week = '3' then concat(chasu_week ,'주차 청구')" & vbLf &
                 vbTab & vbTab & vbTab & "WHEN chasu_week = '4' then concat(chasu_week ,'주차 청구')" & vbLf &
                 vbTab & vbTab & vbTab & "WHEN chasu_week = '5' then concat(chasu_week ,'주차 청구')" & vbLf &
                 vbTab & vbTab & vbTab & "WHEN chasu_week = '6' then concat(chasu_week ,'주차 청구')" & vbLf &
                 vbTab & vbTab & vbTab & "ELSE '월통합 청구'  END chasuweek, " & vbLf &
                 " chasu_han, chasu_etc2, chasu_etc3 " & vbLf &
                 "  FROM chasu "
        ' Ym is escaped before being spliced in, and Nothing is passed as an empty string; only
        ' rows with chasu_sde 'e' are read, in chasu_chungno order, which becomes the grid row
        ' order.
        strSql = strSql & vbLf & " WHERE chasu_ym = '" & MySqlHelper.EscapeString(If(Ym, "")) & "' "
        strSql = strSql & vbLf & " AND chasu_sde = 'e' "
        strSql = strSql & vbLf & " ORDER BY chasu_chungno ASC "

        Dim dt As DataTable = modCommon.My_SELECT(myCon, strSql, "")
        If dt.Rows.Count = 0 Then
            ' Val plus the custom format fills the digits right to left, so Ym "123456" is shown
            ' as "1234년 56월".
            modCommon.Msg(Format(Val(Ym), "0000년 00월") & " 청구번호가 존재하지 않습니다.!!", MessageBoxButtons.OK, 1, "")
            dt = Nothing
            Return False
        End If
        With sprChasuList.Sheets(0)
            .RowCount = dt.Rows.Count
            intRow = 0
            For Each dr As DataRow In dt.Rows
                ' Appending "" turns DBNull into an empty string before Trim, so nullable columns
                ' never throw here.
                strChasu = Trim(dr("chasu_gubun") & "")
                ' Unlike the other columns, chasu_chungno goes through CInt, which throws on
                ' DBNull.
                intChasuNo = CInt(dr("chasu_chungno"))
                strChasuReal = Trim(dr("chasu_chasu") & "")
                strSaup = Trim(dr("chasu_saup") & "")
                strWeibGu = Trim(dr("chasu_weibgu") & "")
                strChamgo = Trim(dr("chasu_chamgo") & "")
                strChunggu = Trim(dr("chasu_chunggu") & "")
                strChasuOld = Trim(dr("chasu_oldchasu") & "")
                strChungYmd = Trim(dr("chasu_ymd") & "")
                strEtc1 = Trim(dr("chasu_etc1") & "")
                strChasuWeek = Trim(dr("chasuweek") & "")
                strHan = Trim(dr("chasu_han") & "")
                strEtc2 = Trim(dr("chasu_etc2") & "")
                strEtc3 = Trim(dr("chasu_etc3") & "")
                .Cells(intRow, 0).Value = strChasuWeek
                .Cells(intRow, 1).Value = intChasuNo
                .Cells(intRow, 2).Value = gubunNameSeek(strChasu)
                ' The comparison ignores case; for any other value column 3 is left empty and
                ' unstyled.
                If UCase(strHan) = "Y" Then
                    .Cells(intRow, 3).Value = "한방"
                    .Cells(intRow, 3).ForeColor = Color.Blue
                    .Cells(intRow, 3).Font = New Font("돋움", 10, FontStyle.Bold)
                End If
                .Cells(intRow, 4).Value = Trim(strSaup)
                ' Any chasu_weibgu other than "1", including empty, is shown as 외래.
                If Trim(strWeibGu) = "1" Then
                    .Cells(intRow, 5).Value = "입원"
                Else
                    .Cells(intRow, 5).Value = "외래"
                End If
                .Cells(intRow, 6).Value = Trim(strChasuReal)
                .Cells(intRow, 7).Value = Trim(strChasuOld)
                ' Codes outside 0 to 2 leave column 8 empty.
                Select Case Trim(strChunggu)
                    Case "0"
                        .Cells(intRow, 8).Value = "일반청구"
                    Case "1"
                        .Cells(intRow, 8).Value = "보완청구"
                    Case "2"
                        .Cells(intRow, 8).Value = "추가청구"
                End Select
                ' Val reads leading digits only, so "12345678" shows as "1234-56-78" and an empty
                ' value shows as "0000-00-00".
                .Cells(intRow, 9).Value = Format(Val(strChungYmd), "0000-00-00")
                .Cells(intRow, 10).Value = Trim(strChamgo)
                If Trim(strEtc2) <> "" Then
                    ' The lookup key is "09" prefixed to chasu_etc2; an empty value skips the
                    ' lookup and leaves column 11 blank.
                    .Cells(intRow, 11).Value = brNameSeek("09" & strEtc2)
                End If
                .Cells(intRow, 12).Value = Trim(strEtc1)
                .Cells(intRow, 13).Value = Trim(strEtc3)

                ' Computed after every cell of the row is filled, so the bold font in column 3
                ' counts toward the height, plus a 10% margin.
                .Rows(intRow).Height = .GetPreferredRowHeight(intRow) * 1.1

                ' Colours every column of the row, from 0 to the last one.
                If Trim(strEtc3) = "1" Then
                    .Cells(intRow, 0, intRow, .ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(249, 195, 192) '진한핑크
                End If

                intRow += 1
            Next
        End With
        dt = Nothing
        Return True
    End Function
    Private Sub btnDocIlsu_Click(sender As Object, e As EventArgs) Handles btnDocIlsu.Click
        docIlsuShow("1")
    End Sub

    Private Sub btnGajung_Click(sender As Object, e As EventArgs) Handles btnGajung.Click

        docIlsuShow("2")
    End Sub
    ''' <summary>
    ''' Gubun is matched without regard to case; an unknown value returns Nothing without querying.
    ''' The gi query also selects the expression Decryptsql builds for gi_jumin, and all queries run
    ''' against deR.dbGDbName.
    ''' </summary>
    Private Function TempTableQuery(Gubun As String) As DataTable
        Dim strSql As String = ""
        Dim dt As DataTable = Nothing
        Select Case Gubun.ToUpper
            Case "gi".ToUpper
                strSql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
            Case "gn".ToUpper
                strSql = " SELECT * FROM gn" & deR.dbGFile & " "
            Case "ge".ToUpper
                strSql = " SELECT * FROM ge" & deR.dbGFile & " "
            Case "gs".ToUpper
                strSql = " SELECT * FROM gs" & deR.dbGFile & " "
            Case "gc".ToUpper
                strSql = " SELECT * FROM gc" & deR.dbGFile & " "
        End Select

        If strSql <> "" Then
            dt = modCommon.My_SELECT(myCon, strSql, deR.dbGDbName)

            ' A primary key lets callers use Rows.Find; setting it throws ConstraintException if
            ' the loaded rows repeat a key combination.
            Select Case Gubun.ToUpper
                Case "gi".ToUpper
                    dt.PrimaryKey = {dt.Columns("gi_week"), dt.Columns("gi_chart"), dt.Columns("gi_yuhyung"), dt.Columns("gi_ackgubun"), _
                        dt.Columns("gi_inymd"), dt.Columns("gi_dup"), dt.Columns("gi_section"), dt.Columns("gi_saup"), dt.Columns("gi_weibgu")}
                Case "gn".ToUpper
                    dt.PrimaryKey = {dt.Columns("gn_week"), dt.Columns("gn_chart"), dt.Columns("gn_yuhyung"), dt.Columns("gn_ackgubun"), _
                        dt.Columns("gn_inymd"), dt.Columns("gn_gidup"), dt.Columns("gn_dup"), dt.Columns("gn_section"), dt.Columns("gn_saup"), dt.Columns("gn_weibgu")}
                Case "ge".ToUpper
                    dt.PrimaryKey = {dt.Columns("ge_week"), dt.Columns("ge_chart"), dt.Columns("ge_yuhyung"), dt.Columns("ge_ackgubun"), _
                        dt.Columns("ge_inymd"), dt.Columns("ge_gidup"), dt.Columns("ge_ymd"), dt.Columns("ge_gyobu"), dt.Columns("ge_dup"), _
                        dt.Columns("ge_section"), dt.Columns("ge_saup"), dt.Columns("ge_weibgu")}
                Case "gs".ToUpper
                    dt.PrimaryKey = {dt.Columns("gs_week"), dt.Columns("gs_chart"), dt.Columns("gs_yuhyung"), dt.Columns("gs_ackgubun"), _
                        dt.Columns("gs_inymd"), dt.Columns("gs_gidup"), dt.Columns("gs_dup"), _
                        dt.Columns("gs_section"), dt.Columns("gs_saup"), dt.Columns("gs_weibgu")}
                Case "gc".ToUpper
                    dt.PrimaryKey = {dt.Columns("gc_week"), dt.Columns("gc_chart"), dt.Columns("gc_yuhyung"), dt.Columns("gc_ackgubun"), _
                        dt.Columns("gc_inymd"), dt.Columns("gc_gidup"), dt.Columns("gc_dup"), _
                        dt.Columns("gc_section"), dt.Columns("gc_saup"), dt.Columns("gc_weibgu")}
            End Select
        End If

        Return dt
    End Function

    Private Sub sprMyungdan_KeyDown(sender As Object, e As KeyEventArgs) Handles sprMyungdan.KeyDown
        ' Ctrl+Shift+A reveals chkTest; nothing in these handlers hides it again.
        If e.Control = True AndAlso e.Shift = True Then
            Select Case e.KeyCode
                Case Keys.A
                    chkTest.Visible = True
            End Select
        End If
    End Sub

    Private Sub btnWorkingIlsu_Click(sender As Object, e As EventArgs) Handles btnWorkingIlsu.Click
        ghFormShow("8")
    End Sub
    ''' <summary>
    ''' Both deR.dbSaup and Ym are escaped, with Nothing sent as an empty string; returns True as
    ''' soon as at least one row matches.
    ''' </summary>
    Public Function careExistSeek(Optional ByVal Ym As String = "") As Boolean
        Dim strSql As String = " SELECT * FROM careilsu "
        strSql = strSql & vbNewLine & " WHERE ci_saup = '" & MySqlHelper.EscapeString(If(deR.dbSaup, "")) & "' "
        strSql = strSql & vbNewLine & " AND ci_key = '" & MySqlHelper.EscapeString(If(Ym, "")) & "' "


        Dim dt As DataTable = modCommon.My_SELECT(myCon, strSql, "")
        If dt.Rows.Count = 0 Then
            Return False
        End If
        Return True
    End Function

End Class
