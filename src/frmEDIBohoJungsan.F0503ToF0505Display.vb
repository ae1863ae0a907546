' Loads one settlement case, identified by the same seven key values, from three MySQL tables and
' shows it on this form. F0503Display reads a single header row from f0503 into labels and two
' value columns of sprF0503. F0504Display binds ordered detail rows from f0504 to sheet 0 of
' sprF050, and F0505Display binds rows from f0505 to sheet 2. Each function returns False and
' changes no control when nothing matches, and True after filling. They share only the connection
' myCon and the form's controls.
Imports cspChungGu.modChunggu
Imports cspChungGu.modEDIResult
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohoJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True only when a matching f0503 row was found and shown; with no match, the labels
    ''' and grid keep whatever an earlier call put there.
    ''' </summary>
    Private Function F0503Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String,
          ByVal Chilyun As String, ByVal YeonNO As String, ByVal jIlyun As String, ByVal mIlyun As String) As Boolean
        Dim strSQL As String
        Dim f0503dt As DataTable

        strSQL = " SELECT *, " & modCommon.Decryptsql("f0503_jumin", "f0503jumin") & " FROM f0503 "
        ' Appending "" turns a Nothing argument into an empty string before escaping, so a missing
        ' key matches only rows whose column is an empty string. All seven conditions are joined
        ' with AND, so every key must match.
        strSQL = strSQL & vbCrLf & " WHERE f0503_jchasu = '" & MySqlHelper.EscapeString(jChasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0503_tymd = '" & MySqlHelper.EscapeString(Tymd & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0503_jupsuno = '" & MySqlHelper.EscapeString(jupsuNO & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0503_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0503_yeonno = '" & MySqlHelper.EscapeString(YeonNO & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0503_jilyun = '" & MySqlHelper.EscapeString(jIlyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0503_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "' "

        f0503dt = modCommon.My_SELECT(myCon, strSQL, "")

        ' Zero rows ends here with False and no control is touched.
        If f0503dt.Rows.Count = 0 Then
            f0503dt = Nothing
            F0503Display = False
        Else
            ' Only the first row is read; if the keys match more than one row, the rest are
            ' ignored. Trim(... & "") turns a DBNull column into an empty string instead of
            ' raising an error.
            Dim Suname As String = Trim(f0503dt.Rows(0).Item("f0503_suname") & "")           '수진자명
            Dim Jumin As String
            Dim SaupKiho As String = Trim(f0503dt.Rows(0).Item("f0503_saupkiho") & "")                                  '요양기관번호
            ' DecryptValue receives the aliased expression first and the stored column second; its
            ' result is the only jumin value used below.
            Jumin = DecryptValue(Trim(f0503dt.Rows(0).Item("f0503jumin") & ""), Trim(f0503dt.Rows(0).Item("f0503_jumin") & ""))          '주민번호
            Dim Piboname As String = Trim(f0503dt.Rows(0).Item("f0503_piboname") & "")                                  '환자명
            Dim Hyungtae As String = Trim(f0503dt.Rows(0).Item("f0503_hyungtae") & "")                                  '진료형태
            Dim Gubun As String = Trim(f0503dt.Rows(0).Item("f0503_gubun") & "")                               '명세서형태
            Dim SisulKiho As String = Trim(f0503dt.Rows(0).Item("f0503_sisulkiho") & "")                               '시술기호
            Dim Jongbl As String = Trim(f0503dt.Rows(0).Item("f0503_jongbl") & "")                                  '종별
            Dim Jy As String = Trim(f0503dt.Rows(0).Item("f0503_jy") & "")                                  '종별
            Dim Gaesiil As String = Trim(f0503dt.Rows(0).Item("f0503_gaesiil") & "")                               '개시일
            ' CDbl is applied to the raw column without the & "" guard, so these two columns must
            ' hold numbers; a DBNull here raises an exception instead of becoming zero.
            Dim Jokumak1 As Double = CDbl(f0503dt.Rows(0).Item("f0503_jokumak1"))                                         '연공해제공제금액
            Dim Jokumak2 As Double = CDbl(f0503dt.Rows(0).Item("f0503_jokumak2"))                                         '추가상한
            ' Shows the mIlyun argument passed in, not a column of the row.
            lblMilyun.Text = Trim(mIlyun)                                                       '밀린년
            ' Jy, Jongbl, Hyungtae and Gubun are passed through helper functions from the imported
            ' modules, and the labels show what those helpers return rather than the stored code.
            lblJy.Text = JyMyungSeek(Jy)                                     '정산년월
            lblGaesiil.Text = Dtrim(Gaesiil)                                                   '개시일
            lblSuname.Text = Trim(Suname)                                             '수진자명
            ' Val reads digits only up to the first non-digit, and the mask pads to 13 digits; for
            ' example "1234561234567" becomes "123456-1234567", but "123456-1234567" stops at the
            ' dash, gives 123456 and shows "000000-0123456".
            lblJumin.Text = Format(Val(Jumin), "000000-0000000")                                '주민번호
            lblPiboname.Text = Trim(Piboname)                                                       '환자명
            lblSaupKiho.Text = Trim(SaupKiho)                                               '요양기관번호
            lblSisulKiho.Text = Trim(SisulKiho)                                                 '시술기호
            lblJongbl.Text = CodeMyungSeek("종별", Jongbl, False, "", False)                                      '종별
            lblHyungTae.Text = ChungguHyungte(Hyungtae)                                             '진료형태
            lblGubun.Text = ChungResultMyungSeekt(Gubun)                                           '명세서형태
            lblSkcode.Text = Trim(f0503dt.Rows(0).Item("f0503_skcode") & "")                                            '보장기관기호
            ' With "#,###" there is no forced zero digit, so 1234567 shows as "1,234,567", 1234.6
            ' is rounded to "1,235", and 0 shows as an empty label.
            lblJoKumak1.Text = Format(Val(Jokumak1), "#,###")                                   '연공해제공제금액
            lblJoKumak2.Text = Format(Val(Jokumak2), "#,###")                                   '추가상한
            txtBigo.Text = Trim(f0503dt.Rows(0).Item("f0503_bigo") & "")

            ' Column 1 takes the s-prefixed fields and column 3 takes the matching j-prefixed
            ' fields, row for row from 0 to 35. Both columns show f0503_jspecailcode in row 0.
            With sprF0503.Sheets(0)
                '과목구분
                .Cells(0, 1).Text = Trim(f0503dt.Rows(0).Item("f0503_jspecailcode") & "")
                ' Rows 1 and 2 hold text codes and are only trimmed; from row 3 down, values go
                ' through Val and "#,###", so zero amounts show as blank cells.
                .Cells(1, 1).Text = Trim(f0503dt.Rows(0).Item("f0503_sgongsang") & "")
                .Cells(2, 1).Text = Trim(f0503dt.Rows(0).Item("f0503_sbongubun") & "")
                .Cells(3, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_swhankumak")), "#,###")
                .Cells(4, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_saddkumak")), "#,###")
                .Cells(5, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sctkumak")), "#,###")
                .Cells(6, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sachong")), "#,###")
                .Cells(7, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sbchong")), "#,###")
                .Cells(8, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_schongkumak")), "#,###")
                .Cells(9, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sbonkumak")), "#,###")
                .Cells(10, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sdaebulkumak")), "#,###")
                .Cells(11, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sjangkumak")), "#,###")
                .Cells(12, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_schungkumak")), "#,###")
                .Cells(13, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_schong")), "#,###")
                .Cells(14, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sbchung")), "#,###")
                ' Row 15 in this column shows ssimsakumak, while column 3 shows jungsankumak in
                ' that row.
                .Cells(15, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_ssimsakumak")), "#,###")
                .Cells(16, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_ssutakkumak")), "#,###")
                .Cells(17, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sdrugmargin")), "#,###")
                .Cells(18, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sschong")), "#,###")
                .Cells(19, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sachongkumak")), "#,###")
                .Cells(20, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sbhbonminus")), "#,###")
                .Cells(21, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sbhbonadd")), "#,###")
                .Cells(22, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sbhbonkumak")), "#,###")
                .Cells(23, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_spbonminus")), "#,###")
                .Cells(24, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_spbonadd")), "#,###")
                .Cells(25, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_spchongkumak")), "#,###")
                .Cells(26, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_spbonkumak")), "#,###")
                .Cells(27, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_spchungkumak")), "#,###")
                .Cells(28, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_spbchungkumak")), "#,###")
                .Cells(29, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_ssbonminus")), "#,###")
                .Cells(30, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_ssbonadd")), "#,###")
                ' Row 31 is skipped in this column and is written only in column 3, so this cell
                ' keeps its existing text.
                .Cells(32, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_silsu")), "#,###")
                .Cells(33, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_skigan")), "#,###")
                .Cells(34, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_scherhaesu")), "#,###")
                .Cells(35, 1).Text = Format(Val(f0503dt.Rows(0).Item("f0503_sjohaesu")), "#,###")
            End With

            ' Same layout as the block above, written to column 3. A grid change needs matching
            ' edits in both blocks so the two columns stay aligned.
            With sprF0503.Sheets(0)
                '과목구분
                .Cells(0, 3).Text = Trim(f0503dt.Rows(0).Item("f0503_jspecailcode") & "")
                .Cells(1, 3).Text = Trim(f0503dt.Rows(0).Item("f0503_jgongsang") & "")
                .Cells(2, 3).Text = Trim(f0503dt.Rows(0).Item("f0503_jbongubun") & "")
                .Cells(3, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jwhankumak")), "#,###")
                .Cells(4, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jaddkumak")), "#,###")
                .Cells(5, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jctkumak")), "#,###")
                .Cells(6, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jachong")), "#,###")
                .Cells(7, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jbchong")), "#,###")
                .Cells(8, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jchongkumak")), "#,###")
                .Cells(9, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jbonkumak")), "#,###")
                .Cells(10, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jdaebulkumak")), "#,###")
                .Cells(11, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jjangkumak")), "#,###")
                .Cells(12, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jchungkumak")), "#,###")
                .Cells(13, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jchong")), "#,###")
                .Cells(14, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jbchung")), "#,###")
                .Cells(15, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jungsankumak")), "#,###")
                .Cells(16, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jsutakkumak")), "#,###")
                .Cells(17, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jdrugmargin")), "#,###")
                .Cells(18, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jschong")), "#,###")
                .Cells(19, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jachongkumak")), "#,###")
                .Cells(20, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jbhbonminus")), "#,###")
                .Cells(21, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jbhbonadd")), "#,###")
                .Cells(22, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jbhbonkumak")), "#,###")
                .Cells(23, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jpbonminus")), "#,###")
                .Cells(24, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jpbonadd")), "#,###")
                .Cells(25, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jpchongkumak")), "#,###")
                .Cells(26, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jpbonkumak")), "#,###")
                .Cells(27, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jpchungkumak")), "#,###")
                .Cells(28, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jpbchungkumak")), "#,###")
                .Cells(29, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jsbonminus")), "#,###")
                .Cells(30, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jsbonadd")), "#,###")
                ' Row 31 appears only in this column.
                .Cells(31, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jungsanchaek")), "#,###")
                .Cells(32, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jilsu")), "#,###")
                .Cells(33, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jkigan")), "#,###")
                .Cells(34, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jcherhaesu")), "#,###")
                .Cells(35, 3).Text = Format(Val(f0503dt.Rows(0).Item("f0503_jjohaesu")), "#,###")
            End With

            f0503dt = Nothing
            F0503Display = True
        End If
    End Function

    ''' <summary>
    ''' Returns True when at least one f0504 row matches; the rows are then bound directly to sheet
    ''' 0 of sprF050.
    ''' </summary>
    Private Function F0504Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String,
          ByVal Chilyun As String, ByVal YeonNO As String, ByVal jIlyun As String, ByVal mIlyun As String) As Boolean
        Dim strSQL As String
        Dim f0504dt As DataTable

        ' MySQL FORMAT(x, d) rounds to d decimals and inserts thousands separators, returning
        ' text; FORMAT(1234.5, 0) gives '1,235'. The grid therefore receives ready-made strings.
        ' The unaliased expressions become the column names of the DataTable.
        strSQL = " SELECT f0504_julno, f0504_ssayu, f0504_ssebusayu, f0504_sgasan, f0504_sycode, format(f0504_sdanga, 4),"
        strSQL = strSQL & vbCrLf & " format(f0504_silto,2), format(f0504_schongto, 0), format(f0504_shtoyak, 2), format(f0504_sjokumak, 0), format(f0504_simsakumak, 0),"
        strSQL = strSQL & vbCrLf & " format(f0504_smdanga, 0), format(f0504_sdrugmargin, 0), FORMAT(f0504_sjdrugmargin, 0),f0504_jsayu,f0504_jsebusayu,format(f0504_jdanga, 4), "
        strSQL = strSQL & vbCrLf & " format(f0504_jilto, 2), format(f0504_jchongto, 0), format(f0504_jhtoyak,2), format(f0504_jjokumak, 0), format(f0504_jungsankumak, 0),  "
        strSQL = strSQL & vbCrLf & " format(f0504_jmdanga, 0), format(f0504_jidrugmargin, 0), format(f0504_jjdrugmargin, 0), f0504_bigo"
        strSQL = strSQL & vbCrLf & " FROM f0504 "
        strSQL = strSQL & vbCrLf & " WHERE f0504_jchasu = '" & MySqlHelper.EscapeString(jChasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0504_tymd = '" & MySqlHelper.EscapeString(Tymd & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0504_jupsuno = '" & MySqlHelper.EscapeString(jupsuNO & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0504_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0504_yeonno = '" & MySqlHelper.EscapeString(YeonNO & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0504_jilyun = '" & MySqlHelper.EscapeString(jIlyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0504_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "' "
        ' Orders the rows by julno so the sheet lists lines in that order; because julno is
        ' compared as stored, text values would sort as text.
        strSQL = strSQL & vbCrLf & " ORDER BY f0504_julno ASC "

        f0504dt = modCommon.My_SELECT(myCon, strSQL, "")

        ' With no rows the sheet is not rebound, so it keeps any rows bound by an earlier call.
        If f0504dt.Rows.Count = 0 Then
            f0504dt = Nothing
            F0504Display = False
        Else
            Dim i As Integer
            ' Binding replaces the sheet's rows with the table's rows; RowCount read in the loop
            ' below then reflects the bound rows.
            sprF050.Sheets(0).DataSource = f0504dt
            For i = 0 To sprF050.Sheets(0).RowCount - 1
                ' Each row is set to 10% above the height its content needs, so a preferred height
                ' of 20 becomes 22.
                sprF050.Sheets(0).Rows(i).Height = sprF050.Sheets(0).GetPreferredRowHeight(i) * 1.1
            Next i
            ' Only the local reference is cleared; the sheet still holds the table as its
            ' DataSource.
            f0504dt = Nothing
            F0504Display = True
        End If
    End Function

    ''' <summary>
    ''' Works like F0504Display but reads f0505 and binds the result to sheet 2 of sprF050.
    ''' </summary>
    Private Function F0505Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String,
          ByVal Chilyun As String, ByVal YeonNO As String, ByVal jIlyun As String, ByVal mIlyun As String) As Boolean
        Dim strSQL As String
        Dim f0505dt As DataTable

        ' The amount is formatted in SQL with no decimals, so the sheet shows text such as '1,235'
        ' for 1234.5.
        strSQL = " SELECT f0505_julno, f0505_sutakkiho, format(f0505_sutakkumak, 0), f0505_jcode, f0505_bigo FROM f0505 "
        strSQL = strSQL & vbCrLf & " WHERE f0505_jchasu = '" & MySqlHelper.EscapeString(jChasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0505_tymd = '" & MySqlHelper.EscapeString(Tymd & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0505_jupsuno = '" & MySqlHelper.EscapeString(jupsuNO & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0505_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0505_yeonno = '" & MySqlHelper.EscapeString(YeonNO & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0505_jilyun = '" & MySqlHelper.EscapeString(jIlyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0505_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "' "
        ' Orders by julno so lines appear in order.
        strSQL = strSQL & vbCrLf & " ORDER BY f0505_julno ASC "
        f0505dt = modCommon.My_SELECT(myCon, strSQL, "")

        ' No match returns False and leaves sheet 2 as it was.
        If f0505dt.Rows.Count = 0 Then
            f0505dt = Nothing
            F0505Display = False
        Else
            Dim i As Integer
            sprF050.Sheets(2).DataSource = f0505dt
            ' Resizes each bound row to 10% above its preferred height, as in F0504Display.
            For i = 0 To sprF050.Sheets(2).RowCount - 1
                sprF050.Sheets(2).Rows(i).Height = sprF050.Sheets(2).GetPreferredRowHeight(i) * 1.1
            Next i
            F0505Display = True
        End If
    End Function

End Class
