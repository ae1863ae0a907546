Option Strict Off
Option Explicit On

Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModels.clsModels

''' <summary>
''' Records free-text or masked reference notes against the treatment records identified by gData's
''' Saup, Weibgu, Chart and Yuhyung, and lists or deletes notes already saved over a date range. The
''' caller sets the public fields (spGubun, ysCode, jyDup, ysMyung, deR, gData) and then calls
''' firstSetting. firstSetting fills the note-code combo from br and the phrase grid from so, fixes
''' the allowed entry window Fymd..Lymd, sets the search range and loads the history grid. Picking a
''' code runs InfoDisplay, which shapes txtChamgo; cmdAdd hands code and text to chamgoInsert, which
''' writes one jc row for the chosen month and, when WSREC.Setup4 is not "Y", a matching dd row. The
''' history grid reads the monthly jc tables, sends a row back to the editor on double-click, and
''' deletes a row through jcDelete on the Delete key.
''' </summary>
Public Class frmChamgoInsert
    ''' <summary>
    ''' Note kind. "2" shows pnlCode and limits the combo to codes whose first letter is J; any
    ''' other value hides the panel and excludes J codes. The history query also filters on this
    ''' value, and it is written to jc_spgubun. chamgoInsert treats any value other than "1" as an
    ''' item-level note that needs txtYscode and txtJyDup.
    ''' </summary>
    Public spGubun As String
    ''' <summary>
    ''' ysCode, jyDup and ysMyung are copied into the pnlCode text boxes only when spGubun is "2";
    ''' chamgoInsert reads the text boxes, not these fields.
    ''' </summary>
    Public ysCode As String
    Public jyDup As Integer
    Public ysMyung As String
    ''' <summary>
    ''' rspCode and rspChamgo are filled by cmdAdd_Click just before saving and remain on the
    ''' instance after the form closes.
    ''' </summary>
    Public rspCode As String
    Public rspChamgo As String

    ''' <summary>
    ''' Stays False until the end of firstSetting, so the SelectedIndexChanged raised while
    ''' chamgoComboSet fills the combo does not run InfoDisplay on first load.
    ''' </summary>
    Dim formLoaded As Boolean
    ''' <summary>
    ''' deR.dbYh chooses between the H and non-H database names, and deR.dbJDbName is the database
    ''' that every jc, jr and jy query runs against.
    ''' </summary>
    Public deR As DBEntri
    ''' <summary>
    ''' Inclusive yyyyMMdd window. chamgoInsert rejects any dtpYmd date outside it.
    ''' </summary>
    Dim Fymd, Lymd As String
    ''' <summary>
    ''' gData supplies the key columns (Saup, Weibgu, Chart, Yuhyung) and the dates that set both
    ''' the window and the search range.
    ''' </summary>
    Public gData As GumData

    ''' <summary>
    ''' Order matters here. The combo and phrase lists load first, then Fymd/Lymd are set, then
    ''' termSetting sets the search pickers, then chamgoHistoryList reads those pickers. formLoaded
    ''' is set last. The function returns True on every path that completes.
    ''' </summary>
    Public Function firstSetting(Optional ByVal Ymd As String = "", Optional ByVal Eymd As String = "") As Boolean
        Call SpreadSetCursor(Me)

        Call chamgoComboSet(spGubun)
        Call codeListLoad()

        ' Explicit dates take priority. An empty Eymd gives a one-day window:
        ' firstSetting("20240305") makes Fymd = Lymd = "20240305".
        If Trim(Ymd) <> "" Then
            Fymd = Ymd
            Lymd = IIf(Trim(Eymd) <> "", Eymd, Ymd)
        Else
            ' With no dates passed, Weibgu "1" uses the range Chungymd..Teymd. Every other Weibgu
            ' uses the single day Inymd for both ends.
            Fymd = IIf(Trim(gData.Weibgu) = "1", gData.Chungymd, gData.Inymd)

            Lymd = IIf(Trim(gData.Weibgu) = "1", gData.Teymd, gData.Inymd)

        End If


        ' Val drops any text and Format inserts dashes, so "20240305" becomes "2024-03-05" before
        ' it reaches the picker.
        dtpYmd.Value = Format(Val(Fymd), "0000-00-00") '//일자 

        ' Entry date is locked when Weibgu is "2", or when Fymd equals the Eymd that was passed.
        If Trim(gData.Weibgu) = "2" Or Trim(Fymd) = Trim(Eymd) Then
            dtpYmd.Enabled = False
        End If

        ' Only spGubun "2" shows the item panel with code, sequence and name. Those values feed
        ' the jy lookup in chamgoInsert.
        Select Case Trim(spGubun)
            Case "2"
                pnlCode.Visible = True
                txtYscode.Text = ysCode
                txtJyDup.Text = jyDup
                txtYsmyung.Text = ysMyung
            Case Else
                pnlCode.Visible = False
        End Select
        ' Must run before chamgoHistoryList, because that method reads dtpSymd and dtpEymd.
        Call termSetting()

        chamgoHistoryList()

        formLoaded = True
        firstSetting = True

    End Function

    ''' <summary>
    ''' Sets the history search range, not the entry window. Weibgu "1" searches from a start date
    ''' to Teymd. Other values search the month before a computed month-end date, up to that date.
    ''' </summary>
    Private Sub termSetting()
        Dim tSymd As String
        Dim tEymd As String
        If Trim(gData.Weibgu) = "1" Then
            ' The third character of WSREC.Setup42, compared case-insensitively, decides whether
            ' the search starts at Chungymd or at Ibymd.
            If UCase(Mid(Trim(WSREC.Setup42), 3, 1)) = "Y" Then
                tSymd = gData.Chungymd
            Else
                tSymd = gData.Ibymd
            End If
            tEymd = gData.Teymd
        Else
            ' For non-"1" Weibgu, the base is Chungymd when Yuhyung is "08" and Inymd otherwise.
            ' Its day is replaced with "01", then with the day that NalsuGaesan2 returns for that
            ' year and month.
            tEymd = IIf(Trim(gData.Yuhyung) = "08", gData.Chungymd, gData.Inymd)
            tEymd = Strings.Left(tEymd, 6) & "01"
            tEymd = Mid(tEymd, 1, 6) & NalsuGaesan2(Val(Mid(tEymd, 1, 4)), Val(Mid(tEymd, 5, 2)))

            ' The start is the end date moved back one calendar month by DateAdd and written as
            ' yyyyMMdd. For example, base 20240315 gives an end of 202403 plus the NalsuGaesan2
            ' day, and a start in February.
            tSymd = Format(DateAdd("m", -1, Dtrim(tEymd)), "yyyyMMdd")
        End If

        dtpSymd.Value = Format(Val(tSymd), "0000-00-00") '//일자 
        dtpEymd.Value = Format(Val(tEymd), "0000-00-00") '//일자 

    End Sub

    ''' <summary>
    ''' Fills cmbChamgo with "CODE name" items from br rows coded 07xxxxx. spGubun "2" keeps only
    ''' codes whose third character is J; any other value keeps the rest.
    ''' </summary>
    Private Sub chamgoComboSet(ByVal ospGubun As String)
        Dim sqlstr As String
        Dim checkR As DataTable = New DataTable
        cmbChamgo.Items.Clear()

        sqlstr = ""
        ' SUBSTRING(br_code,3,5) removes the "07" prefix and keeps five characters, so br_code
        ' "07MT001" lists as "MT001 …". Every Strings.Left(…, 5) on the combo text depends on this
        ' fixed width.
        sqlstr = sqlstr & vbLf & " SELECT SUBSTRING(br_code,3,5) AS Code, br_myung AS Myung FROM br"
        sqlstr = sqlstr & vbLf & " WHERE SUBSTRING(br_code,1, 2) = '07'"

        Select Case Trim(ospGubun)
            Case "2"
                sqlstr = sqlstr & vbLf & " AND SUBSTRING(br_code, 3, 1) = 'J'"
            Case Else
                sqlstr = sqlstr & vbLf & " AND SUBSTRING(br_code, 3, 1) <> 'J' "
        End Select

        sqlstr = sqlstr & vbLf & " ORDER BY br_code ASC"

        checkR = My_SELECT(myCon, sqlstr, WSREC.DBDir)

        ' With no rows the combo stays empty and nothing is selected. cmdAdd then stops at its
        ' empty-code check.
        If checkR.Rows.Count < 1 Then
            checkR = Nothing
            Exit Sub
        End If

        For Each Row As DataRow In checkR.Rows
            cmbChamgo.Items.Add(Trim(Row("code") & "") & " " & Trim(Row("myung") & ""))
        Next
        checkR = Nothing

        ' Selects the last code. This raises SelectedIndexChanged, but on first load formLoaded is
        ' still False, so txtChamgo keeps its designer settings until the user picks a code.
        cmbChamgo.SelectedIndex = cmbChamgo.Items.Count - 1

    End Sub

    ''' <summary>
    ''' Rebuilds the phrase grid from so rows with so_gubun '5', ordered by code. The grid is
    ''' emptied first, so an empty result leaves it with no rows.
    ''' </summary>
    Public Sub codeListLoad()
        Dim i As Integer
        Dim checkR As DataTable
        Dim sqlstr As String = ""
        With sprCode.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount - 1)
            End If
            .RowCount = 0
        End With

        sqlstr = ""
        sqlstr &= vbLf & " SELECT so_code, so_myung FROM so "
        sqlstr &= vbLf & " WHERE so_gubun = '5' "
        sqlstr &= vbLf & " ORDER BY so_code ASC "

        checkR = My_SELECT(myCon, sqlstr, WSREC.DBDir)

        If checkR.Rows.Count = 0 Then
            checkR = Nothing
            Exit Sub
        End If


        ' i starts at -1 and is incremented before each write, so the first DataRow fills sheet
        ' row 0.
        i = -1
        With sprCode.ActiveSheet
            .RowCount = checkR.Rows.Count
            For Each Row As DataRow In checkR.Rows
                i = i + 1
                .Cells(i, .Columns("코드").Index).Value = Trim(Row("so_code") & "")
                .Cells(i, .Columns("참고사항").Index).Value = Trim(Row("so_myung") & "")
                ' Row height follows the wrapped text, so long phrases show in full.
                .Rows(i).Height = .Rows(i).GetPreferredHeight()
            Next
        End With

        checkR = Nothing

    End Sub

    ''' <summary>
    ''' Double-clicking a phrase copies it into txtChamgo. Blank phrases and row-header clicks are
    ''' ignored.
    ''' </summary>
    Private Sub sprCode_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCode.CellDoubleClick
        Dim chamgo As String = ""
        Dim spCode As String = ""

        If Not e.RowHeader Then
            spCode = Strings.Left(cmbChamgo.Text, 5)
            With sprCode.ActiveSheet
                chamgo = Trim(.Cells(e.Row, .Columns("참고사항").Index).Value)
            End With
            If Trim(chamgo) <> "" Then
                ' For the JX999 and MX999 codes the phrase is appended on a new CRLF line, so
                ' several phrases can build up. For every other code it replaces the existing
                ' text.
                Select Case UCase(spCode)

                    Case "JX999", "MX999"
                        If Trim(txtChamgo.Text) = "" Then
                            txtChamgo.Text = chamgo
                        Else
                            txtChamgo.Text = txtChamgo.Text & Chr(13) & Chr(10) & chamgo
                        End If
                    Case Else
                        txtChamgo.Text = chamgo
                End Select
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sends the current txtChamgo text to Soapp with the value 5, then reloads the phrase grid so
    ''' its contents are re-read from so.
    ''' </summary>
    Private Sub cmdChamgoAdd_Click(sender As Object, e As EventArgs) Handles cmdChamgoAdd.Click
        Dim objectR As Object = DllReflection("cspKicho.dll", "clsKicho")
        objectR.Soapp(WSREC, myCon, txtChamgo.Text, 5)
        Call codeListLoad()
    End Sub


    ''' <summary>
    ''' Lists saved notes between dtpSymd and dtpEymd. It walks month tables from the end month back
    ''' to the start month and appends each month's rows to sprChamgo.
    ''' </summary>
    Public Sub chamgoHistoryList()
        Dim checkR As New DataTable
        Dim Sqlstr As String
        Dim sYmd As String = ""
        Dim eYmd As String = ""
        Dim tYmd As String = ""
        Dim kYmd As String = ""
        Dim hYmd As String = ""
        Dim FromYY As Integer = 0
        Dim FromMM As Integer = 0
        Dim saveYmd As String = ""
        Dim tlYmd As String = ""
        Dim jsRow As Integer = 0
        Dim ChungguJY As String = ""

        ' The database name passed to TableExist depends on two settings. WSREC.Setup4 "Y" selects
        ' chung or hchung; otherwise jinryo or hjinryo is used. The h form applies when deR.dbYh
        ' is "H".
        If UCase(Trim(WSREC.Setup4)) = "Y" Then
            If UCase(deR.dbYh) = "H" Then
                ChungguJY = "hchung"
            Else
                ChungguJY = "chung"
            End If
        ElseIf UCase(deR.dbYh) = "H" Then
            ChungguJY = "hjinryo"
        Else
            ChungguJY = "jinryo"
        End If

        ' Clears every row so repeated searches, such as from btnSeek, do not add to old results.
        With sprChamgo.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With


        sYmd = Format(dtpSymd.Value, "yyyyMMdd")
        eYmd = Format(dtpEymd.Value, "yyyyMMdd")

        ' A plain string comparison is enough because both values are fixed-width 8-digit yyyyMMdd
        ' strings.
        If Trim(sYmd) > Trim(eYmd) Then
            MsgBox("시작일자가 종료일자보다 큽니다.!!", vbInformation, "한 빛 정 보 (주)")
            Exit Sub
        End If

        ' jsRow keeps counting across months, so each month's rows land below the previous
        ' month's.
        jsRow = -1
        tYmd = eYmd

        ' Example: sYmd 20240115 and eYmd 20240310 give three passes. 202403 covers
        ' 20240301..20240310, 202402 covers 20240201 to the NalsuGaesan2 day, and 202401 covers
        ' 20240115 to its NalsuGaesan2 day. The loop stops at 202312.
        Do While Mid(tYmd, 1, 6) >= Mid(sYmd, 1, 6)
            FromYY = Mid(tYmd, 1, 4)
            FromMM = Mid(tYmd, 5, 2)

            ' The start month begins at sYmd's own day instead of 01, and the end month ends at
            ' eYmd instead of the month's last day. When both fall in the same month, the range is
            ' exactly sYmd..eYmd.
            If Mid(tYmd, 1, 6) = Mid(sYmd, 1, 6) Then
                hYmd = Trim(sYmd)
                If Mid(tYmd, 1, 6) = Mid(eYmd, 1, 6) Then
                    kYmd = eYmd
                Else
                    kYmd = Mid(tYmd, 1, 6) & NalsuGaesan2(FromYY, FromMM)
                End If
            Else
                If Mid(tYmd, 1, 6) = Mid(eYmd, 1, 6) Then
                    hYmd = Mid(tYmd, 1, 6) & "01"
                    kYmd = eYmd
                Else
                    hYmd = Mid(tYmd, 1, 6) & "01"
                    kYmd = Mid(tYmd, 1, 6) & NalsuGaesan2(FromYY, FromMM)
                End If
            End If

            ' The month table name is "cjc" or "jc" plus yyyyMM, using the same prefix rule that
            ' chamgoInsert uses when writing.
            If UCase(Trim(WSREC.Setup4)) = "Y" Then
                tlYmd = "cjc" & Strings.Left(tYmd, 6)
            Else
                tlYmd = "jc" & Strings.Left(tYmd, 6)
            End If


            ' A month without a table is skipped silently, so gaps in the range are allowed.
            If TableExist(myCon, ChungguJY, deR.dbJDbName, tlYmd, False) = True Then
                Sqlstr = ""
                Sqlstr = Sqlstr & vbLf & "SELECT jc_jinchal, jc_ymd, jc_dup, jc_spgubun, jc_spcode, jc_yscode, jc_jydup, jc_chamgo "
                Sqlstr = Sqlstr & vbLf & "FROM " & tlYmd & " "
                Sqlstr = Sqlstr & vbLf & "WHERE jc_saup = '" & modCommon.SqlStr(gData.Saup) & "' "
                Sqlstr = Sqlstr & vbLf & "  AND jc_weibgu = '" & modCommon.SqlStr(gData.Weibgu) & "' "
                Sqlstr = Sqlstr & vbLf & "  AND jc_chart = '" & modCommon.SqlStr(gData.Chart) & "' "
                Sqlstr = Sqlstr & vbLf & "  AND jc_yuhyung = '" & modCommon.SqlStr(gData.Yuhyung) & "' "
                Sqlstr = Sqlstr & vbLf & "  AND jc_ymd >= '" & hYmd & "' "
                Sqlstr = Sqlstr & vbLf & "  AND jc_ymd <= '" & kYmd & "' "
                ' jc_chgubun '1' and the form's spGubun match the values chamgoInsert stores, so
                ' the grid shows only notes of this form's kind.
                Sqlstr = Sqlstr & vbLf & "  AND jc_chgubun = '1' "

                Sqlstr = Sqlstr & vbLf & "  AND jc_spgubun = '" & spGubun & "' "
                Sqlstr = Sqlstr & vbLf & "ORDER BY jc_dd ASC, jc_spgubun ASC, jc_spcode ASC, jc_dup ASC "

                checkR = My_SELECT(myCon, Sqlstr, deR.dbJDbName)
                If checkR.Rows.Count = 0 Then
                    checkR = Nothing
                Else

                    With sprChamgo.ActiveSheet
                        ' RowCount grows by this month's count rather than being reset. Months
                        ' appear newest first, and within a month rows are ordered by day.
                        .RowCount = .RowCount + checkR.Rows.Count
                        For Each Row As DataRow In checkR.Rows

                            jsRow = jsRow + 1

                            ' tYmd is reused here for the row date. The loop is unaffected because
                            ' tYmd is rebuilt from FromYY/FromMM at the end of each pass.
                            tYmd = Trim(Row("jc_ymd") & "")
                            ' The entry date is shown only on the first row of each run of
                            ' same-date rows. The 일자 column below holds the date on every row, and
                            ' delete reads it from there.
                            If Trim(saveYmd) <> Trim(tYmd) Then
                                .Cells(jsRow, .Columns("입력일자").Index).Value = Trim(Row("jc_ymd") & "")
                                saveYmd = tYmd
                            End If

                            .Cells(jsRow, .Columns("분류").Index).Value = Trim(Row("jc_spcode") & "")
                            .Cells(jsRow, .Columns("약수가코드").Index).Value = Trim(Row("jc_yscode") & "")
                            .Cells(jsRow, .Columns("Dup").Index).Value = Row("jc_jydup")

                            .Cells(jsRow, .Columns("참고사항").Index).Value = Trim(Row("jc_chamgo") & "")

                            If Trim(Row("jc_spgubun") & "") = "2" Then
                                .Cells(jsRow, .Columns("구분").Index).Value = "진료내역참고"
                            Else
                                .Cells(jsRow, .Columns("구분").Index).Value = "명세서참고"
                            End If
                            .Cells(jsRow, .Columns("일자").Index).Value = tYmd
                            .Cells(jsRow, .Columns("진료실").Index).Value = Trim(Row("jc_jinchal") & "")
                            ' The row's jc_dup is kept so the Delete key can target this exact
                            ' note among several on the same day.
                            .Cells(jsRow, .Columns("jcDup").Index).Value = Row("jc_dup")

                            .Rows(jsRow).Height = .Rows(jsRow).GetPreferredHeight()

                        Next
                    End With

                    checkR = Nothing

                End If
            End If


            ' Steps one month back, rolling January to December of the previous year. For example,
            ' 202401 becomes 202312, which ends the loop when the start is 202401.
            FromMM = FromMM - 1
            If FromMM < 1 Then
                FromYY = FromYY - 1
                FromMM = 12
            End If

            tYmd = Format(FromYY, "0000") & Format(FromMM, "00") & "01"

        Loop


    End Sub

    ''' <summary>
    ''' Reconfigures the editor whenever the user picks a different code once the form is loaded.
    ''' The code is the first five characters of the item.
    ''' </summary>
    Private Sub cmbChamgo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbChamgo.SelectedIndexChanged
        Dim spCode As String = ""

        If formLoaded = True Then
            spCode = Strings.Left(Me.cmbChamgo.Text, 5)

            If Trim(spCode) <> "" Then
                InfoDisplay(spCode)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Resets txtChamgo and the hint labels for the chosen code. The format hint is built from
    ''' br_etc1 and the info text from br_etc2 of the matching 07 row; a missing row leaves both
    ''' extras empty.
    ''' </summary>
    Private Sub InfoDisplay(ByVal spCode As String)
        Dim checkR As DataTable = New DataTable
        Dim sqlstr As String
        Dim etc1 As String = ""
        Dim etc2 As String = ""

        txtChamgo.Visible = True


        etc1 = ""
        etc2 = ""

        lbl_Format.Text = ""

        lbl_Format.Text = "형식:S숫자, X:문자, V소숫점  "
        ' Any text already typed is cleared. chamgoLoad therefore has to set the text after
        ' changing the selection.
        txtChamgo.Text = ""
        sqlstr = ""
        sqlstr = sqlstr & vbLf & "SELECT br_etc1, br_etc2"
        sqlstr = sqlstr & vbLf & "FROM br "
        sqlstr = sqlstr & vbLf & "WHERE br_code = '" & "07" & spCode & "' "

        checkR = My_SELECT(myCon, sqlstr, WSREC.DBDir)
        If checkR.Rows.Count > 0 Then
            etc1 = Trim(checkR.Rows(0)("br_etc1") & "")
            etc2 = Trim(checkR.Rows(0)("br_etc2") & "")
        End If
        checkR = Nothing

        lbl_Format.Text = lbl_Format.Text & etc1
        txtInfo.Text = etc2

        ' Every branch first clears the old mask with SetMask("", "") and then applies its own
        ' mask or MaxLength. Masks use "_" as the prompt, which cmdAdd later turns into spaces.
        ' Only JS001, JS009, MT016 and the Case Else branch call HanOn; all others call HanOff.
        Select Case UCase(Trim(spCode))

            Case "CT001"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 250
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "MS001"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000", "___")
                txtChamgo.BackColor = System.Drawing.Color.White
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS002"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000", "___")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS003"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS004"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0000", "____")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS005"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000/000000000000", "____________/____________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS006"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000", "________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS007"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAAA/AAA", "______/___")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS008"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAAA/AAA/AA/AA", "______/___/__/__")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS009"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0/00/000", "_/__/___")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MS010"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask(">", "Y")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT001"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask(">", "_")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT002"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask(">000", "V___")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT003"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/0", "________/_")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT004"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask(">", "Y")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT005"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0000000000000", "_____________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT006"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT007"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 160
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "MT008"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000/00", "______/__")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT009"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/AAAAAAAA/A/A/00000000", "__/________/_/_/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT010"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("A/A/A/A/A/A/00000000", "_/_/_/_/_/_/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT011"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("A/A/A/A/A/00000000", "_/_/_/_/_/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT012"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/00/00/A/A/00000000", "__/__/__/_/_/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT013"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000/000/AAAA/A/000/000/A/A/AAAAAA/A/A/A/A/A/A/AAAAAAAA/00000000",
                                  "___/___/____/_/___/___/_/_/______/_/_/_/_/_/_/________/________")
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "MT014"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000000", "_______________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT016"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 100
                txtChamgo.MultiLine = True
                Call HanOn(txtChamgo)
            Case "MT017"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 126
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "MT018"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAA", "____")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT019"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAAAAAAAAAA", "_____________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT020"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT021"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0", "_")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT022"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0", "_")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT023"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0", "_")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT024"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0", "_")
                txtChamgo.MaxLength = 212
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "MT025"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/0.0", "________/_._")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT026"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000", "_____")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT027"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("0000", "____")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT028"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 37
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "MT029"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT031"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/A/AAAAAAAAA/0000000000/00000.00/000/0000000000",
                                  "________/_/_________/__________/_____.__/___/__________")
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "MT032"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000", "____________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT066", "MT076", "MT078"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000000000A0000", "___________________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "MT998"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 125
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "MT999"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("A/AAAAAAAAA/00000.00/000/000", "_/_________/_____.__/___/___")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS001"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 41
                txtChamgo.MultiLine = True
                Call HanOn(txtChamgo)
            Case "JS002"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS003"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000", "____________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS004"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000", "____________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS005"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS006"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS007"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS008"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS009"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 700
                txtChamgo.MultiLine = True
                Call HanOn(txtChamgo)
            Case "JS010"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("000000000000", "____________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JS011"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAA/AAAAA/AAAAA", "_____/_____/_____")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JT001"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("AAAAA", "_____")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JT002"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/00000000", "__/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JT003"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000/00000000", "________/________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JT004"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/0000", "__/____")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JT005"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00", "__")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JT007"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00/00000000/0.0/00000000/0/00000000", "__/________/_._/________/_/________")
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "JT010"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 202
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "JT011"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 400
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "JT012"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 202
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            Case "JT013"
                txtChamgo.SetMask("", "")
                txtChamgo.SetMask("00000000", "________")
                txtChamgo.MultiLine = False
                Call HanOff(txtChamgo)
            Case "JT014"
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 202
                txtChamgo.MultiLine = True
                Call HanOff(txtChamgo)
            ' Unlisted codes get unmasked multiline entry up to 9999 characters, and the only
            ' resize of txtChamgo happens here.
            Case Else
                txtChamgo.SetMask("", "")
                txtChamgo.MaxLength = 9999
                txtChamgo.MultiLine = True
                txtChamgo.Size = New System.Drawing.Size(310, 107)
                txtChamgo.SetMask("", "")
                Call HanOn(txtChamgo)

        End Select

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the code and text, stores them in rspCode/rspChamgo, and closes the form only when
    ''' chamgoInsert reports success. On failure the input stays on screen for correction.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click

        rspCode = Strings.Left(Me.cmbChamgo.Text, 5)

        If Trim(rspCode) = "" Then
            Msg("참고구분을 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        rspChamgo = Trim(txtChamgo.Text)

        If Trim(rspChamgo) = "" Then
            Msg("참고사항를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Trim runs before this Replace, so unfilled mask prompts become spaces and are kept. For
        ' example, "12/____" becomes "12/" followed by four spaces.
        rspChamgo = Replace(rspChamgo, "_", " ")

        If chamgoInsert(rspCode, rspChamgo) = True Then

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns jy_jinchal from the first jy row that matches the key, date, item code and jy_milto
    ''' = jySeq with jy_dc not '1'. It returns "" when no row matches.
    ''' </summary>
    Private Function jyJinchalSeekFromSeq(ByVal jdbName As String, ByVal jyTbl As String, ByVal Saup As String,
                                          ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String,
                                          ByVal Ymd As String, ByVal ysCode As String, ByVal jySeq As Integer) As String
        Dim checkR As DataTable
        Dim Sqlstr As String

        Try

            Sqlstr = " SELECT jy_jinchal FROM " & jyTbl & " "
            Sqlstr = Sqlstr & " WHERE jy_saup = '" & Saup & "' "
            Sqlstr = Sqlstr & " AND jy_weibgu = '" & Weibgu & "' "
            Sqlstr = Sqlstr & " AND jy_chart = '" & Chart & "' "
            Sqlstr = Sqlstr & " AND jy_yuhyung = '" & Yuhyung & "' "
            Sqlstr = Sqlstr & " AND jy_ymd = '" & Ymd & "' "
            Sqlstr = Sqlstr & " AND jy_yscode = '" & ysCode & "' "
            Sqlstr = Sqlstr & " AND jy_milto = " & jySeq & " "
            Sqlstr = Sqlstr & " AND jy_dc <> '1' "

            checkR = My_SELECT(myCon, Sqlstr, jdbName)

            If checkR.Rows.Count < 1 Then
                jyJinchalSeekFromSeq = ""
            Else
                jyJinchalSeekFromSeq = Trim(checkR.Rows(0)("jy_jinchal") & "")
            End If

            checkR.Dispose()
            checkR = Nothing

        Catch ex As Exception
            jyJinchalSeekFromSeq = ""
        End Try

    End Function

    ''' <summary>
    ''' Saves one note. It checks the date window and the month's jr table, finds jrAuto (and
    ''' Jinchal for item notes), takes Dup from jcMaxDupSeek, and REPLACEs into the month's jc
    ''' table. When WSREC.Setup4 is not "Y" it also writes a dd row. It returns False, with a
    ''' message, when any check fails.
    ''' </summary>
    Private Function chamgoInsert(ByVal spCode As String, ByVal spChamgo As String) As Boolean
        Dim strSql As String
        Dim jcTable As String
        Dim jyTable As String
        Dim jrTable As String
        Dim ddTable As String
        Dim tempDayJrAuto As String
        Dim jcR As jcRecord = New jcRecord
        Dim dbJDBName As String
        Dim jcDup As Integer

        ' The dd table name comes from the chart and from whether deR.dbYh is "H".
        ddTable = HistoryTableNameSeek(gData.Chart, UCase(deR.dbYh) = "H")

        tempDayJrAuto = ""
        jcDup = 0


        ' Fields not assigned below keep whatever Initialize gives them. This applies to
        ' Etc1..Etc5 always, and to ysCode, jyDup and Jinchal when spGubun is "1".
        Call jcR.Initialize()

        jcR.Saup = gData.Saup
        jcR.Weibgu = gData.Weibgu
        jcR.Chart = gData.Chart
        jcR.Yuhyung = gData.Yuhyung

        ' jcR.ymd is the picked date as yyyyMMdd, and Dd is its two day digits.
        jcR.ymd = Format(dtpYmd.Value, "yyyyMMdd")
        jcR.Dd = Mid(jcR.ymd, 7, 2)

        ' String comparison on yyyyMMdd: with Fymd 20240301 and Lymd 20240310, picking 20240312 is
        ' rejected with the allowed range shown.
        If Trim(jcR.ymd) < Trim(Fymd) Or Trim(jcR.ymd) > Lymd Then
            MsgBox("일자를 확인하세요.!!" & vbCrLf & vbCrLf &
                   "기간:" & Format(Val(Fymd), "0000년 00월 00일") & " ~ " & Format(Val(Lymd), "0000년 00월 00일"),
                   vbInformation, "한 빛 정 보 (주)")
            Return False
        End If

        ' All three table names take the month of the picked date, so a note is always stored in
        ' that month's tables.
        If UCase(WSREC.Setup4) = "Y" Then
            dbJDBName = IIf(UCase(deR.dbYh) = "Y", "hchung", "chung")
            jcTable = "cjc" & Strings.Left(jcR.ymd, 6)
            jrTable = "cjr" & Strings.Left(jcR.ymd, 6)
            jyTable = "cjy" & Strings.Left(jcR.ymd, 6)
        Else
            dbJDBName = IIf(UCase(deR.dbYh) = "Y", "hjinryo", "jinryo")
            jcTable = "jc" & Strings.Left(jcR.ymd, 6)
            jrTable = "jr" & Strings.Left(jcR.ymd, 6)
            jyTable = "jy" & Strings.Left(jcR.ymd, 6)
        End If

        ' Saving is refused when the month's jr table does not exist.
        If TableExist(myCon, dbJDBName, deR.dbJDbName, jrTable, False) = False Then
            MsgBox("해당월의 진료내역이 없습니다.!!", vbInformation, "한 빛 정 보 (주)")
            Return False
        End If

        jcR.chGubun = "1"
        jcR.spGubun = spGubun

        jcR.spCode = spCode

        ' Item-level path: Jinchal comes from the jy row for this item code and sequence, and is
        ' then used to find jrAuto.
        If Trim(jcR.spGubun) <> "1" Then
            jcR.ysCode = Trim(txtYscode.Text)
            jcR.jyDup = Val(txtJyDup.Text)

            jcR.Jinchal = jyJinchalSeekFromSeq(deR.dbJDbName, jyTable, jcR.Saup, jcR.Weibgu, jcR.Chart, jcR.Yuhyung,
                                               jcR.ymd, jcR.ysCode, jcR.jyDup)

            ' The last-but-one argument is True when no Jinchal was found, letting jrAutoSeek
            ' search without it. tempDayJrAuto is handed in and later written to dd_chojae.
            jcR.jrAuto = jrAutoSeek(myCon, jrTable, jcR.Saup, jcR.Weibgu, jcR.Chart, jcR.Yuhyung, jcR.Jinchal, jcR.ymd,
                                    deR.dbJDbName, IIf(Trim(jcR.Jinchal) = "", True, False), tempDayJrAuto)

            ' A jrAuto of 0 means no treatment row exists for that day, and the save stops before
            ' anything is written.
            If jcR.jrAuto = 0 Then
                MsgBox("해당일의 진료내역이 없습니다.!!", vbInformation, "한 빛 정 보 (주)")
                Return False
            End If
        Else

            ' Non-item path: jrAutoSeek is always called with True here, because Jinchal was never
            ' looked up.
            jcR.jrAuto = jrAutoSeek(myCon, jrTable, jcR.Saup, jcR.Weibgu, jcR.Chart, jcR.Yuhyung, jcR.Jinchal, jcR.ymd,
                                    deR.dbJDbName, True, tempDayJrAuto)
            If jcR.jrAuto = 0 Then
                MsgBox("해당일의 진료내역이 없습니다.!!", vbInformation, "한 빛 정 보 (주)")
                Return False
            End If
        End If

        ' The note passes through SqlStr before it is concatenated into the statement.
        jcR.Chamgo = SqlStr(Trim(spChamgo), 0)

        jcR.Username = cUsrR.ID
        ' Dup comes from jcMaxDupSeek for the key, Jinchal and date. Together with those columns
        ' it distinguishes notes saved on the same day.
        jcR.Dup = jcMaxDupSeek(jcTable, deR.dbJDbName, jcR.Saup, jcR.Weibgu, jcR.Chart, jcR.Yuhyung, jcR.Jinchal,
                               jcR.ymd)

        ' MySQL REPLACE INTO deletes any row with the same unique key and inserts this one.
        ' jc_indate gets the server time as yyyyMMddHHmmss.
        strSql = " REPLACE INTO " & jcTable & " ( "
        strSql = strSql & vbCrLf &
                 " jc_jrauto, jc_saup, jc_weibgu, jc_chart, jc_yuhyung, jc_jinchal, jc_dd, jc_ymd, jc_dup, jc_chgubun, jc_spgubun, jc_spcode, jc_yscode, jc_jydup, jc_chamgo, "
        strSql = strSql & vbCrLf & " jc_username, jc_indate, jc_etc1, jc_etc2, jc_etc3, jc_etc4, jc_etc5 ) "
        strSql = strSql & vbCrLf & " VALUES ( "
        strSql = strSql & vbCrLf &
                 " " & jcR.jrAuto & ", '" & jcR.Saup & "', '" & jcR.Weibgu & "', '" & jcR.Chart & "', '" & jcR.Yuhyung &
                 "', '" & jcR.Jinchal & "', '" & jcR.Dd & "', '" & jcR.ymd & "', " & jcR.Dup & ", "
        strSql = strSql & vbCrLf &
                 " '" & jcR.chGubun & "', '" & jcR.spGubun & "', '" & jcR.spCode & "', '" & jcR.ysCode & "', " &
                 jcR.jyDup & ", '" & jcR.Chamgo & "', '" & jcR.Username & "', " & "DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "

        strSql = strSql & vbCrLf &
                 " '" & jcR.Etc1 & "', '" & jcR.Etc2 & "', '" & jcR.Etc3 & "', '" & jcR.Etc4 & "', '" & jcR.Etc5 & "' ) "
        My_EXECUTE(myCon, strSql, deR.dbJDbName)

        ' The extra dd row is written only when WSREC.Setup4 is not "Y", and it goes to
        ' WSREC.DBDir rather than deR.dbJDbName.
        If UCase(WSREC.Setup4) <> "Y" Then

            jcDup = ddMaxDupSeek(ddTable, jcR.Saup, jcR.Weibgu, jcR.Chart, jcR.Yuhyung, jcR.Jinchal, jcR.ymd)

            strSql = " REPLACE INTO " & ddTable & " "
            strSql = strSql & vbCrLf &
                     " ( dd_saup, dd_weibgu, dd_chart, dd_yuhyung, dd_jinchal, dd_ymd, dd_dup, dd_chojae, dd_gubun, dd_code, dd_myung, dd_ilto, dd_haesu, dd_chongto, dd_yongbup, dd_gupyeo, dd_yewe, "
            strSql = strSql & vbCrLf &
                     " dd_gyobu, dd_username, dd_chamgo, dd_hcode, dd_mcode, dd_seq, dd_mcseq, dd_etc1, dd_etc2, dd_etc3, dd_etc4, dd_etc5 ) "
            strSql = strSql & vbCrLf & " VALUES ( "
            ' The dd row carries dd_gubun 'A', dd_chojae = tempDayJrAuto, dd_code = note code and
            ' dd_myung = the note, with its own dup from ddMaxDupSeek.
            strSql = strSql & vbCrLf &
                     " '" & jcR.Saup & "', '" & jcR.Weibgu & "', '" & jcR.Chart & "', '" & jcR.Yuhyung & "', '" &
                     jcR.Jinchal & "', '" & jcR.ymd & "', '" & jcDup & "', '" & tempDayJrAuto & "', '" & "A" & "', "
            strSql = strSql & vbCrLf &
                     " '" & jcR.spCode & "', '" & jcR.Chamgo & "', '', '', '', '', '', '', '', '" & jcR.Username &
                     "', '', '', '', 0, 0, '', '', '', '', '' ) "
            My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End If

        ' The history grid is not refreshed here; the message asks the user to search again.
        Msg("저장 되었습니다. ※ 반드시, 재검색을 하여 주십시요.", MessageBoxButtons.OK, 1, "")
        Return True

    End Function

    ''' <summary>
    ''' The Delete key on the history grid removes the note in the active row after a Yes/No prompt
    ''' where No is the default.
    ''' </summary>
    Private Sub sprChamgo_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprChamgo.DialogKey
        Dim i As Integer
        Dim spCode As String = ""
        Dim tYmd As String
        Dim jcDup As Integer = 0

        With sprChamgo.Sheets(0)
            i = .ActiveRowIndex
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Delete
                    If MsgBox("해당 참고사항을 삭제하시겠습니까?", vbDefaultButton2 + vbYesNo, "한 빛 정 보 (주)") = vbNo Then Exit Sub
                    ' The date is read from the 일자 column, which is filled on every row, and any
                    ' dashes are removed to restore yyyyMMdd.
                    tYmd = Replace(.Cells(i, .Columns("일자").Index).Value, "-", "")
                    ' The 진료실 column (jc_jinchal) is passed to jcDelete as Jinchal.
                    spCode = Replace(.Cells(i, .Columns("진료실").Index).Value, "-", "")

                    ' A non-numeric jcDup cell falls back to 0.
                    If IsNumeric(.Cells(i, .Columns("jcDup").Index).Value) Then
                        jcDup = .Cells(i, .Columns("jcDup").Index).Value
                    End If

                    Call jcDelete(spCode, tYmd, jcDup)
                    ' Removes the row from the grid immediately, without re-reading the tables.
                    .RemoveRows(i, 1)
                    Msg("삭제 되었습니다. ※ 반드시, 재검색을 하여 주십시요.", MessageBoxButtons.OK, 1, "")
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Deletes the single jc row matching the form's key, Jinchal, date and dup from the month
    ''' table named by Ymd. The table prefix rule is the same one chamgoInsert uses.
    ''' </summary>
    Private Sub jcDelete(ByVal Jinchal As String, ByVal Ymd As String, ByVal jcDup As Integer)
        Dim Sqlstr As String
        Dim jcTable As String
        Dim dbJDBName As String

        If UCase(WSREC.Setup4) = "Y" Then
            dbJDBName = IIf(UCase(deR.dbYh) = "Y", "hchung", "chung")
            jcTable = "cjc" & Strings.Left(Ymd, 6)
        Else
            dbJDBName = IIf(UCase(deR.dbYh) = "Y", "hjinryo", "jinryo")
            jcTable = "jc" & Strings.Left(Ymd, 6)
        End If

        If TableExist(myCon, dbJDBName, deR.dbJDbName, jcTable, False) = False Then
            MsgBox("해당월의 진료내역이 없습니다.!!", vbInformation, "한 빛 정 보 (주)")
            Exit Sub
        End If

        Sqlstr = " DELETE FROM " & jcTable & " "
        Sqlstr = Sqlstr & vbLf & " WHERE jc_saup = '" & modCommon.SqlStr(gData.Saup) & "' "
        Sqlstr = Sqlstr & vbLf & " AND jc_weibgu = '" & modCommon.SqlStr(gData.Weibgu) & "' "
        Sqlstr = Sqlstr & vbLf & " AND jc_chart = '" & modCommon.SqlStr(gData.Chart) & "' "
        Sqlstr = Sqlstr & vbLf & " AND jc_yuhyung = '" & modCommon.SqlStr(gData.Yuhyung) & "' "
        Sqlstr = Sqlstr & vbLf & " AND jc_jinchal = '" & modCommon.SqlStr(Jinchal) & "' "
        Sqlstr = Sqlstr & vbLf & " AND jc_ymd = '" & modCommon.SqlStr(Ymd) & "' "
        ' Matching on jc_dup limits the delete to one note even when several share the same day
        ' and Jinchal.
        Sqlstr = Sqlstr & vbLf & " AND jc_dup = " & jcDup & " "
        My_EXECUTE(myCon, Sqlstr, deR.dbJDbName)

    End Sub

    ''' <summary>
    ''' Selects the combo item whose five-character code matches spCode, ignoring case, and then
    ''' loads the text. Changing the selection runs InfoDisplay, which clears txtChamgo, so the text
    ''' must be assigned after the loop.
    ''' </summary>
    Private Sub chamgoLoad(ByVal spCode As String, ByVal Chamgo As String)
        For i As Int32 = 0 To cmbChamgo.Items.Count - 1
            If UCase(Trim(Strings.Left(cmbChamgo.Items(i).ToString, 5))) = UCase(Trim(spCode)) Then
                cmbChamgo.SelectedIndex = i
                Exit For
            End If
        Next
        txtChamgo.Text = Chamgo
    End Sub

    ''' <summary>
    ''' Double-clicking a saved note copies its code and text into the editor. Blank notes and
    ''' row-header clicks are ignored.
    ''' </summary>
    Private Sub sprChamgo_CellDoubleClick(ByVal sender As Object,
                                          ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles sprChamgo.CellDoubleClick
        Dim spCode As String = ""
        Dim chamgo As String = ""

        If Not e.RowHeader Then
            With sprChamgo.ActiveSheet
                spCode = Trim(.Cells(e.Row, .Columns("분류").Index).Value)
                chamgo = Trim(.Cells(e.Row, .Columns("참고사항").Index).Value)
            End With
            If Trim(chamgo) <> "" Then
                chamgoLoad(spCode, chamgo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-runs the history search with the current picker dates.
    ''' </summary>
    Private Sub btnSeek_Click(sender As Object, e As EventArgs) Handles btnSeek.Click
        chamgoHistoryList()
    End Sub
End Class
