' Records and withdraws objection lines in the op table, and displays the review-result notices
' stored in tables f0903, f0904 and f0905. Double-clicking a row of sprList clears the form and
' loads that row's notice. Header fields go into labels, txtBigo and the sprF0903 amount grid,
' f0904 lines into spr sheet 0, and f0905 lines into spr sheet 1. The objection add and cancel
' handlers then read those labels plus the active row of spr sheet 0, so a list row must be loaded
' before either handler is used. String values spliced into SQL pass through SqlLiteral and sit
' inside single quotes.
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDISutakSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Escapes a string for use inside a single-quoted MySQL literal. Nothing becomes an empty
    ''' string, so callers never pass a null to the escaper.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Saves one objection line to op for the active row of spr sheet 0. Header keys come from
    ''' labels filled when a list row is loaded, and line values come from the grid. Every value
    ''' except the care code is required. All lines of one notice share an op_num: an existing op
    ''' row with the same receipt, bundle, review round and notice date lends its number, and a new
    ''' one is drawn only when none exists.
    ''' </summary>
    Private Sub 이의신청추가_Click(sender As Object, e As EventArgs) Handles 이의신청추가.Click
        Dim opSet As New OpWorkSet
        Dim SaupNO As String = Trim(lblSaup.Text)
        ' The business number must convert through myVal to at least 1, so empty or non-numeric
        ' label text stops here.
        If myVal(SaupNO) < 1 Then
            Msg("사업자를 확인하세요.!!")
            Exit Sub
        End If
        Dim jupsuNO As String = Trim(lblJupsuNO.Text)
        If jupsuNO = "" Then
            Msg("접수번호를 확인하세요.!!")
            Exit Sub
        End If
        Dim mcNumber As String = Trim(lblMcNumber.Text)
        If mcNumber = "" Then
            Msg("묶음번호를 확인하세요.!!")
            Exit Sub
        End If
        Dim simsaChasu As String = Trim(lblSimsaChasu.Text)
        If simsaChasu = "" Then
            Msg("심사차수를 확인하세요.!!")
            Exit Sub
        End If
        ' Dashes are removed so the date matches the dash-free form that the list row passes to
        ' the display methods.
        Dim TYmd As String = Replace(lblTYmd.Text, "-", "")
        If Trim(TYmd) = "" Then
            Msg("통보일자를 확인하세요.!!")
            Exit Sub
        End If
        Dim mIlyun As String = Trim(lblMilyun.Text)
        If mIlyun = "" Then
            Msg("명일련번호를 확인하세요.!!")
            Exit Sub
        End If
        Dim YoyangKiho As String = Trim(lblYoyangKiho.Text)
        ' Invoked only when the lookup below finds no existing op row for this notice.
        Dim NumberSeek As New Func(Of String)(AddressOf opSet.NextOpNum)

        Dim Chasu, suName, weibgu As String
        With opSet
            weibgu = Trim(lblWeibgu.Text)
            ' The values "1", "입원" and "8" all become "1"; every other value, including an empty
            ' label, becomes "2".
            If weibgu = "1" Or weibgu = "입원" Or weibgu = "8" Then weibgu = "1" Else weibgu = "2"
            suName = Trim(lblSuname.Text)
            Chasu = ""
            ' The lookup keys on the four header fields only, not on the line, so a second line of
            ' the same notice reuses the first line's op_num.
            .SQL = " SELECT op_num FROM op "
            .SQL = .SQL & " WHERE op_jupnum = '" & SqlLiteral(jupsuNO) & "'   "
            .SQL = .SQL & " AND op_mcnum = '" & SqlLiteral(mcNumber) & "'  "
            .SQL = .SQL & " AND op_schasu = '" & SqlLiteral(simsaChasu) & "'  "
            .SQL = .SQL & " AND op_tymd = '" & SqlLiteral(TYmd) & "'  "
            .RecordSet = My_SELECT(myCon, .SQL, WSREC.DBDir)
            If .RecordSet.Rows.Count > 0 Then
                Chasu = Trim(.RecordSet.Rows(0)("op_num") & "")
            End If
            ' Cleared before opSet is reused for the insert below.
            .RecordSet = Nothing
            If Chasu = "" Then Chasu = NumberSeek()
        End With

        With spr.Sheets(0)
            ' Column 1 holds the line number written by F0904Display, padded to three digits. For
            ' example, "7" becomes "007", which is the form the cancel handler compares.
            Dim Julnum As String = Format(myVal(.Cells(.ActiveRowIndex, 1).Value), "000")
            Dim YHteacode As String = Trim(.Cells(.ActiveRowIndex, 6).Value)
            ' Column 10 holds the amount that F0904Display formatted with "#,###". A zero amount
            ' shows as an empty cell, which IsNumeric rejects, so 0 is stored.
            Dim TObonmin As Single = CSng(If(IsNumeric(.Cells(.ActiveRowIndex, 10).Value), CDec(.Cells(.ActiveRowIndex, 10).Value), 0D))
            ' Column 17 holds the raw gyobu value on every row, unlike column 0, which shows it
            ' only on the first row of each group. Dashes are stripped here.
            Dim jGyobu As String = Replace(Trim(.Cells(.ActiveRowIndex, 17).Value), "-", "")
            ' For a 13-digit value 1234567890123 the text becomes "교부번호(12345678-90123) - "
            ' followed by column 6, which F0904Display fills from ysMyungSeek.
            Dim Sayu As String = "교부번호(" & Format(myVal(jGyobu), "00000000-00000") & ") - " & YHteacode
            ' For example, "12" becomes "00012". The cancel handler pads the same way so that its
            ' delete matches.
            mIlyun = Format(myVal(mIlyun), "00000")

            With opSet
                ' REPLACE INTO removes any row that clashes with this one on a primary or unique
                ' key of op before inserting. Saving again with the same key values therefore
                ' overwrites the row instead of raising a duplicate-key error.
                .SQL = " REPLACE INTO op("
                .SQL = .SQL & " op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, op_gyobu, " & _
                              " op_julnum, op_yoyangno, op_jinpart, op_suname, op_weibgu, op_kumak1, op_kumak2, " & _
                              " op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, " & _
                              " op_etc2, op_etc3 ) "
                .SQL = .SQL & " VALUES ( "
                ' op_kumak1 receives the grid amount and op_kumak2 is always 0. op_jinpart and the
                ' attachment, date, user, class and etc columns are written empty.
                .SQL = .SQL & " '" & SqlLiteral(Chasu) & "', '" & SqlLiteral(jupsuNO) & "', '" & SqlLiteral(mcNumber) & "', '" & SqlLiteral(simsaChasu) & "', '" & SqlLiteral(TYmd) & "', '" & SqlLiteral(mIlyun) & "', '" & SqlLiteral(jGyobu) & "', " & _
                              " '" & SqlLiteral(Julnum) & "', '" & SqlLiteral(YoyangKiho) & "', '', '" & SqlLiteral(suName) & "', '" & SqlLiteral(weibgu) & "' , " & TObonmin & ", 0, " & _
                              " '" & SqlLiteral(Sayu) & "', '', '', '', '', '" & SqlLiteral(SaupNO) & "', '', " & _
                              " '', '' ) "
                My_EXECUTE(myCon, .SQL, WSREC.DBDir)
            End With
        End With
    End Sub

    ''' <summary>
    ''' Deletes the op row for the active line of spr sheet 0. It matches on the five header labels
    ''' plus that row's gyobu and padded line number, the same values the add handler writes. The
    ''' business number is not checked. Validation runs before the confirmation prompt, so missing
    ''' data is reported without asking first.
    ''' </summary>
    Private Sub 이의신청취소_Click(sender As Object, e As EventArgs) Handles 이의신청취소.Click
        Dim jupsuNO As String = Trim(lblJupsuNO.Text)
        If Trim(jupsuNO) = "" Then
            Msg("접수번호를 확인하세요.!!")
            Exit Sub
        End If
        Dim mcNumber As String = Trim(lblMcNumber.Text)
        If Trim(mcNumber) = "" Then
            Msg("묶음번호를 확인하세요.!!")
            Exit Sub
        End If
        Dim simsaChasu As String = Trim(lblSimsaChasu.Text)
        If Trim(simsaChasu) = "" Then
            Msg("심사차수를 확인하세요.!!")
            Exit Sub
        End If
        Dim TYmd As String = Replace(lblTYmd.Text, "-", "")
        If Trim(TYmd) = "" Then
            Msg("통보일자를 확인하세요.!!")
            Exit Sub
        End If
        Dim mIlyun As String = Trim(lblMilyun.Text)
        If Trim(mIlyun) = "" Then
            Msg("명일련번호를 확인하세요.!!")
            Exit Sub
        End If

        Dim SQL, jGyobu, jJulnum As String
        ' Answering No ends here with nothing deleted.
        If Msg("이의신청을 취소하시겠습니까?", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        With spr.Sheets(0)
            jGyobu = Replace(Trim(.Cells(.ActiveRowIndex, 17).Value), "-", "")
            ' Padding to "000" matches the op_julnum format written by the add handler.
            jJulnum = Format(myVal(.Cells(.ActiveRowIndex, 1).Value), "000")
        End With

        SQL = " DELETE FROM op "
        SQL = SQL & " WHERE op_jupnum = '" & SqlLiteral(jupsuNO) & "' "
        SQL = SQL & " AND op_mcnum = '" & SqlLiteral(mcNumber) & "' "
        SQL = SQL & " AND op_schasu = '" & SqlLiteral(simsaChasu) & "' "
        SQL = SQL & " AND op_tymd = '" & SqlLiteral(TYmd) & "' "
        ' This value is compared with the same "00000" padding the add
        ' handler applies.
        SQL = SQL & " AND op_milyun  = '" & SqlLiteral(Format(myVal(mIlyun), "00000")) & "' "
        SQL = SQL & " AND op_gyobu = '" & SqlLiteral(jGyobu) & "' "
        SQL = SQL & " AND op_julnum = '" & SqlLiteral(jJulnum) & "'  "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Loads the notice for the double-clicked list row. Column 6 is passed as the jupsuNO
    ''' parameter and column 0 as the mIlyun parameter of each display method, together with the
    ''' review round (column 4), the dash-free notice date (column 5) and column 7. An empty column
    ''' 6 ignores the click.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        With sprList.Sheets(0)
            If .RowCount = 0 Then Exit Sub
            Dim YoyangKiho As String = Trim(.Cells(.ActiveRowIndex, 6).Value)
            If YoyangKiho = "" Then Exit Sub
            Dim chasu As String = Trim(.Cells(.ActiveRowIndex, 0).Value)
            Dim simsaChasu As String = Trim(.Cells(.ActiveRowIndex, 4).Value)
            Dim tYmd As String = Replace(.Cells(.ActiveRowIndex, 5).Value, "-", "")
            Dim chilyun As String = Trim(.Cells(.ActiveRowIndex, 7).Value)

            ' nClear runs first, then the three loads. F0903Display fills the labels that the
            ' objection handlers later validate.
            nClear()
            F0903Display(simsaChasu, tYmd, YoyangKiho, chilyun, chasu)  '//심사결과통보(F0903)
            F0904Display(simsaChasu, tYmd, YoyangKiho, chilyun, chasu)  '//F0904
            F0905Display(simsaChasu, tYmd, YoyangKiho, chilyun, chasu)  '//F0905
        End With
    End Sub

    ''' <summary>
    ''' Reads the first f0903 row matching all five keys and fills the header labels, txtBigo, and
    ''' column 1 of sprF0903 rows 0 to 5. If no row matches, it returns without touching any
    ''' control.
    ''' </summary>
    Private Sub F0903Display(ByVal SimsaChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal mIlyun As String)
        Dim SQL As String
        SQL = " SELECT * FROM f0903 "
        SQL = SQL & vbLf & " WHERE f0903_simsachasu = '" & SqlLiteral(SimsaChasu) & "' "
        SQL = SQL & vbLf & " AND f0903_tymd = '" & SqlLiteral(Tymd) & "' "
        SQL = SQL & vbLf & " AND f0903_jupsuno = '" & SqlLiteral(jupsuNO) & "' "
        SQL = SQL & vbLf & " AND f0903_chilyun = '" & SqlLiteral(Chilyun) & "' "
        SQL = SQL & vbLf & " AND f0903_milyun = '" & SqlLiteral(mIlyun) & "' "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With dt.Rows(0)
            Dim Suname As String = Trim(.Item("f0903_suname") & "")
            Dim Saupkiho As String = Trim(.Item("f0903_saupkiho") & "")
            Dim Jungno As String = Trim(.Item("f0903_jungno") & "")
            Dim Jongbl As String = Trim(.Item("f0903_jongbl") & "")
            Dim Kumak As Double = CDbl(.Item("f0903_whankumak"))
            Dim Kumak2 As Double = CDbl(.Item("f0903_whankumak2"))
            Dim KumakAdd As Double = CDbl(.Item("f0903_addkumak"))
            Dim ChungAddkumak As Double = CDbl(.Item("f0903_chungaddkumak"))
            Dim BchungAddkumak As Double = CDbl(.Item("f0903_bchungaddkumak"))
            Dim Bigo As String = Trim(.Item("f0903_bigo") & "")
            Dim BhbonMinus As Double = CDbl(.Item("f0903_bhbonminus"))
            dt = Nothing
            ' lblMilyun takes the list row's column 0 value, which the add and cancel handlers
            ' later validate and pad to five digits.
            lblMilyun.Text = Trim(mIlyun)
            lblSuname.Text = Trim(Suname)
            lblSaupKiho.Text = Trim(Saupkiho)
            lblJungno.Text = Trim(Jungno)
            ' Codes other than the six listed leave lblJongbl as it was.
            Select Case Trim(Jongbl)
                Case "1" : lblJongbl.Text = "1종"
                Case "2" : lblJongbl.Text = "2종"
                Case "4" : lblJongbl.Text = "행려"
                Case "6" : lblJongbl.Text = "2종장애 2차진료"
                Case "8" : lblJongbl.Text = "2종장애 1차진료"
                Case "9" : lblJongbl.Text = "노숙자 및 외국인 근로자"
            End Select
            txtBigo.Text = Trim(Bigo)

            With sprF0903.Sheets(0)
                ' "#,###" inserts thousands separators and leaves zero blank. For example, 1234567
                ' shows "1,234,567" and 0 shows "".
                .Cells(0, 1).Value = Format(KumakAdd, "#,###")
                .Cells(1, 1).Value = Format(Kumak, "#,###")
                .Cells(2, 1).Value = Format(Kumak2, "#,###")
                .Cells(3, 1).Value = Format(BhbonMinus, "#,###")
                .Cells(4, 1).Value = Format(ChungAddkumak, "#,###")
                .Cells(5, 1).Value = Format(BchungAddkumak, "#,###")
            End With
        End With
    End Sub

    ''' <summary>
    ''' Fills spr sheet 0 with the f0904 lines for the five keys, one grid row per record, ordered
    ''' by gyobu and then by line number. When no records match, the sheet is left untouched.
    ''' </summary>
    Private Sub F0904Display(ByVal SimsaChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal mIlyun As String)
        Dim SQL As String
        SQL = " SELECT f0904_gyobu, f0904_julno, f0904_sayu, f0904_sebusayu, f0904_ycode, f0904_htoyak, " & _
              " f0904_ilto, f0904_chongto, f0904_jokumak, f0904_phamkiho, f0904_phammyung, f0904_phamjupsuno, " & _
              " f0904_phamjupsuyear, f0904_phammilyun, f0904_bigo FROM f0904 "
        SQL = SQL & " WHERE f0904_simsachasu = '" & SqlLiteral(SimsaChasu) & "' "
        SQL = SQL & " AND f0904_tymd = '" & SqlLiteral(Tymd) & "' "
        SQL = SQL & " AND f0904_jupsuno = '" & SqlLiteral(jupsuNO) & "' "
        SQL = SQL & " AND f0904_chilyun = '" & SqlLiteral(Chilyun) & "' "
        SQL = SQL & " AND f0904_milyun = '" & SqlLiteral(mIlyun) & "' "
        SQL = SQL & " ORDER BY f0904_gyobu ASC, f0904_julno ASC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then dt = Nothing : Exit Sub

        With spr.Sheets(0)
            Dim kGyobu As String = ""
            Dim jGyobu As String, jJulNO As String, SebuSayu As String, SayuCode As String
            Dim YCode As String, HTYak As Single, ILTO As Single, ChungTo As Integer, JoKumak As Double
            Dim JSangkiho As String, JSangname As String, PJupsuNO As String, JSangyer As String, JSangMilyun As String, Bigo As String
            ' Julnum starts at 0 and serves as the grid row index, advancing once per record.
            Dim Julnum As Integer

            'F0904
            .RowCount = dt.Rows.Count
            For Each dr As DataRow In dt.Rows
                jGyobu = Trim(dr("f0904_gyobu") & "")
                jJulNO = Trim(dr("f0904_julno") & "")
                SayuCode = Trim(dr("f0904_sayu") & "")
                SebuSayu = Trim(dr("f0904_sebusayu") & "")
                YCode = Trim(dr("f0904_ycode") & "")
                HTYak = dr("f0904_htoyak")
                ILTO = dr("f0904_ilto")
                ChungTo = dr("f0904_chongto")
                JoKumak = dr("f0904_jokumak")
                JSangkiho = Trim(dr("f0904_phamkiho") & "")
                JSangname = Trim(dr("f0904_phammyung") & "")
                PJupsuNO = Trim(dr("f0904_phamjupsuno") & "")
                JSangyer = Trim(dr("f0904_phamjupsuyear") & "")
                JSangMilyun = Trim(dr("f0904_phammilyun") & "")
                Bigo = Trim(dr("f0904_bigo") & "")
                ' Because rows are sorted by gyobu, equal values are consecutive. Column 0 shows
                ' the formatted value only on the first row of each group and stays blank below
                ' it.
                If Trim(kGyobu) <> Trim(jGyobu) Then
                    .Cells(Julnum, 0).Value = Format(myVal(jGyobu), "00000000-00000")
                    kGyobu = Trim(jGyobu)
                End If

                .Cells(Julnum, 1).Value = jJulNO
                .Cells(Julnum, 2).Value = SayuCode
                .Cells(Julnum, 3).Value = SebuSayu
                .Cells(Julnum, 4).Value = SayuSeek("0", "D", SayuCode, SebuSayu)
                .Cells(Julnum, 5).Value = YCode
                .Cells(Julnum, 6).Value = ysMyungSeek(YCode)
                ' Shows two to four decimals. For example, 1.5 shows "1.50" and 1.23456 shows
                ' "1.2346".
                .Cells(Julnum, 7).Value = Format(HTYak, "#,##0.00##")
                .Cells(Julnum, 8).Value = Format(ILTO, "#,##0.00")
                ' "##0" shows zero as "0", unlike the "#,###" amount format in the next column.
                .Cells(Julnum, 9).Value = Format(ChungTo, "##0")
                .Cells(Julnum, 10).Value = Format(JoKumak, "#,###")
                .Cells(Julnum, 11).Value = JSangkiho
                .Cells(Julnum, 12).Value = JSangname
                .Cells(Julnum, 13).Value = PJupsuNO
                .Cells(Julnum, 14).Value = JSangyer
                .Cells(Julnum, 15).Value = JSangMilyun
                .Cells(Julnum, 16).Value = Bigo
                .Cells(Julnum, 17).Value = jGyobu

                ' Each row is made 10% taller than its preferred height.
                .Rows(Julnum).Height = .Rows(Julnum).GetPreferredHeight() * 1.1
                Julnum += 1
            Next
        End With

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same pattern as F0904Display for f0905, writing to spr sheet 1. The ordering
    ''' adds f0905_dup to break ties between rows that share gyobu and line number. No raw gyobu
    ''' column is written here, and the objection handlers read only sheet 0.
    ''' </summary>
    Private Sub F0905Display(ByVal SimsaChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal mIlyun As String)
        Dim SQL As String
        SQL = " SELECT * FROM f0905 "
        SQL = SQL & " WHERE f0905_simsachasu = '" & SqlLiteral(SimsaChasu) & "' "
        SQL = SQL & " AND f0905_tymd = '" & SqlLiteral(Tymd) & "' "
        SQL = SQL & " AND f0905_jupsuno = '" & SqlLiteral(jupsuNO) & "' "
        SQL = SQL & " AND f0905_chilyun = '" & SqlLiteral(Chilyun) & "' "
        SQL = SQL & " AND f0905_milyun = '" & SqlLiteral(mIlyun) & "' "
        SQL = SQL & " ORDER BY f0905_gyobu ASC, f0905_julno ASC, f0905_dup ASC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then dt = Nothing : Exit Sub

        With spr.Sheets(1)
            Dim kGyobu As String = ""
            Dim jGyobu As String, jJulNO As String, SebuSayu As String
            Dim YCode As String, HTYak As Single, ILTO As Single, ChungTo As Integer, Kumak As Double
            Dim JSangkiho As String, JSangname As String, PJupsuNO As String, JSangyer As String, JSangMilyun As String, Bigo As String
            Dim Julnum As Integer

            .RowCount = dt.Rows.Count
            For Each dr As DataRow In dt.Rows
                jGyobu = Trim(dr("f0905_gyobu") & "")
                jJulNO = Trim(dr("f0905_julno") & "")
                ' f0905_sayu goes into SebuSayu and column 2, because this sheet has no separate
                ' reason-code column.
                SebuSayu = Trim(dr("f0905_sayu") & "")
                YCode = Trim(dr("f0905_ycode") & "")
                HTYak = dr("f0905_htoyak")
                ILTO = dr("f0905_ilto")
                ChungTo = dr("f0905_chongto")
                Kumak = dr("f0905_kumak")
                JSangkiho = Trim(dr("f0905_phamkiho") & "")
                JSangname = Trim(dr("f0905_phammyung") & "")
                PJupsuNO = Trim(dr("f0905_phamjupsuno") & "")
                JSangyer = Trim(dr("f0905_phamjupsuyear") & "")
                JSangMilyun = Trim(dr("f0905_phammilyun") & "")
                Bigo = Trim(dr("f0905_bigo") & "")
                If Trim(kGyobu) <> Trim(jGyobu) Then
                    .Cells(Julnum, 0).Value = Format(myVal(jGyobu), "00000000-00000")
                    kGyobu = Trim(jGyobu)
                End If

                .Cells(Julnum, 1).Value = jJulNO
                .Cells(Julnum, 2).Value = SebuSayu
                .Cells(Julnum, 3).Value = YCode
                .Cells(Julnum, 4).Value = ysMyungSeek(YCode)
                ' The formats differ from sheet 0. For example, 1.5 shows "1.5" here, and a zero
                ' count in column 7 shows blank.
                .Cells(Julnum, 5).Value = Format(HTYak, "#,##0.0###")
                .Cells(Julnum, 6).Value = Format(ILTO, "#,##0.0#")
                .Cells(Julnum, 7).Value = Format(ChungTo, "#,###")
                .Cells(Julnum, 8).Value = Format(Kumak, "#,###")
                .Cells(Julnum, 9).Value = JSangkiho
                .Cells(Julnum, 10).Value = JSangname
                .Cells(Julnum, 11).Value = PJupsuNO
                .Cells(Julnum, 12).Value = JSangyer
                .Cells(Julnum, 13).Value = JSangMilyun
                .Cells(Julnum, 14).Value = Bigo
                .Rows(Julnum).Height = .Rows(Julnum).GetPreferredHeight() * 1.1
                Julnum += 1
            Next
        End With

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Keeps spr's active sheet equal to the selected tab index: tab 0 shows sheet 0 (f0904 lines)
    ''' and tab 1 shows sheet 1 (f0905 lines). Tab changes are ignored while FormLoadChk is not
    ''' True.
    ''' </summary>
    Private Sub tabF090_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabF090.SelectedTabChanged
        If FormLoadChk = True Then
            spr.ActiveSheetIndex = tabF090.SelectedTabIndex
        End If
    End Sub
End Class
