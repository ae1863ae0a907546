Option Explicit On

Imports cspModCommon.modCommon
Imports DevComponents.DotNetBar
Imports FarPoint.Win
Imports MySql.Data.MySqlClient

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DataMove copies the jr rows of one Weibgu, Chart and Yuhyung, with jr_dd from SDd to LDd,
    ''' from JrTable into cJrTable. For each copied row it then carries the matching JC, JS, KB, JY
    ''' and JN rows into their c-prefixed tables. Row is the sheet row whose date columns get
    ''' ticked. inFirst is ByRef: when the Startymd range is used for one row, inFirst is set False
    ''' and the caller sees that change.
    ''' </summary>
    Private Sub DataMove(
        Weibgu As String,
        Chart As String,
        Yuhyung As String,
        SDd As String,
        LDd As String,
        Ym As String,
        Row As Integer,
        Optional ByRef inFirst As Boolean = False,
        Optional Startymd As String = "",
        Optional Jabo As String = ""
        )

        Dim strTable As DataTable
        Dim strTable1 As DataTable

        Dim Sql As String
        Dim Sql1 As String
        Dim jRec As DataRow
        Dim iRec As DataRow()

        Dim Jr As cspCalculateStructure.clsCalculateStructure.jrRecord

        Dim Cnt As Long
        Dim CurrCnt As Long

        Dim Cha As String = ""
        Dim Cha1 As String = ""
        Dim Cha2 As String = ""
        Dim Startymd1 As String = ""

        ' Scrolls the sheet so the row being moved stays ten rows below the top. For example, Row
        ' 25 puts row 15 at the top. Rows 0 to 10 need no scroll.
        If Row > 10 Then
            sprDataMove.SetViewportTopRow(0, Row - 10)
        End If

        ' DataDelete gets the same key and range plus every target table name, and it runs before
        ' anything is selected or written.
        Call DataDelete(Weibgu, Chart, Yuhyung, SDd, LDd, cJrTable, cJcTable, cjsTable, cJyTable, cKbTable, cJnTable, Cha)

        ' Decryptsql adds the decrypted jr_jumin under the alias jrjumin, so each row carries it
        ' next to the raw columns.
        Sql = " SELECT *, " & cspModCommon.modCommon.Decryptsql("jr_jumin", "jrjumin") & " FROM " & JrTable & " "
        Sql = Sql & vbCrLf & " WHERE jr_saup = '" & MovR.Saup & "' "

        Sql = Sql & vbCrLf & "  AND jr_weibgu = '" & Weibgu & "' "
        Sql = Sql & vbCrLf & "  AND jr_chart = '" & Chart & "' "
        Sql = Sql & vbCrLf & "  AND jr_yuhyung = '" & Yuhyung & "' "
        ' A MovR.Yuh above "00" (string comparison) narrows the rows further. "04" allows every
        ' jr_yuhyung up to '04'; any other value needs an exact match. This is added on top of the
        ' exact Yuhyung condition above, so both must hold.
        If Trim(MovR.Yuh) > "00" Then
            If Trim(MovR.Yuh) = "04" Then
                Sql &= vbCrLf & "  AND jr_yuhyung <= '04' "
            Else
                Sql = Sql & vbCrLf & "  AND jr_yuhyung = '" & MovR.Yuh & "' "
            End If
        End If
        ' The jr_dd bounds are inclusive string comparisons, so SDd and LDd must have the same
        ' format and width as the stored values for the range to order correctly.
        Sql = Sql & vbCrLf & "  AND jr_dd >= '" & SDd & "' "
        Sql = Sql & vbCrLf & "  AND jr_dd <= '" & LDd & "' "
        ' For Weibgu "2" with MovR.MoveNot set, rows with jr_simsa '1' are left out. Rows with
        ' jr_dc '1' are skipped in every case.
        If Trim(Weibgu) = "2" And MovR.MoveNot = True Then
            Sql = Sql & vbCrLf & "  AND jr_simsa <> '1'"
        End If
        Sql = Sql & vbCrLf & "  AND jr_dc <> '1' "
        ' The order by chart, yuhyung and then jr_ymd keeps rows with the same key next to each
        ' other. The JS step below relies on this when it skips repeated dates.
        Sql = Sql & vbCrLf & "  ORDER BY jr_chart ASC, jr_yuhyung ASC, jr_ymd ASC "

        strTable = cspModCommon.modCommon.My_SELECT(myCon, Sql, MovR.dbJDbName)

        ' With no rows, the method returns before touching any sheet cell, the label or the
        ' progress text.
        If strTable.Rows.Count = 0 Then
            strTable = Nothing
            Exit Sub
        End If

        Cnt = strTable.Rows.Count
        CurrCnt = 0

        For Each jRec In strTable.Rows

            ' DoEvents keeps the form responsive so a stop request can set _frmChungGu.subFormEnd.
            ' The loop then exits at the next row, and rows already moved stay in the target.
            Application.DoEvents()

            If _frmChungGu.subFormEnd Then
                Exit Sub
            End If

            CurrCnt = CurrCnt + 1

            ' ReadFromJr fills Jr from the source row. The branches below then settle which
            ' jr_auto the target row and its dependent rows will use.
            Call ReadFromJr(jRec, Jr)

            ' First looks for a live target row with the same saup, weibgu, chart, yuhyung,
            ' jinchal and ymd.
            Sql1 = " SELECT jr_auto FROM " & cJrTable & " "
            Sql1 = Sql1 & vbCrLf & "  WHERE jr_saup = '" & Jr.Saup & "' "
            Sql1 = Sql1 & vbCrLf & "  AND jr_weibgu = '" & Jr.Weibgu & "' "
            Sql1 = Sql1 & vbCrLf & "  AND jr_chart = '" & Jr.Chart & "' "
            Sql1 = Sql1 & vbCrLf & "  AND jr_yuhyung = '" & Jr.Yuhyung & "' "
            Sql1 = Sql1 & vbCrLf & "  AND jr_jinchal = '" & Jr.Jinchal & "' "
            Sql1 = Sql1 & vbCrLf & "  AND jr_ymd = '" & Jr.Ymd & "' "
            Sql1 = Sql1 & vbCrLf & "  AND jr_dc <> '1' "

            strTable1 = cspModCommon.modCommon.My_SELECT(myCon, Sql1, MovR.dbJDbName)

            ' With no key match, checks whether the source jr_auto is already used by some live
            ' row in the target.
            If strTable1.Rows.Count = 0 Then
                strTable1.Dispose()
                strTable1 = Nothing

                Sql1 = " SELECT jr_auto FROM " & cJrTable & " "
                Sql1 = Sql1 & vbCrLf & "  WHERE jr_auto = " & Jr.Auto & " "
                Sql1 = Sql1 & vbCrLf & "  AND jr_dc <> '1' "
                strTable1 = cspModCommon.modCommon.My_SELECT(myCon, Sql1, MovR.dbJDbName)

                If strTable1.Rows.Count = 0 Then
                    ' The id is free, so the row is inserted keeping the source jr_auto, and the
                    ' dependent copies below link to that value.
                    Call InsertCjr(Jr, cJrTable, MovR.dbJDbName)
                Else
                    ' The id is taken, so Auto is cleared before the insert. jrAutoSeek then looks
                    ' the row up again by its key fields, so Jr.Auto holds the target's id for the
                    ' dependent copies.
                    Jr.Auto = 0
                    Call InsertCjr(Jr, cJrTable, MovR.dbJDbName)
                    Jr.Auto = jrAutoSeek(myCon, cJrTable, Jr.Saup, Jr.Weibgu, Jr.Chart, Jr.Yuhyung, Jr.Jinchal, Jr.Ymd, MovR.dbJDbName, False, "")
                End If
            Else
                ' A key match exists, so its jr_auto is reused for the write. If several rows
                ' match, the first returned row wins.
                iRec = strTable1.Select
                Jr.Auto = iRec(0).Item("jr_auto")
                Call InsertCjr(Jr, cJrTable, MovR.dbJDbName)
            End If
            strTable1 = Nothing

            'save check
            With sprDataMove.Sheets(1)
                ' Columns from index 8 on carry a date number in their Tag. The first column whose
                ' Tag equals Val(Jr.Ymd) gets the check image and Tag 1 on this row. If no column
                ' matches, nothing is marked.
                For i As Integer = 8 To .ColumnCount - 1
                    If CInt(.Columns(i).Tag) = Val(Jr.Ymd) Then
                        .Cells(Row, i).Value = My.Resources.okCheck
                        .Cells(Row, i).Tag = 1
                        Exit For
                    End If
                Next
            End With

            '진찰일 jung
            Call Transaction(myCon, Sub()
                                        ' Each dependent copy goes through its own Transaction
                                        ' call rather than one call covering the whole row.
                                        Call DataMove_JC(Jr, JcTable, cJcTable)
                                    End Sub, True)

            '진찰일 자보 검토
            '<SAUPJANG CODE="1" NAME="1.사업장(요양)" />
            If UCase(WSREC.JungmyungPrt) = "Y" Then
                ' The JS copy runs only when WSREC.JungmyungPrt is "Y". For Weibgu "1", the JS
                ' copy starts at Startymd only when inFirst is set, Startymd is non-empty and
                ' earlier than Jr.Ymd, and Jabo is above "0". Clearing inFirst then limits this
                ' range copy to a single row.
                If Trim(Jr.Weibgu) = "1" Then

                    Startymd1 = ""
                    If inFirst = True Then
                        If Trim(Startymd) <> "" Then
                            If Trim(Startymd) < Trim(Jr.Ymd) Then
                                If Trim(Jabo) > "0" Then
                                    Startymd1 = Startymd
                                    inFirst = False
                                End If
                            End If
                        End If
                    End If

                    ' Cha joins chart, yuhyung and ymd, and Cha1 keeps the last key copied.
                    ' Consecutive Weibgu "1" rows on the same date therefore copy JS only once,
                    ' which depends on the ORDER BY grouping them.
                    Cha = Trim(Jr.Chart) & Trim(Jr.Yuhyung) & Trim(Jr.Ymd)

                    If Trim(Cha1) <> Trim(Cha) Then
                        Call Transaction(myCon, Sub()
                                                    Call DataMove_JS(Jr, JsTable, cjsTable, Startymd1)
                                                End Sub, True)
                        Cha1 = Trim(Cha)
                    End If
                Else
                    ' Any other Weibgu copies JS on every row, with no range start.
                    Call Transaction(myCon, Sub()
                                                Call DataMove_JS(Jr, JsTable, cjsTable)
                                            End Sub, True)
                End If
            End If

            Call Transaction(myCon, Sub()
                                        ' KB and JY are copied for every row, whatever the
                                        ' JungmyungPrt setting.
                                        Call DataMove_KB(Jr, KbTable, cKbTable)
                                    End Sub, True)

            '진료비
            Call Transaction(myCon, Sub()
                                        Call DataMove_JY(Jr, JyTable, cJyTable, Row)
                                    End Sub, True)

            ' JN is copied by a direct call, not through Transaction.
            DataMove_JN(Jr, JnTable, cJnTable)

            ' The format mask splits the numeric ymd into 4, 2 and 2 digits with the literal text
            ' between them.
            lblinfo.Text = Jr.Chart & "-" & Jr.Yuhyung & "(" & Jr.Suname & ") " & Format(Val(Jr.Ymd), "0000년 00월 00일")

            ' Progress is shown only for Weibgu "2". CInt rounds the percentage half to even, so 3
            ' of 8 rows gives 37.5, which shows as 38%.
            If Weibgu = "2" Then
                cBar.ProgressText = CInt(CurrCnt / Cnt * 100) & "%"
            End If

        Next jRec

        strTable = Nothing

    End Sub

    ''' <summary>
    ''' DataMove_JN copies every JN row matching the jr key (saup, weibgu, chart, yuhyung, jinchal;
    ''' no date) into cJnTable with REPLACE INTO, so a target row with the same unique key is
    ''' overwritten. Because ymd is not matched, the same rows are written again for each jr row
    ''' with the same jinchal.
    ''' </summary>
    Private Sub DataMove_JN(Jr As cspCalculateStructure.clsCalculateStructure.jrRecord, JnTable As String, cJnTable As String)

        Dim strTable As DataTable
        Dim Sql As String
        Dim Sql1 As String
        Dim jRec As DataRow

        Sql = " SELECT *, " & cspModCommon.modCommon.Decryptsql("jn_jumin", "jnjumin") & " FROM " & JnTable & " "
        Sql = Sql & vbCrLf & "  WHERE jn_saup = '" & Jr.Saup & "' "
        Sql = Sql & vbCrLf & "  AND jn_weibgu = '" & Jr.Weibgu & "' "
        Sql = Sql & vbCrLf & "  AND jn_chart = '" & Jr.Chart & "' "
        Sql = Sql & vbCrLf & "  AND jn_yuhyung = '" & Jr.Yuhyung & "' "
        Sql = Sql & vbCrLf & "  AND jn_jinchal = '" & Jr.Jinchal & "' "

        strTable = cspModCommon.modCommon.My_SELECT(myCon, Sql, MovR.dbJDbName)

        If strTable.Rows.Count > 0 Then
            For Each jRec In strTable.Rows
                Sql1 = " REPLACE INTO " & cJnTable & " "
                Sql1 = Sql1 & vbCrLf & " ( jn_saup, jn_weibgu, jn_chart, jn_yuhyung, jn_jinchal, jn_saupkiho, jn_suname, jn_jumin, jn_jungno, jn_piboname, jn_jongbl, jn_username, jn_enctype ) "
                Sql1 = Sql1 & vbCrLf & " VALUES ( "

                ' The key columns take Jr's values, which the select already matched.
                Sql1 = Sql1 & vbCrLf & " '" & SqlText(Jr.Saup) & "', '" & SqlText(Jr.Weibgu) & "'," &
                          "'" & SqlText(Jr.Chart) & "', '" & SqlText(Jr.Yuhyung) & "', '" & SqlText(Jr.Jinchal) & "', "
                ' The jumin is read from the decrypted jnjumin alias, passed through DecryptValue
                ' with the source row's jn_enctype, and wrapped by Encryptsql into an unquoted SQL
                ' expression. The target's jn_enctype is set to WSREC.Setup237.
                Sql1 = Sql1 & vbCrLf & " '" & SqlText(Trim(jRec.Item("jn_saupkiho") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("jn_suname") & "")) & "', " &
                          cspModCommon.modCommon.Encryptsql(DecryptValue(Trim(jRec.Item("jnjumin") & ""), Trim(jRec.Item("jn_enctype") & ""))) & ", "
                Sql1 = Sql1 & vbCrLf & " '" & SqlText(Trim(jRec.Item("jn_Jungno") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("jn_piboname") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("jn_jongbl") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("jn_username") & "")) & "', " &
                          "'" & WSREC.Setup237 & "' ) "

                Call cspModCommon.modCommon.My_EXECUTE(myCon, Sql1, MovR.dbJDbName)
            Next
        End If

        strTable = Nothing

    End Sub

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString for use inside single quotes; Nothing becomes
    ''' an empty string.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' DataMove_KB copies the KB rows for the jr key and ymd into cKbTable with REPLACE INTO.
    ''' kb_jrauto is set to the Jr.Auto that DataMove settled on, so the copies point at the target
    ''' jr row.
    ''' </summary>
    Private Sub DataMove_KB(Jr As cspCalculateStructure.clsCalculateStructure.jrRecord, KbTable As String, cKbTable As String)

        Dim Sql As String
        Dim Sql1 As String
        Dim strTable As DataTable
        Dim jRec As DataRow

        Sql = " SELECT * FROM " & KbTable & " "
        Sql = Sql & vbCrLf & " WHERE kb_saup = '" & Jr.Saup & "' "
        Sql = Sql & vbCrLf & " AND kb_weibgu = '" & Jr.Weibgu & "' "
        Sql = Sql & vbCrLf & " AND kb_chart = '" & Jr.Chart & "' "
        Sql = Sql & vbCrLf & " AND kb_yuhyung = '" & Jr.Yuhyung & "' "
        Sql = Sql & vbCrLf & " AND kb_jinchal = '" & Jr.Jinchal & "' "
        Sql = Sql & vbCrLf & " AND kb_ymd = '" & Jr.Ymd & "' "

        strTable = cspModCommon.modCommon.My_SELECT(myCon, Sql, MovR.dbJDbName)

        If strTable.Rows.Count > 0 Then
            For Each jRec In strTable.Rows
                Sql1 = " REPLACE  INTO " & cKbTable & " "
                Sql1 = Sql1 & vbCrLf & " ( kb_jrauto, kb_saup, kb_weibgu, kb_chart, kb_yuhyung, kb_jinchal, kb_dd, kb_ymd, kb_gyobu, kb_gigan, kb_chongto, kb_indate, kb_etc1, kb_etc2, kb_etc3, kb_etc4, kb_etc5 ) "
                Sql1 = Sql1 & vbCrLf & " VALUES ( "
                ' Jr.Auto goes in unquoted as a number, and every text value passes through
                ' SqlText.
                Sql1 = Sql1 & vbCrLf & " " & Jr.Auto & ", " & "'" & SqlText(Jr.Saup) & "', '" & SqlText(Jr.Weibgu) & "', '" & SqlText(Jr.Chart) & "', '" & SqlText(Jr.Yuhyung) & "', '" & SqlText(Jr.Jinchal) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_dd") & "")) & "', "
                Sql1 = Sql1 & vbCrLf & " '" & SqlText(Trim(jRec.Item("kb_ymd") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_gyobu") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_gigan") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_chongto") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_indate") & "")) & "', "

                Sql1 = Sql1 & vbCrLf & " '" & SqlText(Trim(jRec.Item("kb_etc1") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_etc2") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_etc3") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_etc4") & "")) & "', " &
                          "'" & SqlText(Trim(jRec.Item("kb_etc5") & "")) & "' ) "

                Call cspModCommon.modCommon.My_EXECUTE(myCon, Sql1, MovR.dbJDbName)

            Next
        End If

        strTable = Nothing

    End Sub

    ''' <summary>
    ''' DataMove_JY copies the live JY rows for the jr key and ymd into CJyTable. A row that has no
    ''' dup number gets one above the highest seen so far.
    ''' </summary>
    Private Sub DataMove_JY(Jr As cspCalculateStructure.clsCalculateStructure.jrRecord, JyTable As String, CJyTable As String, Row As Integer)

        Dim Jy As cspCalculateStructure.clsCalculateStructure.jyRecord
        Jy = New cspCalculateStructure.clsCalculateStructure.jyRecord

        Dim Sql As String
        Dim strTable As DataTable

        Dim Sql1 As String
        Dim mdup As Long = 0

        Sql = " SELECT * FROM " & JyTable & " "
        Sql = Sql & vbCrLf & " WHERE jy_saup = '" & Jr.Saup & "' "
        Sql = Sql & vbCrLf & " AND jy_weibgu = '" & Jr.Weibgu & "' "
        Sql = Sql & vbCrLf & " AND jy_chart = '" & Jr.Chart & "' "
        Sql = Sql & vbCrLf & " AND jy_yuhyung = '" & Jr.Yuhyung & "' "
        Sql = Sql & vbCrLf & " AND jy_jinchal = '" & Jr.Jinchal & "' "
        Sql = Sql & vbCrLf & " AND jy_ymd = '" & Jr.Ymd & "' "
        Sql = Sql & vbCrLf & " AND jy_dc <> '1' "
        ' Sorting by jy_dup in descending order means the rows that already have numbers, highest
        ' first, come before the zero rows that get new numbers.
        Sql = Sql & vbCrLf & " ORDER BY jy_dup DESC, jy_auto ASC "
        strTable = cspModCommon.modCommon.My_SELECT(myCon, Sql, MovR.dbJDbName)

        ErrLog2(Sql, False)

        If strTable.Rows.Count > 0 Then
            For Each jRec As DataRow In strTable.Rows

                ' The kSetup11 setting of the saup picks the _HAN variants. The same test chooses
                ' both the read and the insert, so each row is read and written by the matching
                ' pair.
                If UCase(WKSREC(MovR.Saup).kSetup11) <> "Y" Then
                    Call ReadFromJy(jRec, Jy)
                Else
                    Call ReadFromJy_HAN(jRec, Jy)
                End If

                ' For example, rows with dup 3, 2, 0, 0 in that order set mdup to 3, and the two
                ' zeros become 4 and then 5.
                If Jy.Dup = 0 Then
                    Jy.Dup = mdup + 1
                End If

                If mdup < Jy.Dup Then
                    mdup = Jy.Dup
                End If

                ' If the source jy_auto is free in the target the row keeps it. Otherwise Auto is
                ' cleared before the insert, and the new id is not looked up because nothing later
                ' in this method uses it.
                Sql1 = " SELECT jy_auto FROM " & CJyTable & " "
                Sql1 = Sql1 & vbCrLf & " WHERE jy_auto = " & Jy.Auto & " "
                Sql1 = Sql1 & vbCrLf & " AND jy_dc <> '1' "
                Dim strTable1 As DataTable

                strTable1 = cspModCommon.modCommon.My_SELECT(myCon, Sql1, MovR.dbJDbName)
                If strTable1.Rows.Count = 0 Then
                    If UCase(WKSREC(MovR.Saup).kSetup11) <> "Y" Then
                        Call InsertCjy(Jr, Jy, CJyTable, MovR.dbJDbName)
                    Else
                        Call InsertCjy_HAN(Jr, Jy, CJyTable, MovR.dbJDbName)
                    End If

                Else
                    Jy.Auto = 0
                    If UCase(WKSREC(MovR.Saup).kSetup11) <> "Y" Then
                        Call InsertCjy(Jr, Jy, CJyTable, MovR.dbJDbName)
                    Else
                        Call InsertCjy_HAN(Jr, Jy, CJyTable, MovR.dbJDbName)
                    End If
                End If

            Next
        End If

        strTable = Nothing

    End Sub

End Class
