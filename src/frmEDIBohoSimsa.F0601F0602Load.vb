' Fills the detail panel of frmEDIBohoSimsa from the f0601 and f0602 tables, and opens
' frmEDILineList when a row of the sprF grid is double-clicked. F0601Load and F0602Load each run
' one filtered SELECT and copy the first matching row onto labels, text boxes and the sprF2 grid.
' When nothing matches, they return False and leave the screen as it was. The two double-click
' handlers depend on that state: they read lblJupNum, lblMiLyun and lblChungNo.Tag, which the
' loaders set, so the loads must run before a double-click can open the line list.
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohoSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Handles a double-click on the first sheet of sprF. It reads the line number from column 0 of
    ''' the clicked row and opens frmEDILineList with query conditions rebuilt from the claim key
    ''' stored in lblChungNo.Tag.
    ''' </summary>
    Private Sub F03CellDoubleClick(e As FarPoint.Win.Spread.CellClickEventArgs)

        Dim dbGubun As String = ""
        Dim strMilyun As String = ""
        Dim Sde As String = ""

        Dim TbName As String = ""
        Dim Saup As String = ""
        Dim Hanbang As String = ""
        Dim Ym As String = ""
        Dim Weibgu As String = ""
        Dim Chasu As String = ""
        Dim dbWeek As String = ""

        ' Starts empty and is filled by resultJogunSet before it is handed to the line-list form.
        Dim deR As DBEntri = New DBEntri

        ' lblJupNum is filled only by the loaders, so a blank value means no record is on screen
        ' and there is nothing to query.
        If Trim(lblJupNum.Text) = "" Then
            Msg("접수번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Val turns the label text into a number and the assignment turns it back into text, so
        ' "12.50" becomes "12.5" and a blank label becomes "0".
        strMilyun = Val(lblMiLyun.Text)

        ' The Tag holds the raw claim number that F0601Load received, not the displayed text.
        ' ChasuChk fills the empty variables declared above, and the handler continues only when
        ' it returns True and Weibgu and Chasu are not blank.
        If ChasuChk(Trim(lblChungNo.Tag), TbName, Saup, Weibgu, dbGubun, dbWeek, Hanbang, Ym, Sde, Chasu) = True Then
            If Trim(Weibgu) = "" Or Trim(Chasu) = "" Or Trim(strMilyun) = "" Then
                Msg("자료를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' A blank line number in column 0, such as a header or total row, makes the
            ' double-click do nothing, and the grid keeps its default behaviour.
            Dim strLIneNo = sprF.Sheets(0).Cells(e.Row, 0).Text

            If Trim(strLIneNo) <> "" Then

                ' Packs the values found by ChasuChk, plus the fixed code "05", into deR as the
                ' conditions for the line list.
                resultJogunSet(deR, Sde, dbGubun, Chasu, Ym, dbWeek, Saup, Weibgu, "05", Hanbang)

                ' Cancels the grid's own double-click handling so that it does not act on the cell
                ' while the line list is opened.
                e.Cancel = True
                Dim frm As New frmEDILineList
                frm.deR = deR
                frm.mIlyun = strMilyun            '결정이율
                frm.lineNO = strLIneNo
                ' The first sheet has no date column, so an empty Ymd is passed, unlike
                ' F06CellDoubleClick.
                frm.Ymd = ""
                ' Every property is assigned before JulDataQuery runs, so the query sees the full
                ' set of conditions.
                frm.JulDataQuery()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Works the same way as F03CellDoubleClick, but reads the third sheet of sprF, where column 1
    ''' holds the line number and column 0 supplies the date passed as Ymd.
    ''' </summary>
    Private Sub F06CellDoubleClick(e As FarPoint.Win.Spread.CellClickEventArgs)

        Dim dbGubun As String = ""
        Dim strMilyun As String = ""
        Dim Sde As String = ""

        Dim TbName As String = ""
        Dim Saup As String = ""
        Dim Hanbang As String = ""
        Dim Ym As String = ""
        Dim Weibgu As String = ""
        Dim Chasu As String = ""
        Dim dbWeek As String = ""
        Dim strYymm As String = ""

        Dim deR As DBEntri = New DBEntri

        If Trim(lblJupNum.Text) = "" Then
            Msg("접수번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        strMilyun = Val(lblMiLyun.Text)

        If ChasuChk(Trim(lblChungNo.Tag), TbName, Saup, Weibgu, dbGubun, dbWeek, Hanbang, Ym, Sde, Chasu) = True Then
            If Trim(Weibgu) = "" Or Trim(Chasu) = "" Or Trim(strMilyun) = "" Then
                Msg("자료를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' Keeps at most the first eight characters of column 0; shorter text is passed whole.
            strYymm = Microsoft.VisualBasic.Left(sprF.Sheets(2).Cells(e.Row, 0).Text, 8)
            Dim strLIneNo = sprF.Sheets(2).Cells(e.Row, 1).Text

            If Trim(strLIneNo) <> "" Then

                resultJogunSet(deR, Sde, dbGubun, Chasu, Ym, dbWeek, Saup, Weibgu, "05", Hanbang)

                e.Cancel = True
                Dim frm As New frmEDILineList
                frm.deR = deR
                frm.mIlyun = strMilyun            '결정이율
                frm.lineNO = strLIneNo
                frm.Ymd = strYymm
                frm.JulDataQuery()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads the f0601 header row that matches all five keys and shows it in the upper panel. It
    ''' returns True on success and False when no row matches.
    ''' </summary>
    Private Function F0601Load(sChasu As String, acNumber As String, mcNumber As String, Chilyun As String, ChungguNO As String) As Boolean

        Dim dt As DataTable
        Dim SQL = ""
        Dim strSaup = ""
        Dim strChungguNO = ""
        Dim strAcNumber = ""
        Dim strChasuSeq = ""
        Dim strGigan = ""

        ' Every value is escaped with MySqlHelper.EscapeString before it is placed in quotes, and
        ' the "& """ turns a Nothing argument into an empty string.
        SQL = " SELECT * FROM f0601 "
        SQL = SQL & vbCrLf & " WHERE f0601_schasu = '" & MySqlHelper.EscapeString(sChasu & "") & "' "
        SQL = SQL & vbCrLf & " AND f0601_jupnum = '" & MySqlHelper.EscapeString(acNumber & "") & "' "
        SQL = SQL & vbCrLf & " AND f0601_mcnum = '" & MySqlHelper.EscapeString(mcNumber & "") & "' "
        SQL = SQL & vbCrLf & " AND f0601_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        SQL = SQL & vbCrLf & " AND f0601_cnum = '" & MySqlHelper.EscapeString(ChungguNO & "") & "' "

        dt = My_SELECT(myCon, SQL, "")

        ' On no match the labels keep their previous contents, so the caller must check the
        ' result.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            F0601Load = False
            Exit Function
        End If

        ' The period field packs two eight-character values: characters 1–8 go to lblJinGigan1 and
        ' characters 9–16 go to lblJinGigan2.
        strGigan = Trim(dt.Rows(0).Item("f0601_gigan") & "")

        ' ChasuSeek looks up the claim by the number passed in. The values it leaves in strSaup,
        ' strChasuSeq and strChungguNO are shown on the labels below.
        ChasuSeek(ChungguNO, strSaup, strAcNumber, "", "", "", strChasuSeq, "", strChungguNO)

        lblSNum.Text = Trim(dt.Rows(0).Item("f0601_snum") & "")
        lblVersion.Text = Trim(dt.Rows(0).Item("f0601_version") & "")
        lblYoyangNum.Text = Trim(dt.Rows(0).Item("f0601_yoyangnum") & "")
        lblSaup.Text = strSaup
        lblChungNo.Text = strChungguNO
        ' The Text shows the looked-up claim number, while the Tag keeps the original argument,
        ' which the double-click handlers later pass to ChasuChk.
        lblChungNo.Tag = ChungguNO
        lblChasu.Text = strChasuSeq
        lblSChasu.Text = sChasu
        lblTYmd.Text = Dtrim(Trim(dt.Rows(0).Item("f0601_tymd") & ""))
        lblMcNum.Text = Trim(mcNumber)
        lblChIlyun.Text = Trim(Chilyun)
        lblJupNum.Text = Trim(acNumber)

        lblJiwoncode.Text = Trim(dt.Rows(0).Item("f0601_jiwoncode") & "")

        lblJinGigan1.Text = Dtrim(Microsoft.VisualBasic.Left(strGigan, 8))
        lblJinGigan2.Text = Dtrim(Mid(strGigan, 9, 8))

        lblDamdangJo.Text = Trim(dt.Rows(0).Item("f0601_damdangjo") & "")
        lblDamdangKwa.Text = Trim(dt.Rows(0).Item("f0601_damdangtim") & "")
        lblDamdangName.Text = Trim(dt.Rows(0).Item("f0601_damdangname") & "")
        lblTel.Text = Trim(dt.Rows(0).Item("f0601_tel") & "")
        txtChamgo.Text = Trim(dt.Rows(0).Item("f0601_chamgo") & "")

        dt = Nothing
        F0601Load = True

    End Function

    ''' <summary>
    ''' Loads the f0602 row that matches six keys, including mIlyun, and shows it in the lower panel
    ''' and the sprF2 grid. It returns False when no row matches.
    ''' </summary>
    Private Function F0602Load(Chasu As String, jupNum As String, mcNum As String, Chilyun As String, mIlyun As String, cNum As String) As Boolean

        Dim dt As DataTable

        ' Decryptsql adds an expression to the select list that the result exposes as column
        ' f0602jumin, which is read below when lblJumin is filled.
        Dim SQL = " SELECT *, " & Decryptsql("f0602_jumin", "f0602jumin") & " FROM f0602 "
        SQL = SQL & vbCrLf & " WHERE f0602_schasu = '" & MySqlHelper.EscapeString(Chasu & "") & "' "
        SQL = SQL & vbCrLf & " AND f0602_jupnum = '" & MySqlHelper.EscapeString(jupNum & "") & "' "
        SQL = SQL & vbCrLf & " AND f0602_mcnum = '" & MySqlHelper.EscapeString(mcNum & "") & "' "
        SQL = SQL & vbCrLf & " AND f0602_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        SQL = SQL & vbCrLf & " AND f0602_cnum = '" & MySqlHelper.EscapeString(cNum & "") & "' "
        SQL = SQL & vbCrLf & " AND f0602_milyun =  '" & MySqlHelper.EscapeString(mIlyun & "") & "' "

        dt = My_SELECT(myCon, SQL, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            F0602Load = False
            Exit Function
        End If

        lblJupNum.Text = Trim(dt.Rows(0).Item("f0602_jupnum") & "")
        lblMcNum.Text = Trim(dt.Rows(0).Item("f0602_mcnum") & "")
        lblChIlyun.Text = Trim(dt.Rows(0).Item("f0602_chilyun") & "")
        ' This is the value the double-click handlers later read back with Val.
        lblMiLyun.Text = Trim(dt.Rows(0).Item("f0602_milyun") & "")

        ' Unlike F0601Load, the two period halves are shown without passing through Dtrim.
        lblJinGigan1.Text = Microsoft.VisualBasic.Left(Trim(dt.Rows(0).Item("f0602_gigan") & ""), 8)
        lblJinGigan2.Text = Mid(Trim(dt.Rows(0).Item("f0602_gigan") & ""), 9, 8)

        lblSuname.Text = Trim(dt.Rows(0).Item("f0602_suname") & "")
        lblSeName.Text = Trim(dt.Rows(0).Item("f0602_sename") & "")
        ' The decrypted text is converted to a number and re-padded to 13 digits with a hyphen
        ' after the sixth. For example, "0101011234567" becomes 101011234567 and then
        ' "010101-1234567".
        lblJumin.Text = Format(Val(DecryptValue(Trim(dt.Rows(0).Item("f0602jumin") & ""), Trim(dt.Rows(0).Item("f0602_enctype") & ""))), "000000-0000000")
        lblSaupkiho.Text = Trim(dt.Rows(0).Item("f0602_saupkiho") & "")
        lblNeyuk.Text = Trim(dt.Rows(0).Item("f0602_neyuk") & "")
        lblBoJong.Text = Trim(dt.Rows(0).Item("f0602_bojonggubun") & "")
        lblJinYuhyung.Text = ChungguHyungte(Trim(dt.Rows(0).Item("f0602_jinyuhyung") & ""))
        lblGaesi.Text = Dtrim(Trim(dt.Rows(0).Item("f0602_gaesiil") & ""))
        lblSpecial.Text = Trim(dt.Rows(0).Item("f0602_specialkiho") & "")
        lblJuSkcode.Text = Trim(dt.Rows(0).Item("f0602_JuSkcode") & "")

        ' Only the codes 0, 1, 2 and 9 are mapped. Any other code leaves lblSGubun showing
        ' whatever text it had before.
        Select Case Trim(dt.Rows(0).Item("f0602_sgubun") & "")
            Case "0"
                lblSGubun.Text = "정 액"
            Case "1"
                lblSGubun.Text = "장기요양정액"
            Case "2"
                lblSGubun.Text = "장기요양행위별"
            Case "9"
                lblSGubun.Text = "정 율"
        End Select

        lblGongsang.Text = CodeMyungSeek("공상", Trim(dt.Rows(0).Item("f0602_gongsang") & ""), False, "", False)
        txtF2Chamgo.Text = Trim(dt.Rows(0).Item("f0602_bigo") & "")

        ' With these patterns a zero value formats as an empty string, so zero day counts and
        ' amounts appear blank rather than "0".
        lblNeWon.Text = Format(dt.Rows(0).Item("f0602_naewonilsu"), "###,###")
        lblToyak.Text = Format(dt.Rows(0).Item("f0602_toyakilsu"), "###,###")
        lblBonHwan.Text = Format(dt.Rows(0).Item("f0602_shbkumak"), "#,###")
        lblBonAdd.Text = Format(dt.Rows(0).Item("f0602_saddkumak"), "#,###")

        lblJohaesu.Text = Format(dt.Rows(0).Item("f0602_johaesu"), "###")
        lblBhBonMinus.Text = Format(dt.Rows(0).Item("f0602_bhbonminus"), "#,###")
        lblBhBonAdd.Text = Format(dt.Rows(0).Item("f0602_bhbonadd"), "#,###")
        lblSBonMinus.Text = Format(dt.Rows(0).Item("f0602_sbonminus"), "#,###")
        lblSBonAdd.Text = Format(dt.Rows(0).Item("f0602_sbonadd"), "#,###")

        ' In sprF2, column 1 takes the c-prefixed amounts in rows 0–17 and column 3 takes the
        ' s-prefixed amounts in rows 0–18. Row 19 holds the jo1 and jo2 amounts, and column 1, row
        ' 18 is not written here.
        With sprF2.Sheets(0)
            .Cells(0, 1).Text = Format(dt.Rows(0).Item("f0602_cchongkumak"), "#,###")
            .Cells(1, 1).Text = Format(dt.Rows(0).Item("f0602_cbonkumak"), "#,###")
            .Cells(2, 1).Text = Format(dt.Rows(0).Item("f0602_jangkumak"), "#,###")
            .Cells(3, 1).Text = Format(dt.Rows(0).Item("f0602_bohokumak"), "#,###")
            .Cells(4, 1).Text = Format(dt.Rows(0).Item("f0602_csangkumak"), "#,###")
            .Cells(5, 1).Text = Format(dt.Rows(0).Item("f0602_cchong"), "#,###")
            .Cells(6, 1).Text = Format(dt.Rows(0).Item("f0602_cachong"), "#,###")
            .Cells(7, 1).Text = Format(dt.Rows(0).Item("f0602_cbchong"), "#,###")
            .Cells(8, 1).Text = Format(dt.Rows(0).Item("f0602_cbchung"), "#,###")
            .Cells(9, 1).Text = Format(dt.Rows(0).Item("f0602_ctkumak"), "#,###")
            .Cells(10, 1).Text = Format(dt.Rows(0).Item("f0602_cdrugmargin"), "#,###")

            .Cells(11, 1).Text = Format(dt.Rows(0).Item("f0602_cschong"), "#,###")
            .Cells(12, 1).Text = Format(dt.Rows(0).Item("f0602_cachongkumak"), "#,###")
            .Cells(13, 1).Text = Format(dt.Rows(0).Item("f0602_cbhbonkumak"), "#,###")
            .Cells(14, 1).Text = Format(dt.Rows(0).Item("f0602_cpchongkumak"), "#,###")
            .Cells(15, 1).Text = Format(dt.Rows(0).Item("f0602_cpbonkumak"), "#,###")
            .Cells(16, 1).Text = Format(dt.Rows(0).Item("f0602_cpchungkumak"), "#,###")
            .Cells(17, 1).Text = Format(dt.Rows(0).Item("f0602_cpbchungkumak"), "#,###")

            .Cells(0, 3).Text = Format(dt.Rows(0).Item("f0602_schongkumak"), "#,###")
            .Cells(1, 3).Text = Format(dt.Rows(0).Item("f0602_sbonkumak"), "#,###")
            .Cells(2, 3).Text = Format(dt.Rows(0).Item("f0602_sjangkumak"), "#,###")
            .Cells(3, 3).Text = Format(dt.Rows(0).Item("f0602_sbohokumak"), "#,###")
            .Cells(4, 3).Text = Format(dt.Rows(0).Item("f0602_ssangkumak"), "#,###")
            .Cells(5, 3).Text = Format(dt.Rows(0).Item("f0602_schong"), "#,###")
            .Cells(6, 3).Text = Format(dt.Rows(0).Item("f0602_sbchung"), "#,###")
            .Cells(7, 3).Text = Format(dt.Rows(0).Item("f0602_ssbchung"), "#,###")
            .Cells(8, 3).Text = Format(dt.Rows(0).Item("f0602_ssutakkumak"), "#,###")
            .Cells(9, 3).Text = Format(dt.Rows(0).Item("f0602_ssimsakumak"), "#,###")
            .Cells(10, 3).Text = Format(dt.Rows(0).Item("f0602_sdrugmargin"), "#,###")

            .Cells(11, 3).Text = Format(dt.Rows(0).Item("f0602_sschong"), "#,###")
            .Cells(12, 3).Text = Format(dt.Rows(0).Item("f0602_sachongkumak"), "#,###")
            .Cells(13, 3).Text = Format(dt.Rows(0).Item("f0602_sbhbonkumak"), "#,###")
            .Cells(14, 3).Text = Format(dt.Rows(0).Item("f0602_spchongkumak"), "#,###")
            .Cells(15, 3).Text = Format(dt.Rows(0).Item("f0602_spbonkumak"), "#,###")
            .Cells(16, 3).Text = Format(dt.Rows(0).Item("f0602_spchungkumak"), "#,###")
            .Cells(17, 3).Text = Format(dt.Rows(0).Item("f0602_spbchungkumak"), "#,###")
            .Cells(18, 3).Text = Format(dt.Rows(0).Item("f0602_sdaebulkumak"), "#,###")
            '장기요양
            .Cells(19, 1).Text = Format(dt.Rows(0).Item("f0602_jo1kumak"), "#,###")
            .Cells(19, 3).Text = Format(dt.Rows(0).Item("f0602_jo2kumak"), "#,###")
        End With

        dt = Nothing
        F0602Load = True
    End Function

End Class
