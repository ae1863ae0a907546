' Loads stored EDI review data into the form's two grids. F0203Load reads the f0203 detail rows
' for one claim key and writes each one into sprF. For each row it asks ChasuChk for a table name,
' then joins that name's gi and gn tables and places the matching item lines in the same grid row
' and the rows after it. F0204Load reads one f0204 summary record, fills labels and the sprF4
' sheet, and computes two percentages. Both return False without touching any grid when no record
' matches, and both build their SQL by concatenation through SqlText and SqlName.
Imports CVB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports cspModCommon

Partial Public Class frmEDIBohumSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Escapes a value for use between single quotes in the concatenated MySQL text. Nothing
    ''' becomes an empty string, so the surrounding quotes always form a valid literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Wraps an identifier in backticks and doubles any backtick inside it, so a`b becomes `a``b`.
    ''' It is used for the gi and gn table names built from TbName.
    ''' </summary>
    Private Shared Function SqlName(ByVal value As String) As String
        Return "`" & Replace(If(value, ""), "`", "``") & "`"
    End Function

    ''' <summary>
    ''' Returns False when no f0203 row matches and True after filling the grid. The grid row index
    ''' i is shared between the f0203 rows and the joined gi/gn rows, so one f0203 row can take
    ''' several grid rows. cNum may be reassigned inside the loop, and lblChungNo and lblDup keep
    ''' the values from the last row processed.
    ''' </summary>
    Private Function F0203Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean
        Dim Sql As String

        Dim dbWeek As String = ""
        Dim Saup As String = ""
        Dim jYmd As String = ""
        Dim Hname As String = ""


        Dim myTable As DataTable
        Dim myTable2 As DataTable
        Dim TableName As String
        Dim julNum As String = ""
        Dim dbGubun As String = ""
        Dim Hanbang As String = ""
        Dim Weibgu As String = ""
        Dim TbName As String = ""
        Dim Sayu As String = ""
        Dim SebuSayu As String = ""
        Dim bSayu As String = ""
        Dim bSebu As String = ""

        ' Strips the dashes from the label's date text so that only digits are passed to OpChk.
        jYmd = Replace((lblTYmd).Text, "-", "")

        Sql = " SELECT * FROM f0203  "
        Sql = Sql & vbCrLf & " WHERE f0203_schasu = '" & SqlText(Chasu) & "' "
        Sql = Sql & vbCrLf & " AND f0203_jupnum = '" & SqlText(jupNum) & "' "
        Sql = Sql & vbCrLf & " AND f0203_mcnum = '" & SqlText(mcNum) & "' "
        Sql = Sql & vbCrLf & " AND f0203_chilyun = '" & SqlText(Chilyun) & "' "
        Sql = Sql & vbCrLf & " AND f0203_cnum = '" & SqlText(cNum) & "' "
        ' Matches mIlyun both as given and as its numeric value, so an argument of "00012" also
        ' finds a stored "12".
        Sql = Sql & vbCrLf & " AND ( f0203_milyun = '" & SqlText(mIlyun) & "' "
        Sql = Sql & vbCrLf & " OR f0203_milyun = '" & Val(mIlyun) & "' ) "

        myTable = My_SELECT(myCon, Sql, "")

        If myTable.Rows.Count = 0 Then
            myTable = Nothing
            Return False
        End If

        ' i is the next grid row to write. RowCount is set to i + 1 before each write, so the
        ' sheet ends with exactly the rows written.
        Dim i As Integer = 0


        With sprF.Sheets(0)

            For Each dr As DataRow In myTable.Rows
                '심사용 세부내역서의 세부내역구분
                '1  -  진료비 내역
                '2  -  약제비 내역
                '3  -  재료대 내역
                '2016년부터추가 30  -  산정특례 내역
                '4  -  조제료 내역
                '5  -  조영제 내역
                '6  -  회계 간 내역
                '7  -  지원금 내역
                '8  -  진료비총괄
                '변경하지 말것
                Sayu = UCase(Trim(dr("f0203_sayu") & ""))
                SebuSayu = UCase(Trim(dr("f0203_sebusayu") & ""))
                bSayu = Trim(dr("f0203_bsayu") & "")
                bSebu = ""
                ' When f0203_bsayu is empty, the name lookup falls back to the row's own code and
                ' sub-code. Otherwise bSayu is used and the sub-code stays empty.
                If Trim(bSayu) = "" Then
                    bSayu = Trim(Sayu)
                    bSebu = Trim(SebuSayu)
                End If
                '명세서 일련번호
                julNum = Trim(dr("f0203_julnum") & "")

                .RowCount = i + 1
                .Cells(i, 0).Text = julNum
                .Cells(i, 1).Text = Trim(dr("f0203_gubun") & "")
                .Cells(i, 2).Text = Trim(Sayu)
                .Cells(i, 3).Text = Trim(SebuSayu)
                If Trim(Sayu) <> "" Then
                    .Cells(i, 4).Text = SayuNameSeek("0", bSayu, bSebu, "", False)
                End If

                .Cells(i, 5).Text = Trim(dr("f0203_ycode") & "")

                ' The "#,###" format leaves zero blank, so 1234567 shows as "1,234,567" and 0
                ' shows nothing. The zero checks on the count columns below keep those cells blank
                ' as well.
                .Cells(i, 7).Text = Format(Val(dr("f0203_jokumak")), "#,###")
                If dr("f0203_ilto") <> 0 Then
                    .Cells(i, 8).Text = dr("f0203_ilto")
                End If
                If dr("f0203_chongto") <> 0 Then
                    .Cells(i, 9).Text = dr("f0203_chongto")
                End If
                If dr("f0203_htoyak") <> 0 Then
                    .Cells(i, 10).Text = dr("f0203_htoyak")
                End If
                .Cells(i, 11).Text = Format(Val(dr("f0203_mdanga")), "#,###")
                .Cells(i, 12).Text = Format(Val(dr("f0203_drugmargin")), "#,###")
                ' Adds a line break after every period so that multi-sentence remarks wrap; the
                ' row height is capped further down.
                .Cells(i, 20).Text = Replace(Trim(dr("f0203_bigo") & ""), ".", "." & vbCrLf)

                TbName = ""
                If OpChk(jupNum, mcNum, Chasu, jYmd, mIlyun, julNum, "") = True Then
                    .Cells(i, 21).Value = True
                Else
                    .Cells(i, 21).Value = False
                End If

                ' Runs only while cNum is empty. After cNum takes the value of Chilyun, later rows
                ' skip this branch.
                If cNum = "" Then
                    ChNumQuery(jupNum, Chilyun)
                    cNum = Chilyun
                End If
                ' Mid is 1-based, so this shows characters 7 through 10 of cNum, while the full
                ' value is kept in Tag.
                lblChungNo.Text = Mid(cNum, 7, 4)
                lblChungNo.Tag = cNum
                '명세서 테이블 등 Error 때문에 Chasu
                If ChasuChk(cNum, TbName, Saup, Weibgu, dbGubun, dbWeek, Hanbang, "", "", "") = True Then

                    Hname = EDIResultDBNmsetting(Weibgu, Saup, Hanbang)
                    ' Both table names drop the first two characters of TbName, so "ab123" gives
                    ' gi123 and gn123.
                    TableName = "gi" & Mid(TbName, 3)
                    Dim TableName2 As String = "gn" & Mid(TbName, 3)

                    TableExist(myCon, "gumsaek", Hname, TableName, True)
                    TableExist(myCon, "gumsaek", Hname, TableName2, True)

                    lblDup.Text = ""

                    ' Because the WHERE clause filters on gn_dup, gi rows without a matching gn
                    ' row are dropped despite the outer join. gi_ilyun is compared as five-digit
                    ' zero-padded text, so an mIlyun of "12" becomes "00012".
                    Sql = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,  "
                    Sql += vbCrLf & "    gn_ycode, gn_myung, gn_ilto, gn_chongto, gn_toyak, gn_kumak, gn_danga, gn_mdanga, gn_drugmargin "
                    Sql += vbCrLf & " FROM " & SqlName(TableName) & " left outer join " & SqlName(TableName2) & " "
                    Sql += vbCrLf & "  ON  gi_week = gn_week  AND gi_saup = gn_saup AND gi_weibgu = gn_weibgu AND gi_chart = gn_chart  "
                    Sql += vbCrLf & " AND gi_yuhyung = gn_yuhyung AND gi_inymd = gn_inymd AND gi_ackgubun = gn_ackgubun AND gi_dup = gn_gidup "
                    Sql += vbCrLf & " WHERE gi_week = '" & SqlText(dbWeek) & "' "
                    Sql += vbCrLf & " AND gi_saup  = '" & SqlText(Saup) & "' "
                    Sql += vbCrLf & " AND gi_weibgu  = '" & SqlText(Weibgu) & "' "
                    Sql += vbCrLf & " AND gn_dup = '" & SqlText(julNum) & "' "
                    Sql += vbCrLf & " AND gi_ilyun = '" & Format(Val(mIlyun), "00000") & "' "
                    Sql += vbCrLf & " AND gi_yuhyung = '04' "
                    myTable2 = My_SELECT(myCon, Sql, Hname)

                    ' lblDup was cleared before the query, so it stays empty when nothing matches.
                    If myTable2.Rows.Count > 0 Then
                        lblDup.Text = Trim(myTable2.Rows(0)("gi_dup") & "")
                        For Each dr1 As DataRow In myTable2.Rows
                            .RowCount = i + 1
                            ' The first joined row overwrites column 5 of the current f0203 row.
                            ' Each further joined row adds a new grid row in which only columns 5,
                            ' 6 and 13 to 19 are filled.
                            .Cells(i, 5).Text = Trim(dr1("gn_ycode") & "")
                            .Cells(i, 6).Text = Trim(dr1("gn_myung") & "")
                            .Cells(i, 13).Text = Format(Val(dr1("gn_kumak")), "#,###")
                            .Cells(i, 14).Text = Format(Val(dr1("gn_danga")), "#,###")
                            If dr1("gn_ilto") <> 0 Then
                                .Cells(i, 15).Text = dr1("gn_ilto")
                            End If
                            If dr1("gn_chongto") <> 0 Then
                                .Cells(i, 16).Text = dr1("gn_chongto")
                            End If
                            If dr1("gn_toyak") <> 0 Then
                                .Cells(i, 17).Text = dr1("gn_toyak")
                            End If
                            .Cells(i, 18).Text = Format(Val(dr1("gn_mdanga")), "#,###")
                            .Cells(i, 19).Text = Format(Val(dr1("gn_drugmargin")), "#,###")
                            i = i + 1
                        Next
                        ' Steps back so that i points at the last row written, which the height
                        ' code and the final increment expect. Example: an f0203 row at i = 3 with
                        ' two joined rows writes rows 3 and 4, and the loop leaves i = 5. This
                        ' step makes it 4, so the next f0203 row starts at 5.
                        i = i - 1
                    End If


                    myTable2 = Nothing
                End If

                ' Sizes only row i, the last row of the group, to its preferred height with a cap
                ' of 100. Earlier rows of the same group keep their height.
                If .Rows(i).GetPreferredHeight > 100.0# Then
                    .Rows(i).Height = 100.0#
                Else
                    .Rows(i).Height = .Rows(i).GetPreferredHeight
                End If
                i = i + 1

            Next


        End With


        myTable = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Uses only the first matching f0204 record and returns False with the grid untouched when
    ''' none match. The sprF4 cell positions are fixed, so every value lands in a set row of column
    ''' 1 or column 3.
    ''' </summary>
    Private Function F0204Load(ByVal sChasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal cNum As String) As Boolean
        Dim Sql As String

        Sql = " SELECT * FROM f0204 "
        Sql = Sql & vbCrLf & " WHERE f0204_schasu = '" & SqlText(sChasu) & "' "
        Sql = Sql & vbCrLf & " AND f0204_jupnum = '" & SqlText(jupNum) & "' "
        Sql = Sql & vbCrLf & " AND f0204_mcnum = '" & SqlText(mcNum) & "' "
        Sql = Sql & vbCrLf & " AND f0204_chilyun = '" & SqlText(Chilyun) & "' "
        Sql = Sql & vbCrLf & " AND f0204_cnum = '" & SqlText(cNum) & "' "


        Dim myTable As DataTable
        myTable = My_SELECT(myCon, Sql, "")

        If myTable.Rows.Count = 0 Then
            myTable = Nothing
            Return False
        End If


        ' The "#,##0" format shows 0 for zero values, whereas the "#,###" format used in the grid
        ' leaves those cells blank.
        lblF4Sub1.Text = Format(myTable.Rows(0)("f0204_jgunsu"), "#,##0")
        lblF4Sub2.Text = Format(myTable.Rows(0)("f0204_jchongsogae"), "#,##0")
        lblF4Sub3.Text = Format(myTable.Rows(0)("f0204_ggunsu"), "#,##0")
        lblF4Sub4.Text = Format(myTable.Rows(0)("f0204_gjosogae"), "#,##0")

        Dim SumGunsu As Long
        Dim jGunsu As Long
        Dim cHalin As Double
        Dim cHalinN As Double
        Dim pHalin As Double
        Dim Sum1 As Double
        Dim SumJong As Single


        ' These fields are read through implicit conversion from the row's column objects into
        ' Long and Double.
        SumGunsu = myTable.Rows(0)("f0204_jgunsu")
        jGunsu = myTable.Rows(0)("f0204_cgunsusogae")
        cHalin = myTable.Rows(0)("f0204_gjosogae")
        cHalinN = myTable.Rows(0)("f0204_sbonsogae")
        pHalin = myTable.Rows(0)("f0204_sbosogae")

        '단순건수 비율 momeji
        Sum1 = cHalinN + pHalin

        '단순건수 비율
        Dim bunmo As Single = 0.0#
        If jGunsu <> 0 Then
            ' Example: a jgunsu of 50 over a cgunsusogae of 200 gives 25, shown as "25.00 %". A
            ' zero divisor leaves the value at 0.
            bunmo = SumGunsu / jGunsu * 100
        End If


        SumJong = 0
        If Sum1 <> 0 Then
            ' Example: a gjosogae of 300 over sbonsogae 1000 plus sbosogae 200 (Sum1 = 1200) gives
            ' 25. The result is held in a Single.
            SumJong = cHalin / Sum1 * 100
        End If


        With sprF4.Sheets(0)
            ' Column 1 takes the c-prefixed fields. Rows 7, 10 to 12, 15, 18, 20, 21, 23 and 24 of
            ' column 1 are left unwritten.
            .Cells(0, 1).Text = Format(Val(myTable.Rows(0)("f0204_cgunsusogae")), "#,###")
            .Cells(1, 1).Text = Format(Val(myTable.Rows(0)("f0204_CchongSogae")), "#,###")
            .Cells(2, 1).Text = Format(Val(myTable.Rows(0)("f0204_cbonsogae")), "#,###")
            .Cells(3, 1).Text = Format(Val(myTable.Rows(0)("f0204_cjangsogae")), "#,###")
            .Cells(4, 1).Text = Format(Val(myTable.Rows(0)("f0204_cchungsogae")), "#,###")
            .Cells(5, 1).Text = Format(Val(myTable.Rows(0)("f0204_cjiwon")), "#,###")
            .Cells(6, 1).Text = Format(Val(myTable.Rows(0)("f0204_csangkumak")), "#,###")
            ' Rows 8 and 9 of column 1 hold the two computed ratios rather than stored fields.
            .Cells(8, 1).Text = Format(bunmo, "0.00") & " %"
            .Cells(9, 1).Text = Format(SumJong, "0.00") & " %"
            .Cells(13, 1).Text = Format(Val(myTable.Rows(0)("f0204_cchong")), "#,###")
            .Cells(14, 1).Text = Format(Val(myTable.Rows(0)("f0204_cbchung")), "#,###")
            .Cells(16, 1).Text = Format(Val(myTable.Rows(0)("f0204_cdrugmargin")), "#,###")
            .Cells(17, 1).Text = Format(Val(myTable.Rows(0)("f0204_cschong")), "#,###")
            .Cells(19, 1).Text = Format(Val(myTable.Rows(0)("f0204_cachongkumak")), "#,###")

            .Cells(22, 1).Text = Format(Val(myTable.Rows(0)("f0204_cbhbonkumak")), "#,###")
            .Cells(25, 1).Text = Format(Val(myTable.Rows(0)("f0204_cpchongkumak")), "#,###")
            .Cells(26, 1).Text = Format(Val(myTable.Rows(0)("f0204_cpbonkumak")), "#,###")
            .Cells(27, 1).Text = Format(Val(myTable.Rows(0)("f0204_cpchungkumak")), "#,###")
            .Cells(28, 1).Text = Format(Val(myTable.Rows(0)("f0204_cpbchungkumak")), "#,###")

            ' Column 3 takes the s-prefixed fields. The exceptions are row 1, which shows Sum1,
            ' row 18, which reads an f0204_j field, and rows 23 and 24, which read f0204_p fields.
            .Cells(0, 3).Text = Format(Val(myTable.Rows(0)("f0204_sgunsusogae")), "#,###")
            .Cells(1, 3).Text = Format(Val(Sum1), "#,###")
            .Cells(2, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbonsogae")), "#,###")
            .Cells(3, 3).Text = Format(Val(myTable.Rows(0)("f0204_sjangsogae")), "#,###")
            .Cells(4, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbosogae")), "#,###")
            .Cells(5, 3).Text = Format(Val(myTable.Rows(0)("f0204_sjiwon")), "#,###")
            .Cells(6, 3).Text = Format(Val(myTable.Rows(0)("f0204_ssangkumak")), "#,###")
            .Cells(7, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbonhwansogae")), "#,###")
            .Cells(8, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbonaddsogae")), "#,###")
            .Cells(9, 3).Text = Format(Val(myTable.Rows(0)("f0204_ssutaksogae")), "#,###")
            .Cells(10, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbonminus")), "#,###")
            .Cells(11, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbonadd")), "#,###")
            .Cells(12, 3).Text = Format(Val(myTable.Rows(0)("f0204_ssimsaSogae")), "#,###")
            .Cells(13, 3).Text = Format(Val(myTable.Rows(0)("f0204_schong")), "#,###")
            .Cells(14, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbchung")), "#,###")

            .Cells(15, 3).Text = Format(Val(myTable.Rows(0)("f0204_ssbchung")), "#,###")

            .Cells(16, 3).Text = Format(Val(myTable.Rows(0)("f0204_sdrugmargin")), "#,###")
            .Cells(17, 3).Text = Format(Val(myTable.Rows(0)("f0204_sschong")), "#,###")
            .Cells(18, 3).Text = Format(Val(myTable.Rows(0)("f0204_jdrugmargin")), "#,###")

            .Cells(19, 3).Text = Format(Val(myTable.Rows(0)("f0204_sachongkumak")), "#,###")

            .Cells(20, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbhbonminus")), "#,###")
            .Cells(21, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbhbonadd")), "#,###")
            .Cells(22, 3).Text = Format(Val(myTable.Rows(0)("f0204_sbhbonkumak")), "#,###")

            .Cells(23, 3).Text = Format(Val(myTable.Rows(0)("f0204_pbonminus")), "#,###")
            .Cells(24, 3).Text = Format(Val(myTable.Rows(0)("f0204_pbonadd")), "#,###")

            .Cells(25, 3).Text = Format(Val(myTable.Rows(0)("f0204_spchongkumak")), "#,###")
            .Cells(26, 3).Text = Format(Val(myTable.Rows(0)("f0204_spbonkumak")), "#,###")
            .Cells(27, 3).Text = Format(Val(myTable.Rows(0)("f0204_spchungkumak")), "#,###")
            .Cells(28, 3).Text = Format(Val(myTable.Rows(0)("f0204_spbchungkumak")), "#,###")

        End With
        myTable = Nothing

        Return True
    End Function
End Class
