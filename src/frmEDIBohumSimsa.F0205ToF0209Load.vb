Partial Public Class frmEDIBohumSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    '2022.6.7 파일 분리***********************************************************************
    Private Function F0205Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean
        '------------------------------------------------------------------------------------------------------------------------------
        '진료분 계
        '입력 : 회차/접수번호/요양기관/진료년월/진단명
        '------------------------------------------------------------------------------------------------------------------------------
        Dim Sql01 As String
        ' Receives the f0205 rows that match the key arguments. The result is bound to sheet 4 as
        ' a whole rather than copied cell by cell.
        Dim dt As DataTable

        ' The SELECT list sets the column order of sheet 4, because the table becomes that sheet's
        ' DataSource. format(f0205_sutakkumak, 0) has the database format the amount, so the grid
        ' gets text that is already shaped.
        Sql01 = " SELECT  f0205_julnum, f0205_sutakkiho, format(f0205_sutakkumak, 0), f0205_chcode,  f0205_bigo  FROM f0205 "
        Sql01 = Sql01 & ControlChars.CrLf & " WHERE f0205_schasu = '" & Chasu & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0205_jupnum = '" & jupNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0205_mcnum = '" & mcNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0205_chilyun = '" & Chilyun & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0205_milyun = '" & mIlyun & "' "

        ' The third argument is empty here. F0208Load passes a name built by EDIResultDBNmsetting
        ' for its second query.
        dt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, Sql01, "")

        ' The Boolean tells sprList_CellDoubleClick whether to color tab 4. When no rows come
        ' back, the sheet is left as it was.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        Else
            ' Binding gives the sheet the table's rows in query order, one grid row per DataRow.
            sprF.Sheets(4).DataSource = dt

            dt = Nothing

            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills sheet 2 cell by cell from f0206. The filter uses the same keys as F0205Load plus
    ''' f0206_cnum. Column 3 shows the text that SayuNameSeek returns for the sayu code in column 2.
    ''' </summary>
    Private Function F0206Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean
        '------------------------------------------------------------------------------------------------------------------------------
        ' 진단명 항목
        '------------------------------------------------------------------------------------------------------------------------------

        Dim Sql01 As String
        Dim dt As DataTable

        ' rowStart is the next sheet row to write. It starts at 0 and advances once per DataRow,
        ' so data row n lands in sheet row n.
        Dim rowStart As Integer

        Sql01 = " SELECT * FROM f0206 "
        Sql01 = Sql01 & ControlChars.CrLf & " WHERE f0206_schasu = '" & Chasu & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0206_jupnum = '" & jupNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0206_mcnum = '" & mcNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0206_chilyun = '" & Chilyun & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0206_cnum = '" & cNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0206_milyun = '" & mIlyun & "' "

        dt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, Sql01, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        Else
            rowStart = 0

            With sprF.Sheets(2)
                ' The row count is set before the loop so every index the loop reaches exists. For
                ' example, 3 rows give sheet rows 0, 1 and 2.
                .RowCount = dt.Rows.Count

                For Each r As DataRow In dt.Rows
                    ' Joining with "" turns a DBNull column into an empty string before Trim, so a
                    ' null field shows as an empty cell.
                    .Cells(rowStart, 0).Text = Trim("" & r("f0206_gyobu"))
                    .Cells(rowStart, 1).Text = Trim("" & r("f0206_julnum"))
                    .Cells(rowStart, 2).Text = Trim("" & r("f0206_sayu"))
                    ' The name lookup takes the trimmed sayu code; the other arguments are fixed.
                    .Cells(rowStart, 3).Text = modEDIResult.SayuNameSeek("0", Trim("" & r("f0206_sayu")), "", "", False)
                    .Cells(rowStart, 4).Text = Trim("" & r("f0206_johaesu"))
                    .Cells(rowStart, 5).Text = Trim("" & r("f0206_bigo"))
                    ' Each row's height is fitted to its content, so long text such as the bigo
                    ' column stays readable.
                    .Rows(rowStart).Height = .Rows(rowStart).GetPreferredHeight()
                    rowStart = rowStart + 1
                Next r
            End With
            dt = Nothing

            Return True
        End If
    End Function


    ''' <summary>
    ''' Copies one f0207 row into six labels; only the first row returned is used. The three count
    ''' and amount labels go through Val and "#,###". For example, 1234567 shows as "1,234,567",
    ''' while 0 shows as an empty label because that pattern prints no digits for zero.
    ''' </summary>
    Private Sub F0207Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal cNum As String)
        '------------------------------------------------------------------------------------------------------------------------------
        ' 청구요약
        '------------------------------------------------------------------------------------------------------------------------------
        Dim Sql01 As String
        Dim dt As DataTable

        Sql01 = " SELECT * FROM f0207 "
        Sql01 = Sql01 & ControlChars.CrLf & " WHERE f0207_schasu = '" & Chasu & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0207_jupnum = '" & jupNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0207_mcnum = '" & mcNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0207_chilyun = '" & Chilyun & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0207_cnum = '" & cNum & "' "

        dt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, Sql01, "")

        ' With no rows, the labels keep their previous text.
        If dt.Rows.Count = 0 Then
            dt = Nothing

            Exit Sub
        Else
            lblChadlg.Text = dt.Rows(0)("f0207_chadlg")
            lblWorkilsu.Text = dt.Rows(0)("f0207_workilsu")
            lblChongJinHaesu.Text = Format(Val(dt.Rows(0)("f0207_chongjinhaesu")), "#,###")
            lblDocSu.Text = dt.Rows(0)("f0207_docsu")
            lblChongJinchalKumak.Text = Format(Val(dt.Rows(0)("f0207_chongjinkumak")), "#,###")
            lblJinChaGamKumak.Text = Format(Val(dt.Rows(0)("f0207_jinchagamkumak")), "#,###")

            dt = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Fills sheet 1 in two layers. Each f0208 row writes claim values into columns 0–3, 5–9 and
    ''' 15. When ChasuChk accepts the row's cnum, a second query on tables named from its outputs
    ''' writes detail values into columns 3, 4 and 10–14 on the same and following rows. Rows come
    ''' in julnum, then dup order, so detail blocks appear in that order.
    ''' </summary>
    Private Function F0208Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean
        '------------------------------------------------------------------------------------------------------------------------------
        ' 수술 및 처방료 계
        '------------------------------------------------------------------------------------------------------------------------------
        Dim Sql01 As String

        Dim dt As DataTable
        Dim suDt As DataTable

        Dim suSql As String
        Dim rowStart As Integer

        ' gj3 and gj4 hold the table names for the detail query, rebuilt for each f0208 row that
        ' passes ChasuChk.
        Dim gj3 As String = ""
        Dim gj4 As String = ""
        Dim gbn1 As String = ""
        Dim gbn2 As String = ""
        Dim gbn3 As String = ""
        Dim gbn4 As String = ""
        Dim gbn5 As String = ""
        Dim gbn6 As String = ""
        Dim dbNm As String = ""

        Sql01 = " SELECT * FROM f0208  "
        Sql01 = Sql01 & ControlChars.CrLf & " WHERE f0208_schasu = '" & Chasu & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0208_jupnum = '" & jupNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0208_mcnum = '" & mcNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0208_chilyun = '" & Chilyun & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0208_cnum = '" & cNum & "' "
        ' mIlyun is matched both as given and as its Val text. For example, "00012" matches rows
        ' stored as "00012" or as "12". A blank mIlyun compares against '' and '0'.
        Sql01 = Sql01 & ControlChars.CrLf & " AND ( f0208_milyun = '" & mIlyun & "' OR f0208_milyun = '" & Val(mIlyun) & "' ) "

        Sql01 = Sql01 & ControlChars.CrLf & " ORDER BY f0208_julnum ASC, f0208_dup ASC "

        dt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, Sql01, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        Else
            ' rowStart begins at -1 because it is incremented at the top of each pass. The first
            ' f0208 row therefore lands in sheet row 0.
            rowStart = -1

            With sprF.Sheets(1)
                .RowCount = dt.Rows.Count

                For Each r As DataRow In dt.Rows
                    rowStart = rowStart + 1

                    .Cells(rowStart, 0).Text = Trim("" & r("f0208_julnum"))
                    .Cells(rowStart, 1).Text = Trim("" & r("f0208_sayu"))
                    ' SayuSeek("0", "F", code, "") supplies the text for the sayu code. F0209Load
                    ' uses the same call.
                    .Cells(rowStart, 2).Text = modEDIResult.SayuSeek("0", "F", Trim("" & r("f0208_sayu")), "")
                    .Cells(rowStart, 3).Text = Trim("" & r("f0208_ycode"))
                    .Cells(rowStart, 5).Text = Format(Val(r("f0208_danga")), "#,###")
                    ' "#,##0.0###" keeps at least one decimal: 1.5 shows "1.5", 0.25 shows "0.25"
                    ' and 0 shows "0.0". The "#,###" amounts show 0 as empty.
                    .Cells(rowStart, 6).Text = Format(Val(r("f0208_htoyak")), "#,##0.0###")
                    .Cells(rowStart, 7).Text = Format(Val(r("f0208_ilto")), "#,##0.0#")
                    .Cells(rowStart, 8).Text = Format(Val(r("f0208_chongto")), "#,###")
                    .Cells(rowStart, 9).Text = Format(Val(r("f0208_kumak")), "#,###")
                    .Cells(rowStart, 15).Text = Trim("" & r("f0208_bigo"))

                    ' gbn7 to gbn9 are declared inside the loop, so they are fresh for each row.
                    ' gbn1 to gbn6 are declared outside and carry over between rows until ChasuChk
                    ' writes them.
                    Dim chNum As String = Trim("" & r("f0208_cnum"))
                    Dim gbn7 As String = ""
                    Dim gbn8 As String = ""
                    Dim gbn9 As String = ""

                    ' The gbn variables are read after this call. gbn1 names the tables, gbn2,
                    ' gbn3 and gbn6 choose the database, and gbn5, gbn2 and gbn3 filter the rows.
                    If modEDIResult.ChasuChk(chNum, gbn1, gbn2, gbn3, gbn4, gbn5, gbn6, gbn7, gbn8, gbn9) = True Then
                        dbNm = modEDIResult.EDIResultDBNmsetting(gbn3, gbn2, gbn6)

                        ' Mid from position 3 drops the first two characters of gbn1. For example,
                        ' "ABCDE" gives "giCDE" and "gnCDE".
                        gj3 = "gi" & Mid(gbn1, 3)
                        gj4 = "gn" & Mid(gbn1, 3)

                        suSql = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,  "
                        suSql = suSql & ControlChars.CrLf & "  gn_ycode, gn_myung, gn_ilto, gn_chongto, gn_toyak, gn_kumak, gn_danga, gn_mdanga, gn_drugmargin "
                        suSql = suSql & ControlChars.CrLf & " FROM " & gj3 & " left outer join " & gj4 & " "
                        suSql = suSql & ControlChars.CrLf & "  ON  gi_week = gn_week  AND gi_saup = gn_saup AND gi_weibgu = gn_weibgu AND gi_chart = gn_chart  "
                        suSql = suSql & ControlChars.CrLf & " AND gi_yuhyung = gn_yuhyung AND gi_inymd = gn_inymd AND gi_ackgubun = gn_ackgubun AND gi_dup = gn_gidup "
                        suSql = suSql & ControlChars.CrLf & " WHERE gi_week = '" & gbn5 & "' "
                        suSql = suSql & ControlChars.CrLf & " AND gi_saup  = '" & gbn2 & "' "
                        suSql = suSql & ControlChars.CrLf & " AND gi_weibgu  = '" & gbn3 & "' "
                        ' gn_dup is compared without quotes to the row's julnum, so julnum is
                        ' expected to be numeric text.
                        suSql = suSql & ControlChars.CrLf & " AND gn_dup = " & Trim("" & r("f0208_julnum")) & " "
                        ' mIlyun is padded back to five digits for gi_ilyun. For example, "12" and
                        ' "00012" both become "00012".
                        suSql = suSql & ControlChars.CrLf & " AND gi_ilyun = '" & Format(Val(mIlyun), "00000") & "' "
                        ' Only yuhyung '04' rows are read. The double-click handlers pass the same
                        ' "04" to resultJogunSet.
                        suSql = suSql & ControlChars.CrLf & " AND gi_yuhyung = '04' "

                        suDt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, suSql, dbNm)

                        If suDt.Rows.Count = 0 Then
                            suDt.Dispose()
                            suDt = Nothing
                        Else
                            ' The sheet grows by the number of detail rows. rowStart steps back
                            ' one so the first detail row shares the sheet row of its f0208 row,
                            ' and column 3 takes gn_ycode over f0208_ycode. Example: two f0208
                            ' rows, the first with 3 details. RowCount goes 2 → 5, details fill
                            ' rows 0–2, and the second f0208 row lands in row 3.
                            .RowCount = .RowCount + suDt.Rows.Count
                            rowStart = rowStart - 1

                            For Each Rs As DataRow In suDt.Rows
                                rowStart = rowStart + 1

                                .Cells(rowStart, 3).Text = Trim("" & Rs("gn_ycode"))
                                .Cells(rowStart, 4).Text = Trim("" & Rs("gn_myung"))
                                .Cells(rowStart, 10).Text = Format(Val(Rs("gn_danga")), "#,###")
                                .Cells(rowStart, 11).Text = Format(Val(Rs("gn_toyak")), "#,##0.0###")
                                .Cells(rowStart, 12).Text = Format(Val(Rs("gn_ilto")), "#,##0.0#")
                                .Cells(rowStart, 13).Text = Format(Val(Rs("gn_chongto")), "#,###")
                                .Cells(rowStart, 14).Text = Format(Val(Rs("gn_kumak")), "#,###")
                            Next Rs

                            suDt.Dispose()
                            suDt = Nothing
                        End If
                    End If
                Next r

                ' Each expanded f0208 row adds one more row to RowCount than it fills. In the
                ' example, 5 rows are counted but only rows 0–3 hold data. GetLastNonEmptyRow
                ' returns 3, so RowCount becomes 4.
                .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            End With

            dt.Dispose()
            dt = Nothing

            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills sheet 3 from f0209 with the same key filter as F0208Load, including the two forms of
    ''' milyun. It returns whether any row was found, which drives the color of tab 3.
    ''' </summary>
    Private Function F0209Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean
        '------------------------------------------------------------------------------------------------------------------------------
        'EDI 에러 정보 
        '------------------------------------------------------------------------------------------------------------------------------
        Dim Sql01 As String
        Dim dt As DataTable
        Dim rowStart As Integer

        Sql01 = " SELECT * FROM f0209  "
        Sql01 = Sql01 & ControlChars.CrLf & " WHERE f0209_schasu = '" & Chasu & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0209_jupnum = '" & jupNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0209_mcnum = '" & mcNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0209_chilyun = '" & Chilyun & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND f0209_cnum = '" & cNum & "' "
        Sql01 = Sql01 & ControlChars.CrLf & " AND ( f0209_milyun = '" & mIlyun & "' OR f0209_milyun = '" & Val(mIlyun) & "' ) "

        dt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, Sql01, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        Else
            rowStart = 0

            With sprF.Sheets(3)
                .RowCount = dt.Rows.Count
                For Each r As DataRow In dt.Rows

                    ' Val turns gyobu into a number, which is then padded to 13 digits with a
                    ' hyphen after the eighth. For example, 42 shows "00000000-00042" and
                    ' 1234567890123 shows "12345678-90123".
                    .Cells(rowStart, 0).Text = Format(Val(Trim("" & r("f0209_gyobu"))), "00000000-00000")
                    .Cells(rowStart, 1).Text = Trim("" & r("f0209_julnum"))
                    .Cells(rowStart, 2).Text = Trim("" & r("f0209_sayu"))
                    .Cells(rowStart, 3).Text = modEDIResult.SayuSeek("0", "F", Trim("" & r("f0209_sayu")), "")
                    ' A haesu of 0 shows as an empty cell under "#,###".
                    .Cells(rowStart, 4).Text = Format(Val(r("f0209_haesu")), "#,###")
                    .Cells(rowStart, 5).Text = Trim("" & r("f0209_bigo"))
                    .Rows(rowStart).Height = .Rows(rowStart).GetPreferredHeight()
                    rowStart += 1

                Next r
            End With
            dt = Nothing
            Return True
        End If
    End Function
    ''' <summary>
    ''' Reads the keys of the double-clicked sprList row from columns 2, 3, 4, 6, 7 and 8. It clears
    ''' the detail views, then runs the loaders in this order: F0202, F0203 (tab 0), F0208 (tab 1),
    ''' F0206 (tab 2), F0209 (tab 3) and F0205 (tab 4). Each tab whose loader found rows gets a
    ''' light green background.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick

        Dim spd As FarPoint.Win.Spread.SheetView

        Dim gsJupNum As String
        Dim gsMcNum As String
        Dim gsmIlyun As String
        Dim gsChilyun As String         '진료년월
        Dim gsChasu As String
        Dim gschNum As String

        spd = sprList.Sheets(0)

        ' Only the jupnum cell is trimmed here. The other keys go to the queries as they appear in
        ' the grid.
        gsJupNum = Trim(spd.Cells(e.Row, 2).Text)
        gsMcNum = spd.Cells(e.Row, 3).Text
        gsmIlyun = spd.Cells(e.Row, 4).Text
        gsChilyun = spd.Cells(e.Row, 6).Text
        gsChasu = spd.Cells(e.Row, 7).Text

        gschNum = spd.Cells(e.Row, 8).Text

        ' F2Clear runs before the key check, so a row with a blank key still leads to this call
        ' before the handler stops.
        Call F2Clear()

        ' mIlyun and chNum are not part of this check. A blank mIlyun still runs the loaders and
        ' matches milyun '' or '0'.
        If Trim(gsChasu) = "" Or Trim(gsJupNum) = "" Or Trim(gsMcNum) = "" Or Trim(gsChilyun) = "" Then Return

        Call F0202Load(gsChasu, gsJupNum, gsMcNum, gsChilyun, gsmIlyun, gschNum)

        If F0203Load(gsChasu, gsJupNum, gsMcNum, gsChilyun, gsmIlyun, gschNum) = True Then
            ' Tab 0 is colored only when F0203Load returns True. Tab indexes match sheet indexes
            ' through tabF020_SelectedTabChanged.
            CType(tabF020.Tabs(0), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
        End If

        If F0208Load(gsChasu, gsJupNum, gsMcNum, gsChilyun, gsmIlyun, gschNum) = True Then
            CType(tabF020.Tabs(1), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
        End If

        If F0206Load(gsChasu, gsJupNum, gsMcNum, gsChilyun, gsmIlyun, gschNum) = True Then
            CType(tabF020.Tabs(2), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
        End If

        If F0209Load(gsChasu, gsJupNum, gsMcNum, gsChilyun, gsmIlyun, gschNum) = True Then
            CType(tabF020.Tabs(3), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
        End If

        If F0205Load(gsChasu, gsJupNum, gsMcNum, gsChilyun, gsmIlyun, gschNum) = True Then
            CType(tabF020.Tabs(4), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
        End If


    End Sub

    ''' <summary>
    ''' Sends double-clicks to the handler for the active sheet. On sheet 0, column 20 is left out.
    ''' Sheets 1, 3 and 4 have no double-click action.
    ''' </summary>
    Private Sub sprF_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprF.CellDoubleClick

        Select Case sprF.ActiveSheetIndex
            Case 0
                If e.Column <> 20 Then
                    Call F03CellDoubleClick(e)
                End If
            Case 2
                Call F06CellDoubleClick(e)
            Case 1, 3, 4
        End Select

    End Sub


    ''' <summary>
    ''' Opens a frmEDILineList for the line number in column 0 of the clicked sheet-0 row, with an
    ''' empty Ymd. The receipt number must be present and ChasuChk must accept lblChungNo.Tag before
    ''' anything opens.
    ''' </summary>
    Private Sub F03CellDoubleClick(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------
        'F03 동일하지 않은 자료만 일반처럼
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------

        Dim gsmIlyun As String = ""
        Dim lineNo As String
        Dim vgbn1 As String = ""
        Dim vgbn2 As String = ""
        Dim vgbn3 As String = ""
        Dim vgbn4 As String = ""
        Dim vgbn5 As String = ""
        Dim vgbn6 As String = ""
        Dim vgbn7 As String = ""
        Dim vgbn8 As String = ""
        Dim vgbn9 As String = ""

        Dim cInfo As modChunggu.DBEntri


        If Trim(lblJupNum.Text) = "" Then
            cspModCommon.modCommon.Msg("접수번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Val makes gsmIlyun numeric text: "00012" becomes "12", and a blank label becomes "0",
        ' not an empty string.
        gsmIlyun = Val(lblMiLyun.Text)

        If modEDIResult.ChasuChk(Trim(lblChungNo.Tag), vgbn1, vgbn2, vgbn3, vgbn4, vgbn5, vgbn6, vgbn7, vgbn8, vgbn9) = True Then

            ' vgbn3 and vgbn9 come from ChasuChk; a blank in either stops the handler with a
            ' message.
            If Trim(vgbn3) = "" Or Trim(vgbn9) = "" Or Trim(gsmIlyun) = "" Then
                cspModCommon.modCommon.Msg("자료를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            lineNo = sprF.Sheets(0).Cells(e.Row, 0).Text
            If lineNo = "" Then Exit Sub

            ' cInfo is filled from the ChasuChk outputs and the fixed type "04", then handed to
            ' the line list as deR.
            modEDIResult.resultJogunSet(cInfo, vgbn8, vgbn4, vgbn9, vgbn7, vgbn5, vgbn2, vgbn3, "04", vgbn6)

            ' Cancel is set before the list opens so the grid's own double-click action does not
            ' run.
            e.Cancel = True
            With New frmEDILineList
                .deR = cInfo
                .mIlyun = gsmIlyun
                .lineNO = lineNo
                .Ymd = ""
                .JulDataQuery()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Works like F03CellDoubleClick but reads sheet 2. The line number comes from column 1 and Ymd
    ''' from the first eight characters of column 0. For example, "1234567890" gives "12345678".
    ''' </summary>
    Private Sub F06CellDoubleClick(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        Dim gsWeek As String = ""
        Dim gsmIlyun As String = ""
        Dim lineNo As String = ""
        Dim vgbn1 As String = ""
        Dim vgbn2 As String = ""
        Dim vgbn3 As String = ""
        Dim vgbn4 As String = ""
        Dim vgbn5 As String = ""
        Dim vgbn6 As String = ""
        Dim vgbn7 As String = ""
        Dim vgbn8 As String = ""
        Dim vgbn9 As String = ""
        Dim dupNo As Integer
        Dim frm As frmEDILineList

        Dim cInfo As modChunggu.DBEntri
        If Trim(lblJupNum.Text) = "" Then
            cspModCommon.modCommon.Msg("접수번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        gsmIlyun = Val(lblMiLyun.Text)

        If modEDIResult.ChasuChk(Trim(lblChungNo.Tag), vgbn1, vgbn2, vgbn3, vgbn4, vgbn5, vgbn6, vgbn7, vgbn8, vgbn9) = True Then
            If Trim(vgbn3) = "" Or Trim(vgbn9) = "" Or Trim(gsmIlyun) = "" Then
                cspModCommon.modCommon.Msg("자료를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            gsWeek = Strings.Left(sprF.Sheets(2).Cells(e.Row, 0).Text, 8)
            lineNo = sprF.Sheets(2).Cells(e.Row, 1).Text
            If Trim(lineNo) = "" Then Exit Sub

            modEDIResult.resultJogunSet(cInfo, vgbn8, vgbn4, vgbn9, vgbn7, vgbn5, vgbn2, vgbn3, "04", vgbn6)

            e.Cancel = True
            frm = New frmEDILineList
            frm.deR = cInfo
            frm.mIlyun = gsmIlyun
            frm.lineNO = lineNo
            frm.Ymd = gsWeek
            ' CInt needs lblDup to hold a whole number whenever it is not blank.
            If Trim(lblDup.Text) <> "" Then
                dupNo = CInt(lblDup.Text)
            End If
            frm.JulDataQuery()
        End If

    End Sub


    ''' <summary>
    ''' Left or middle clicks on a column header sort sprList through SpreadSort; right clicks do
    ''' nothing here.
    ''' </summary>
    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick


        If e.Button <> MouseButtons.Right Then
            If e.ColumnHeader = True Then
                cspModComSpread.modComSpread.SpreadSort(sprList, e)
            End If
        End If
    End Sub

    Private Sub tabF020_ItemClick(sender As Object, e As EventArgs) Handles tabF020.ItemClick

    End Sub

    ''' <summary>
    ''' Keeps the visible sheet in step with the tab, so tab n always shows sheet n. This is why
    ''' each loader colors the tab with its sheet's index.
    ''' </summary>
    Private Sub tabF020_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabF020.SelectedTabChanged

        sprF.ActiveSheetIndex = tabF020.SelectedTabIndex
    End Sub

    Private Sub txtChamgo_TextChanged(sender As Object, e As EventArgs) Handles txtChamgo.TextChanged

    End Sub

    ''' <summary>
    ''' Handles right clicks on data cells only. Sheet 0 and sheet 2 each get their own context
    ''' menu; other sheets get none.
    ''' </summary>
    Private Sub sprF_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprF.CellClick

        If e.Button <> MouseButtons.Right Then Exit Sub

        If e.ColumnHeader = True Then Exit Sub

        Select Case sprF.ActiveSheetIndex
            Case 0
                Call F03RightClick(e)
            Case 2
                Call F06RightClick(e)
        End Select
    End Sub


    Private Sub F03RightClick(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        '------------------------------------------------------------------------------------------------
        ' F03 Rightclick
        '------------------------------------------------------------------------------------------------
        With sprF.Sheets(0)
            ' Rows with a blank first column get no menu.
            If Trim(.Cells(e.Row, 0).Text) = "" Then Exit Sub

            ' The clicked cell is made active before the menu is attached, so the active cell
            ' points at the row the user right-clicked.
            .SetActiveCell(e.Row, e.Column)
            MenuBar.SetContextMenuEx(sprF, btnMenu1)
        End With
    End Sub

    Private Sub F06RightClick(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        '------------------------------------------------------------------------------------------------
        ' F06 Rightclick
        '------------------------------------------------------------------------------------------------
        With sprF.Sheets(2)
            ' As on sheet 0, a blank gyobu cell means no menu, and the active cell is moved to the
            ' clicked row first.
            If Trim(.Cells(e.Row, 0).Text) = "" Then Exit Sub

            .SetActiveCell(e.Row, e.Column)
            MenuBar.SetContextMenuEx(sprF, btnMenu2)
        End With
    End Sub

End Class
