Imports cspModCommon

Partial Public Class frmEDIBohumSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Fills sheet 1 with one row per f0203 line of the batch. Each row gets the matching code,
    ''' name and amount from the gi/gn tables and the reason text. Returns False when the batch has
    ''' no lines.
    ''' </summary>
    Private Function F0203Load() As Boolean
        Dim myDtSet As DataTable
        Dim myDtSet1 As DataTable
        Dim myQuery As String
        Dim Record As Integer
        Dim ChNum As String
        Dim oldJupsu As String
        Dim OldMcNum As String
        Dim oldChilyun As String
        Dim OldMilyun As String
        Dim OldCNum As String
        Dim Chasu As String
        Dim Saup As String
        Dim Weibgu As String
        Dim dbGubun As String
        Dim dbWeek As String
        Dim Jupsu As String
        Dim McNum As String
        Dim Chilyun As String
        Dim Milyun As String
        Dim Dup As String
        Dim strsql As String
        Dim GnTbl As String
        Dim GiTbl As String
        Dim ChasuTbl As String
        Dim Hanbang As String
        Dim JinYuhyung As String
        Dim Suname As String
        Dim Sayu As String
        Dim SebuSayu As String
        Dim ReCode As String
        Dim ReMsg As String
        Dim GiGn As String
        Dim StrSort As String

        Jupsu = lblJupsuNum.Text
        Chasu = Trim(lblSChasu.Text)
        sprF.ActiveSheetIndex = 1
        With sprF.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With
        Call sprReSet("f0203")

        ' The join takes patient name and type from the f0202 claim with the same receipt number,
        ' mcnum, milyun and review round. Unlike F0208Load, chilyun and cnum are not part of it.
        myQuery = " SELECT f0203.*, f0202.f0202_jinyuhyung, f0202.f0202_suname "
        myQuery += " FROM f0203, f0202"
        myQuery += vbCrLf + " WHERE f0203.f0203_jupnum = f0202.f0202_jupnum"
        myQuery += vbCrLf + " AND f0203.f0203_mcnum = f0202.f0202_mcnum"
        myQuery += vbCrLf + " AND f0203.f0203_milyun = f0202.f0202_milyun"
        myQuery += vbCrLf + " AND f0203.f0203_schasu = f0202.f0202_schasu"

        myQuery += vbCrLf + " AND f0203.f0203_schasu = '" & Chasu & "' "
        myQuery += vbCrLf + " AND f0203.f0203_jupnum = '" & Jupsu & "'  "

        ' Sorting by mcnum, chilyun, cnum, milyun and then julnum keeps the lines of one claim
        ' next to each other, which the patient grouping below relies on.
        myQuery += vbCrLf + " ORDER BY f0203_mcnum ASC, f0203_chilyun ASC, f0203_cnum ASC, f0203_milyun ASC, f0203_julnum ASC, f0203_dup ASC "
        myDtSet = modCommon.My_SELECT(myCon, myQuery, "")

        If myDtSet.Rows.Count = 0 Then
            myDtSet = Nothing
            Return False
        End If

        modCommon.BarShow(sprF, "")
        Dim rCount As Integer = myDtSet.Rows.Count
        Dim rCount1 As Integer = 0

        With sprF.Sheets(1)
            ' RowCount is set for every line up front. Rows dropped by the 불능 filter shrink it
            ' again.
            .RowCount = rCount
            For Each myRow As DataRow In myDtSet.Rows
                Jupsu = Trim(myRow("f0203_jupnum") & "")
                McNum = Trim(myRow("f0203_mcnum") & "")
                Chilyun = Trim(myRow("f0203_chilyun") & "")
                Milyun = Trim(myRow("f0203_milyun") & "")
                Dup = myRow("f0203_julnum")

                JinYuhyung = myRow("f0202_jinyuhyung")
                Suname = myRow("f0202_suname")

                ' Record starts at 0 and the old values start as Nothing, which Trim turns into an
                ' empty string, so the first line always writes the patient columns. Later lines
                ' write them only when receipt number, chilyun, milyun or mcnum differ from the
                ' line before. cnum is not compared.
                If Trim(oldJupsu) <> Trim(Jupsu) Or Trim(oldChilyun) <> Trim(Chilyun) Or
                   Trim(OldMilyun) <> Trim(Milyun) Or Trim(OldMcNum) <> Trim(McNum) Then


                    .Cells(Record, 0).Value = Jupsu
                    .Cells(Record, 1).Value = McNum
                    .Cells(Record, 2).Value = Chilyun
                    .Cells(Record, 3).Value = Suname
                    .Cells(Record, 4).Value = Milyun
                End If

                ' Column 5 shows the julnum value held in Dup, which is also the value the gn_dup
                ' filter below uses.
                .Cells(Record, 5).Value = Dup


                ' Only codes "1" and "2" get a label. Any other value, or a null, leaves column 6
                ' blank.
                If Not IsDBNull(myRow("f0203_gubun")) Then
                    If myRow("f0203_gubun") = "1" Then
                        .Cells(Record, 6).Value = "재료"
                    ElseIf myRow("f0203_gubun") = "2" Then
                        .Cells(Record, 6).Value = "행위"
                    End If
                End If
                If Not IsDBNull(myRow("f0203_jokumak")) Then
                    .Cells(Record, 12).Value = Format(Val(myRow("f0203_jokumak")), "#,###")
                End If

                ' A blank reason or remark is written as a single space, while a null one leaves
                ' the cell untouched.
                If Not IsDBNull(myRow("f0203_reason")) Then

                    If Trim(myRow("f0203_reason")) = "" Then
                        .Cells(Record, 13).Value = " "
                    Else
                        .Cells(Record, 13).Value = myRow("f0203_reason")
                    End If

                End If

                If Not IsDBNull(myRow("f0203_bigo")) Then

                    If Trim(myRow("f0203_bigo")) = "" Then
                        .Cells(Record, 14).Value = " "
                    Else
                        .Cells(Record, 14).Value = myRow("f0203_bigo")
                    End If
                End If

                ' These values are stored untrimmed. The Trim on both sides of the comparison
                ' above keeps padding from looking like a new claim.
                oldJupsu = myRow("f0203_jupnum")
                OldMcNum = myRow("f0203_mcnum")
                oldChilyun = myRow("f0203_chilyun")
                OldMilyun = myRow("f0203_milyun")

                ' When the line has no cnum, the ChNum value from ChNumQuery for this receipt
                ' number is used in its place.
                OldCNum = myRow("f0203_cnum") & ""
                If OldCNum = "" Then

                    Call modEDIResult.ChNumQuery(Jupsu, ChNum)

                    OldCNum = ChNum

                End If

                '심사차수,보험구분,
                If ChasuChk(OldCNum, ChasuTbl, Saup, Weibgu, dbGubun, dbWeek, Hanbang, "", "", "") Then

                    ' ChasuChk supplies a base table name whose first two characters are replaced,
                    ' so a name such as ab0123 gives gi0123 and gn0123.
                    GiTbl = "gi" + Mid(ChasuTbl, 3)
                    GnTbl = "gn" + Mid(ChasuTbl, 3)
                    ' The database the lookup runs against is chosen from Weibgu, Saup and
                    ' Hanbang.
                    GiGn = GetDBName(Weibgu, Saup, Hanbang)

                    ' Any exception in the lookup is caught and ignored. Columns 9 to 11 stay as
                    ' they are, and the loop goes on to the reason columns.
                    Try
                        strsql = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gn_ycode, gn_myung, gn_kumak "
                        strsql += " FROM " & GiTbl & ", " & GnTbl & " "

                        strsql += vbCrLf + " WHERE gi_week = gn_week"
                        strsql += vbCrLf + " AND gi_saup = gn_saup"
                        strsql += vbCrLf + " AND gi_weibgu = gn_weibgu"
                        strsql += vbCrLf + " AND gi_chart = gn_chart"
                        strsql += vbCrLf + " AND gi_yuhyung = gn_yuhyung"
                        strsql += vbCrLf + " AND gi_inymd = gn_inymd"
                        strsql += vbCrLf + " AND gi_ackgubun = gn_ackgubun"
                        strsql += vbCrLf + " AND gi_dup = gn_gidup "

                        strsql += vbCrLf + " AND gi_week = '" & dbWeek & "' "
                        strsql += vbCrLf + " AND gi_saup = '" & Saup & "' "
                        strsql += vbCrLf + " AND gi_weibgu = '" & Weibgu & "' "
                        ' milyun is zero-padded to five digits for gi_ilyun, e.g. "12" becomes
                        ' "00012".
                        strsql += vbCrLf + " AND gi_ilyun = '" & Format(Val(Milyun), "00000") & "' "
                        strsql += vbCrLf + " AND gi_yuhyung = '04' "
                        ' gn_dup is compared without quotes against the line's julnum value.
                        strsql += vbCrLf + " AND gn_dup =" & Dup & " "

                        myDtSet1 = modCommon.My_SELECT(myCon, strsql, GiGn)
                        ' With no matching line, control jumps past the reason columns and the 불능
                        ' filter. The row is kept and only resized.
                        If myDtSet1.Rows.Count = 0 Then
                            myDtSet1 = Nothing
                            GoTo GotoNext
                        End If

                        ' Only the first returned row is used, even when several match.
                        If Not IsDBNull(myDtSet1.Rows(0)("gn_ycode")) Then
                            .Cells(Record, 9).Value = myDtSet1.Rows(0)("gn_ycode")
                        End If

                        If Not IsDBNull(myDtSet1.Rows(0)("gn_myung")) Then
                            .Cells(Record, 10).Value = myDtSet1.Rows(0)("gn_myung")
                        End If

                        If Not IsDBNull(myDtSet1.Rows(0)("gn_kumak")) Then
                            .Cells(Record, 11).Value = Format(Val(myDtSet1.Rows(0)("gn_kumak")), "#,###")
                        End If

                        myDtSet1 = Nothing
                    Catch ex As Exception

                    End Try

                End If


                Sayu = Trim(myRow("f0203_sayu") & "")
                SebuSayu = Trim(myRow("f0203_sebusayu") & "")

                ' A line without a reason keeps columns 7 and 8 empty and is never removed by the
                ' 불능 filter.
                If Trim(Sayu) = "" Then GoTo GotoNext

                ReMsg = ""

                ' With a detail reason, the cell joins the two with a dash, e.g. A and 1 give
                ' "A-1".
                If Trim(SebuSayu) = "" Then
                    .Cells(Record, 7).Value = Sayu
                Else
                    .Cells(Record, 7).Value = Sayu & "-" & SebuSayu
                End If

                ' ReCode and ReMsg are read after this call. They decide the 불능 filter and the
                ' text in column 8.
                Call sayuGubun("f0203", myRow("f0203_schasu"), myRow("f0203_jupnum"), myRow("f0203_mcnum"), myRow("f0203_chilyun"), myRow("f0203_milyun"), ReCode, ReMsg, StrSort, False)

                ' With chkBul checked, only lines whose ReCode is 불능 stay. Any other row is
                ' removed and Record is stepped back, so the next line is written into the same
                ' sheet row. The height step is skipped for it.
                If chkBul.CheckState = CheckState.Checked Then
                    If UCase(ReCode) <> "불능" Then
                        .RemoveRows(Record, 1)
                        Record = Record - 1
                        GoTo GotoSkip
                    Else
                        .Cells(Record, 8).Value = ReMsg
                    End If
                Else
                    .Cells(Record, 8).Value = ReMsg
                End If

GotoNext:
                ' Kept rows, including those reached by a jump, get the same 10% extra height as
                ' the rows in F0208Load.
                .Rows(Record).Height = .GetPreferredRowHeight(Record) * 1.1
GotoSkip:
                Record = Record + 1
                ' Progress counts source lines, removed ones included, so the bar still reaches
                ' rCount when rows were dropped.
                rCount1 = rCount1 + 1
                modCommon.BarValue(rCount1, rCount, "")
            Next
        End With

        myDtSet = Nothing
        modCommon.BarDispose()
        Return True
    End Function

    ''' <summary>
    ''' Shows f0201_yoyangnum and f0201_snum from the first f0201 row for the round and receipt
    ''' number. With no row, both labels keep their earlier text. F020Print puts lblYoyangKiho into
    ''' the page header, so this has to run before printing.
    ''' </summary>
    Private Sub F0201Load(ByVal sChasu As String, ByVal acNumber As String)
        Dim myDtSet As DataTable
        Dim myQuery As String

        myQuery = " SELECT f0201_snum, f0201_yoyangnum FROM f0201 "
        myQuery += vbCrLf + " WHERE f0201_schasu = '" & sChasu & "' "
        myQuery += vbCrLf + " AND f0201_jupnum = '" & acNumber & "' "
        myDtSet = modCommon.My_SELECT(myCon, myQuery, "")
        If myDtSet.Rows.Count = 0 Then
            myDtSet = Nothing
            Exit Sub
        End If

        lblYoyangKiho.Text = Trim(myDtSet.Rows(0)("f0201_yoyangnum") & "")
        lblSnum.Text = Trim(myDtSet.Rows(0)("f0201_snum") & "")

        myDtSet = Nothing
    End Sub

    ''' <summary>
    ''' Prints the given sheet under a title chosen by Section, which takes the codes "01" to "07"
    ''' that begin the cmbJogun entries. Any other code returns without printing anything.
    ''' </summary>
    Private Sub F020Print(ByVal sprObj As Object, ByVal Section As String)

        Dim strPage As String
        Dim pHeader As String
        Dim myBuf As String

        Dim Today As String

        myBuf = ""

        Dim pFont, pFont1 As String


        strPage = "요양급여비용 심사결과통보서"

        Select Case Trim(Section)
            Case "01"
                strPage += "(총합계)"
            Case "02"
                strPage += "(명단)"
            Case "03"
                strPage += "(내역)"
            Case "04"
                strPage += "(위탁)"
            Case "05"
                strPage += "(원외처방)"
            Case "06"
                strPage += "(진료내역본인부담률)"
            Case "07"
                strPage += "(원외처방본인부담률)"
            Case Else
                Exit Sub
        End Select

        ' The info line is read from the screen labels at print time, so they must already hold
        ' the batch being printed.
        myBuf = "      요양기관:" & lblYoyangKiho.Text & "      심사차수:" & lblSChasu.Text & "      통보일자:" & lblTYmd.Text & "      접수번호:" & lblJupsuNum.Text
        Today = Format(Date.Today, "yyyy-MM-dd")

        'Header 에서 폰트를 바꾸려면 Font(/fn"이나 /fs1)를 지정하면 된다.
        pFont = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        pFont1 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
        ' The title line is centred in the 16-point font. The second line, in the 10-point font,
        ' puts the print date left, the info line centred, and the page number and page count
        ' right.
        pHeader = "/c" + pFont + "/f1" + strPage + "/n /n"
        myBuf = pFont1 + "/f2/l출력일자 : " + Today + "/c" + myBuf + "/rPage: /p///pc /n "

        Dim newSpread As FarPoint.Win.Spread.FpSpread = New FarPoint.Win.Spread.FpSpread
        Dim addSheet = New FarPoint.Win.Spread.SheetView

        addSheet = CType(sprObj, FarPoint.Win.Spread.SheetView)
        ' The given sheet is placed in an FpSpread made only for this print, and the print
        ' settings below are set there.
        newSpread.Sheets.Add(addSheet)

        With newSpread.Sheets(0).PrintInfo

            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40
            .PrintType = FarPoint.Win.Spread.PrintType.All
            .UseMax = True
            Dim sr As FarPoint.Win.Spread.SmartPrintRulesCollection = New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' Smart print may scale the sheet from 100% down to 40% in 1% steps. With one page
            ' wide and up to 1000 tall, a wide sheet is shrunk to the page width while its rows
            ' run over as many pages as needed.
            sr.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.4, 0.01))

            .SmartPrintRules = sr
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000

            .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal
            ' The header joins the title built in pHeader with the date, info and page line in
            ' myBuf.
            .Header = pHeader & myBuf

        End With

        newSpread.SafePrint(newSpread, 0)
    End Sub

End Class
