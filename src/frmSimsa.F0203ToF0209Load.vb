' Loads the rows of the f0203, f0205, f0206, f0208 and f0209 tables that match one set of keys
' into the sprResultList spread control. Each table gets its own sheet: 0 for f0203, 1 for f0208,
' 2 for f0206, 3 for f0209 and 4 for f0205. Each loader builds escaped SQL, runs it through
' My_SELECT on myCon, and returns False without touching its sheet when nothing matches; otherwise
' it returns True. F0203Load and F0208Load also take each row's chasu key through
' modEDIResult.ChasuChk and EDIResultDBNmsetting to reach a separate database. There they join a
' gi/gn table pair and write the matching detail rows beside the header row, growing the sheet
' downward.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports cspModCommon

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills sheet 0 from f0203 starting at row 0, so earlier content beyond the rows written here
    ''' is cut off by the RowCount assignments. Returns False when no f0203 row matches.
    ''' </summary>
    Private Function F0203Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean

        Dim strSQL As String
        Dim sRslt1 As DataTable
        Dim sRslt As DataTable

        Dim DBCode As String = ""
        Dim TbName As String = "" : Dim saupNum As String = "" : Dim Weibgu As String = "" : Dim Hanbang As String = ""
        Dim gWeek As String = ""
        Dim dbGubun As String = ""
        Dim genTable As String = "" : Dim genSebu As String = ""
        Dim RsltSayu As String = "" : Dim BsayuCode As String = ""

        strSQL = " SELECT * FROM f0203  "
        strSQL = strSQL & vbCrLf & " WHERE f0203_schasu = '" & MySqlHelper.EscapeString(Chasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0203_jupnum = '" & MySqlHelper.EscapeString(jupNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0203_mcnum = '" & MySqlHelper.EscapeString(mcNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0203_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0203_cnum = '" & MySqlHelper.EscapeString(cNum & "") & "' "
        ' mIlyun is matched both as given and as its numeric value, so "00012" also finds rows
        ' stored as "12". Non-numeric text gives Val 0 and so also matches "0".
        strSQL = strSQL & vbCrLf & " AND ( f0203_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "' "
        strSQL = strSQL & vbCrLf & " OR f0203_milyun = '" & Val(mIlyun) & "' ) "

        sRslt1 = My_SELECT(myCon, strSQL, "")

        If sRslt1.Rows.Count = 0 Then
            sRslt1.Dispose() : sRslt1 = Nothing
            Return False
        End If

        Dim DBjulnum As String = ""
        Dim sayuName As String = ""
        Dim sayuSebu As String = ""

        Dim SayuCD As String
        Dim DBjukumak As String
        Dim DBilto As String
        Dim DBchongto As String
        Dim Dbmdanga As String
        Dim DBmargin As String

        Dim YakRowidx As Integer

        ' YakRowidx is the next free sheet row. Header rows and their detail rows share it, so
        ' each header starts right after the previous header's last detail row.
        YakRowidx = 0

        With sprResultList.Sheets(0)
            For Each sRslt1Row As DataRow In sRslt1.Rows

                sayuName = UCase(Trim(sRslt1Row("f0203_sayu") & ""))
                sayuSebu = UCase(Trim(sRslt1Row("f0203_sebusayu") & ""))
                SayuCD = Trim(sRslt1Row("f0203_index") & "")

                ' A blank f0203_bsayu makes the sayu the code and the sebusayu the extra argument
                ' for SayuNameSeek. A filled one is used as the code with an empty extra argument.
                BsayuCode = Trim(sRslt1Row("f0203_bsayu") & "")
                RsltSayu = ""
                If Trim(BsayuCode) = "" Then
                    BsayuCode = Trim(sayuName)
                    RsltSayu = Trim(sayuSebu)
                End If

                DBjulnum = Trim(sRslt1Row("f0203_julnum") & "")
                ' Row count grows as rows are written.
                .RowCount = YakRowidx + 1

                .Cells(YakRowidx, 0).Text = DBjulnum
                .Cells(YakRowidx, 1).Text = Trim(sRslt1Row("f0203_gubun") & "")
                .Cells(YakRowidx, 2).Text = Trim(sayuName)
                .Cells(YakRowidx, 3).Text = Trim(sayuSebu)

                If Trim(sayuName) <> "" Then
                    .Cells(YakRowidx, 4).Text = modEDIResult.SayuNameSeek("0", BsayuCode, RsltSayu)
                End If

                .Cells(YakRowidx, 5).Text = Trim(sRslt1Row("f0203_ycode") & "")

                ' Val then "#,###" turns 12345 into "12,345". A zero amount yields an empty
                ' string, so zero shows as a blank cell.
                DBjukumak = Format(Val(sRslt1Row("f0203_jokumak")), "#,###")
                .Cells(YakRowidx, 7).Text = DBjukumak

                ' Zero counts leave columns 8 to 10 untouched. Option Strict Off lets the field be
                ' compared and assigned to Text through implicit conversion.
                If sRslt1Row("f0203_ilto") <> 0 Then
                    .Cells(YakRowidx, 8).Text = sRslt1Row("f0203_ilto")
                End If

                If sRslt1Row("f0203_chongto") <> 0 Then
                    .Cells(YakRowidx, 9).Text = sRslt1Row("f0203_chongto")
                End If

                If sRslt1Row("f0203_htoyak") <> 0 Then
                    .Cells(YakRowidx, 10).Text = sRslt1Row("f0203_htoyak")
                End If

                Dbmdanga = Format(Val(sRslt1Row("f0203_mdanga")), "#,###")
                .Cells(YakRowidx, 11).Text = Dbmdanga

                DBmargin = Format(Val(sRslt1Row("f0203_drugmargin")), "#,###")
                .Cells(YakRowidx, 12).Text = DBmargin

                ' Every period in bigo is followed by a line break, so "A.B" shows on two lines.
                ' This taller text is why the row height is capped further down.
                .Cells(YakRowidx, 20).Text = Replace(Trim(sRslt1Row("f0203_bigo") & ""), ".", "." & vbCrLf)

                ' Only TbName is cleared per row; the other outputs keep values from earlier rows
                ' unless ChasuChk overwrites them.
                TbName = ""
                If modEDIResult.ChasuChk(cNum, TbName, saupNum, Weibgu, dbGubun, gWeek, Hanbang) Then

                    ' DBCode names the database that My_SELECT uses for the gi/gn query below. It
                    ' is built from the Weibgu, saupNum and Hanbang values filled by ChasuChk.
                    DBCode = modEDIResult.EDIResultDBNmsetting(Weibgu, saupNum, Hanbang)
                    ' Mid from position 3 drops the first two characters of TbName, e.g. "AB123"
                    ' gives "gi123"; an empty TbName gives just "gi".
                    genTable = "gi" & Mid(TbName, 3)
                    genSebu = "gn" & Mid(TbName, 3)
                    ' Both generated tables are passed to TableExist on the "gumsaek" connection
                    ' with DBCode before they are queried. Its return value is not checked here.
                    TableExist(myCon, "gumsaek", DBCode, genTable, True)
                    TableExist(myCon, "gumsaek", DBCode, genSebu, True)

                    strSQL = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,  "
                    strSQL = strSQL & vbCrLf & "    gn_ycode, gn_myung, gn_ilto, gn_chongto, gn_toyak, gn_kumak, gn_danga, gn_mdanga, gn_drugmargin "

                    strSQL = strSQL & vbCrLf & " FROM " & genTable & " left outer join " & genSebu & " "

                    strSQL = strSQL & vbCrLf & "  ON  gi_week = gn_week " & " AND gi_saup = gn_saup AND gi_weibgu = gn_weibgu AND gi_chart = gn_chart  "
                    strSQL = strSQL & vbCrLf & " AND gi_yuhyung = gn_yuhyung AND gi_inymd = gn_inymd AND gi_ackgubun = gn_ackgubun AND gi_dup = gn_gidup "

                    strSQL = strSQL & vbCrLf & " WHERE gi_week = '" & MySqlHelper.EscapeString(gWeek & "") & "' "
                    strSQL = strSQL & vbCrLf & " AND gi_saup  = '" & MySqlHelper.EscapeString(saupNum & "") & "' "
                    strSQL = strSQL & vbCrLf & " AND gi_weibgu  = '" & MySqlHelper.EscapeString(Weibgu & "") & "' "
                    ' The header row's julnum is put in unquoted, linking detail rows by their
                    ' gn_dup line number.
                    strSQL = strSQL & vbCrLf & " AND gn_dup = " & DBjulnum & " "
                    ' The ilyun is padded to five digits for the gi table, e.g. "12" becomes
                    ' "00012", unlike the unpadded f0203 match above.
                    strSQL = strSQL & vbCrLf & " AND gi_ilyun = '" & Format(Val(mIlyun), "00000") & "' "
                    strSQL = strSQL & vbCrLf & " AND gi_yuhyung = '04' "

                    sRslt = My_SELECT(myCon, strSQL, DBCode)

                    If sRslt.Rows.Count > 0 Then

                        For Each sRsltRow As DataRow In sRslt.Rows

                            ' The first detail row lands on the header row itself and overwrites
                            ' its column 5 with gn_ycode. Later detail rows go on new rows,
                            ' leaving the header columns 0 to 4 and 7 to 12 blank.
                            .RowCount = YakRowidx + 1

                            .Cells(YakRowidx, 5).Text = Trim(sRsltRow.Item("gn_ycode") & "")

                            .Cells(YakRowidx, 6).Text = Trim(sRsltRow.Item("gn_myung") & "")

                            ' Despite the variable names, column 13 receives gn_kumak and column
                            ' 14 receives gn_danga.
                            DBilto = Format(Val(sRsltRow("gn_kumak")), "#,###")
                            .Cells(YakRowidx, 13).Text = DBilto
                            DBchongto = Format(Val(sRsltRow("gn_danga")), "#,###")
                            .Cells(YakRowidx, 14).Text = DBchongto

                            If sRsltRow.Item("gn_ilto") <> 0 Then
                                .Cells(YakRowidx, 15).Text = sRsltRow.Item("gn_ilto")
                            End If

                            If sRsltRow.Item("gn_chongto") <> 0 Then
                                .Cells(YakRowidx, 16).Text = sRsltRow.Item("gn_chongto")
                            End If

                            If sRsltRow.Item("gn_toyak") <> 0 Then
                                .Cells(YakRowidx, 17).Text = sRsltRow.Item("gn_toyak")
                            End If

                            Dbmdanga = Format(Val(sRsltRow.Item("gn_mdanga")), "#,###")
                            .Cells(YakRowidx, 18).Text = Dbmdanga

                            DBmargin = Format(Val(sRsltRow.Item("gn_drugmargin")), "#,###")
                            .Cells(YakRowidx, 19).Text = DBmargin

                            YakRowidx = YakRowidx + 1

                        Next sRsltRow

                        ' Steps back so YakRowidx points at the last written detail row, which the
                        ' height code and the increment below expect. Example: a header at row 4
                        ' with three detail rows writes rows 4, 5 and 6; the loop leaves 7, this
                        ' makes it 6, row 6 is sized, and the next header goes to row 7.
                        YakRowidx = YakRowidx - 1

                    End If

                    sRslt = Nothing

                End If

                ' Only the row at YakRowidx is sized: the header row, or its last detail row when
                ' details exist. The preferred height is capped at 100.
                If .Rows(YakRowidx).GetPreferredHeight > 100 Then
                    .Rows(YakRowidx).Height = 100
                Else
                    .Rows(YakRowidx).Height = .Rows(YakRowidx).GetPreferredHeight
                End If

                YakRowidx = YakRowidx + 1

            Next sRslt1Row

        End With

        sRslt1.Dispose() : sRslt1 = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Binds f0205 rows to sheet 4. Unlike the other loaders, mIlyun is matched only exactly as
    ''' given, with no numeric alternative.
    ''' </summary>
    Private Function F0205Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean


        Dim strSQL As String
        Dim sRslt As DataTable

        ' MySQL format(x, 0) rounds to whole numbers and adds thousands separators, so 12345.6
        ' arrives as the string "12,346".
        strSQL = " SELECT  f0205_julnum, f0205_sutakkiho, format(f0205_sutakkumak, 0), f0205_chcode,  f0205_bigo  FROM f0205 "
        strSQL = strSQL & vbCrLf & " WHERE f0205_schasu = '" & MySqlHelper.EscapeString(Chasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0205_jupnum = '" & MySqlHelper.EscapeString(jupNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0205_mcnum = '" & MySqlHelper.EscapeString(mcNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0205_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0205_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "' "

        sRslt = My_SELECT(myCon, strSQL, "")

        If sRslt.Rows.Count = 0 Then
            sRslt.Dispose() : sRslt = Nothing
            Return False
        End If


        ' The whole result table becomes the sheet's data source, so the sheet's columns follow
        ' the SELECT list order.
        sprResultList.Sheets(4).DataSource = sRslt
        sRslt.Dispose() : sRslt = Nothing


        Return True

    End Function

    ''' <summary>
    ''' Fills sheet 2 with one row per matching f0206 record, replacing the sheet's row count with
    ''' the record count.
    ''' </summary>
    Private Function F0206Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean

        Dim strSQL As String
        Dim sRslt As DataTable
        Dim intTarRow As Integer

        strSQL = " SELECT * FROM f0206 "
        strSQL = strSQL & vbCrLf & " WHERE f0206_schasu = '" & MySqlHelper.EscapeString(Chasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0206_jupnum = '" & MySqlHelper.EscapeString(jupNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0206_mcnum = '" & MySqlHelper.EscapeString(mcNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0206_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0206_cnum = '" & MySqlHelper.EscapeString(cNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0206_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "' "
        sRslt = My_SELECT(myCon, strSQL, "")

        If sRslt.Rows.Count = 0 Then
            sRslt.Dispose() : sRslt = Nothing
            Return False
        End If

        intTarRow = 0

        With sprResultList.Sheets(2)

            .RowCount = sRslt.Rows.Count

            For Each rst As DataRow In sRslt.Rows
                .Cells(intTarRow, 0).Text = Trim(rst("f0206_gyobu") & "")
                .Cells(intTarRow, 1).Text = Trim(rst("f0206_julnum") & "")
                .Cells(intTarRow, 2).Text = Trim(rst("f0206_sayu") & "")
                ' The sayu code is looked up with an empty extra argument, unlike F0203Load, which
                ' may pass the sebusayu.
                .Cells(intTarRow, 3).Text = modEDIResult.SayuNameSeek("0", Trim(rst.Item("f0206_sayu")), "")
                .Cells(intTarRow, 4).Text = rst("f0206_johaesu")
                .Cells(intTarRow, 5).Text = Trim(rst("f0206_bigo") & "")
                ' The row grows to its preferred height with no cap, unlike the 100 limit in
                ' F0203Load.
                .Rows(intTarRow).Height = .Rows(intTarRow).GetPreferredHeight

                intTarRow = intTarRow + 1
            Next

        End With

        sRslt.Dispose() : sRslt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Fills sheet 1 with f0208 rows and their gi/gn detail rows, trimming the sheet to the rows
    ''' that received data. Returns False when no f0208 row matches.
    ''' </summary>
    Private Function F0208Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean

        Dim strSQL As String
        Dim sRslt1 As DataTable
        Dim sRslt As DataTable

        Dim Hanbang As String = ""

        Dim DBCode As String = ""
        Dim dbGubun As String = "" : Dim saupNum As String = "" : Dim Weibgu As String = ""
        Dim gWeek As String = ""
        Dim rowCNum As String
        Dim genTable As String = "" : Dim genSebu As String = ""
        Dim TbName As String = ""

        strSQL = " SELECT * FROM f0208  "
        strSQL = strSQL & vbCrLf & " WHERE f0208_schasu = '" & MySqlHelper.EscapeString(Chasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0208_jupnum = '" & MySqlHelper.EscapeString(jupNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0208_mcnum = '" & MySqlHelper.EscapeString(mcNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0208_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0208_cnum = '" & MySqlHelper.EscapeString(cNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND ( f0208_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "'" & " OR f0208_milyun = '" & Val(mIlyun) & "' ) "
        ' Rows arrive sorted by julnum and then dup, which fixes the order in which header rows
        ' and their details appear on the sheet.
        strSQL = strSQL & vbCrLf & " ORDER BY f0208_julnum ASC, f0208_dup ASC "
        sRslt1 = My_SELECT(myCon, strSQL, "")

        If sRslt1.Rows.Count = 0 Then
            sRslt1.Dispose() : sRslt1 = Nothing
            Return False
        End If

        Dim intTarRow As Integer

        ' Starts at -1 because the index is advanced at the top of each pass. After a detail block
        ' it already points at that block's last row.
        intTarRow = -1

        With sprResultList.Sheets(1)
            ' Starts with one row per header. Detail blocks add rows below, and the surplus is
            ' trimmed after the loop.
            .RowCount = sRslt1.Rows.Count

            For Each sRslt1Row As DataRow In sRslt1.Rows
                intTarRow = intTarRow + 1

                .Cells(intTarRow, 0).Text = Trim(sRslt1Row("f0208_julnum") & "")
                .Cells(intTarRow, 1).Text = Trim(sRslt1Row("f0208_sayu") & "")

                .Cells(intTarRow, 2).Text = modEDIResult.SayuSeek("0", "F", Trim(sRslt1Row("f0208_sayu") & ""), "")

                .Cells(intTarRow, 3).Text = Trim(sRslt1Row("f0208_ycode") & "")

                .Cells(intTarRow, 5).Text = Format(Val(sRslt1Row("f0208_danga")), "#,###")

                ' "#,##0.0###" shows 0 as "0.0" and 0.125 as "0.125"; "#,##0.0#" below keeps at
                ' most two decimals. Zero therefore stays visible here, unlike the "#,###"
                ' columns.
                .Cells(intTarRow, 6).Text = Format(Val(sRslt1Row("f0208_htoyak")), "#,##0.0###")
                .Cells(intTarRow, 7).Text = Format(Val(sRslt1Row("f0208_ilto")), "#,##0.0#")
                .Cells(intTarRow, 8).Text = Format(Val(sRslt1Row("f0208_chongto")), "#,###")
                .Cells(intTarRow, 9).Text = Format(Val(sRslt1Row("f0208_kumak")), "#,###")

                .Cells(intTarRow, 15).Text = Trim(sRslt1Row("f0208_bigo") & "")

                ' The chasu key for the detail lookup comes from each f0208 row's own cnum, not
                ' from the cNum argument. TbName is not cleared between rows here.
                rowCNum = Trim(sRslt1Row.Item("f0208_cnum") & "")

                ' As in F0203Load, the table suffix below comes from TbName.
                If modEDIResult.ChasuChk(rowCNum, TbName, saupNum, Weibgu, dbGubun, gWeek, Hanbang) Then

                    DBCode = modEDIResult.EDIResultDBNmsetting(Weibgu, saupNum, Hanbang)
                    genTable = "gi" & Mid(TbName, 3)
                    genSebu = "gn" & Mid(TbName, 3)

                    strSQL = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,  "

                    strSQL = strSQL & vbCrLf & "  gn_ycode, gn_myung, gn_ilto, gn_chongto, gn_toyak, gn_kumak, gn_danga, gn_mdanga, gn_drugmargin "

                    strSQL = strSQL & vbCrLf & " FROM " & genTable & " left outer join " & genSebu & " "

                    strSQL = strSQL & vbCrLf & "  ON  gi_week = gn_week " & " AND gi_saup = gn_saup AND gi_weibgu = gn_weibgu AND gi_chart = gn_chart  "
                    strSQL = strSQL & vbCrLf & " AND gi_yuhyung = gn_yuhyung AND gi_inymd = gn_inymd AND gi_ackgubun = gn_ackgubun AND gi_dup = gn_gidup "

                    strSQL = strSQL & vbCrLf & " WHERE gi_week = '" & MySqlHelper.EscapeString(gWeek & "") & "' "
                    strSQL = strSQL & vbCrLf & " AND gi_saup  = '" & MySqlHelper.EscapeString(saupNum & "") & "' "
                    strSQL = strSQL & vbCrLf & " AND gi_weibgu  = '" & MySqlHelper.EscapeString(Weibgu & "") & "' "
                    ' The detail rows are tied to this header through gn_dup equal to its julnum,
                    ' inserted unquoted.
                    strSQL = strSQL & vbCrLf & " AND gn_dup = " & Trim(sRslt1Row("f0208_julnum") & "") & " "
                    strSQL = strSQL & vbCrLf & " AND gi_ilyun = '" & Format(Val(mIlyun), "00000") & "' "
                    strSQL = strSQL & vbCrLf & " AND gi_yuhyung = '04' "

                    sRslt = My_SELECT(myCon, strSQL, DBCode)

                    If sRslt.Rows.Count > 0 Then
                        ' Adds one row per detail record, though the first one reuses the header
                        ' row, so one spare row remains per block. Example: two headers, the first
                        ' with three details: RowCount goes from 2 to 5, rows 0 to 2 hold the
                        ' first block, row 3 holds the second header, and row 4 stays empty.
                        .RowCount = .RowCount + sRslt.Rows.Count

                        ' Steps back so the first detail row overwrites the header row's columns 3
                        ' and 4 with gn_ycode and gn_myung.
                        intTarRow = intTarRow - 1

                        For Each sRsltRow As DataRow In sRslt.Rows
                            intTarRow = intTarRow + 1

                            .Cells(intTarRow, 3).Text = Trim(sRsltRow.Item("gn_ycode") & "")

                            .Cells(intTarRow, 4).Text = Trim(sRsltRow.Item("gn_myung") & "")

                            .Cells(intTarRow, 10).Text = Format(Val(sRsltRow.Item("gn_danga")), "#,###")

                            .Cells(intTarRow, 11).Text = Format(Val(sRsltRow.Item("gn_toyak")), "#,##0.0###")
                            .Cells(intTarRow, 12).Text = Format(Val(sRsltRow.Item("gn_ilto")), "#,##0.0#")
                            .Cells(intTarRow, 13).Text = Format(Val(sRsltRow.Item("gn_chongto")), "#,###")
                            .Cells(intTarRow, 14).Text = Format(Val(sRsltRow.Item("gn_kumak")), "#,###")

                        Next sRsltRow

                    End If

                    sRslt.Dispose() : sRslt = Nothing

                End If

            Next sRslt1Row

            ' Removes the spare empty rows left by the detail blocks. In the example above, the
            ' last row with data is 3, so RowCount becomes 4.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        End With

        sRslt1.Dispose() : sRslt1 = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Fills sheet 3 with one row per matching f0209 record. mIlyun is matched both as given and by
    ''' numeric value, as in F0203Load.
    ''' </summary>
    Private Function F0209Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean

        Dim strSQL As String
        Dim sRslt As DataTable
        Dim intTarRow As Integer

        strSQL = " SELECT * FROM f0209  "
        strSQL = strSQL & vbCrLf & " WHERE f0209_schasu = '" & MySqlHelper.EscapeString(Chasu & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0209_jupnum = '" & MySqlHelper.EscapeString(jupNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0209_mcnum = '" & MySqlHelper.EscapeString(mcNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0209_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        strSQL = strSQL & vbCrLf & " AND f0209_cnum = '" & MySqlHelper.EscapeString(cNum & "") & "' "
        strSQL = strSQL & vbCrLf & " AND ( f0209_milyun = '" & MySqlHelper.EscapeString(mIlyun & "") & "' " & "OR f0209_milyun = '" & Val(mIlyun) & "' ) "
        sRslt = My_SELECT(myCon, strSQL, "")

        If sRslt.Rows.Count = 0 Then
            sRslt.Dispose() : sRslt = Nothing
            Return False
        End If

        intTarRow = 0


        With sprResultList.Sheets(3)

            .RowCount = sRslt.Rows.Count

            For Each rst As DataRow In sRslt.Rows
                ' The gyobu number is shown as 13 zero-padded digits with a hyphen after the
                ' eighth. For example, 1234567890123 becomes "12345678-90123" and 123 becomes
                ' "00000000-00123".
                .Cells(intTarRow, 0).Text = Format(Val(Trim(rst("f0209_gyobu") & "")), "00000000-00000")
                .Cells(intTarRow, 1).Text = Trim(rst("f0209_julnum") & "")

                .Cells(intTarRow, 2).Text = Trim(rst("f0209_sayu") & "")

                .Cells(intTarRow, 3).Text = modEDIResult.SayuSeek("0", "F", Trim(rst("f0209_sayu") & ""), "")
                ' Uses Val then "#,###", so 1500 shows as "1,500" and zero shows as an empty cell.
                .Cells(intTarRow, 4).Text = Format(Val(rst("f0209_haesu")), "#,###")

                .Cells(intTarRow, 5).Text = Trim(rst("f0209_bigo") & "")
                .Rows(intTarRow).Height = .Rows(intTarRow).GetPreferredHeight

                intTarRow = intTarRow + 1
            Next
        End With

        sRslt.Dispose() : sRslt = Nothing

        Return True

    End Function

End Class
