' Loads one settlement record from the MySQL table f0403 and shows it on this form. The record is
' matched on seven key values. The query goes through My_SELECT on the connection held in myCon.
' The first returned row is copied into local variables. Header fields then go to labels and the
' memo box, and the paired values go into columns 1 and 3 of the first sheet of sprF0403. When
' nothing matches, no control is touched.
Imports cspModCommon.modCommon
Imports cspVarSetup.varSetup
Imports cspModComRecord.modDataRecord
Imports cspModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohumJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The caller must supply all seven key parts, because every one is compared with plain
    ''' equality, so a partial key finds nothing. The method returns no value; its only effect is
    ''' writing to the form's controls.
    ''' </summary>
    Private Sub F0403Display(jChasu As String, Tymd As String, jupsuNO As String, Chilyun As String, YeonNO As String, jIlyun As String, mIlyun As String)
        Const STRSELECT As String = " SELECT * FROM f0403 "
        Dim strSQL As String

        strSQL = STRSELECT
        ' Each key is concatenated with "" so a Nothing argument becomes an empty string instead
        ' of failing. It is then passed through MySqlHelper.EscapeString, so quotes or backslashes
        ' inside it stay within the surrounding single quotes of the literal.
        strSQL = strSQL & vbCrLf & " WHERE f0403_jchasu = '" & MySqlHelper.EscapeString(jChasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0403_tymd = '" & MySqlHelper.EscapeString(Tymd & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0403_jupsuno = '" & MySqlHelper.EscapeString(jupsuNO & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0403_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0403_yeonno = '" & MySqlHelper.EscapeString(YeonNO & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0403_jilyun = '" & MySqlHelper.EscapeString(jIlyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0403_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "' "

        Dim dtSelect As DataTable

        ' The result is used as a DataTable and only its row count and first row are read below.
        dtSelect = My_SELECT(myCon, strSQL, "")

        ' With zero rows the method leaves at once. The labels, the memo and the sheet are left
        ' exactly as they were before the call.
        If dtSelect.Rows.Count = 0 Then
            dtSelect = Nothing
            Exit Sub
        End If

        ' Locals with an S after the prefix are shown in sheet column 1, and those with a J in
        ' column 3. Amounts are held as Double and counts (the haesu, ilsu, kigan and cherhaesu
        ' fields) as Long.
        Dim strSuName As String
        Dim strSaupKiho As String
        Dim strHyungTae As String
        Dim strGubun As String
        Dim strJungNo As String
        Dim strJy As String
        Dim strGaesiil As String
        Dim strSKcode As String
        Dim memJoKumak1 As Double
        Dim memJoKumak2 As Double
        Dim strSspecailcode As String
        Dim strSdrgcode As String
        Dim strSgongsang As String
        Dim memSwhankumak As Double
        Dim memSaddkumak As Double
        Dim memSchojin As Double
        Dim memSjaejin As Double
        Dim memSchongkumak As Double
        Dim memSctkumak As Double
        Dim memSjaeryokumak As Double
        Dim memSachong As Double
        Dim memSbchong As Double
        Dim memSbonkumak As Double
        Dim memSsangkumak As Double
        Dim memSsangchakumak As Double
        Dim memSchungkumak As Double
        Dim memSchong As Double
        Dim memSbchung As Double
        Dim memSsimsakumak As Double
        Dim memSsutakkumak As Double
        Dim memSchohaesu As Long
        Dim memSsimchohaesu As Long
        Dim memSjaehaesu As Long
        Dim memSsimjaehaesu As Long
        Dim memSilsu As Long
        Dim memSkigan As Long
        Dim memScherhaesu As Long
        Dim strJspecailcode As String
        Dim strJdrgcode As String
        Dim strJgongsang As String
        Dim memJwhankumak As Double
        Dim memJaddkumak As Double
        Dim memJchojin As Double
        Dim memJjaejin As Double
        Dim memJchongkumak As Double
        Dim memJctkumak As Double
        Dim memJjaeryokumak As Double
        Dim memJachong As Double
        Dim memJbchong As Double
        Dim memJbonkumak As Double
        Dim memJsangkumak As Double
        Dim memJsangchakumak As Double
        Dim memJchungkumak As Double
        Dim memJchong As Double
        Dim memJbchung As Double
        Dim memJungsankumak As Double
        Dim memJsutakkumak As Double
        Dim memJungsanchaek As Double
        Dim memJchohaesu As Long
        Dim memJsimchohaesu As Long
        Dim memJjaehaesu As Long
        Dim memJsimjaehaesu As Long
        Dim memJilsu As Long
        Dim memJkigan As Long
        Dim memJcherhaesu As Long
        Dim strBigo As String
        Dim memSjiwon As Double
        Dim memSjangkumak As Double
        Dim memSdrugmargin As Double
        Dim memSschong As Double
        Dim memJjiwon As Double
        Dim memJjangkumak As Double
        Dim memJdrugmargin As Double
        Dim memJschong As Double

        'sang
        Dim memSachongkumak As Double '상 금액 '//2003.01.07
        'jung
        Dim memJachongkumak As Double '중 금액(서면청구) '//2003.01.07
        'sang
        Dim memSbhbonminus As Double
        ' The bh group (minus, add, kumak) fills sheet rows 25 to 27 on both sides.
        Dim memSbhbonAdd As Double
        Dim memSbhbonkumak As Double

        '*jung
        Dim memJbhbonminus As Double
        Dim memJbhbonAdd As Double
        Dim memJbhbonkumak As Double

        '특례
        'sangtuk
        Dim memSpbonminus As Double
        ' The p group (six values per side) fills rows 28 to 33. The last two hold the
        ' after-change and before-change figures, as the declarations mark them.
        Dim memSpbonAdd As Double
        Dim memSpchongkumak As Double
        Dim memSpbonkumak As Double
        Dim memSpchungkumak As Double '//변경된 금액
        Dim memSpbchungkumak As Double '//변경전금액

        'jungtuk
        Dim memJpbonminus As Double
        Dim memJpbonAdd As Double
        Dim memJpchongkumak As Double
        Dim memJpbonkumak As Double
        Dim memJpchungkumak As Double '//변경된 금액
        Dim memJpbchungkumak As Double '//변경전금액

        'sang
        Dim memSsbonminus As Double
        ' The s bonminus/bonadd pairs fill rows 34 and 35.
        Dim memSsbonadd As Double
        'jung
        Dim memJsbonminus As Double
        Dim memJsbonadd As Double

        ' Only the first row is read, so any further rows matching the same key are ignored.
        With dtSelect.Rows(0)
            ' Text columns use Trim(x & ""). In VB, concatenating DBNull with "" yields "", so a
            ' null text column shows as empty instead of raising an error.
            strSuName = Trim(.Item("f0403_suname") & "")
            strSaupKiho = Trim(.Item("f0403_saupkiho") & "")
            strHyungTae = Trim(.Item("f0403_hyungtae") & "")
            strGubun = Trim(.Item("f0403_gubun") & "")
            strJungNo = Trim(.Item("f0403_jungno") & "")
            strJy = Trim(.Item("f0403_jy") & "")
            strGaesiil = Trim(.Item("f0403_gaesiil") & "")
            strSKcode = Trim(.Item("f0403_skcode") & "")

            ' Numeric columns have no null guard. CDbl here, and the implicit conversions below,
            ' throw InvalidCastException if a column holds DBNull, and the method stops before any
            ' control is written.
            memJoKumak1 = CDbl(.Item("f0403_jokumak1"))
            memJoKumak2 = CDbl(.Item("f0403_jokumak2"))
            strSspecailcode = Trim(.Item("f0403_sspecailcode") & "")
            strSdrgcode = Trim(.Item("f0403_sdrgcode") & "")
            strSgongsang = Trim(.Item("f0403_sgongsang") & "")
            memSwhankumak = .Item("f0403_swhankumak")
            memSaddkumak = .Item("f0403_saddkumak")
            memSchojin = .Item("f0403_schojin")
            memSjaejin = .Item("f0403_sjaejin")
            memSchongkumak = .Item("f0403_schongkumak")
            memSctkumak = .Item("f0403_sctkumak")
            memSjaeryokumak = .Item("f0403_sjaeryokumak")
            memSachong = .Item("f0403_sachong")
            memSbchong = .Item("f0403_sbchong")
            memSbonkumak = .Item("f0403_sbonkumak")
            memSsangkumak = .Item("f0403_ssangkumak")
            memSsangchakumak = .Item("f0403_ssangchakumak")
            memSchungkumak = .Item("f0403_schungkumak")
            memSchong = .Item("f0403_schong")
            memSbchung = .Item("f0403_sbchung")
            memSsimsakumak = .Item("f0403_ssimsakumak")
            memSsutakkumak = .Item("f0403_ssutakkumak")
            ' The Long targets are filled by implicit conversion. A fractional stored value would
            ' be rounded to the nearest whole number, with ties going to the even number, so 2.5
            ' becomes 2.
            memSchohaesu = .Item("f0403_schohaesu")
            memSsimchohaesu = .Item("f0403_ssimchohaesu")
            memSjaehaesu = .Item("f0403_sjaehaesu")
            memSsimjaehaesu = .Item("f0403_ssimjaehaesu")
            memSilsu = .Item("f0403_silsu")
            memSkigan = .Item("f0403_skigan")
            memScherhaesu = .Item("f0403_scherhaesu")
            strJspecailcode = Trim(.Item("f0403_jspecailcode") & "")
            strJdrgcode = Trim(.Item("f0403_jdrgcode") & "")
            strJgongsang = Trim(.Item("f0403_jgongsang") & "")
            memJwhankumak = .Item("f0403_jwhankumak")
            memJaddkumak = .Item("f0403_jaddkumak")
            memJchojin = .Item("f0403_jchojin")
            memJjaejin = .Item("f0403_jjaejin")
            memJchongkumak = .Item("f0403_jchongkumak")
            memJctkumak = .Item("f0403_jctkumak")
            memJjaeryokumak = .Item("f0403_jjaeryokumak")
            memJachong = .Item("f0403_jachong")
            memJbchong = .Item("f0403_jbchong")
            memJbonkumak = .Item("f0403_jbonkumak")
            memJsangkumak = .Item("f0403_jsangkumak")
            memJsangchakumak = .Item("f0403_jsangchakumak")
            memJchungkumak = .Item("f0403_jchungkumak")
            memJchong = .Item("f0403_jchong")
            memJbchung = .Item("f0403_jbchung")
            memJungsankumak = .Item("f0403_jungsankumak")
            memJsutakkumak = .Item("f0403_jsutakkumak")
            memJungsanchaek = .Item("f0403_jungsanchaek")
            memJchohaesu = .Item("f0403_jchohaesu")
            memJsimchohaesu = .Item("f0403_jsimchohaesu")
            memJjaehaesu = .Item("f0403_jjaehaesu")
            memJsimjaehaesu = .Item("f0403_jsimjaehaesu")
            memJilsu = .Item("f0403_jilsu")
            memJkigan = .Item("f0403_jkigan")
            memJcherhaesu = .Item("f0403_jcherhaesu")
            strBigo = Trim(.Item("f0403_bigo") & "")
            memSjiwon = .Item("f0403_sjiwon")
            memSjangkumak = .Item("f0403_sjangkumak")
            memSdrugmargin = .Item("f0403_sdrugmargin")
            memSschong = .Item("f0403_sschong")
            memJjiwon = .Item("f0403_jjiwon")
            memJjangkumak = .Item("f0403_jjangkumak")
            memJdrugmargin = .Item("f0403_jdrugmargin")
            memJschong = .Item("f0403_jschong")
            memSachongkumak = .Item("f0403_sachongkumak") '//2003.01.07
            memJachongkumak = .Item("f0403_jachongkumak") '//2003.01.07

            ' These bh columns are read in the same S-then-J order that rows 25 to 27 of the sheet
            ' use.
            memSbhbonminus = .Item("f0403_sbhbonminus")
            memSbhbonAdd = .Item("f0403_sbhbonadd")
            memSbhbonkumak = .Item("f0403_sbhbonkumak")

            memJbhbonminus = .Item("f0403_jbhbonminus")
            memJbhbonAdd = .Item("f0403_jbhbonadd")
            memJbhbonkumak = .Item("f0403_jbhbonkumak")

            '//2003.01.08
            memSpbonminus = .Item("f0403_spbonminus")
            memSpbonAdd = .Item("f0403_spbonadd")
            memSpchongkumak = .Item("f0403_spchongkumak")
            memSpbonkumak = .Item("f0403_spbonkumak")
            memSpchungkumak = .Item("f0403_spchungkumak")
            memSpbchungkumak = .Item("f0403_spbchungkumak")

            memJpbonminus = .Item("f0403_jpbonminus")
            memJpbonAdd = .Item("f0403_jpbonadd")
            memJpchongkumak = .Item("f0403_jpchongkumak")
            memJpbonkumak = .Item("f0403_jpbonkumak")
            memJpchungkumak = .Item("f0403_jpchungkumak")
            memJpbchungkumak = .Item("f0403_jpbchungkumak")

            memSsbonminus = .Item("f0403_ssbonminus")
            memSsbonadd = .Item("f0403_ssbonadd")
            memJsbonminus = .Item("f0403_jsbonminus")
            memJsbonadd = .Item("f0403_jsbonadd")

        End With

        ' Every needed value has been copied into locals, so the table reference is dropped and
        ' nothing later reads from it.
        dtSelect = Nothing

        '//기본사항
        lblMilyun.Text = Trim(mIlyun)
        ' The stored codes for jy, hyungtae and gubun, and the gaesiil value, are not shown raw.
        ' They pass through the helper functions and the helpers' return values are displayed.
        lblJy.Text = JyMyungSeek(Trim(strJy))
        lblGaesiil.Text = Dtrim(strGaesiil)
        lblSuname.Text = Trim(strSuName)
        lblSaupKiho.Text = Trim(strSaupKiho)
        lblJungNO.Text = Trim(strJungNo)
        ' The hyungtae code is trimmed and upper-cased first, so the helper receives the same text
        ' whatever the stored case.
        lblHyungTae.Text = ChungguHyungte(UCase(Trim(strHyungTae)))
        lblGubun.Text = ChungResultMyungSeekt(Trim(strGubun))
        lblSkcode.Text = Trim(strSKcode)
        ' The "#,###" pattern has no required digit. So 1234567 shows as "1,234,567", 1234.5
        ' rounds to "1,235", and a zero amount shows as an empty label rather than "0".
        lblJoKumak1.Text = Format(memJoKumak1, "#,###")
        lblJoKumak2.Text = Format(memJoKumak2, "#,###")

        '//비고자료/////////////////////////////////////////////////////////////////////
        txtBigo.Text = Trim(strBigo)

        ' Each sheet row pairs a value in column 1 with its counterpart in column 3. The row
        ' index, not the variable order, decides where a value appears. Rows 0 to 2 get trimmed
        ' code text; rows 3 onward get "#,###" numbers, so zero cells appear blank.
        With sprF0403.Sheets(0)
            .Cells(0, 1).Text = Trim(strSspecailcode)
            .Cells(1, 1).Text = Trim(strSdrgcode)
            .Cells(2, 1).Text = Trim(strSgongsang)
            .Cells(3, 1).Text = Format(memSwhankumak, "#,###")
            .Cells(4, 1).Text = Format(memSaddkumak, "#,###")
            .Cells(5, 1).Text = Format(memSchojin, "#,###")
            .Cells(6, 1).Text = Format(memSjaejin, "#,###")
            .Cells(7, 1).Text = Format(memSchongkumak, "#,###")
            .Cells(8, 1).Text = Format(memSctkumak, "#,###")
            .Cells(9, 1).Text = Format(memSjaeryokumak, "#,###")
            .Cells(10, 1).Text = Format(memSachong, "#,###")
            .Cells(11, 1).Text = Format(memSbchong, "#,###")
            .Cells(12, 1).Text = Format(memSbonkumak, "#,###")
            ' Rows 13 and 14 take jangkumak and jiwon, which were read near the end of the row.
            ' The sheet order therefore differs from the read order, and a new field must be
            ' placed by row index.
            .Cells(13, 1).Text = Format(memSjangkumak, "#,###")
            .Cells(14, 1).Text = Format(memSjiwon, "#,###")
            .Cells(15, 1).Text = Format(memSsangkumak, "#,###")
            .Cells(16, 1).Text = Format(memSsangchakumak, "#,###")
            .Cells(17, 1).Text = Format(memSchungkumak, "#,###")
            .Cells(18, 1).Text = Format(memSchong, "#,###")
            .Cells(19, 1).Text = Format(memSbchung, "#,###")
            ' On row 20 the two columns hold differently named values: ssimsakumak in column 1 and
            ' jungsankumak in column 3.
            .Cells(20, 1).Text = Format(memSsimsakumak, "#,###")
            .Cells(21, 1).Text = Format(memSsutakkumak, "#,###")
            .Cells(22, 1).Text = Format(memSdrugmargin, "#,###")
            .Cells(23, 1).Text = Format(memSschong, "#,###")
            .Cells(24, 1).Text = Format(memSachongkumak, "#,###")
            .Cells(25, 1).Text = Format(memSbhbonminus, "#,###")
            .Cells(26, 1).Text = Format(memSbhbonAdd, "#,###")
            .Cells(27, 1).Text = Format(memSbhbonkumak, "#,###")

            ' Rows 28 to 33 follow the p-group declaration order: minus, add, chongkumak,
            ' bonkumak, then the after-change and before-change chung amounts.
            .Cells(28, 1).Text = Format(memSpbonminus, "#,###")
            .Cells(29, 1).Text = Format(memSpbonAdd, "#,###")
            .Cells(30, 1).Text = Format(memSpchongkumak, "#,###")
            .Cells(31, 1).Text = Format(memSpbonkumak, "#,###")
            .Cells(32, 1).Text = Format(memSpchungkumak, "#,###")
            .Cells(33, 1).Text = Format(memSpbchungkumak, "#,###")

            ' Rows 34 and 35 close the amount block; row 36 is not written in column 1.
            .Cells(34, 1).Text = Format(memSsbonminus, "#,###")
            .Cells(35, 1).Text = Format(memSsbonadd, "#,###")

            ' Counts start at row 37. Column 1 of row 36 is never set here, so it keeps whatever
            ' text it already held.
            .Cells(37, 1).Text = Format(memSchohaesu, "#,###")
            .Cells(38, 1).Text = Format(memSsimchohaesu, "#,###")
            .Cells(39, 1).Text = Format(memSjaehaesu, "#,###")
            .Cells(40, 1).Text = Format(memSsimjaehaesu, "#,###")
            .Cells(41, 1).Text = Format(memSilsu, "#,###")
            .Cells(42, 1).Text = Format(memSkigan, "#,###")
            .Cells(43, 1).Text = Format(memScherhaesu, "#,###")

            ' Column 3 repeats the column 1 layout for the J values, row for row, from the code
            ' text in rows 0 to 2 through the counts in rows 37 to 43.
            .Cells(0, 3).Text = Trim(strJspecailcode)
            .Cells(1, 3).Text = Trim(strJdrgcode)
            .Cells(2, 3).Text = Trim(strJgongsang)
            .Cells(3, 3).Text = Format(memJwhankumak, "#,###")
            .Cells(4, 3).Text = Format(memJaddkumak, "#,###")
            .Cells(5, 3).Text = Format(memJchojin, "#,###")
            .Cells(6, 3).Text = Format(memJjaejin, "#,###")
            .Cells(7, 3).Text = Format(memJchongkumak, "#,###")
            .Cells(8, 3).Text = Format(memJctkumak, "#,###")
            .Cells(9, 3).Text = Format(memJjaeryokumak, "#,###")
            .Cells(10, 3).Text = Format(memJachong, "#,###")
            .Cells(11, 3).Text = Format(memJbchong, "#,###")
            .Cells(12, 3).Text = Format(memJbonkumak, "#,###")
            .Cells(13, 3).Text = Format(memJjangkumak, "#,###")
            .Cells(14, 3).Text = Format(memJjiwon, "#,###")
            .Cells(15, 3).Text = Format(memJsangkumak, "#,###")
            .Cells(16, 3).Text = Format(memJsangchakumak, "#,###")
            .Cells(17, 3).Text = Format(memJchungkumak, "#,###")
            .Cells(18, 3).Text = Format(memJchong, "#,###")
            .Cells(19, 3).Text = Format(memJbchung, "#,###")
            .Cells(20, 3).Text = Format(memJungsankumak, "#,###")
            .Cells(21, 3).Text = Format(memJsutakkumak, "#,###")
            .Cells(22, 3).Text = Format(memJdrugmargin, "#,###")
            .Cells(23, 3).Text = Format(memJschong, "#,###")
            .Cells(24, 3).Text = Format(memJachongkumak, "#,###") '//2003.01.07
            ' The J bh values land on rows 25 to 27, beside their S counterparts on the same rows.
            .Cells(25, 3).Text = Format(memJbhbonminus, "#,###")
            .Cells(26, 3).Text = Format(memJbhbonAdd, "#,###")
            .Cells(27, 3).Text = Format(memJbhbonkumak, "#,###")

            ' The J p group mirrors rows 28 to 33 in column 1, in the same six-value order.
            .Cells(28, 3).Text = Format(memJpbonminus, "#,###")
            .Cells(29, 3).Text = Format(memJpbonAdd, "#,###")
            .Cells(30, 3).Text = Format(memJpchongkumak, "#,###")
            .Cells(31, 3).Text = Format(memJpbonkumak, "#,###")
            .Cells(32, 3).Text = Format(memJpchungkumak, "#,###")
            .Cells(33, 3).Text = Format(memJpbchungkumak, "#,###")

            .Cells(34, 3).Text = Format(memJsbonminus, "#,###")
            .Cells(35, 3).Text = Format(memJsbonadd, "#,###")

            ' Row 36 holds jungsanchaek in column 3 only. It is the single value on the sheet with
            ' no column 1 partner.
            .Cells(36, 3).Text = Format(memJungsanchaek, "#,###")
            ' As in column 1, counts are formatted with "#,###", so a count of zero shows as a
            ' blank cell.
            .Cells(37, 3).Text = Format(memJchohaesu, "#,###")
            .Cells(38, 3).Text = Format(memJsimchohaesu, "#,###")
            .Cells(39, 3).Text = Format(memJjaehaesu, "#,###")
            .Cells(40, 3).Text = Format(memJsimjaehaesu, "#,###")
            .Cells(41, 3).Text = Format(memJilsu, "#,###")
            .Cells(42, 3).Text = Format(memJkigan, "#,###")
            .Cells(43, 3).Text = Format(memJcherhaesu, "#,###")
        End With


    End Sub

End Class
