' Loads one f0402 record matched on five key values and shows its fields on this form: labels for
' the review type and staff details, a notes box, and two FarPoint spread grids. Every column is
' copied into locals before any control is touched. Then each value is written to a fixed cell as
' formatted text. In both grids, s-prefixed columns fill column 1 and j-prefixed columns fill
' column 3. When no row matches, the method returns early and the form keeps whatever it showed
' before.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar
Imports FarPoint.Win
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohumJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Each argument is appended with "" so that Nothing becomes an empty string, and is escaped
    ''' before it goes inside a quoted literal. A record is found only when all five stored values
    ''' equal these strings exactly.
    ''' </summary>
    Private Sub F0402Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal YeonNO As String)
        ' One local per column of the row. Names mostly mirror the column names, but not always:
        ' JGunsu holds f0402_sgunsu and JGunsuSum holds f0402_jgunsu.
        Dim SimsaGubun As String
        Dim DamdangBuseo As String
        Dim DamdangJo As String
        Dim DamdangJa As String
        Dim DamdangNumber As String
        Dim WorkName As String
        Dim DamdangTel As String
        Dim SWHanKumak As Double
        Dim SAddKumak As Double
        Dim SChongKumak As Double
        Dim SBonKumak As Double
        Dim SSangKumak As Double
        Dim SSangChaKumak As Double
        Dim SChungKumak As Double
        Dim SBChung As Double
        Dim sSimsaKumak As Double
        Dim SSutakKumak As Double
        Dim JGunsu As Long
        Dim JWHanKumak As Double
        Dim JAddKumak As Double
        Dim JChongKumak As Double
        Dim JBonKumak As Double
        Dim JSangKumak As Double
        Dim JSangChaKumak As Double
        Dim JChungKumak As Double
        Dim JBChung As Double
        Dim JSimsaKumak As Double
        Dim JSutakKumak As Double
        Dim JungsanChaek As Double
        Dim JGunsuSum As Long
        Dim JungsanKumak As Double
        Dim JungsanGunsu As Long
        Dim chaJisu As Double
        Dim JinHaesu As Single
        Dim JinILsu As Single
        Dim docCnt As Long
        Dim JinKumak As Double
        Dim chaChung As Double
        Dim JchaJisu As Double
        Dim JJinHaesu As Single
        Dim JJinILsu As Single
        Dim JDocCnt As Long
        Dim JJinKumak As Double
        Dim JChaChung As Double
        Dim chaChaek As Double
        Dim chamgo As String
        Dim sJIWON As Double
        Dim sJang As Double
        Dim sDrugMargin As Double
        Dim sSchong As Double
        Dim JJIWON As Double
        Dim JJang As Double
        Dim JDrugMargin As Double
        Dim JSchong As Double
        Dim idrugMargin As Double
        Dim sachongkumak As Double
        Dim jachongkumak As Double
        Dim sbhbonminus As Double
        Dim sbhbonadd As Double
        Dim sbhbonkumak As Double
        Dim jbhbonminus As Double
        Dim jbhbonadd As Double
        Dim jbhbonkumak As Double
        Dim spbonminus As Double
        Dim spbonadd As Double
        Dim spchongkumak As Double
        Dim spbonkumak As Double
        Dim spchungkumak As Double
        Dim spbchungkumak As Double
        Dim jpbonminus As Double
        Dim jpbonadd As Double
        Dim jpchongkumak As Double
        Dim jpbonkumak As Double
        Dim jpchungkumak As Double
        Dim jpbchungkumak As Double
        Dim ssbonminus As Double
        Dim ssbonadd As Double
        Dim jsbonminus As Double
        Dim jsbonadd As Double

        Dim DT As DataTable
        Dim sSql As String


        ' SELECT * returns every column, and each one read below must exist under that exact name.
        ' A missing column makes the Item lookup throw.
        sSql = " SELECT * FROM f0402 "
        sSql = sSql & vbCrLf & " WHERE f0402_jchasu = '" & MySqlHelper.EscapeString(jChasu & "") & "' "
        sSql = sSql & vbCrLf & " AND f0402_tymd = '" & MySqlHelper.EscapeString(Tymd & "") & "' "
        sSql = sSql & vbCrLf & " AND f0402_jupsuno = '" & MySqlHelper.EscapeString(jupsuNO & "") & "' "
        sSql = sSql & vbCrLf & " AND f0402_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        sSql = sSql & vbCrLf & " AND f0402_yeonno = '" & MySqlHelper.EscapeString(YeonNO & "") & "' "

        DT = modCommon.My_SELECT(modCommon.myCon, sSql, "")
        ' An empty result leaves every label, the notes box and both grids unchanged, so the
        ' previous record's values stay visible.
        If DT.Rows.Count = 0 Then
            DT = Nothing
            Exit Sub
        End If

        ' Only row 0 is read, so if several rows share the five key values, the rest are ignored.
        ' Appending "" turns a DBNull text column into an empty string instead of an error.
        SimsaGubun = Trim(DT.Rows(0).Item("f0402_simsagubun") & "")
        DamdangBuseo = Trim(DT.Rows(0).Item("f0402_damdangbuseo") & "")
        DamdangJo = Trim(DT.Rows(0).Item("f0402_damdangjo") & "")
        DamdangJa = Trim(DT.Rows(0).Item("f0402_damdangja") & "")
        DamdangNumber = Trim(DT.Rows(0).Item("f0402_damdangnumber") & "")
        WorkName = Trim(DT.Rows(0).Item("f0402_workname") & "")
        DamdangTel = Trim(DT.Rows(0).Item("f0402_damdangtel") & "")
        ' CDbl, CLng and CSng throw on DBNull, so every numeric column must be non-null. All reads
        ' happen before any control is written, so a failure here leaves the form exactly as it
        ' was.
        SWHanKumak = CDbl(DT.Rows(0).Item("f0402_swhankumak"))
        SAddKumak = CDbl(DT.Rows(0).Item("f0402_saddkumak"))
        SChongKumak = CDbl(DT.Rows(0).Item("f0402_schongkumak"))
        SBonKumak = CDbl(DT.Rows(0).Item("f0402_sbonkumak"))
        SSangKumak = CDbl(DT.Rows(0).Item("f0402_ssangkumak"))
        SSangChaKumak = CDbl(DT.Rows(0).Item("f0402_ssangchakumak"))
        SChungKumak = CDbl(DT.Rows(0).Item("f0402_schungkumak"))
        SBChung = CDbl(DT.Rows(0).Item("f0402_sbchung"))
        sSimsaKumak = CDbl(DT.Rows(0).Item("f0402_ssimsakumak"))
        SSutakKumak = CDbl(DT.Rows(0).Item("f0402_ssutakkumak"))
        ' f0402_sgunsu goes into JGunsu, which later lands in column 1 of row 27. The j-side count
        ' f0402_jgunsu is read separately into JGunsuSum.
        JGunsu = CLng(DT.Rows(0).Item("f0402_sgunsu"))
        JWHanKumak = CDbl(DT.Rows(0).Item("f0402_jwhankumak"))
        JAddKumak = CDbl(DT.Rows(0).Item("f0402_jaddkumak"))
        JChongKumak = CDbl(DT.Rows(0).Item("f0402_jchongkumak"))
        JBonKumak = CDbl(DT.Rows(0).Item("f0402_jbonkumak"))
        JSangKumak = CDbl(DT.Rows(0).Item("f0402_jsangkumak"))
        JSangChaKumak = CDbl(DT.Rows(0).Item("f0402_jsangchakumak"))
        JChungKumak = CDbl(DT.Rows(0).Item("f0402_jchungkumak"))
        JBChung = CDbl(DT.Rows(0).Item("f0402_jbchung"))
        JSimsaKumak = CDbl(DT.Rows(0).Item("f0402_jsimsakumak"))
        JSutakKumak = CDbl(DT.Rows(0).Item("f0402_jsutakkumak"))
        JungsanChaek = CDbl(DT.Rows(0).Item("f0402_jungsanchaek"))
        JGunsuSum = CLng(DT.Rows(0).Item("f0402_jgunsu"))
        JungsanKumak = CDbl(DT.Rows(0).Item("f0402_jungsankumak"))
        JungsanGunsu = CLng(DT.Rows(0).Item("f0402_jungsangunsu"))
        chaJisu = CDbl(DT.Rows(0).Item("f0402_schajisu"))
        ' These day and count values are held as Single rather than Double, so very precise stored
        ' values lose digits before formatting.
        JinHaesu = CSng(DT.Rows(0).Item("f0402_sjinhaesu"))
        JinILsu = CSng(DT.Rows(0).Item("f0402_sjinilsu"))
        docCnt = CLng(DT.Rows(0).Item("f0402_sdoccnt"))
        JinKumak = CDbl(DT.Rows(0).Item("f0402_sjinkumak"))
        chaChung = CDbl(DT.Rows(0).Item("f0402_schachung"))
        JchaJisu = CDbl(DT.Rows(0).Item("f0402_jchajisu"))
        JJinHaesu = CSng(DT.Rows(0).Item("f0402_jjinhaesu"))
        JJinILsu = CSng(DT.Rows(0).Item("f0402_jjinilsu"))
        JDocCnt = CLng(DT.Rows(0).Item("f0402_jdoccnt"))
        JJinKumak = CDbl(DT.Rows(0).Item("f0402_jjinkumak"))
        JChaChung = CDbl(DT.Rows(0).Item("f0402_jchachung"))
        chaChaek = CDbl(DT.Rows(0).Item("f0402_chachaek"))
        chamgo = Trim(DT.Rows(0).Item("f0402_chamgo") & "")
        sJIWON = CDbl(DT.Rows(0).Item("f0402_sjiwon"))
        sJang = CDbl(DT.Rows(0).Item("f0402_sjangkumak"))
        sDrugMargin = CDbl(DT.Rows(0).Item("f0402_sdrugmargin"))
        sSchong = CDbl(DT.Rows(0).Item("f0402_sschong"))
        JJIWON = CDbl(DT.Rows(0).Item("f0402_jjiwon"))
        JJang = CDbl(DT.Rows(0).Item("f0402_jjangkumak"))
        JDrugMargin = CDbl(DT.Rows(0).Item("f0402_jdrugmargin"))
        JSchong = CDbl(DT.Rows(0).Item("f0402_jschong"))
        idrugMargin = CDbl(DT.Rows(0).Item("f0402_idrugmargin"))

        ' The values read from here on are laid out in the same order as rows 14 to 25 of sprF0402
        ' below.
        sachongkumak = CDbl(DT.Rows(0).Item("f0402_sachongkumak"))
        jachongkumak = CDbl(DT.Rows(0).Item("f0402_jachongkumak"))

        sbhbonminus = CDbl(DT.Rows(0).Item("f0402_sbhbonminus"))
        sbhbonadd = CDbl(DT.Rows(0).Item("f0402_sbhbonadd"))
        sbhbonkumak = CDbl(DT.Rows(0).Item("f0402_sbhbonkumak"))
        jbhbonminus = CDbl(DT.Rows(0).Item("f0402_jbhbonminus"))
        jbhbonadd = CDbl(DT.Rows(0).Item("f0402_jbhbonadd"))
        jbhbonkumak = CDbl(DT.Rows(0).Item("f0402_jbhbonkumak"))
        spbonminus = CDbl(DT.Rows(0).Item("f0402_spbonminus"))
        spbonadd = CDbl(DT.Rows(0).Item("f0402_spbonadd"))
        spchongkumak = CDbl(DT.Rows(0).Item("f0402_spchongkumak"))
        spbonkumak = CDbl(DT.Rows(0).Item("f0402_spbonkumak"))
        spchungkumak = CDbl(DT.Rows(0).Item("f0402_spchungkumak"))
        spbchungkumak = CDbl(DT.Rows(0).Item("f0402_spbchungkumak"))
        jpbonminus = CDbl(DT.Rows(0).Item("f0402_jpbonminus"))
        jpbonadd = CDbl(DT.Rows(0).Item("f0402_jpbonadd"))
        jpchongkumak = CDbl(DT.Rows(0).Item("f0402_jpchongkumak"))
        jpbonkumak = CDbl(DT.Rows(0).Item("f0402_jpbonkumak"))
        jpchungkumak = CDbl(DT.Rows(0).Item("f0402_jpchungkumak"))
        jpbchungkumak = CDbl(DT.Rows(0).Item("f0402_jpbchungkumak"))

        ssbonminus = CDbl(DT.Rows(0).Item("f0402_ssbonminus"))
        ssbonadd = CDbl(DT.Rows(0).Item("f0402_ssbonadd"))
        jsbonminus = CDbl(DT.Rows(0).Item("f0402_jsbonminus"))
        jsbonadd = CDbl(DT.Rows(0).Item("f0402_jsbonadd"))
        DT = Nothing

        ' Value "1" gets its own fixed label. Any other numeric value is shown as that number plus
        ' one, followed by a suffix. Empty or non-numeric values leave lblSimsaGubun unchanged.
        Select Case Trim(SimsaGubun)
            Case "1"
                lblSimsaGubun.Text = "재심"
            Case Else
                If IsNumeric(SimsaGubun) Then
                    ' Worked example: "2" becomes 2 + 1 = 3, concatenated with the suffix. A
                    ' fractional value such as "2.5" gives 3.5 with the suffix.
                    lblSimsaGubun.Text = CDbl(SimsaGubun) + 1 & "심"
                End If
        End Select

        ' These were already trimmed when read, so the second Trim changes nothing.
        lblDamdangBuseo.Text = Trim(DamdangBuseo)
        lblDamdangJo.Text = Trim(DamdangJo)
        lblDamdangJa.Text = Trim(DamdangJa)
        lblDamdangNumber.Text = Trim(DamdangNumber)
        lblWorkName.Text = Trim(WorkName)
        lblDamdangTel.Text = Trim(DamdangTel)

        txtChamgo.Text = Trim(chamgo)

        ' In sprChadung, rows 0 to 5 pair the s-side values (column 1) with the j-side values
        ' (column 3). Row 6 has only a column 3 entry. Columns 0 and 2 are not written here.
        With sprChadung.Sheets(0)
            ' Seven fixed decimals, so 1.23456789 shows as 1.2345679 and zero shows as 0.0000000.
            .Cells(0, 1).Text = Format(chaJisu, "0.0000000")
            ' The # placeholders drop a zero entirely, so 0 shows as an empty cell and 1234567
            ' shows as 1,234,567.
            .Cells(1, 1).Text = Format(JinHaesu, "#,###,###")
            ' At least one integer digit and two decimals, so 0 shows as 0.00 and 12.5 shows as
            ' 12.50.
            .Cells(2, 1).Text = Format(JinILsu, "###0.00")
            ' Row 3 shows the doctor count read from the record.
            .Cells(3, 1).Text = Format(docCnt, "#0.00")
            ' With "#,###", fractions are rounded away and zero shows blank, so 1234.4 shows as
            ' 1,234 and 0 shows as an empty cell.
            .Cells(4, 1).Text = Format(JinKumak, "#,###")
            .Cells(5, 1).Text = Format(chaChung, "#,###")

            .Cells(0, 3).Text = Format(JchaJisu, "0.0000000")
            .Cells(1, 3).Text = Format(JJinHaesu, "#,###,###")
            .Cells(2, 3).Text = Format(JJinILsu, "###0.00")
            .Cells(3, 3).Text = Format(JDocCnt, "#0.00")
            .Cells(4, 3).Text = Format(JJinKumak, "#,###")
            .Cells(5, 3).Text = Format(JChaChung, "#,###")

            ' Row 6 is filled only in column 3, so column 1 of that row keeps whatever text it
            ' already had.
            .Cells(6, 3).Text = Format(chaChaek, "#,###")
        End With

        ' In sprF0402, rows 0 to 25 pair s-side values in column 1 with j-side values in column 3.
        ' Rows 26 to 29 are filled unevenly: column 1 gets only rows 27 and 28, and column 3 gets
        ' all four.
        With sprF0402.Sheets(0)

            .Cells(0, 1).Text = Format(SWHanKumak, "#,###")
            .Cells(1, 1).Text = Format(SAddKumak, "#,###")
            .Cells(2, 1).Text = Format(SChongKumak, "#,###")
            .Cells(3, 1).Text = Format(SBonKumak, "#,###")

            ' In these rows the cell order (jang, then jiwon) differs from the order the columns
            ' were read in (jiwon, then jang).
            .Cells(4, 1).Text = Format(sJang, "#,###")
            .Cells(5, 1).Text = Format(sJIWON, "#,###")

            .Cells(6, 1).Text = Format(SSangKumak, "#,###")
            .Cells(7, 1).Text = Format(SSangChaKumak, "#,###")
            .Cells(8, 1).Text = Format(SChungKumak, "#,###")
            .Cells(9, 1).Text = Format(SBChung, "#,###")

            .Cells(10, 1).Text = Format(sSimsaKumak, "#,###")
            .Cells(11, 1).Text = Format(SSutakKumak, "#,###")

            ' Both are formatted with "#,###" like the other amounts, so a zero drug margin or
            ' total shows as a blank cell rather than 0.
            .Cells(12, 1).Text = Format(sDrugMargin, "#,###")
            .Cells(13, 1).Text = Format(sSchong, "#,###")

            .Cells(14, 1).Text = Format(sachongkumak, "#,###")

            .Cells(15, 1).Text = Format(sbhbonminus, "#,###")
            .Cells(16, 1).Text = Format(sbhbonadd, "#,###")
            .Cells(17, 1).Text = Format(sbhbonkumak, "#,###")

            .Cells(18, 1).Text = Format(spbonminus, "#,###")
            .Cells(19, 1).Text = Format(spbonadd, "#,###")
            .Cells(20, 1).Text = Format(spchongkumak, "#,###")
            .Cells(21, 1).Text = Format(spbonkumak, "#,###")
            .Cells(22, 1).Text = Format(spchungkumak, "#,###")
            .Cells(23, 1).Text = Format(spbchungkumak, "#,###")

            .Cells(24, 1).Text = Format(ssbonminus, "#,###")
            .Cells(25, 1).Text = Format(ssbonadd, "#,###")

            ' Row 26 of column 1 is never written here, so it keeps any earlier text. "#,###,###"
            ' gives a count of 1500 as 1,500.
            .Cells(27, 1).Text = Format(JGunsu, "#,###,###")
            ' The stored f0402_jungsankumak is shown on the column 1 side, beside idrugMargin in
            ' column 3 of the same row.
            .Cells(28, 1).Text = Format(JungsanKumak, "#,###")

            .Cells(0, 3).Text = Format(JWHanKumak, "#,###")
            .Cells(1, 3).Text = Format(JAddKumak, "#,###")
            .Cells(2, 3).Text = Format(JChongKumak, "#,###")
            .Cells(3, 3).Text = Format(JBonKumak, "#,###")

            .Cells(4, 3).Text = Format(JJang, "#,###")
            .Cells(5, 3).Text = Format(JJIWON, "#,###")

            .Cells(6, 3).Text = Format(JSangKumak, "#,###")
            .Cells(7, 3).Text = Format(JSangChaKumak, "#,###")
            .Cells(8, 3).Text = Format(JChungKumak, "#,###")
            .Cells(9, 3).Text = Format(JBChung, "#,###")


            .Cells(10, 3).Text = Format(JSimsaKumak, "#,###")
            .Cells(11, 3).Text = Format(JSutakKumak, "#,###")

            .Cells(12, 3).Text = Format(JDrugMargin, "#,###")
            .Cells(13, 3).Text = Format(JSchong, "#,###")


            .Cells(14, 3).Text = Format(jachongkumak, "#,###")


            .Cells(15, 3).Text = Format(jbhbonminus, "#,###")
            .Cells(16, 3).Text = Format(jbhbonadd, "#,###")
            .Cells(17, 3).Text = Format(jbhbonkumak, "#,###")

            .Cells(18, 3).Text = Format(jpbonminus, "#,###")
            .Cells(19, 3).Text = Format(jpbonadd, "#,###")
            .Cells(20, 3).Text = Format(jpchongkumak, "#,###")
            .Cells(21, 3).Text = Format(jpbonkumak, "#,###")
            .Cells(22, 3).Text = Format(jpchungkumak, "#,###")
            .Cells(23, 3).Text = Format(jpbchungkumak, "#,###")

            .Cells(24, 3).Text = Format(jsbonminus, "#,###")
            .Cells(25, 3).Text = Format(jsbonadd, "#,###")

            ' Only column 3 is filled in rows 26 and 29. So JungsanChaek and JungsanGunsu have no
            ' column 1 partner.
            .Cells(26, 3).Text = Format(JungsanChaek, "#,###")
            .Cells(27, 3).Text = Format(JGunsuSum, "#,###,###")
            ' idrugMargin shares row 28 with JungsanKumak, which sits in column 1.
            .Cells(28, 3).Text = Format(idrugMargin, "#,###")
            ' A zero count shows blank because of the "#" placeholders.
            .Cells(29, 3).Text = Format(JungsanGunsu, "#,###,###")
        End With

    End Sub


End Class
