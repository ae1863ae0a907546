' Moves the checked rows on the second sheet of sprDataMove through DataMove one calendar month at
' a time, and records each batch as a row in the bc table. IbwonMove takes each checked row's own
' span, from its claim date to its discharge date. Before each DataMove call it runs
' ChungguTableCheck, so the month-suffixed table-name fields hold that month's names. WereMove
' applies the single date range in MovR to every checked row. BcSave writes the batch row; when
' given a nonzero id, it fills the per-type counts using WereMoveCount or IbwonMoveCount, chosen
' by MovR.Weibgu.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called with obcAuto 0, bcAuto stays 0 and no counting runs, so the row is written with
    ''' bc_auto 0 and all counts 0, and the id returned comes from bcLastAutoSeek. Called with a
    ''' nonzero id, it counts the checked rows, writes them under that id and returns the same id.
    ''' </summary>
    Private Function BcSave(Optional obcAuto As Double = 0) As Double
        Dim sSql As String = ""
        Dim Gubun As String = ""
        Dim aCnt(9) As Integer
        Dim bcAuto As Double = 0
        ' The batch date comes from dtpNow on _frmChungGu, not the clock. It is stored as bc_ymd
        ' and also passed to bcLastAutoSeek, while bc_indate takes the server's now().
        Dim bcNow As String = Format(_frmChungGu.dtpNow.Value, "yyyyMMdd")

        ' Maps the type code to the label stored in bc_yuhyung; a code outside this list leaves
        ' Gubun at its initial value. This local Gubun hides the Gubun that ChungguTableCheck
        ' fills.
        Select Case MovR.Yuh
            Case "01"
                Gubun = "직장"
            Case "04"
                Gubun = "공단"
            Case "05"
                Gubun = "의료"
            Case "06"
                Gubun = "일반"
            Case "07"
                Gubun = "자보"
            Case "08"
                Gubun = "산재"
            Case "09"
                Gubun = "100"
            Case "00"
                Gubun = "전체"
        End Select

        If obcAuto <> 0 Then
            bcAuto = obcAuto
        End If

        For ii As Integer = 0 To 9
            aCnt(ii) = 0
        Next

        ' Counts are taken only for a nonzero id; the "외래" branch uses WereMoveCount. The total is
        ' the sum of slots 4 to 9, so 3 rows coded 04 and 2 coded 07 give aCnt(0) = 5.
        If bcAuto <> 0 Then
            '자료이동 건수 체크
            If MovR.Weibgu = "외래" Then
                WereMoveCount(aCnt(4), aCnt(5), aCnt(6), aCnt(7), aCnt(8), aCnt(9))
            Else
                IbwonMoveCount(aCnt(4), aCnt(5), aCnt(6), aCnt(7), aCnt(8), aCnt(9))
            End If
            aCnt(0) = aCnt(4) + aCnt(5) + aCnt(6) + aCnt(7) + aCnt(8) + aCnt(9)
        End If


        ' REPLACE INTO removes any row with a clashing primary or unique key before inserting.
        ' That is how a second call with the same id replaces the zero counts written by the
        ' first.
        sSql = " REPLACE INTO bc "
        sSql = sSql & vbNewLine & " ( bc_auto, bc_ymd, bc_saup, bc_weibgu, bc_yuhyung, bc_startymd, bc_endymd, bc_startchart, bc_endchart, bc_jikjang, bc_gukmin, "
        sSql = sSql & vbNewLine & " bc_boho, bc_ilban, bc_jabo, bc_sanjae, bc_100, bc_chongsu, bc_chamgo, bc_username, bc_indate, bc_notmove )"
        sSql = sSql & vbNewLine & " VALUES ( "
        sSql = sSql & vbNewLine & " " & bcAuto & ", "
        sSql = sSql & "'" & bcNow & "', "
        sSql = sSql & "'" & MySqlHelper.EscapeString(MovR.Saup) & "', "
        sSql = sSql & "'" & MySqlHelper.EscapeString(MovR.Weibgu) & "', "
        sSql = sSql & vbNewLine & " '" & Gubun & "', "
        sSql = sSql & "'" & MySqlHelper.EscapeString(MovR.sYmd) & "', "
        sSql = sSql & "'" & MySqlHelper.EscapeString(MovR.eYmd) & "', "
        sSql = sSql & "'" & MySqlHelper.EscapeString(MovR.sChart) & "', "
        sSql = sSql & vbNewLine & " '" & MySqlHelper.EscapeString(MovR.eChart) & "', "
        ' bc_jikjang is always 0 because the counters only track codes 04 to 09, so rows coded 01
        ' never land in a slot.
        sSql = sSql & "0, " '직장수
        sSql = sSql & aCnt(4) & ", " '공단수
        sSql = sSql & aCnt(5) & ", " '의료수
        sSql = sSql & aCnt(6) & ", " '일반수
        sSql = sSql & aCnt(7) & ", " '자보수
        sSql = sSql & aCnt(8) & ", " '산재수
        sSql = sSql & aCnt(9) & ", " '100
        sSql = sSql & aCnt(0) & ", " '총건수
        sSql = sSql & vbNewLine & " '" & MySqlHelper.EscapeString(MovR.Chamgo) & "', "
        sSql = sSql & "'" & MySqlHelper.EscapeString(cUsrR.ID) & "', "
        sSql = sSql & "DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        sSql = sSql & "'" & MovR.MoveNot & "'  ) " 'bc_notmove

        Call My_EXECUTE(myCon, sSql, WSREC.DBDir)

        ' The id is looked up only when none was passed in, so the caller gets a value it can hand
        ' back as obcAuto.
        If obcAuto = 0 Then
            bcAuto = bcLastAutoSeek(bcNow)
        End If

        BcSave = bcAuto

    End Function

    ''' <summary>
    ''' Tallies checked rows on sheet 1 into the six ByRef counters, keyed on the code in column 4.
    ''' The counters are added to, never reset, so they start from whatever the caller passed;
    ''' BcSave passes zeros.
    ''' </summary>
    Private Sub WereMoveCount(ByRef Cnt04 As Integer, ByRef Cnt05 As Integer, ByRef Cnt06 As Integer, ByRef Cnt07 As Integer, ByRef Cnt08 As Integer, ByRef Cnt09 As Integer)
        Dim sv As FarPoint.Win.Spread.SheetView = sprDataMove.Sheets(1)
        For ii As Integer = 0 To sv.RowCount - 1
            ' The cell's Object value is compared with True, so only a value that converts to True
            ' marks the row as checked.
            If sv.Cells(ii, 0).Value = True Then
                ''소트라벨 체크
                For jj As Integer = 0 To sv.ColumnCount - 1
                    ' A checked row with a tagged cell adds one, however many of its cells are
                    ' tagged. Codes in column 4 outside 04 to 09 are not counted.
                    If sv.Cells(ii, jj).Tag Is Nothing = False AndAlso sv.Cells(ii, jj).Tag = 1 Then
                        Select Case sv.Cells(ii, 4).Text
                            Case "04" : Cnt04 += 1
                            Case "05" : Cnt05 += 1
                            Case "06" : Cnt06 += 1
                            Case "07" : Cnt07 += 1
                            Case "08" : Cnt08 += 1
                            Case "09" : Cnt09 += 1
                        End Select
                        Exit For
                    End If
                Next

            End If
        Next
        sv = Nothing
    End Sub

    ''' <summary>
    ''' Same scan and tally as WereMoveCount; BcSave uses it when MovR.Weibgu is not "외래".
    ''' </summary>
    Private Sub IbwonMoveCount(ByRef Cnt04 As Integer, ByRef Cnt05 As Integer, ByRef Cnt06 As Integer, ByRef Cnt07 As Integer, ByRef Cnt08 As Integer, ByRef Cnt09 As Integer)
        Dim sv As FarPoint.Win.Spread.SheetView = sprDataMove.Sheets(1)
        For ii As Integer = 0 To sv.RowCount - 1
            If sv.Cells(ii, 0).Value = True Then
                ''소트라벨 체크
                For jj As Integer = 0 To sv.ColumnCount - 1
                    If sv.Cells(ii, jj).Tag Is Nothing = False AndAlso sv.Cells(ii, jj).Tag = 1 Then
                        Select Case sv.Cells(ii, 4).Text
                            Case "04" : Cnt04 += 1
                            Case "05" : Cnt05 += 1
                            Case "06" : Cnt06 += 1
                            Case "07" : Cnt07 += 1
                            Case "08" : Cnt08 += 1
                            Case "09" : Cnt09 += 1
                        End Select
                        ' Like WereMoveCount, this stops at the first tagged cell, so each
                        ' inpatient row counts at most once.
                        Exit For
                    End If
                Next

            End If
        Next
        sv = Nothing
    End Sub


    ''' <summary>
    ''' Only this loop updates cBar, and its percentage is based on all rows, not just the checked
    ''' ones.
    ''' </summary>
    Private Sub IbwonMove()
        Dim sTey As String
        Dim eTey As String
        Dim tTey As String
        Dim nYY As Integer
        Dim nMM As Integer
        Dim sJin As String
        Dim eJin As String
        Dim IRst As IbwonRecord
        Dim ChkC As Boolean

        Dim sv As FarPoint.Win.Spread.SheetView = sprDataMove.Sheets(1)

        cBar.ProgressText = "0%"

        For ii As Integer = 0 To sv.RowCount - 1
            ' A row is processed unless column "C" holds False. Rows passed over here, or by the
            ' SimChk test, still reach SKIPNEXT and advance the progress text.
            If sv.Cells(ii, sv.Columns("C").Index).Value <> False Then
                ' The row's Tag must hold an IbwonRecord, otherwise the cast or the field reads
                ' that follow fail.
                IRst = CType(sv.Rows(ii).Tag, IbwonRecord)
                ' When MovR.MoveNot is set, rows whose record has SimChk "1" are not moved at all.
                If MovR.MoveNot = True AndAlso IRst.SimChk = "1" Then
                    GoTo SKIPNEXT
                    'Skip
                End If
                ChkC = True

                sTey = Trim(IRst.chungYmd) '원래 청구년월
                eTey = Trim(IRst.Teymd) '원래 퇴원년월
                tTey = sTey '처리 청구년월

                ' Months are compared as yyyyMM strings, which sort correctly because both are
                ' fixed width. Each pass handles one month, from the claim month to the discharge
                ' month inclusive.
                While Mid(tTey, 1, 6) <= Mid(eTey, 1, 6)
                    Application.DoEvents()
                    ' Runs before DataMove so the table-name fields carry this month's suffix.
                    Call ChungguTableCheck(VB.Left(tTey, 6))
                    nYY = CType(Mid(tTey, 1, 4), Integer)
                    nMM = CType(Mid(tTey, 5, 2), Integer)
                    '시작진료일
                    '종료진료일

                    If Mid(tTey, 1, 6) = Mid(sTey, 1, 6) Then
                        sJin = Mid(sTey, 7, 2)
                        If Mid(tTey, 1, 6) = Mid(eTey, 1, 6) Then
                            eJin = Mid(eTey, 7, 2)
                        Else
                            eJin = NalsuGaesan2(CType(Format(nYY, "0000"), Integer), CType(Format(nMM, "00"), Integer))
                        End If
                    Else
                        If Mid(tTey, 1, 6) = Mid(eTey, 1, 6) Then
                            sJin = "01"
                            eJin = Mid(eTey, 7, 2)
                        Else
                            sJin = "01"
                            eJin = NalsuGaesan2(CType(Format(nYY, "0000"), Integer), CType(Format(nMM, "00"), Integer))
                        End If
                    End If
                    Call DataMove("1", IRst.Chart, IRst.Yuhyung, sJin, eJin, Mid(tTey, 1, 6), ii, ChkC, IRst.Startymd, IRst.Jabo)

                    ' Rolls month 12 over to month 1 of the next year. The day part is reset to 01
                    ' because every later month starts on the first.
                    nMM += 1
                    If nMM > 12 Then
                        nYY += 1
                        nMM = 1
                    End If

                    tTey = Format(nYY, "0000") & Format(nMM, "00") & "01"
                End While
            End If
SKIPNEXT:
            ' Dividing two Longs with / gives a Double, so ii = 2 of 8 rows gives 3/8*100 = 37.5,
            ' which CInt rounds to 38 for "38%".
            cBar.ProgressText = CType(CInt(CLng(ii + 1) / CLng(sv.RowCount) * 100), String) & "%"
        Next

        sv = Nothing

    End Sub


    ''' <summary>
    ''' Unlike IbwonMove, every checked row uses the same MovR.sYmd to MovR.eYmd range, with no
    ''' SimChk skip. Chart and type code are read from named columns, and "" is passed for the
    ''' start-date and Jabo arguments.
    ''' </summary>
    Private Sub WereMove()
        Dim sTey As String
        Dim nYY As Integer
        Dim nMM As Integer
        Dim sJin As String
        Dim eJin As String
        Dim Chart As String
        Dim Yuh As String


        Dim sv As FarPoint.Win.Spread.SheetView = sprDataMove.Sheets(1)
        For ii As Integer = 0 To sv.RowCount - 1
            If sv.Cells(ii, sv.Columns("C").Index).Value <> False Then
                sTey = MovR.sYmd

                While Mid(sTey, 1, 6) <= Mid(MovR.eYmd, 1, 6)
                    Application.DoEvents()
                    nYY = CType(Mid(sTey, 1, 4), Integer)
                    nMM = CType(Mid(sTey, 5, 2), Integer)
                    '시작진료일
                    '종료진료일

                    If Mid(sTey, 1, 6) = Mid(MovR.sYmd, 1, 6) Then
                        sJin = Mid(MovR.sYmd, 7, 2)
                        If Mid(sTey, 1, 6) = Mid(MovR.eYmd, 1, 6) Then
                            eJin = Mid(MovR.eYmd, 7, 2)
                        Else
                            eJin = NalsuGaesan2(nYY, nMM)
                        End If
                    Else
                        If Mid(sTey, 1, 6) = Mid(MovR.eYmd, 1, 6) Then
                            sJin = "01"
                            eJin = Mid(MovR.eYmd, 7, 2)
                        Else
                            sJin = "01"
                            eJin = NalsuGaesan2(nYY, nMM)
                        End If
                    End If
                    ' Format pads the numbers, so month 3 shows as "03월 ".
                    lblinfo.Text = Format(Val(nYY), "0000년 ") & Format(Val(nMM), "00월 ") & "외래자료 이동 중..."

                    Chart = CType(sv.Cells(ii, sv.Columns("차트번호").Index).Value, String)
                    Yuh = CType(sv.Cells(ii, sv.Columns("유형코드").Index).Value, String)

                    Call DataMove("2", Chart, Yuh, sJin, eJin, Mid(sTey, 1, 6), ii, False, "", "")

                    nMM += 1
                    If nMM > 12 Then
                        nYY += 1
                        nMM = 1
                    End If
                    ' Same month rollover as in IbwonMove, restarting on day 01.
                    sTey = Format(Val(nYY), "0000") & Format(Val(nMM), "00") & "01"
                End While

            End If
        Next
        sv = Nothing

    End Sub

    ''' <summary>
    ''' Ym is a yyyyMM prefix taken from the claim date, and each name below is a fixed prefix plus
    ''' Ym. Sheet 1 is made visible and active first.
    ''' </summary>
    Private Sub ChungguTableCheck(ByVal Ym As String)
        sprDataMove.Sheets(1).Visible = True

        sprDataMove.ActiveSheetIndex = 1

        JrTable = "jr" & Ym
        JcTable = "jc" & Ym
        JsTable = "js" & Ym
        JnTable = "jn" & Ym

        ' The "ji" prefix is used only when MovR.Hanbang is False, the trimmed Weibgu is "입원" and
        ' Setup204 is "Y" in either case; every other combination uses "jy".
        If MovR.Hanbang = False AndAlso Trim(MovR.Weibgu) = "입원" AndAlso UCase(WSREC.Setup204) = "Y" Then
            JyTable = "ji" & Ym
        Else
            JyTable = "jy" & Ym
        End If

        KbTable = "kb" & Ym

        cJrTable = "cjr" & Ym
        cJcTable = "cjc" & Ym
        cjsTable = "cjs" & Ym
        cJnTable = "cjn" & Ym
        cJyTable = "cjy" & Ym
        cKbTable = "ckb" & Ym

        ' HanbangGubun fills Gubun and Gubun1 from MovR.Saup. Gubun is passed with the j- and kb
        ' tables, Gubun1 with the c-prefixed ones.
        Call HanbangGubun(MovR.Saup, Gubun, Gubun1)

        ' The TableCreate calls run only when TableExist returns True for both JrTable and
        ' JyTable, and cjsTable is added only when JungmyungPrt is "Y".
        If TableExist(myCon, Gubun, MovR.dbJDbName, JrTable, False) Then
            If TableExist(myCon, Gubun, MovR.dbJDbName, JyTable, False) Then

                TableCreate(myCon, Gubun, MovR.dbJDbName, JrTable)
                TableCreate(myCon, Gubun, MovR.dbJDbName, JyTable)
                TableCreate(myCon, Gubun, MovR.dbJDbName, JcTable)
                TableCreate(myCon, Gubun, MovR.dbJDbName, JsTable)
                TableCreate(myCon, Gubun, MovR.dbJDbName, JnTable)
                TableCreate(myCon, Gubun, MovR.dbJDbName, KbTable)

                TableCreate(myCon, Gubun1, MovR.dbJDbName, cJrTable)
                TableCreate(myCon, Gubun1, MovR.dbJDbName, cJcTable)
                TableCreate(myCon, Gubun1, MovR.dbJDbName, cJnTable)
                TableCreate(myCon, Gubun1, MovR.dbJDbName, cJyTable)
                TableCreate(myCon, Gubun1, MovR.dbJDbName, cKbTable)

                If UCase(WSREC.JungmyungPrt) = "Y" Then TableCreate(myCon, Gubun1, MovR.dbJDbName, cjsTable)

            End If
        End If

    End Sub

End Class
