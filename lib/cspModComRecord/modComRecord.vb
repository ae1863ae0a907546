' Shared records: reads one order (gd), result (ch) or lab detail (la) row into a structure, and
' writes total rows.
Imports FarPoint.Win.Spread

Namespace cspModComRecord
    Public Module modComRecord
        ''' <summary>
        ''' Drug code work variable (changes per row in the commissioned review printout)
        ''' </summary>
        Public YCODE As String = ""

        ''' <summary>One order row (gd table)</summary>
        Public Structure gdRecord
            Public Auto As Double
            Public jrAuto As Double
            Public Saup As String
            Public Weibgu As String
            Public Chart As String
            Public Yuhyung As String
            Public Ymd As String
            Public Gubun As String
            Public sebuGubun As String
            Public Jinchal As String
            Public Sex As String
            Public Nai As String
            Public Chamgo As String
        End Structure

        ''' <summary>One result row per order (ch table)</summary>
        Public Structure chRecord
            ''' <summary>
            ''' Auto ids and the dose fields Ilto and Chongto are Double, as Val returns Double.
            ''' </summary>
            Public Auto As Double
            Public jrAuto As Double
            Public jyAuto As Double
            Public Dup1 As Integer
            Public ysCode As String
            Public Myung As String
            Public subCode As String
            Public subMyung As String
            Public mCodeGubun As String
            Public Ilto As Double
            Public Haesu As Integer
            Public Chongto As Double
            Public Gumymd As String
            Public Chk As String
            Public SaveChk As String
            Public sutakChk As String
            Public Values As String
            Public Jungsang As String
            Public Chamgo As String
            Public Username As String
        End Structure

        ''' <summary>One lab detail row (la table)</summary>
        Public Structure laRecord
            Public subCode As String
            Public subMyung As String
            Public sampleType As String
            Public Beginymd As String
            Public Values As String
            Public Danwi As String
            Public Jungsang As String
            Public abNormal As String
            Public Chk As String
            Public Username As String
            Public Etc3 As String
        End Structure

        ' A missing or NULL column gives "" (Val gives 0 for numeric columns)
        Private Function rowText(dR As DataRow, col As String) As String
            ' The column check lets one reader serve SELECTs that name only some of the columns
            ' without throwing.
            If Not dR.Table.Columns.Contains(col) OrElse IsDBNull(dR(col)) Then Return ""
            ' Trimmed text, so a padded " 0012 " becomes "0012"; numeric columns are turned to
            ' text here and parsed again by Val in the callers.
            Return Trim(dR(col).ToString())
        End Function

        Public Function gdReadFromRs(dR As DataRow) As gdRecord
            ' Every field is assigned below, so no string in the returned structure is left as
            ' Nothing.
            Dim r As gdRecord
            ' Val reads the leading number: "12.5" gives 12.5, "12abc" gives 12 and "" gives 0.
            r.Auto = Val(rowText(dR, "gd_auto"))
            r.jrAuto = Val(rowText(dR, "gd_jrauto"))
            r.Saup = rowText(dR, "gd_saup")
            r.Weibgu = rowText(dR, "gd_weibgu")
            r.Chart = rowText(dR, "gd_chart")
            r.Yuhyung = rowText(dR, "gd_yuhyung")
            r.Ymd = rowText(dR, "gd_ymd")
            r.Gubun = rowText(dR, "gd_gubun")
            r.sebuGubun = rowText(dR, "gd_sebugubun")
            r.Jinchal = rowText(dR, "gd_jinchal")
            r.Sex = rowText(dR, "gd_sex")
            r.Nai = rowText(dR, "gd_nai")
            r.Chamgo = rowText(dR, "gd_chamgo")
            Return r
        End Function

        Public Function chReadFromRs(dR As DataRow) As chRecord
            Dim r As chRecord
            r.Auto = Val(rowText(dR, "ch_auto"))
            r.jrAuto = Val(rowText(dR, "ch_jrauto"))
            r.jyAuto = Val(rowText(dR, "ch_jyauto"))
            ' CInt rounds halves to even, so "2.5" gives 2 and "3.5" gives 4; a value beyond the
            ' Integer range throws OverflowException.
            r.Dup1 = CInt(Val(rowText(dR, "ch_dup1")))
            r.ysCode = rowText(dR, "ch_yscode")
            r.Myung = rowText(dR, "ch_myung")
            r.subCode = rowText(dR, "ch_subcode")
            r.subMyung = rowText(dR, "ch_submyung")
            r.mCodeGubun = rowText(dR, "ch_mcodegubun")
            r.Ilto = Val(rowText(dR, "ch_ilto"))
            ' Same conversion and rounding as Dup1.
            r.Haesu = CInt(Val(rowText(dR, "ch_haesu")))
            r.Chongto = Val(rowText(dR, "ch_chongto"))
            r.Gumymd = rowText(dR, "ch_gumymd")
            r.Chk = rowText(dR, "ch_chk")
            r.SaveChk = rowText(dR, "ch_savechk")
            r.sutakChk = rowText(dR, "ch_sutakchk")
            r.Values = rowText(dR, "ch_values")
            r.Jungsang = rowText(dR, "ch_jungsang")
            r.Chamgo = rowText(dR, "ch_chamgo")
            r.Username = rowText(dR, "ch_username")
            Return r
        End Function

        Public Function laReadFromRs(dR As DataRow) As laRecord
            ' la rows carry no numeric fields, so each field is plain trimmed text.
            Dim r As laRecord
            r.subCode = rowText(dR, "la_subcode")
            r.subMyung = rowText(dR, "la_submyung")
            r.sampleType = rowText(dR, "la_sampletype")
            r.Beginymd = rowText(dR, "la_beginymd")
            r.Values = rowText(dR, "la_values")
            r.Danwi = rowText(dR, "la_danwi")
            r.Jungsang = rowText(dR, "la_jungsang")
            r.abNormal = rowText(dR, "la_abnormal")
            r.Chk = rowText(dR, "la_chk")
            r.Username = rowText(dR, "la_username")
            r.Etc3 = rowText(dR, "la_etc3")
            Return r
        End Function

        ''' <summary>
        ''' Writes one total row: the title in the drug name cell (7), the dose total in 8, the
        ''' amount total in 9. Each level (1 maker, 2 review round, 3 grand total) has its own back
        ''' colour. Adds rows when short.
        ''' </summary>
        Public Sub ST_Tot(Sv As SheetView, iRow As Integer, Level As Integer, Title As String, Ilto As Single, Kumak As Double)
            ' Grows the sheet only when iRow is past the last row; the row count is never reduced.
            If Sv.RowCount <= iRow Then Sv.RowCount = iRow + 1
            ' Columns 7 to 9 are fixed, so the sheet needs at least 10 columns.
            Sv.Cells(iRow, 7).Value = Title
            ' Two decimals with thousands separators: 1234.5 gives "1,234.50".
            Sv.Cells(iRow, 8).Value = Format(Ilto, "#,##0.00")
            ' Rounded to whole units: 12345.6 gives "12,346".
            Sv.Cells(iRow, 9).Value = Format(Kumak, "#,##0")
            ' Choose is 1-based: Level 1 light yellow, 2 light cyan, 3 light pink; any other Level
            ' returns Nothing, which becomes an empty colour. The range runs from column 0 to the
            ' last, so the whole row is tinted.
            Sv.Cells(iRow, 0, iRow, Sv.ColumnCount - 1).BackColor = Choose(Level, Color.LightYellow, Color.LightCyan, Color.LightPink)
        End Sub
    End Module
End Namespace
