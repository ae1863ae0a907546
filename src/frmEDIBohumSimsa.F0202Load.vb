' Reads one row of table f0202 that matches six key values and copies its fields into this form's
' labels, a memo text box and two columns of the sprF2 grid. Each key is escaped with the MySQL
' connector's EscapeString and placed in a quoted literal. The query then runs through
' modCommon.My_SELECT on the shared modCommon.myCon connection. Only the first returned row is
' read, and when nothing matches no control is touched and False is returned.
Imports cspModCommon

Partial Public Class frmEDIBohumSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True once the controls are filled. Each key is joined with "" before escaping, so an
    ''' argument of Nothing becomes an empty string and matches only rows whose column is empty.
    ''' </summary>
    Private Function F0202Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean
        Dim strSQL As String = " SELECT * FROM f0202 "
        strSQL += vbCrLf + " WHERE f0202_schasu = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chasu & "") & "' "
        strSQL += vbCrLf + " AND f0202_jupnum = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(jupNum & "") & "' "
        strSQL += vbCrLf + " AND f0202_mcnum = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(mcNum & "") & "' "
        strSQL += vbCrLf + " AND f0202_chilyun = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL += vbCrLf + " AND f0202_milyun =  '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(mIlyun & "") & "' "
        strSQL += vbCrLf + " AND f0202_cnum = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(cNum & "") & "' "

        Dim dt As DataTable = modCommon.My_SELECT(modCommon.myCon, strSQL, "")
        ' Returning before any assignment means a failed lookup leaves every label and grid cell
        ' showing whatever it held before, so the caller must clear them if that matters.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        End If

        ' Each field is joined with "" so a null value turns into an empty string before Trim, and
        ' no control receives Nothing.
        lblJupNum.Text = Trim(dt.Rows(0).Item("f0202_jupnum") & "")
        lblMcNum.Text = Trim(dt.Rows(0).Item("f0202_McNum") & "")
        lblChIlyun.Text = Trim(dt.Rows(0).Item("f0202_ChiLyun") & "")
        lblMiLyun.Text = Trim(dt.Rows(0).Item("f0202_milyun") & "")
        ' Mid is 1-based, so this shows characters 7 to 10 of the stored value. For example,
        ' "ABCDEF1234XY" shows "1234". The full value stays in Tag for code that needs the whole
        ' key.
        lblChungNo.Text = Mid(Trim(dt.Rows(0).Item("f0202_cnum") & ""), 7, 4)
        lblChungNo.Tag = Trim(dt.Rows(0).Item("f0202_cnum") & "")   ' Cnum
        ' The stored value holds two 8-character parts back to back. This line shows characters 1
        ' to 8 and the next line shows characters 9 to 16. A shorter value gives a shorter or
        ' empty second part.
        lblJinGigan1.Text = Strings.Left(Trim(dt.Rows(0).Item("f0202_gigan") & ""), 8)
        lblJinGigan2.Text = Mid(Trim(dt.Rows(0).Item("f0202_gigan") & ""), 9, 8)
        lblSuname.Text = Trim(dt.Rows(0).Item("f0202_suname") & "")
        ' Val parses the leading number, and "#,###" adds group separators, so 1234567 shows as
        ' "1,234,567". A zero shows as an empty label, not "0".
        lblBonHwan.Text = Format(Val(dt.Rows(0).Item("f0202_bonhwankumak")), "#,###")
        lblBonAdd.Text = Format(Val(dt.Rows(0).Item("f0202_bonaddkumak")), "#,###")
        lblBoJong.Text = Trim(dt.Rows(0).Item("f0202_bojonggubun") & "")
        lblJinYuhyung.Text = modEDIResult.ChungguHyungte(Trim(dt.Rows(0).Item("f0202_jinyuhyung") & ""))
        lblJungno.Text = Trim(dt.Rows(0).Item("f0202_jungno") & "")
        lblChojin.Text = Format(Val(dt.Rows(0).Item("f0202_chojin")), "#,###")
        lblJaejin.Text = Format(Val(dt.Rows(0).Item("f0202_jaejin")), "#,###")
        ' "###,###" groups the same way as "#,###", so 12 shows "12", 1500 shows "1,500" and zero
        ' shows nothing.
        lblChoHaesu.Text = Format(Val(dt.Rows(0).Item("f0202_chojinhaesu")), "###,###")
        lblJaeHaesu.Text = Format(Val(dt.Rows(0).Item("f0202_jaejinhaesu")), "###,###")
        lblChoGaHaesu.Text = Format(Val(dt.Rows(0).Item("f0202_chogasanhaesu")), "###,###")
        lblJaeGaHaesu.Text = Format(Val(dt.Rows(0).Item("f0202_jaegasanhaesu")), "###,###")
        lblCherbang.Text = Format(Val(dt.Rows(0).Item("f0202_cherhaesu")), "###,###")
        lblNeWon.Text = Format(Val(dt.Rows(0).Item("f0202_naewonilsu")), "###,###")
        lblToyak.Text = Format(Val(dt.Rows(0).Item("f0202_toyakilsu")), "###,###")
        ' Val turns the stored digits into a number, and the pattern inserts dashes, so 12345678
        ' shows as "1234-56-78". A value that starts with a non-digit parses as 0.
        lblGaesi.Text = Format(Val(Trim(dt.Rows(0).Item("f0202_gaesiil") & "")), "####-##-##")
        lblSpecial.Text = Trim(dt.Rows(0).Item("f0202_specialkiho") & "")
        lblJuSkcode.Text = Trim(dt.Rows(0).Item("f0202_JuSkcode") & "")

        ' Only the codes 0, 1, 2 and 9 set the label. Any other value leaves lblSGubun with its
        ' previous text.
        Select Case Trim(dt.Rows(0).Item("f0202_gubun") & "")
            Case "0" : lblSGubun.Text = "정 액"
            Case "1" : lblSGubun.Text = "장기요양정액"
            Case "2" : lblSGubun.Text = "장기요양행위별"
            Case "9" : lblSGubun.Text = "정 율"
        End Select

        ' The stored code and the code group 공상 are passed to modCommon.CodeMyungSeek, and its
        ' return value is what the label shows.
        lblGongsang.Text = modCommon.CodeMyungSeek("공상", Trim(dt.Rows(0).Item("f0202_gongsang") & ""), False, "", False)
        txtF2Chamgo.Text = Trim(dt.Rows(0).Item("f0202_bigo") & "")
        lblBhBonMinus.Text = Format(Val(dt.Rows(0).Item("f0202_bhbonminus")), "#,###")
        lblBhBonAdd.Text = Format(Val(dt.Rows(0).Item("f0202_bhbonadd")), "#,###")
        lblSBonMinus.Text = Format(Val(dt.Rows(0).Item("f0202_sbonminus")), "#,###")
        lblSBonAdd.Text = Format(Val(dt.Rows(0).Item("f0202_sbonadd")), "#,###")

        ' Column 1 gets the c-prefixed amounts and column 3 gets the s-prefixed ones, paired row
        ' by row. Rows 16 and 17 of column 1 are not written here, so they keep their earlier
        ' contents.
        With sprF2.Sheets(0)

            .Cells(0, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cchongkumak")), "#,###")
            .Cells(1, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cboninkumak")), "#,###")
            .Cells(2, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cjangkumak")), "#,###")
            .Cells(3, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cchungkumak")), "#,###")
            .Cells(4, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cjiwon")), "#,###")
            .Cells(5, 1).Text = Format(Val(dt.Rows(0).Item("f0202_csangkumak")), "#,###")
            .Cells(6, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cchong")), "#,###")
            .Cells(7, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cachong")), "#,###")
            .Cells(8, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cbchong")), "#,###")
            .Cells(9, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cbchung")), "#,###")
            .Cells(10, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cctkumak")), "#,###")
            .Cells(11, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cjaeryokumak")), "#,###")
            .Cells(12, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cdrugmargin")), "#,###")
            .Cells(13, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cschong")), "#,###")
            .Cells(14, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cachongkumak")), "#,###")
            .Cells(15, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cbhbonkumak")), "#,###")
            .Cells(18, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cpchongkumak")), "#,###")
            .Cells(19, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cpbonkumak")), "#,###")
            .Cells(20, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cpchungkumak")), "#,###")
            .Cells(21, 1).Text = Format(Val(dt.Rows(0).Item("f0202_cpbchungkumak")), "#,###")

            .Cells(0, 3).Text = Format(Val(dt.Rows(0).Item("f0202_schongkumak")), "#,###")
            .Cells(1, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sboninkumak")), "#,###")
            .Cells(2, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sjangkumak")), "#,###")
            .Cells(3, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sbokumak")), "#,###")
            .Cells(4, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sjiwon")), "#,###")
            .Cells(5, 3).Text = Format(Val(dt.Rows(0).Item("f0202_ssangkumak")), "#,###")
            .Cells(6, 3).Text = Format(Val(dt.Rows(0).Item("f0202_schong")), "#,###")
            .Cells(7, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sbchung")), "#,###")
            .Cells(8, 3).Text = Format(Val(dt.Rows(0).Item("f0202_ssbchung")), "#,###")
            .Cells(9, 3).Text = Format(Val(dt.Rows(0).Item("f0202_ssutakkumak")), "#,###")
            .Cells(10, 3).Text = Format(Val(dt.Rows(0).Item("f0202_ssimsakumak")), "#,###")
            .Cells(11, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sjaeryokumak")), "#,###")
            .Cells(12, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sdrugmargin")), "#,###")
            .Cells(13, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sschong")), "#,###")
            .Cells(14, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sachongkumak")), "#,###")
            .Cells(15, 3).Text = Format(Val(dt.Rows(0).Item("f0202_sbhbonkumak")), "#,###")
            ' Rows 16 and 17 are filled only in column 3, from the pbonminus and pbonadd fields
            ' rather than s-prefixed ones.
            .Cells(16, 3).Text = Format(Val(dt.Rows(0).Item("f0202_pbonminus")), "#,###")
            .Cells(17, 3).Text = Format(Val(dt.Rows(0).Item("f0202_pbonadd")), "#,###")
            .Cells(18, 3).Text = Format(Val(dt.Rows(0).Item("f0202_spchongkumak")), "#,###")
            .Cells(19, 3).Text = Format(Val(dt.Rows(0).Item("f0202_spbonkumak")), "#,###")
            .Cells(20, 3).Text = Format(Val(dt.Rows(0).Item("f0202_spchungkumak")), "#,###")
            .Cells(21, 3).Text = Format(Val(dt.Rows(0).Item("f0202_spbchungkumak")), "#,###")
            ' Row 22 is the only row after 15 that gets separate jo1 and jo2 amounts, placed in
            ' columns 1 and 3.
            .Cells(22, 1).Text = Format(Val(dt.Rows(0).Item("f0202_jo1kumak")), "#,###")
            .Cells(22, 3).Text = Format(Val(dt.Rows(0).Item("f0202_jo2kumak")), "#,###")
        End With

        ' Only the local reference is dropped here. The values already copied into the controls
        ' stay in place.
        dt = Nothing

        Return True
    End Function
End Class
