Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspModels
Imports cspModels.gnModels
Imports cspModels.gnUtility
Imports cspCalculate
Imports cspCalculateStructure
Imports MySql.Data.MySqlClient

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a category code (hCode) and subcategory code (mCode) to a zero-based grid row. Any pair
    ''' not listed falls through and returns -1, the not-found result.
    ''' </summary>
    Private Function gnRowSeekForBoho_Yang(ByVal hCode As String, ByVal mCode As String) As Integer
        ' Each branch tests the trimmed codes as exact strings and leaves with Exit Function on
        ' its first match, so -1 remains only when no branch matches. For example, ("02", "07")
        ' and ("02", "09") share row 12, while ("02", "08") gets row 13 of its own.
        gnRowSeekForBoho_Yang = -1

        ' Matching is by string, not by number, so "1" never equals "01" here. The one range test
        ' is ("04", mCode >= "06"), and it compares as text. So mCode "07", "10" and even "1" map
        ' to row 22, because '1' sorts after '0'. An empty mCode and "05" do not match that test.
        If Trim(hCode) = "01" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 0 : Exit Function
        ElseIf Trim(hCode) = "01" And Trim(mCode) = "02" Then : gnRowSeekForBoho_Yang = 1 : Exit Function
        ElseIf Trim(hCode) = "01" And Trim(mCode) = "03" Then : gnRowSeekForBoho_Yang = 2 : Exit Function
        ElseIf Trim(hCode) = "01" And Trim(mCode) = "04" Then : gnRowSeekForBoho_Yang = 3 : Exit Function
        ElseIf Trim(hCode) = "01" And Trim(mCode) = "05" Then : gnRowSeekForBoho_Yang = 4 : Exit Function
        ElseIf Trim(hCode) = "01" And Trim(mCode) = "06" Then : gnRowSeekForBoho_Yang = 5 : Exit Function
        ElseIf Trim(hCode) = "02" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 6 : Exit Function
        ElseIf Trim(hCode) = "02" And Trim(mCode) = "02" Then : gnRowSeekForBoho_Yang = 7 : Exit Function
        ElseIf Trim(hCode) = "02" And Trim(mCode) = "03" Then : gnRowSeekForBoho_Yang = 8 : Exit Function
        ElseIf Trim(hCode) = "02" And Trim(mCode) = "04" Then : gnRowSeekForBoho_Yang = 9 : Exit Function
        ElseIf Trim(hCode) = "02" And Trim(mCode) = "05" Then : gnRowSeekForBoho_Yang = 10 : Exit Function
        ElseIf Trim(hCode) = "02" And Trim(mCode) = "06" Then : gnRowSeekForBoho_Yang = 11 : Exit Function
        ElseIf (Trim(hCode) = "02" And Trim(mCode) = "07") Or (Trim(hCode) = "02" And Trim(mCode) = "09") Then : gnRowSeekForBoho_Yang = 12 : Exit Function
        ElseIf Trim(hCode) = "02" And Trim(mCode) = "08" Then : gnRowSeekForBoho_Yang = 13 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "03" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 14 : Exit Function
        ElseIf Trim(hCode) = "03" And Trim(mCode) = "02" Then : gnRowSeekForBoho_Yang = 15 : Exit Function
        ElseIf Trim(hCode) = "03" And Trim(mCode) = "03" Then : gnRowSeekForBoho_Yang = 16 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "04" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 17 : Exit Function
        ElseIf Trim(hCode) = "04" And Trim(mCode) = "02" Then : gnRowSeekForBoho_Yang = 18 : Exit Function
        ElseIf Trim(hCode) = "04" And Trim(mCode) = "03" Then : gnRowSeekForBoho_Yang = 19 : Exit Function
        ElseIf Trim(hCode) = "04" And Trim(mCode) = "04" Then : gnRowSeekForBoho_Yang = 20 : Exit Function
        ElseIf Trim(hCode) = "04" And Trim(mCode) = "05" Then : gnRowSeekForBoho_Yang = 21 : Exit Function
        ElseIf Trim(hCode) = "04" And Trim(mCode) >= "06" Then : gnRowSeekForBoho_Yang = 22 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "05" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 23 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "06" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 24 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "07" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 25 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "08" And (Trim(mCode) = "01" Or Trim(mCode) = "02") Then : gnRowSeekForBoho_Yang = 26 : Exit Function
        ElseIf Trim(hCode) = "08" And Trim(mCode) = "03" Then : gnRowSeekForBoho_Yang = 27 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "09" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 28 : Exit Function
        ElseIf Trim(hCode) = "09" And Trim(mCode) = "02" Then : gnRowSeekForBoho_Yang = 29 : Exit Function
        ElseIf Trim(hCode) = "09" And Trim(mCode) = "03" Then : gnRowSeekForBoho_Yang = 30 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "10" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 31 : Exit Function
        ElseIf Trim(hCode) = "10" And Trim(mCode) = "02" Then : gnRowSeekForBoho_Yang = 32 : Exit Function
        ElseIf Trim(hCode) = "14" Then : gnRowSeekForBoho_Yang = 33 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "11" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 34 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "12" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 35 : Exit Function
        ElseIf Trim(hCode) = "12" And Trim(mCode) = "02" Then : gnRowSeekForBoho_Yang = 36 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "13" And Trim(mCode) = "01" Then : gnRowSeekForBoho_Yang = 38 : Exit Function
        ElseIf Trim(hCode) = "13" And Trim(mCode) = "02" Then : gnRowSeekForBoho_Yang = 42 : Exit Function
        ElseIf Trim(hCode) = "13" And Trim(mCode) = "03" Then : gnRowSeekForBoho_Yang = 46 : Exit Function
        ElseIf Trim(hCode) = "13" And Trim(mCode) = "04" Then : gnRowSeekForBoho_Yang = 50 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "16" Then : gnRowSeekForBoho_Yang = 54 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "17" Then : gnRowSeekForBoho_Yang = 58 : Exit Function
            '-------------------------------------------------------------------'
        ElseIf Trim(hCode) = "18" Then : gnRowSeekForBoho_Yang = 62 : Exit Function
        End If

    End Function
    ''' <summary>
    ''' Val makes "1", "01" and " 1" equal, and a non-numeric mCode becomes 0 and falls to Case
    ''' Else. Where a code has no Case Else (03, 16, 17, 18), an unlisted mCode returns -1, the
    ''' not-found result. No code here returns row 3 or rows 20 to 25.
    ''' </summary>
    Private Function gnRowSeekForBoho_Han(ByVal hCode As String, ByVal mCode As String) As Integer
        ' The result is chosen by a single Select, which the trimmed hCode picks. Header codes 06
        ' to 15 have no branch, and neither does any other code not listed, so they return -1
        ' whatever mCode holds.
        gnRowSeekForBoho_Han = -1

        If Trim(hCode) = "01" Then
            ' Val reads leading digits, so "1a" gives 1 and "1.5" gives 1.5. A value of 1.5
            ' matches neither Case 1 nor Case 2 and lands in row 2 through Case Else.
            Select Case Val(mCode)
                Case 1 : gnRowSeekForBoho_Han = 0
                Case 2 : gnRowSeekForBoho_Han = 1
                Case Else : gnRowSeekForBoho_Han = 2
            End Select

        ElseIf Trim(hCode) = "02" Then
            Select Case Val(mCode)
                Case 1 : gnRowSeekForBoho_Han = 4
                Case 2 : gnRowSeekForBoho_Han = 5
                Case 3 : gnRowSeekForBoho_Han = 6
                Case 4 : gnRowSeekForBoho_Han = 8
                ' Subcategory 9 sorts above 4 in the grid: 9 goes to row 7 and 4 goes to row 8.
                Case 9 : gnRowSeekForBoho_Han = 7
                ' Unknown subcategories share row 4 with subcategory 1.
                Case Else : gnRowSeekForBoho_Han = 4
            End Select

        ElseIf Trim(hCode) = "03" Then
            Select Case Val(mCode)
                Case 1 : gnRowSeekForBoho_Han = 9
                Case 2 : gnRowSeekForBoho_Han = 10
            End Select

        ElseIf Trim(hCode) = "04" Then
            ' Any detail code above 4 lands in row 15 through Case Else. So do blank and
            ' non-numeric codes. For example, "07" gives Val 7 and row 15.
            Select Case Val(mCode)
                Case 1 : gnRowSeekForBoho_Han = 11
                Case 2 : gnRowSeekForBoho_Han = 12
                Case 3 : gnRowSeekForBoho_Han = 13
                Case 4 : gnRowSeekForBoho_Han = 14
                Case Else : gnRowSeekForBoho_Han = 15
            End Select

        ElseIf Trim(hCode) = "05" Then
            ' Row 19 takes every code not equal to 1, 2 or 3, including 0 from a blank code.
            Select Case Val(mCode)
                Case 1 : gnRowSeekForBoho_Han = 16
                Case 2 : gnRowSeekForBoho_Han = 17
                Case 3 : gnRowSeekForBoho_Han = 18
                Case Else : gnRowSeekForBoho_Han = 19
            End Select

        ElseIf Trim(hCode) = "16" Then
            Select Case Val(mCode)
                Case 1 : gnRowSeekForBoho_Han = 26
                Case 2 : gnRowSeekForBoho_Han = 27
                ' Row 28 holds 16/03.
                Case 3 : gnRowSeekForBoho_Han = 28
            End Select

        ElseIf Trim(hCode) = "17" Then
            ' Groups 16, 17 and 18 use three consecutive rows each, 26 to 34. In
            ' gnRowSeekForBoho_Yang, by contrast, each of these headers maps to a single row,
            ' whatever its mCode.
            Select Case Val(mCode)
                Case 1 : gnRowSeekForBoho_Han = 29
                Case 2 : gnRowSeekForBoho_Han = 30
                Case 3 : gnRowSeekForBoho_Han = 31
            End Select

        ElseIf Trim(hCode) = "18" Then
            Select Case Val(mCode)
                Case 1 : gnRowSeekForBoho_Han = 32
                Case 2 : gnRowSeekForBoho_Han = 33
                Case 3 : gnRowSeekForBoho_Han = 34
            End Select

        End If

    End Function


    ''' <summary>
    ''' Accumulates into a cell rather than overwriting it. For example, a cell showing "1,200" plus
    ''' a Value of 300 becomes "1,500".
    ''' </summary>
    Public Sub ValueToSpread(ByVal sprSheet As FarPoint.Win.Spread.SheetView, ByVal Row As Integer, ByVal Col As Integer, ByVal Value As Double)

        ' The running total is a Double, while the cell stores only the rounded text. Fractions
        ' are therefore lost between calls. Adding 0.6 twice to an empty cell shows "1" and then
        ' "2" (1 + 0.6 = 1.6), not "1" (1.2).
        Dim sum As Double
        With sprSheet

            sum = 0

            ' The cell holds "#,0" text, so the existing value is read back from its formatted
            ' form. A non-numeric or empty cell counts as 0.
            If IsNumeric(.Cells(Row, Col).Value) Then
                ' IsNumeric accepts the thousands separators that Format wrote, and CDec parses
                ' them. The Decimal is then widened back to Double for the addition.
                sum = CDec(.Cells(Row, Col).Value)
            End If

            ' Any non-zero existing value is added, so a cell showing
            ' "-50" plus 300 becomes "250".
            If sum <> 0 Then
                ' Skipping the addition when sum is 0 gives the same result as adding it. The test
                ' only avoids a no-op.
                Value = Value + sum
            End If

            ' Rounds to a whole number: 1234.6 is shown as "1,235".
            .Cells(Row, Col).Value = Format(Value, "#,0")
        End With

    End Sub


    ''' <summary>
    ''' Totals subcategories 08 and 09 of code 02. Rows whose gn_etc2 is "95" go to Row + 1; all
    ''' other rows go to Row. Columns 2, 4 and 7 are overwritten, not accumulated, so both rows show
    ''' "0" when nothing matches.
    ''' </summary>
    Private Sub Boibsik(ByVal sprSheet As FarPoint.Win.Spread.SheetView, ByVal Row As Integer)


        Dim strSQL As String
        Dim objDataTable As DataTable
        Dim w_Summa As String
        Dim n_Ilto As Double
        Dim n_Chongto As Double
        Dim n_Kumak1 As Double
        Dim n_Kumak2 As Double
        ' The two day totals, ilt and chg, are Integer, while the four money totals are Double.
        ' Only the day totals are rounded as each row is added.
        Dim ilt As Integer
        Dim sumKumak1 As Double
        Dim sumKumak2 As Double
        Dim chg As Integer
        Dim knmk1 As Double
        Dim knmk2 As Double


        ilt = 0 : sumKumak1 = 0 : sumKumak2 = 0 : chg = 0 : knmk1 = 0 : knmk2 = 0
        n_Ilto = 0 : n_Chongto = 0 : n_Kumak1 = 0 : n_Kumak2 = 0

        ' The table name is "gn" followed by deR.dbGFile. The filters come from deR and gData, so
        ' both must be filled before this runs. Appending "" turns a Nothing field into an empty
        ' string before escaping. gn_gidup goes into the query as a bare number, not a quoted
        ' string.
        strSQL = " SELECT gn_hcode, gn_mcode, gn_kumak1, gn_kumak2, gn_ilto, gn_chongto, gn_etc2 FROM gn" & deR.dbGFile & "  "
        strSQL &= vbCrLf & " WHERE gn_saup = '" & MySqlHelper.EscapeString(deR.dbSaup & "") & "' "
        strSQL &= vbCrLf & " AND gn_weibgu = '" & MySqlHelper.EscapeString(deR.dbWeibgu & "") & "' "
        strSQL &= vbCrLf & " AND gn_chart = '" & MySqlHelper.EscapeString(gData.Chart & "") & "' "
        strSQL &= vbCrLf & " AND gn_yuhyung = '" & MySqlHelper.EscapeString(gData.Yuhyung & "") & "' "
        strSQL &= vbCrLf & " AND gn_ackgubun = '" & MySqlHelper.EscapeString(gData.ackGubun & "") & "' "
        strSQL &= vbCrLf & " AND gn_gidup =  " & gData.giDup & "  "


        ' Under SQL comparison rules, a NULL gn_yakgu fails the <> test as well. So rows with
        ' gn_yakgu NULL or '0' are both excluded.
        strSQL &= vbCrLf & " AND gn_yakgu <> '0' "
        ' Only header 02 with details 08 and 09 is read. Which output row a record feeds depends
        ' on gn_etc2 alone, so records with detail 08 and detail 09 are mixed in both groups.
        strSQL &= vbCrLf & " AND gn_hcode = '02' AND ( gn_mcode = '08' OR gn_mcode =  '09' ) "
        ' The query runs against the database named by deR.dbGDbName over the shared myCon
        ' connection. The loop below reads only the returned table.
        objDataTable = My_SELECT(myCon, strSQL, deR.dbGDbName)

        ' With no rows, all six totals keep their zero start values. The sheet then shows "0" in
        ' every written cell.
        If objDataTable.Rows.Count > 0 Then
            For Each objRow As DataRow In objDataTable.Rows()
                ' Concatenating with "" turns a NULL gn_etc2 into "", so such rows count in the
                ' first group.
                w_Summa = Trim(objRow("gn_etc2") & "")
                ' A NULL in any of these four numeric columns throws when assigned to a Double.
                n_Ilto = objRow("gn_ilto")
                n_Chongto = objRow("gn_chongto")
                n_Kumak1 = objRow("gn_kumak1")
                n_Kumak2 = objRow("gn_kumak2")
                If Trim(w_Summa) = "95" Then
                    ' The day totals are Integer, so each running sum is rounded with banker's
                    ' rounding. For example, 0 + 1.5 × 3 = 4.5 is stored as 4. A total beyond the
                    ' Integer range throws an OverflowException.
                    chg = chg + (n_Ilto * n_Chongto)
                    ' Money totals stay unrounded Doubles until Format rounds them for display.
                    knmk1 = knmk1 + n_Kumak1
                    knmk2 = knmk2 + n_Kumak2
                Else
                    ' Each step of this sum is rounded too. For example, 2 days × 3 gives 6, then
                    ' adding 1.5 × 1 gives 7.5, which is stored as 8 (the nearest even number).
                    ilt = ilt + (n_Ilto * n_Chongto)
                    sumKumak1 = sumKumak1 + n_Kumak1
                    sumKumak2 = sumKumak2 + n_Kumak2
                End If
            Next
        End If
        ' Only this local reference is cleared. The totals already hold everything the writes
        ' below need.
        objDataTable = Nothing

        With sprSheet
            ' The totals are written as formatted text into columns 2, 4 and 7 of Row. Whatever
            ' was there before is replaced, not added to.
            .Cells(Row, 2).Text = Format(ilt, "#,0")
            .Cells(Row, 4).Text = Format(sumKumak1, "#,0")
            .Cells(Row, 7).Text = Format(sumKumak2, "#,0")

            ' Row + 1 must exist on the sheet. gnRowSeekForBohum_Yang calls this with Row 12, so
            ' row 13 receives the "95" group. That is the row gnRowSeekForBohum_Yang itself never
            ' returns.
            .Cells(Row + 1, 2).Text = Format(chg, "#,0")
            .Cells(Row + 1, 4).Text = Format(knmk1, "#,0")
            .Cells(Row + 1, 7).Text = Format(knmk2, "#,0")

        End With

    End Sub


End Class
