' Collects a reference category code and a reference text for one record and hands them back to
' the caller through myDelegate. The caller fills the Friend fields and then calls firstSetting,
' which loads the category combo from br and the stock-phrase grid from so. Unless chamgoOnly is
' set, firstSetting also works out a default date range and lists earlier entries from per-month
' tables. Double-clicking either grid fills txtChamgo, and changing the combo runs InfoDisplay to
' reshape txtChamgo for the chosen code. cmdAdd checks both values, passes them to the delegate
' and closes the form.
Imports cspModCommon
Imports cspModComSpread
Imports MySql.Data.MySqlClient

''' <summary>
''' The form reads the shared connection myCon and the settings record WSREC, and it writes only to
''' its own controls and to rspCode and rspChamgo.
''' </summary>
Public Class frmSimsaChamgo
    ''' <summary>
    ''' The giR fields drive the default range in termSetting and the history filters (Saup, Weibgu,
    ''' Chart, Yuhyung), so this must be filled before firstSetting whenever chamgoOnly is False.
    ''' </summary>
    Friend scR As cspCalculateStructure.clsCalculateStructure.simsaCheckRecord
    ''' <summary>
    ''' A value of "2" shows pnlCode and limits the combo to br codes whose third character is J;
    ''' any other value lists the non-J codes. The value also filters history rows on jc_spgubun and
    ''' is passed back through the delegate.
    ''' </summary>
    Friend spGubun As String
    Friend ysCode As String
    ''' <summary>
    ''' Shown in txtJyDup only when spGubun is "2", and always returned as the fourth delegate
    ''' argument.
    ''' </summary>
    Friend jyDup As Int32
    Friend ysMyung As String
    ''' <summary>
    ''' Set by cmdAdd just before the delegate call, so it keeps its last value after the form
    ''' closes; cmdExit leaves it unchanged.
    ''' </summary>
    Friend rspCode As String
    Friend rspChamgo As String
    ''' <summary>
    ''' dbYh picks the h-prefixed table names, dbJDbName is the database for the history queries,
    ''' and dbYm feeds naewonilToDate when Yuhyung is "08".
    ''' </summary>
    Friend deR As modChunggu.DBEntri
    ''' <summary>
    ''' When True, the history panel is hidden, the form shrinks by its height, and no history query
    ''' runs.
    ''' </summary>
    Friend chamgoOnly As Boolean

    ''' <summary>
    ''' Stays False while firstSetting fills the combo, so selecting the last item there does not
    ''' run InfoDisplay before the form is ready.
    ''' </summary>
    Dim formLoaded As Boolean

    ''' <summary>
    ''' Called with DynamicInvoke as (code, text, spGubun, jyDup), so the delegate must take a
    ''' String, String, String and Int32 in that order.
    ''' </summary>
    Friend myDelegate As [Delegate]
    ''' <summary>
    ''' Must run after the Friend fields are set and before the form is used. It always returns
    ''' True.
    ''' </summary>
    Public Function firstSetting() As Boolean
        Call modComSpread.SpreadSetCursor(Me)
        ' The combo is filled while formLoaded is still False, so the initial selection does not
        ' run InfoDisplay and txtChamgo keeps its designer settings until the user picks a
        ' category.
        Call chamgoComboSet(Me.spGubun)
        Call codeListLoad()
        Select Case Trim(Me.spGubun)
            Case "2"
                pnlCode.Visible = True
                txtYscode.Text = ysCode
                ' jyDup is an Int32 and is converted to text implicitly here.
                txtJyDup.Text = jyDup
                txtYsmyung.Text = ysMyung
            Case Else
                pnlCode.Visible = False
        End Select
        If chamgoOnly Then
            pnlHistory.Visible = False
            ' Shrinks by exactly the hidden panel's height, so the remaining controls keep their
            ' positions.
            Me.Height = Me.Height - pnlHistory.Height
        Else
            ' termSetting has to come first because chamgoHistoryList reads its range from dtpSymd
            ' and dtpEymd.
            Call termSetting()
            Call chamgoHistoryList()

        End If

        formLoaded = True
        Return True
    End Function
    ''' <summary>
    ''' Sets the two date pickers from the record in scR.giR. There are three cases: Weibgu "1",
    ''' Yuhyung "08", and everything else.
    ''' </summary>
    Private Sub termSetting()
        Dim xSymd As String
        Dim xEymd As String
        If Trim(scR.giR.Weibgu) = "1" Then
            ' The start date depends on the third character of Setup42: "Y" uses Chymd and
            ' anything else uses Ibymd. The end date is always Teymd in this case.
            If UCase(Mid(Trim(WSREC.Setup42), 3, 1)) = "Y" Then xSymd = scR.giR.Chymd Else xSymd = scR.giR.Ibymd
            xEymd = scR.giR.Teymd
        Else
            If Trim(scR.giR.Yuhyung) = "08" Then
                ' naewonilToDate gets the same month and Naewonil both times; only the False and
                ' True flag tells the start from the end.
                xSymd = naewonilToDate(deR.dbYm, scR.giR.Naewonil, False)
                xEymd = naewonilToDate(deR.dbYm, scR.giR.Naewonil, True)
            Else
                ' Spans the whole month of Inymd. The start is that yyyyMM followed by "01", and
                ' the end day comes from NalsuGaesan2 for the same year and month.
                xSymd = Strings.Left(scR.giR.Inymd, 6) & "01"
                xEymd = Mid(xSymd, 1, 6) & NalsuGaesan2(Val(Mid(xSymd, 1, 4)), Val(Mid(xSymd, 5, 2)))
            End If
        End If
        ' Val keeps the digits of the yyyyMMdd string, and the "0000-00-00" format inserts dashes
        ' so CDate can parse it. An empty or non-numeric value gives 0000-00-00, which CDate
        ' rejects, so these giR fields are expected to hold eight-digit dates.
        dtpSymd.Value = CDate(Format(Val(xSymd), "0000-00-00"))
        dtpEymd.Value = CDate(Format(Val(xEymd), "0000-00-00"))

    End Sub
    ''' <summary>
    ''' Appending "" turns Nothing into an empty string before MySqlHelper.EscapeString runs. Every
    ''' quoted value in this form's SQL goes through this helper.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value & "")
    End Function
    ''' <summary>
    ''' Fills cmbChamgo from br rows whose code starts with "07". Each item is the five characters
    ''' after that prefix, a space, then br_myung. Other methods read the category back with
    ''' Left(text, 5), so items must keep this layout.
    ''' </summary>
    Private Sub chamgoComboSet(ByVal ospGubun As String)
        Dim dataTable As New DataTable
        Dim SqlM As String = ""
        Call cmbChamgo.Items.Clear()
        SqlM = ""
        ' SUBSTRING(br_code,3,5) takes characters 3 to 7, which drops the "07" prefix. InfoDisplay
        ' adds the prefix back when it looks up the same row.
        SqlM &= vbLf & " SELECT SUBSTRING(br_code,3,5) AS Code, br_myung AS Myung FROM br"
        SqlM &= vbLf & " WHERE SUBSTRING(br_code,1, 2) = '07'"
        Select Case Trim(ospGubun)
            Case "2"
                SqlM &= vbLf & " AND SUBSTRING(br_code, 3, 1) = 'J'"
            Case Else
                SqlM &= vbLf & " AND SUBSTRING(br_code, 3, 1) <> 'J' "
        End Select
        SqlM &= vbLf & " ORDER BY br_code ASC"
        dataTable = My_SELECT(myCon, SqlM, WSREC.DBDir)
        ' With no rows, the combo is left empty and nothing is selected.
        If dataTable.Rows.Count < 1 Then
            dataTable = Nothing
            Exit Sub
        End If
        For Each dataRow As DataRow In dataTable.Rows
            cmbChamgo.Items.Add(Trim(dataRow.Item("code") & "") & " " & Trim(dataRow.Item("myung") & ""))
        Next
        dataTable = Nothing
        With cmbChamgo
            ' Selects the last item, which is the highest br_code because of the ORDER BY.
            .SelectedIndex = .Items.Count - 1
        End With
    End Sub
    ''' <summary>
    ''' Public, and also called again after cmdChamgoAdd so the grid picks up the current so rows
    ''' with so_gubun '5'.
    ''' </summary>
    Public Sub codeListLoad()
        Dim dataTable As DataTable
        Dim strSelectM As String
        Dim curRow As Int32

        With sprCode.ActiveSheet
            ' Rows are removed and RowCount is then forced to 0, so the grid always starts empty
            ' before refilling.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount - 1)
            .RowCount = 0
        End With
        strSelectM = ""
        strSelectM &= vbLf & " SELECT so_code, so_myung FROM so "
        strSelectM &= vbLf & " WHERE so_gubun = '5' "
        strSelectM &= vbLf & " ORDER BY so_code ASC "
        dataTable = My_SELECT(myCon, strSelectM, WSREC.DBDir)
        ' With no rows, the grid stays empty.
        If dataTable.Rows.Count = 0 Then
            dataTable = Nothing
            Exit Sub
        End If
        curRow = -1
        With sprCode.ActiveSheet
            ' The sheet is sized to the result once, and curRow then walks it from 0.
            .RowCount = dataTable.Rows.Count
            For Each dataRow As DataRow In dataTable.Rows
                curRow = curRow + 1
                ' Cells are addressed by column header label, so the sheet must define columns
                ' named 코드 and 참고사항.
                .Cells(curRow, .Columns("코드").Index).Value = Trim(dataRow.Item("so_code") & "")
                .Cells(curRow, .Columns("참고사항").Index).Value = Trim(dataRow.Item("so_myung") & "")
                ' Fits each row to its text height so long phrases stay readable.
                .Rows(curRow).Height = .Rows(curRow).GetPreferredHeight
            Next
        End With
        dataTable = Nothing
    End Sub

    ''' <summary>
    ''' Copies the 참고사항 text from the double-clicked row into txtChamgo. Clicks on the row header
    ''' and rows with empty text are ignored.
    ''' </summary>
    Private Sub sprCode_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCode.CellDoubleClick
        Dim retCode As String = ""
        Dim retCnt As String = ""
        If e.RowHeader = True Then Exit Sub
        retCode = Strings.Left(cmbChamgo.Text, 5)
        With sprCode.ActiveSheet
            retCnt = Trim(.Cells(e.Row, .Columns("참고사항").Index).Value)
        End With
        If Trim(retCnt) = "" Then Exit Sub
        ' JX999 and MX999 append the text on a new line, and every other category replaces the
        ' text. For example, with "A" already present, a double-click on "B" gives "A", CRLF, "B"
        ' under JX999 and just "B" otherwise. These two codes have no case in InfoDisplay, so they
        ' get the multi-line, unmasked setup from its Case Else.
        Select Case UCase(retCode)
            Case "JX999", "MX999"
                If Trim(txtChamgo.Text) = "" Then
                    txtChamgo.Text = retCnt
                Else
                    txtChamgo.Text = txtChamgo.Text & vbCrLf & retCnt
                End If
            Case Else
                txtChamgo.Text = retCnt
        End Select
    End Sub
    ''' <summary>
    ''' Loads clsKicho from cspKicho.dll by reflection and makes late-bound calls on it, so Soapp is
    ''' resolved only at run time.
    ''' </summary>
    Private Sub cmdChamgoAdd_Click(sender As Object, e As EventArgs) Handles cmdChamgoAdd.Click
        Dim KiR As Object = DllReflection("cspKicho.dll", "clsKicho")
        ' The 5 passed here matches the so_gubun value that codeListLoad filters on, which is why
        ' the list is reloaded right after.
        Call KiR.Soapp(WSREC, myCon, txtChamgo.Text, 5)
        Call codeListLoad()
    End Sub
    ''' <summary>
    ''' Lists earlier entries for this record between the two picker dates. It walks months backward
    ''' from the end month to the start month and queries one table per month, but only when that
    ''' table exists.
    ''' </summary>
    Public Sub chamgoHistoryList()
        Dim dataTable As New DataTable
        Dim SqlM As String
        Dim xSymd As String = ""
        Dim xEymd As String = ""
        Dim tmpYmd As String = ""
        Dim varJY As String = ""
        Dim tmpJcTable As String = ""
        Dim varYY As Int32 = 0
        Dim varMM As Int32 = 0
        Dim curYmd As String = ""
        Dim preYmd As String = ""
        Dim varDD1 As String = ""
        Dim varDD2 As String = ""
        Dim curRow As Int32 = 0
        '   입력된 참고사항을 기시된 참고사항을 보여준다.
        '---------------------------------------------------------------------------------------------------------
        If UCase(Trim(WSREC.Setup4)) = "Y" Then
            If UCase(deR.dbYh) = "H" Then
                tmpJcTable = "hchung"
            Else
                tmpJcTable = "chung"
            End If
        Else
            If UCase(deR.dbYh) = "H" Then
                tmpJcTable = "hjinryo"
            Else
                tmpJcTable = "jinryo"
            End If
        End If

        With sprChamgo.ActiveSheet
            ' Clears the sheet so each search replaces the last list instead of adding to it.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With
        '   기간계산하기.
        xSymd = Format(dtpSymd.Value, "yyyyMMdd")
        xEymd = Format(dtpEymd.Value, "yyyyMMdd")
        ' Both strings are fixed-width yyyyMMdd, so string comparison orders them the same way as
        ' the dates.
        If Trim(xSymd) > Trim(xEymd) Then
            MsgBox("시작일자가 종료일자보다 큽니다.!!", MsgBoxStyle.Information, "예 시 회 사 (주)")
            Exit Sub
        End If

        ' curRow is not reset between months, so rows from all months go into one continuous list.
        curRow = -1
        tmpYmd = xEymd
        ' Compares only the yyyyMM part, which stays fixed-width, so the loop ends after the start
        ' month has been processed.
        Do While Mid(tmpYmd, 1, 6) >= Mid(xSymd, 1, 6)
            varYY = Mid(tmpYmd, 1, 4)
            varMM = Mid(tmpYmd, 5, 2)
            ' The month that holds the start date begins at xSymd, the month that holds the end
            ' date stops at xEymd, and months in between span from day 01 to the NalsuGaesan2 day.
            ' For example, a range from month 11 to month 2 of the next year makes four passes in
            ' the order 2, 1, 12, 11: month 2 runs from 01 to xEymd, and month 11 runs from xSymd
            ' to its last day.
            If Mid(tmpYmd, 1, 6) = Mid(xSymd, 1, 6) Then
                varDD1 = Trim(xSymd)
                If Mid(tmpYmd, 1, 6) = Mid(xEymd, 1, 6) Then
                    varDD2 = xEymd
                Else
                    varDD2 = Mid(tmpYmd, 1, 6) & NalsuGaesan2(varYY, varMM)
                End If
            Else
                If Mid(tmpYmd, 1, 6) = Mid(xEymd, 1, 6) Then
                    varDD1 = Mid(tmpYmd, 1, 6) & "01"
                    varDD2 = xEymd
                Else
                    varDD1 = Mid(tmpYmd, 1, 6) & "01"
                    varDD2 = Mid(tmpYmd, 1, 6) & NalsuGaesan2(varYY, varMM)
                End If
            End If
            ' The table name is the prefix followed by yyyyMM, for example jc and then the month,
            ' so each month has its own table.
            varJY = If(UCase(Trim(WSREC.Setup4)) = "Y", "cjc", "jc") & Mid(tmpYmd, 1, 6)
            ' Months whose table does not exist are skipped without a message.
            If TableExist(myCon, tmpJcTable, deR.dbJDbName, varJY, False) = True Then
                SqlM = ""
                SqlM &= vbLf & "SELECT jc_ymd, jc_spgubun, jc_spcode, jc_yscode, jc_jydup, jc_chamgo "
                SqlM &= vbLf & "FROM " & varJY & " "
                SqlM &= vbLf & "WHERE jc_saup = '" & SqlText(scR.giR.Saup) & "' "
                SqlM &= vbLf & "  AND jc_weibgu = '" & SqlText(scR.giR.Weibgu) & "' "
                SqlM &= vbLf & "  AND jc_chart = '" & SqlText(scR.giR.Chart) & "' "
                SqlM &= vbLf & "  AND jc_yuhyung = '" & SqlText(scR.giR.Yuhyung) & "' "
                SqlM &= vbLf & "  AND jc_ymd >= '" & SqlText(varDD1) & "' "
                SqlM &= vbLf & "  AND jc_ymd <= '" & SqlText(varDD2) & "' "
                SqlM &= vbLf & "  AND jc_chgubun = '1' "
                SqlM &= vbLf & "  AND jc_spgubun = '" & SqlText(spGubun) & "' "
                ' Within a month rows are in ascending order, but months are added newest first
                ' because the loop runs backward.
                SqlM &= vbLf & "ORDER BY jc_dd ASC, jc_spgubun ASC, jc_spcode ASC, jc_dup ASC "
                dataTable = My_SELECT(myCon, SqlM, deR.dbJDbName)
                If dataTable.Rows.Count = 0 Then
                    dataTable = Nothing
                Else
                    With sprChamgo.ActiveSheet
                        ' The row count grows by this month's result before the rows are filled,
                        ' so curRow stays inside the sheet.
                        .RowCount = .RowCount + dataTable.Rows.Count
                        For Each dataRow As DataRow In dataTable.Rows
                            curRow = curRow + 1
                            curYmd = Trim(dataRow.Item("jc_ymd") & "")
                            ' 입력일자 is written only when jc_ymd changes from the previous row.
                            ' preYmd carries across months, so a run of rows with the same date
                            ' shows that date once.
                            If Trim(preYmd) <> Trim(curYmd) Then
                                .Cells(curRow, .Columns("입력일자").Index).Value = Trim(dataRow.Item("jc_ymd") & "")
                                preYmd = curYmd
                            End If
                            .Cells(curRow, .Columns("분류").Index).Value = Trim(dataRow.Item("jc_spcode") & "")
                            .Cells(curRow, .Columns("약수가코드").Index).Value = Trim(dataRow.Item("jc_yscode") & "")
                            ' jc_jydup is stored as returned, without Trim or conversion to text.
                            .Cells(curRow, .Columns("Dup").Index).Value = dataRow.Item("jc_jydup")
                            .Cells(curRow, .Columns("참고사항").Index).Value = Trim(dataRow.Item("jc_chamgo") & "")
                            ' Only jc_spgubun "2" is labelled 진료내역참고; every other value is
                            ' labelled 명세서참고.
                            If Trim(dataRow.Item("jc_spgubun") & "") = "2" Then
                                .Cells(curRow, .Columns("구분").Index).Value = "진료내역참고"
                            Else
                                .Cells(curRow, .Columns("구분").Index).Value = "명세서참고"
                            End If
                            ' Unlike 입력일자, 일자 gets the date on every row.
                            .Cells(curRow, .Columns("일자").Index).Value = curYmd
                            .Rows(curRow).Height = .Rows(curRow).GetPreferredHeight

                        Next
                    End With
                    dataTable = Nothing
                End If
            End If
            ' Steps back one month and rolls from month 1 to month 12 of the previous year. The
            ' day is reset to "01" only to keep tmpYmd eight characters long, since the loop reads
            ' just its first six.
            varMM = varMM - 1
            If varMM < 1 Then
                varYY = varYY - 1
                varMM = 12
            End If
            tmpYmd = Format(varYY, "0000") & Format(varMM, "00") & "01"
        Loop
    End Sub

    ''' <summary>
    ''' Reloads a past entry by selecting its category in the combo and putting its text into
    ''' txtChamgo. The row header and rows with empty text are ignored.
    ''' </summary>
    Private Sub sprChamgo_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprChamgo.CellDoubleClick
        Dim spCode As String = ""
        Dim Chamgo As String = ""
        If e.RowHeader = True Then Exit Sub
        With sprChamgo.ActiveSheet
            spCode = Trim(.Cells(e.Row, .Columns("분류").Index).Value)
            Chamgo = Trim(.Cells(e.Row, .Columns("참고사항").Index).Value)
        End With
        If Trim(Chamgo) = "" Then Exit Sub
        Call chamgoLoad(spCode, Chamgo)
    End Sub
    ''' <summary>
    ''' Reruns the history search with the date range currently in the pickers.
    ''' </summary>
    Private Sub btnSeek_Click(sender As Object, e As EventArgs) Handles btnSeek.Click
        Call chamgoHistoryList()
    End Sub

    ''' <summary>
    ''' Returns early during firstSetting, and also when no category is selected, because Left of
    ''' empty text is blank.
    ''' </summary>
    Private Sub cmbChamgo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbChamgo.SelectedIndexChanged
        Dim spCode As String = ""
        If formLoaded = False Then Exit Sub
        spCode = Strings.Left(cmbChamgo.Text, 5)
        If Trim(spCode) = "" Then Exit Sub
        Call InfoDisplay(spCode)

    End Sub
    ''' <summary>
    ''' Shows the format note and help text for the category and reshapes txtChamgo for it. It
    ''' starts by clearing txtChamgo, so any typed text is discarded each time the category changes.
    ''' </summary>
    Private Sub InfoDisplay(ByVal spCode As String)
        Dim dataTable As New DataTable
        Dim SqlM As String = ""
        Dim Info As String = ""
        Dim chamgo As String = ""

        txtChamgo.Visible = True
        Info = ""
        chamgo = ""
        lbl_Format.Text = ""
        ' The label is reset to the fixed prefix first, so br_etc1 is appended only once per call.
        lbl_Format.Text = "형식:S숫자, X:문자, V소숫점  "
        txtChamgo.Text = ""
        SqlM = ""
        SqlM &= vbLf & "SELECT br_etc1, br_etc2"
        SqlM &= vbLf & "FROM br "
        ' Rebuilds the full br_code by putting "07" back in front of the five-character category.
        SqlM &= vbLf & "WHERE br_code = '07" & SqlText(spCode) & "' "
        dataTable = My_SELECT(myCon, SqlM, WSREC.DBDir)
        ' If no br row matches, both the label suffix and txtInfo stay empty.
        If dataTable.Rows.Count > 0 Then
            Info = Trim(dataTable.Rows(0).Item("br_etc1") & "")
            chamgo = Trim(dataTable.Rows(0).Item("br_etc2") & "")
        End If
        dataTable = Nothing
        lbl_Format.Text = lbl_Format.Text & Info
        txtInfo.Text = chamgo

        ' Each case first clears any mask with SetMask("", "") and then sets its own mask or
        ' MaxLength, the MultiLine flag, and either HanOn or HanOff.
        Select Case UCase(Trim(spCode))

            Case "CT001"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 250
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "MS001"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000", "___")
                ' MS001 is the only case that also sets the background color.
                txtChamgo.BackColor = Color.White
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS002"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000", "___")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS003"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS004"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0000", "____")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS005"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000/000000000000", "____________/____________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS006"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000", "________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS007"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAAA/AAA", "______/___")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS008"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAAA/AAA/AA/AA", "______/___/__/__")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS009"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0/00/000", "_/__/___")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MS010"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask(">", "Y")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT001"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask(">", "_")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT002"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask(">000", "V___")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT003"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/0", "________/_")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT004"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask(">", "Y")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT005"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0000000000000", "_____________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT006"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT007"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 160
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "MT008"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000/00", "______/__")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT009"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/AAAAAAAA/A/A/00000000", "__/________/_/_/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT010"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("A/A/A/A/A/A/00000000", "_/_/_/_/_/_/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT011"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("A/A/A/A/A/00000000", "_/_/_/_/_/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT012"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/00/00/A/A/00000000", "__/__/__/_/_/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT013"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000/000/AAAA/A/000/000/A/A/AAAAAA/A/A/A/A/A/A/AAAAAAAA/00000000", "___/___/____/_/___/___/_/_/______/_/_/_/_/_/_/________/________")
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "MT014"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000000000", "__________________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT016"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 100
                txtChamgo.MultiLine = True
                HanOn(txtChamgo)
            Case "MT017"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 126
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "MT018"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAA", "____")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT019"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAAAAAAAAAA", "_____________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT020"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT021"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0", "_")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT022"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0", "_")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT023"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0", "_")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT024"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0", "_")
                ' MT024 sets both a one-character mask and a MaxLength of 212.
                txtChamgo.MaxLength = 212
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "MT025"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/0.0", "________/_._")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT026"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000", "_____")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT027"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0000", "____")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT028"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 37
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "MT029"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT031"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/A/AAAAAAAAA/0000000000/00000.00/000/0000000000", "________/_/_________/__________/_____.__/___/__________")
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "MT032"
                txtChamgo.SetMask("", "")

                txtChamgo.SetMask("000000000000", "____________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT066"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0000000000000000000", "___________________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "MT998"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 125
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "MT999"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("A/AAAAAAAAA/00000.00/000/000", "_/_________/_____.__/___/___")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS001"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 41
                txtChamgo.MultiLine = True
                HanOn(txtChamgo)
            Case "JS002"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS003"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000", "____________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS004"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000", "____________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS005"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS006"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS007"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS008"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS009"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 700
                txtChamgo.MultiLine = True
                HanOn(txtChamgo)
            Case "JS010"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000", "____________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JS011"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAA/AAAAA/AAAAA", "_____/_____/_____")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JT001"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAA", "_____")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JT002"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/00000000", "__/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JT003"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JT004"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/0000", "__/____")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JT005"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JT007"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/00000000/0.0/00000000/0/00000000", "__/________/_._/________/_/________")
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "JT010"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 202
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "JT011"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 400
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "JT012"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 202
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            Case "JT013"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000", "________")
                txtChamgo.MultiLine = False
                HanOff(txtChamgo)
            Case "JT014"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 202
                txtChamgo.MultiLine = True
                HanOff(txtChamgo)
            ' Used for any code without its own case, including JX999 and MX999. It removes the
            ' mask, allows up to 9999 characters on multiple lines, calls HanOn, and is the only
            ' case that resizes the box, to 310 by 107.
            Case Else
                txtChamgo.SetMask("", "")

                txtChamgo.MaxLength = 9999
                txtChamgo.MultiLine = True
                txtChamgo.Size = New Drawing.Size(310, 107)
                txtChamgo.SetMask("", "")
                HanOn(txtChamgo)
        End Select

    End Sub

    ''' <summary>
    ''' Closes without setting rspCode or rspChamgo and without calling the delegate.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Both a category and a non-blank text are required; if either is missing, a message is shown
    ''' and the form stays open.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        rspCode = Strings.Left(cmbChamgo.Text, 5)
        If Trim(rspCode) = "" Then
            Call Msg("참고구분을 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        rspChamgo = Trim(txtChamgo.Text)
        If Trim(rspChamgo) = "" Then
            Call Msg("참고사항를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Runs after Trim, so mask placeholders become spaces that are kept. For example, "12_"
        ' under a three-digit mask is returned as "12 ", and any underscore typed by the user also
        ' becomes a space.
        rspChamgo = Replace(rspChamgo, "_", " ")
        ' Without a delegate, the values are left only in rspCode and rspChamgo for the caller to
        ' read.
        If myDelegate IsNot Nothing Then
            myDelegate.DynamicInvoke(rspCode, rspChamgo, spGubun, jyDup)
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Matches the first five characters of each item against spCode, ignoring case and surrounding
    ''' spaces. The text is set even when no item matches, in which case the selection is left as it
    ''' was.
    ''' </summary>
    Private Sub chamgoLoad(ByVal spCode As String, ByVal Chamgo As String)
        For i As Int32 = 0 To cmbChamgo.Items.Count - 1
            If UCase(Trim(Strings.Left(cmbChamgo.Items(i).ToString, 5))) = UCase(Trim(spCode)) Then
                cmbChamgo.SelectedIndex = i
                Exit For
            End If
        Next
        ' This must come after the selection change, because a new SelectedIndex raises
        ' SelectedIndexChanged, and InfoDisplay then clears txtChamgo.
        txtChamgo.Text = Chamgo
    End Sub

End Class
