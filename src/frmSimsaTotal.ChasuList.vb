' Finds claim records for a month range in two tables, attaches to each one the matching row of
' the chasu table, and then either shows the merged rows or returns them. ChasuList and
' SimsaChasuLoad follow the same path: a UNION ALL query over f0102 and n0102, extra columns added
' to the result table, and one chasu lookup per row. That lookup is keyed by the month, a number
' cut out of the claim number, and the business code. ChasuList takes the business code from
' cmbSaup and fills sprChasu, while SimsaChasuLoad takes it as a parameter and hands its table to
' the caller. Text placed into SQL either passes through SqlLiteral or comes from dates and
' numbers converted in code.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports cspModCommon.modCommon
Imports cspVarSetup.VarSetup
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread

Imports cspModels

Imports cspCalculateStructure.calculateStructure


Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds the sprChasu grid from the date pickers and the business code in cmbSaup. Claim
    ''' rows with no chasu match are dropped from the grid.
    ''' </summary>
    Private Sub ChasuList()

        Dim mQuery As String = ""
        Dim mDt As New DataTable
        Dim mDt2 As DataTable

        ' Both bounds are fixed-width digit strings, so string comparison in SQL orders them by
        ' month. For example, March 2024 becomes "202403", which is compared against LEFT(chnum,
        ' 6) and n0102_ym.
        Dim mSymd As String = Format(dtpSymd.Value, "yyyyMM")
        Dim mEymd As String = Format(dtpEymd.Value, "yyyyMM")

        Dim mSaup As String = ""

        mSaup = CType(cmbSaup.SelectedValue, String)

        ' The grid is emptied before the query runs, so an empty result below leaves it blank
        ' rather than showing the previous list.
        With sprChasu.Sheets(0)

            If .RowCount > 0 Then

                .RemoveRows(0, .RowCount)
            End If

            .RowCount = 0

        End With

        ' The first SELECT turns f0102 claim numbers into the same column set as the n0102 branch.
        ' Its month is the first six characters of f0102_chnum, and its jabokiho is an empty
        ' string.
        mQuery = " SELECT '' as chk,  f1.f0102_jupnum as jupsunum,   '' as jabokiho,               f1.f0102_chnum as chungguno, "
        mQuery += ControlChars.CrLf & "			 LEFT(f1.f0102_chnum, 6)  as ym,   f1.f0102_chunggu as chunggu, f1.f0102_bojonggubun as boGu FROM f0102 f1 "
        mQuery = mQuery + ControlChars.CrLf + " WHERE LEFT(f1.f0102_chnum, 6) >= '" & mSymd & "' "
        mQuery = mQuery + ControlChars.CrLf + " AND LEFT(f1.f0102_chnum, 6) <= '" & mEymd & "' "
        mQuery += ControlChars.CrLf + " AND f1.f0102_gubun = '7AT' "
        ' Any claim number that also has a '7ET' row in the same month range is left out, so only
        ' '7AT' claims without a matching '7ET' row are listed.
        mQuery += ControlChars.CrLf + " AND f1.f0102_chnum NOT IN ( SELECT f2.f0102_chnum FROM f0102 f2 "
        mQuery = mQuery + ControlChars.CrLf + "                           WHERE LEFT(f2.f0102_chnum, 6) >= '" & mSymd & "' "
        mQuery = mQuery + ControlChars.CrLf + "                           AND LEFT(f2.f0102_chnum, 6) <= '" & mEymd & "' "
        mQuery += ControlChars.CrLf + "                           AND f2.f0102_gubun = '7ET' "
        mQuery += ControlChars.CrLf + "                           AND f2.f0102_chnum = f1.f0102_chnum ) "
        mQuery += ControlChars.CrLf + " AND f1.f0102_bojonggubun IN ( '4', '5', '7' ) "
        mQuery += ControlChars.CrLf + " AND f1.f0102_jupgubun IN ( '1', '2', '6', '7', '8' ) "
        mQuery += ControlChars.CrLf + " UNION ALL "
        mQuery += ControlChars.CrLf + " SELECT ' ' as chk, n1.n0102_acnumber as jupsunum,  n1.n0102_jabokiho as jabokiho,  n1.n0102_chungguno as chungguno,"
        mQuery += ControlChars.CrLf + "			n1.n0102_ym as ym,  n1.n0102_chunggu as chunggu,  n1.n0102_bogubun as boGu FROM n0102 n1 "
        mQuery = mQuery + ControlChars.CrLf + " WHERE n1.n0102_ym >= '" & mSymd & "' "
        mQuery = mQuery + ControlChars.CrLf + " AND n1.n0102_ym <= '" & mEymd & "' "
        mQuery += ControlChars.CrLf + " AND n1.n0102_acgubun = '7AT' "
        mQuery += ControlChars.CrLf + " AND n1.n0102_chungguno NOT IN ( SELECT n2.n0102_chungguno FROM n0102 n2 "
        mQuery = mQuery + ControlChars.CrLf + "                           WHERE LEFT(n2.n0102_ym, 6) >= '" & mSymd & "' "
        mQuery = mQuery + ControlChars.CrLf + "                           AND LEFT(n2.n0102_ym, 6) <= '" & mEymd & "' "
        mQuery += ControlChars.CrLf + "                           AND n2.n0102_acgubun = '7ET' "
        mQuery += ControlChars.CrLf + "                           AND n2.n0102_chungguno = n1.n0102_chungguno )"
        mQuery += ControlChars.CrLf + " AND n1.n0102_acsection IN ( '2', '8' ) "
        mQuery += ControlChars.CrLf + " ORDER BY ym, jupsunum ASC "

        mDt = My_SELECT(myCon, mQuery, "")

        ' With no claim rows the method stops here, and the grid keeps the zero rows set above.
        If mDt.Rows.Count < 1 Then

            mDt.Dispose()
            mDt = Nothing

            Return

        End If

        ' These columns receive the values copied from chasu. chasu_chasu is typed Integer so that
        ' the later sort orders 10 after 9 rather than as text.
        Dim mSaup_DCol As New System.Data.DataColumn("chasu_saup")
        Dim mSde_DCol As New System.Data.DataColumn("chasu_sde")
        Dim mGubun_DCol As New System.Data.DataColumn("chasu_gubun")
        Dim mChasu_DCol As New System.Data.DataColumn("chasu_chasu", GetType(Integer))
        Dim mWeibgu_DCol As New System.Data.DataColumn("chasu_weibgu")
        Dim mHan_DCol As New System.Data.DataColumn("chasu_han")
        Dim mYmd_DCol As New System.Data.DataColumn("chasu_ymd")
        Dim mWeek_DCol As New System.Data.DataColumn("chasu_week")

        mDt.Columns.Add(mSaup_DCol)
        mDt.Columns.Add(mSde_DCol)
        mDt.Columns.Add(mGubun_DCol)
        mDt.Columns.Add(mChasu_DCol)
        mDt.Columns.Add(mWeibgu_DCol)
        mDt.Columns.Add(mHan_DCol)
        mDt.Columns.Add(mYmd_DCol)
        mDt.Columns.Add(mWeek_DCol)

        For Each mrow As DataRow In mDt.Rows

            mQuery = " SELECT chasu_saup, chasu_sde, chasu_gubun, chasu_chamgo, chasu_chasu, chasu_weibgu, chasu_han, chasu_ymd, chasu_week FROM chasu "
            mQuery += ControlChars.CrLf & " WHERE chasu_ym = '" & SqlLiteral(mrow("ym") & "") & "' "

            Dim mGubun As String = ""
            Dim mChungNo As String = ""

            ' Builds the chasu number from the claim number. If the seventh character is D, three
            ' characters from position 8 are taken; otherwise four characters from position 7. Val
            ' drops leading zeros, so "202401D012" gives 12 and "2024010034" gives 34.
            If Mid(mrow("chungguno"), 7, 1).ToUpper() = "D" Then
                mChungNo = Val(Mid(Trim(mrow("chungguno")), 8, 3))
            Else
                mChungNo = Val(Mid(Trim(mrow("chungguno")), 7, 4))
            End If

            mGubun = Microsoft.VisualBasic.Left(mrow("chungguno"), 6)

            ' mChungNo holds the text of a number produced by Val, so it is written into the SQL
            ' without quotes.
            mQuery = mQuery + ControlChars.CrLf + " AND chasu_chungno = " + mChungNo + " "
            mQuery = mQuery + ControlChars.CrLf + " AND chasu_saup = '" & SqlLiteral(mSaup) & "' "

            mDt2 = My_SELECT(myCon, mQuery, "")

            ' Only the first matching chasu row is used, even if several match.
            If mDt2.Rows.Count > 0 Then

                mrow.BeginEdit()

                mrow("chasu_saup") = mDt2.Rows(0)("chasu_saup")
                mrow("chasu_sde") = mDt2.Rows(0)("chasu_sde")
                mrow("chasu_gubun") = mDt2.Rows(0)("chasu_gubun")
                mrow("chasu_chasu") = mDt2.Rows(0)("chasu_chasu")
                mrow("chasu_weibgu") = mDt2.Rows(0)("chasu_weibgu")
                mrow("chasu_han") = mDt2.Rows(0)("chasu_han")
                mrow("chasu_ymd") = mDt2.Rows(0)("chasu_ymd")
                mrow("chasu_week") = mDt2.Rows(0)("chasu_week")

                mrow.EndEdit()
                ' AcceptChanges commits the copied values so that the row's state is no longer
                ' Modified.
                mrow.AcceptChanges()

            Else

                ' A claim with no chasu entry for this business code is deleted from the table.
                ' Such rows are then skipped when the grid is filled.
                mrow.Delete()
            End If

            mDt2 = Nothing

        Next

        ' The row count is sized up front from the table's count, which can include deleted rows.
        ' The surplus is trimmed at the end of the method.
        sprChasu.Sheets(0).RowCount = mDt.Rows.Count + 1
        Dim mRowNum As Integer = 0

        Dim foundRows() As System.Data.DataRow
        ' With an empty filter, Select returns the current rows in the given order: month, then
        ' outpatient/inpatient code, type, sequence number and billing unit.
        foundRows = mDt.Select("", " ym ASC, chasu_weibgu, chasu_gubun ASC, chasu_chasu ASC, chasu_week ASC ")
        For iNum As Integer = 0 To foundRows.Count - 1

            Dim mTmpRow As DataRow

            mTmpRow = foundRows(iNum)

            ' Rows marked Deleted are skipped, and mRowNum advances only for rows actually
            ' written, so the grid stays contiguous.
            If mTmpRow.RowState = DataRowState.Deleted Then
            Else

                With sprChasu.Sheets(0)
                    ' The check column starts ticked for every listed claim.
                    .Cells(mRowNum, .Columns("C").Index).Value = True
                    .Cells(mRowNum, .Columns("차수").Index).Value = Trim(mTmpRow("chasu_chasu") & "")
                    ' The cell shows a name looked up from the bogu and chasu_gubun codes, while
                    ' the Tag keeps the raw bogu code for later use.
                    .Cells(mRowNum, .Columns("유형").Index).Value = ChungCodeMyungSeek(Trim(mTmpRow("bogu") & ""), Trim(mTmpRow("chasu_gubun") & ""))
                    .Cells(mRowNum, .Columns("유형").Index).Tag = Trim(mTmpRow("bogu") & "")
                    .Cells(mRowNum, .Columns("청구유형").Index).Value = ChungguSeek(Trim(mTmpRow("chunggu") & ""))
                    .Cells(mRowNum, .Columns("청구단위").Index).Value = weekNameSeek(Trim(mTmpRow("chasu_week") & ""))
                    .Cells(mRowNum, .Columns("청구단위").Index).Tag = Trim(mTmpRow("chasu_week") & "")
                    .Cells(mRowNum, .Columns("청구번호").Index).Value = Trim(mTmpRow("chungguno") & "")
                    .Cells(mRowNum, .Columns("접수번호").Index).Value = Trim(mTmpRow("jupsunum") & "")
                    .Cells(mRowNum, .Columns("접수일자").Index).Value = Trim(mTmpRow("chasu_ymd") & "")
                    .Cells(mRowNum, .Columns("sde").Index).Value = Trim(mTmpRow("chasu_sde") & "")
                    .Cells(mRowNum, .Columns("청구유형구분").Index).Value = Trim(mTmpRow("chasu_gubun") & "")
                    ' The value "1" shows 입원, and any other value, including blank, shows 외래. The
                    ' raw code is kept in the Tag.
                    .Cells(mRowNum, .Columns("외/입").Index).Value = If(Trim(mTmpRow("chasu_weibgu") & "") = "1", "입원", "외래")
                    .Cells(mRowNum, .Columns("외/입").Index).Tag = Trim(mTmpRow("chasu_weibgu") & "")
                    .Cells(mRowNum, .Columns("한방").Index).Value = Trim(mTmpRow("chasu_han") & "")
                    .Cells(mRowNum, .Columns("사업").Index).Value = Trim(mTmpRow("chasu_saup") & "")
                    ' The month string is turned into a number and reformatted with a dash, so
                    ' "202403" becomes 202403 and then "2024-03".
                    .Cells(mRowNum, .Columns("진료월").Index).Value = Format(Val(Trim(mTmpRow("ym") & "")), "0000-00")

                    ' The jabokiho cell is filled only for rows whose bogu is "07"; f0102 rows
                    ' carry an empty jabokiho anyway.
                    If mTmpRow("bogu") = "07" Then

                        .Cells(mRowNum, .Columns("자보기호").Index).Value = Trim(mTmpRow("jabokiho") & "")
                    End If

                End With

                mRowNum = mRowNum + 1

            End If

        Next

        ' Cuts the grid back to the last row holding data, removing the spare rows reserved above.
        sprChasu.Sheets(0).RowCount = sprChasu.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

    End Sub

    ''' <summary>
    ''' Resets the search inputs to the current month and empties all three sheets of sprList.
    ''' </summary>
    Private Sub FormClear()

        ' The formatted strings are converted to dates on assignment. For example, "2024-03"
        ' becomes the first day of that month.
        dtpSymd.Value = Format(Today, "yyyy-MM")
        dtpEymd.Value = Format(Today, "yyyy-MM")
        dtpPrintYmd.Value = Format(Today, "yyyy-MM-dd")


        ' Each sheet is cleared over its full row and column extent, and the final True limits the
        ' clear to data.
        sprList.Sheets(0).ClearRange(0, 0, sprList.Sheets(0).RowCount, sprList.Sheets(0).ColumnCount, True)
        sprList.Sheets(1).ClearRange(0, 0, sprList.Sheets(1).RowCount, sprList.Sheets(1).ColumnCount, True)
        sprList.Sheets(2).ClearRange(0, 0, sprList.Sheets(2).RowCount, sprList.Sheets(2).ColumnCount, True)

    End Sub

    ''' <summary>
    ''' Validates the business code when focus leaves the combo, keeping the user in the combo until
    ''' it holds a usable value.
    ''' </summary>
    Private Sub cmbSaup_Leave(sender As Object, e As EventArgs) Handles cmbSaup.Leave

        ' Empty text shows a message, resets the combo and returns focus, so the numeric check
        ' below is not reached.
        If Len(cmbSaup.Text) < 1 Then

            Msg("사업자코드를 입력하셔야 합니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Text = ""
            cmbSaup.Focus()
            Return

        End If

        ' A typed text that matches no list item leaves SelectedValue empty, which fails IsNumeric
        ' and triggers the second message.
        If IsNumeric(CType(cmbSaup.SelectedValue, String)) = False Then

            Msg("사업자코드를 잘못 입력하셨습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Text = ""
            cmbSaup.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Returns the '7AT' claims for the month range with chasu values attached. Unlike ChasuList,
    ''' it does not exclude claims that also have '7ET' rows, and it does not order the result.
    ''' </summary>
    Private Function SimsaChasuLoad(Saup As String, Sym As String, Eym As String, Weibgu As String, Yuhyung As String) As DataTable

        Dim mQuery As String = ""

        Dim mDt As DataTable
        Dim mdt2 As DataTable

        mQuery = " SELECT '' as chk,  f0102_jupnum as jupsunum,   '' as jabokiho,               f0102_chnum as chungguno, "
        mQuery += ControlChars.CrLf & "			 LEFT(f0102_chnum, 6)  as ym,   f0102_chunggu as chunggu FROM f0102 "
        mQuery = mQuery + ControlChars.CrLf + " WHERE LEFT(f0102_chnum, 6) >= '" & SqlLiteral(Sym) & "' "
        mQuery = mQuery + ControlChars.CrLf + " AND LEFT(f0102_chnum, 6) <= '" & SqlLiteral(Eym) & "' "
        mQuery += ControlChars.CrLf + " AND f0102_gubun = '7AT' "
        mQuery += ControlChars.CrLf + " AND ( f0102_bojonggubun = '4' "
        mQuery += ControlChars.CrLf + "			OR f0102_bojonggubun = '5' OR f0102_bojonggubun = '7' ) "
        mQuery += ControlChars.CrLf + " AND ( f0102_jupgubun = '1' OR f0102_jupgubun = '2' "
        mQuery += ControlChars.CrLf + "			OR f0102_jupgubun = '6' OR f0102_jupgubun = '7' OR f0102_jupgubun = '8' ) "
        mQuery += ControlChars.CrLf + " UNION ALL "
        mQuery += ControlChars.CrLf + " SELECT ' ' as chk, n0102_acnumber as jupsunum,  n0102_jabokiho as jabokiho,  n0102_chungguno as chungguno,"
        mQuery += ControlChars.CrLf + "			n0102_ym as ym,  n0102_chunggu as chunggu FROM n0102 "
        mQuery = mQuery + ControlChars.CrLf + " WHERE n0102_ym >= '" & SqlLiteral(Sym) & "' "
        mQuery = mQuery + ControlChars.CrLf + " AND n0102_ym <= '" & SqlLiteral(Eym) & "' "
        mQuery += ControlChars.CrLf + " AND n0102_acgubun = '7AT' "
        mQuery += ControlChars.CrLf + " AND n0102_acsection IN  ( '2', '8' ) "

        mDt = My_SELECT(myCon, mQuery, "")

        ' When the query finds nothing, the table is returned without the extra chasu columns, so
        ' callers must check Rows.Count before reading them.
        If mDt.Rows.Count > 0 Then

            Dim mSde_DCol As New System.Data.DataColumn("chasu_sde")
            Dim mGubun_DCol As New System.Data.DataColumn("chasu_gubun")
            Dim mChasu_DCol As New System.Data.DataColumn("chasu_chasu", GetType(Integer))
            Dim mWeibgu_DCol As New System.Data.DataColumn("chasu_weibgu")
            Dim mHan_DCol As New System.Data.DataColumn("chasu_han")

            mDt.Columns.Add(mSde_DCol)
            mDt.Columns.Add(mGubun_DCol)
            mDt.Columns.Add(mChasu_DCol)
            mDt.Columns.Add(mWeibgu_DCol)
            mDt.Columns.Add(mHan_DCol)

            For Each mrow As DataRow In mDt.Rows

                mQuery = " SELECT chasu_sde, chasu_gubun, chasu_chasu, chasu_weibgu, chasu_han FROM chasu "
                mQuery += ControlChars.Lf & " WHERE chasu_ym = '" & SqlLiteral(mrow("ym") & "") & "' "

                Dim mGubun As String = ""
                Dim mChungNo As String = ""

                ' Same slicing as in ChasuList, but CInt raises an exception when the slice is not
                ' numeric, where Val would yield 0.
                If Mid(mrow("chungguno"), 7, 1).ToUpper() = "D" Then
                    mChungNo = CInt(Mid(Trim(mrow("chungguno")), 8, 3))
                Else
                    mChungNo = CInt(Mid(Trim(mrow("chungguno")), 7, 4))
                End If

                mGubun = Microsoft.VisualBasic.Left(mrow("chungguno"), 6)

                mQuery = mQuery + ControlChars.Lf + " AND chasu_chungno = " + mChungNo + " "
                mQuery = mQuery + ControlChars.Lf + " AND chasu_saup = '" & SqlLiteral(Saup) & "' "

                ' A Weibgu of "9" applies no outpatient/inpatient filter, while any other value
                ' must match chasu_weibgu exactly.
                If Trim(Weibgu) <> "9" Then

                    mQuery = mQuery + ControlChars.Lf + " AND chasu_weibgu = '" & SqlLiteral(Weibgu) & "' "
                End If

                mdt2 = My_SELECT(myCon, mQuery, "")

                ' Unmatched rows stay in the result with the chasu columns left null, instead of
                ' being deleted.
                If mdt2.Rows.Count > 0 Then

                    mrow.BeginEdit()

                    mrow("chasu_sde") = mdt2.Rows(0)("chasu_sde")
                    mrow("chasu_gubun") = mdt2.Rows(0)("chasu_gubun")
                    mrow("chasu_chasu") = mdt2.Rows(0)("chasu_chasu")
                    mrow("chasu_weibgu") = mdt2.Rows(0)("chasu_weibgu")
                    mrow("chasu_han") = mdt2.Rows(0)("chasu_han")
                    mrow.EndEdit()
                    mrow.AcceptChanges()

                End If

                mdt2 = Nothing

            Next

        End If


        Return mDt

    End Function

    ''' <summary>
    ''' Adds up n0203_jokumak over all n0203 rows for the claim number and mIlyun, returning the
    ''' total through joKumak1.
    ''' </summary>
    Private Sub jaboJoKumakSeek(acNumber As String, mIlyun As String, ByRef joKumak1 As Double, ByRef joKumak2 As Double)

        ' Both outputs are zeroed first, so a missing record returns 0. joKumak2 stays zero on
        ' every path.
        joKumak1 = 0
        joKumak2 = 0

        Dim mDt As DataTable
        Dim mQuery As String = " SELECT * FROM n0203 "
        mQuery += " WHERE n0203_acnumber = '" & SqlLiteral(acNumber) & "' "
        mQuery += " AND n0203_milyun = '" & SqlLiteral(mIlyun) & "' "

        mDt = My_SELECT(myCon, mQuery, "")

        If mDt.Rows.Count < 1 Then

            mDt.Dispose()
            mDt = Nothing

            Return
        End If

        For Each mrow As DataRow In mDt.Rows

            ' Each row's value is added, so two rows of 1000 and 2500 give 3500.
            joKumak1 += mrow("n0203_jokumak")
        Next


        mDt.Dispose()
        mDt = Nothing

    End Sub

    ''' <summary>
    ''' Escapes text for a quoted MySQL literal, treating Nothing as an empty string so callers can
    ''' pass null values directly.
    ''' </summary>
    Private Function SqlLiteral(value As String) As String

        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))

    End Function

End Class
