' Loads the inpatient stays of one business code for one month into the second sheet of
' sprMyungdan and, when asked, checks each stay against eligibility data read back through
' _frmChungGu. IbwonList builds one MySQL query joining it, ich and wj. It fills in each row's
' business name from jh and replaces its resident number with the decrypted value, then passes the
' table to SpreadDisplay. A second pass treats each sheet row's Tag as a chungRecord and settles
' its 공상 code. When careSeek is set, that pass reads eligibility at the stay's start date and
' again at its end date or today, writes both snapshots and marks differences.
' _frmChungGu.subFormIng is raised while work runs and lowered at every Exit Sub and at the normal
' end; _frmChungGu.subFormEnd lets the user stop either loop between rows.
Imports cspModCommon
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports cspCalculate
Imports cspModels

Imports sBasicCodes = cspModels.basicCodes

Partial Public Class frmChungMyungdan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal; Nothing becomes an empty
    ''' string, so the concatenation below never meets a null. Every quoted value spliced into the
    ''' queries in this method goes through here.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Ym is read as yyyyMM from its first six characters. careSeek turns on the eligibility
    ''' comparison, and nChanged only takes effect inside that comparison, where it hides rows with
    ''' no difference.
    ''' </summary>
    Private Sub IbwonList(sSaup As String, sWeibgu As String, sYuhyung As String, Ym As String, Optional careSeek As Boolean = False, Optional nChanged As Boolean = False)
        Dim sFDate As String
        Dim sEDate As String
        Dim myDt As DataTable
        Dim jhDt As DataTable
        Dim sQuery As String
        Dim inC As Integer
        Dim Ar_Jumin As String
        Dim Ar_startYmd As String
        Dim Ar_Name As String
        Dim Ar_Red As String
        Dim Ar_Neu As String
        Dim chChanging As Boolean
        Dim strData As String
        Dim chungR As modChunggu.chungRecord = Nothing
        Dim DRS() As DataRow
        Dim BunRows As DataRow

        ' Both bounds are yyyyMMdd strings; the day part of sEDate is whatever NalsuGaesan2
        ' returns for the numeric year and month, e.g. Ym "202402" passes 2024 and 2.
        sFDate = Ym & "01"
        sEDate = Ym & modCommon.NalsuGaesan2(Val(Strings.Left(Ym, 4)), Val(Mid(Ym, 5, 2)))
        ' Raised before any work so the parent form knows a load is running; each exit below must
        ' lower it again.
        _frmChungGu.subFormIng = True

        With sprMyungdan
            .ActiveSheetIndex = 1

            With .Sheets(1)
                ' Clears both values and formatting, then drops all rows, so no row or colour from
                ' an earlier load survives.
                If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)
                .RowCount = 0
            End With

            cBar.IsRunning = True
            cBar.Visible = True

            Dim bTable1 As String
            Dim sTable1 As String
            ' Picks the monthly table name, comparing Setup4 case-insensitively: for Ym "202403",
            ' Setup4 "y" gives "cjr202403" and anything else gives "jr202403".
            bTable1 = If(UCase(WSREC.Setup4) = "Y", "cjr", "jr") & Strings.Left(Ym, 6)
            sTable1 = If(UCase(WSREC.Setup4) = "Y", "chung", "jinryo")

            ' The main query reads this monthly table in a subquery, so when TableExist reports it
            ' missing the method shows a message that depends on Setup4 and stops before querying.
            If modCommon.TableExist(myCon, sTable1, deR.dbJDbName, bTable1, False) = False Then
                modCommon.Msg(Format(Val(Strings.Left(Ym, 6)), "0000년 00월") & If(UCase(WSREC.Setup4) = "Y", " 진료내역이 없습니다.!!", "처방자료이동을 먼저 하세요!"), MessageBoxButtons.OK, 1, "")
                _frmChungGu.subFormIng = False
                cBar.Visible = False
                Exit Sub
            End If

            ' The subquery returns one chart number from the monthly table for this patient whose
            ' jr_dc is not '1', or NULL when none exists; LIMIT 1 keeps it a single value.
            sQuery = vbCrLf & "SELECT 1, a1.it_chart, a2.ch_simchk, a2.ch_etc10,  " &
                         vbCrLf & "(SELECT jr_chart FROM " & deR.dbJDbName & "." & bTable1 &
                         " WHERE c.wj_chart = jr_chart AND jr_dc <> '1' LIMIT 1) jr_chart, "
            ' Type codes 04 to 09 get a label; any other code has no ELSE branch and leaves
            ' yuhyungmyung NULL.
            sQuery = sQuery & vbCrLf & " CASE WHEN ch_yuhyung='04' then  '보험'"
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN ch_yuhyung='05' then '급여'"
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN ch_yuhyung='06' then '일반'"
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN ch_yuhyung='07' then '자보'"
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN ch_yuhyung='08' then '산재'"
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN ch_yuhyung='09' then '보험100%' "
            sQuery = sQuery & vbCrLf & " END yuhyungmyung, a2.ch_yuhyung,"
            ' The resident number column comes back named itjumin, which the row loop reads and
            ' overwrites with DecryptValue's result.
            sQuery = sQuery & vbCrLf & " c.wj_csuname, " & modCommon.Decryptsql("a1.it_jumin", "itjumin") & ", a1.it_fymd as fymd, " &
                    " a1.it_ibymd as ibymd, "
            sQuery = sQuery &
                    vbCrLf & " a2.ch_startymd as symd, a2.ch_endymd as eymd , "
            ' ch_gubun 1 and 2 get their own labels and every other value, including NULL, falls
            ' to the third label.
            sQuery = sQuery & vbCrLf & " CASE WHEN a2.ch_gubun = 1 THEN '분리' "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN a2.ch_gubun =2 THEN '퇴원' "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "ELSE '계속' END as ch_gubun, "
            ' ch_jabo values 1 to 5 get labels; anything else becomes a single space rather than
            ' NULL.
            sQuery = sQuery & vbCrLf & " CASE WHEN a2.ch_jabo = 1 THEN '타유형입원중' "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN a2.ch_jabo =2 THEN '정신과협진' "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN a2.ch_jabo =3 THEN '타상병진료' "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN a2.ch_jabo =4 THEN '양한방협진' "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "WHEN a2.ch_jabo =5 THEN '보훈일반질환' "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "ELSE ' ' END as ch_jabo, "
            ' Only a positive ch_etc2 is shown; zero, negatives and NULL become a space.
            sQuery = sQuery & vbCrLf & " a1.it_jinchal, CASE WHEN a2.ch_etc2 > 0 then a2.ch_etc2 "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "ELSE ' ' END as ch_etc2 , "
            ' Takes the most recent bh row for the chart whose type is not above the stay's type
            ' and whose date is not after the stay's start. E.g. bh rows dated 20240101 and
            ' 20240301 with a start of 20240215 give the 20240101 row's code.
            sQuery = sQuery & vbCrLf & " (SELECT bh_saupkiho FROM bh "
            sQuery = sQuery & vbCrLf & vbTab & " WHERE bh_chart = it_chart "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & "AND bh_yuhyung <= a2.ch_yuhyung "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & "AND bh_chymd <= a2.ch_startymd "
            sQuery = sQuery & vbCrLf & vbTab & "ORDER BY bh_chymd DESC LIMIT 1 ) as bh_saupkiho,"
            ' jh_saupmyung is a space placeholder so the DataTable has a writable column that the
            ' row loop fills.
            sQuery = sQuery & vbCrLf & "  ' ' as jh_saupmyung, c.wj_etc3, c.wj_etc6, "
            sQuery = sQuery & vbCrLf & "  CASE WHEN a1.it_gongsang <>'0' THEN a1.it_gongsang "
            sQuery = sQuery & vbCrLf & vbTab & vbTab & vbTab & "ELSE ' ' END it_gongsang "
            ' Comma joins are inner joins, so a stay without a matching it or wj row is dropped.
            sQuery = sQuery & vbCrLf & " FROM it a1, ich a2, wj c "
            sQuery = sQuery & vbCrLf & " WHERE a1.it_auto = a2.ch_itauto"
            sQuery = sQuery & vbCrLf & " AND a2.ch_chart = c.wj_chart "
            sQuery = sQuery & vbCrLf & " AND a2.ch_saup ='" & SqlText(sSaup) & "' "

            ' Checked: stays overlapping the month, starting on or before its last day and either
            ' open or ending on or after its first day. Unchecked: only stays whose end date falls
            ' in the month. E.g. for 202403, an open stay from 20240210 is included only when
            ' checked.
            If chkIng.Checked = True Then
                sQuery = sQuery & vbCrLf & " AND a2.ch_startymd  <= '" & SqlText(sEDate) & "' "
                sQuery = sQuery & vbCrLf & " AND ( a2.ch_endymd = '' OR ( a2.ch_endymd <> '' AND a2.ch_endymd >= '" &
                         SqlText(sFDate) & "' )) "
            Else
                sQuery = sQuery & vbCrLf & " AND LEFT(a2.ch_endymd,6)  = '" & SqlText(Strings.Left(Ym, 6)) & "' "
            End If

            ' "10" means all types, so no type filter is added.
            If Trim(sYuhyung) <> "10" Then
                sQuery = sQuery & vbCrLf & " AND a2.ch_yuhyung = '" & SqlText(sYuhyung) & "' "
            End If

            ' Unchecked keeps ch_kwamok below '80', checked keeps '80' and above; both are string
            ' comparisons.
            If _frmChungGu.chkHan.Checked = False Then
                sQuery = sQuery & vbCrLf & " AND a2.ch_kwamok < '80' "
            Else
                sQuery = sQuery & vbCrLf & " AND a2.ch_kwamok >= '80' "
            End If

            ' An empty result ends the method here with the progress bar hidden and the busy flag
            ' lowered.
            myDt = modCommon.My_SELECT(myCon, sQuery, "")
            ' 주민번호 암호화 2019.11.25

            If myDt.Rows.Count = 0 Then
                myDt = Nothing
                _frmChungGu.subFormIng = False
                cBar.Visible = False
                Exit Sub
            End If

            For Each BunRows In myDt.Rows
                ' DoEvents keeps the form responsive and is what lets subFormEnd be set by the
                ' user between rows.
                Application.DoEvents()

                If _frmChungGu.subFormEnd Then
                    _frmChungGu.subFormIng = False
                    cBar.Visible = False
                    Exit Sub
                End If

                ' Appending "" turns a NULL code into an empty string, so stays with no bh match
                ' skip the lookup and keep the space placeholder.
                Ar_Neu = Trim(BunRows("bh_saupkiho") & "")
                ' 사업기호 2010.08.23
                If Ar_Neu <> "" Then
                    sQuery = " SELECT jh_saupmyung FROM jh "
                    sQuery = sQuery & " WHERE jh_saupkiho = '" & SqlText(Ar_Neu) & "' "
                    ' One jh query runs per row with a code; only the first matching name is
                    ' copied, and no match leaves the placeholder.
                    jhDt = modCommon.My_SELECT(myCon, sQuery, "")
                    If jhDt.Rows.Count > 0 Then
                        DRS = jhDt.Select()
                        BunRows("jh_saupmyung") = Trim(DRS(0)("jh_saupmyung") & "")
                    End If
                End If

                ' The decrypted value replaces the column in place, so SpreadDisplay receives
                ' plain resident numbers.
                Ar_Jumin = modCommon.DecryptValue(Trim(BunRows("itjumin")), WSREC.Setup237)
                BunRows("itjumin") = Ar_Jumin
            Next
            SpreadDisplay(myDt)
            With sprMyungdan.Sheets(1)
                Dim checkB1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
                ' Column 0 becomes a check box column after SpreadDisplay has filled the sheet.
                .Columns(0).CellType = checkB1
            End With
            ' One object is loaded by reflection and passed to every careRequest in the loop, then
            ' released after it.
            Dim crObject As Object = modCommon.DllReflection("cspCareSupply.dll", "clsCareSupply")
            With sprMyungdan.Sheets(1)
                For inC = 0 To .RowCount - 1
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then
                        _frmChungGu.subFormIng = False
                        cBar.Visible = False
                        Exit Sub
                    End If
                    ' Every field used below comes from this record, so a row whose Tag is not a
                    ' chungRecord cannot be processed.
                    chungR = .Rows(inC).Tag

                    ' "H" and "C"/"E"/"F" (in any case) are resolved through nMsgDisSeek with "1"
                    ' or "3" and the patient's number, start date without dashes and name; any
                    ' other value is copied from the cell.
                    Select Case UCase(.Cells(inC, .Columns("공상1").Index).Value)

                        Case "H"
                            Ar_Red = "1"
                            Ar_Jumin = chungR.Jumin
                            Ar_startYmd = Replace(chungR.Startymd, "-", "")
                            Ar_Name = chungR.Suname
                            chungR.Gongsang = modChunggu.nMsgDisSeek(Ar_Red, Ar_Jumin, Ar_startYmd, Ar_Name, "", "")

                        Case "C", "E", "F"
                            Ar_Red = "3"
                            Ar_Jumin = chungR.Jumin
                            Ar_startYmd = Replace(chungR.Startymd, "-", "")
                            Ar_Name = chungR.Suname
                            chungR.Gongsang = modChunggu.nMsgDisSeek(Ar_Red, Ar_Jumin, Ar_startYmd, Ar_Name, "", "")

                        Case Else
                            chungR.Gongsang = Trim(.Cells(inC, .Columns("공상1").Index).Value)
                    End Select

                    ' A "0" code is stored as empty, so it matches a blank code in the comparisons
                    ' below.
                    If Trim(chungR.Gongsang) = "0" Then chungR.Gongsang = ""
                    ' 세부내역일 경우 서버에 입력값 조회하여 비교하기
                    If careSeek = True Then
                        ' 실급여 입력 값이면... 2018.01.17
                        chChanging = False
                        Ar_Neu = Trim(chungR.Yuhyung)

                        ' Only types 04 and 05 make eligibility requests; other types go straight
                        ' to the comparisons with whatever scrR and ecrR already hold.
                        If Ar_Neu = "04" Or Ar_Neu = "05" Then
                            ' The second lookup date is today unless the stay has an end date that
                            ' sorts earlier as a string, e.g. end 20240310 read on 20240420 gives
                            ' 20240310.
                            strData = Format(Now.Date, "yyyyMMdd")

                            If Trim(chungR.Endymd) <> "" Then
                                If Trim(chungR.Endymd) < Trim(strData) Then _
                                        strData = chungR.Endymd
                            End If

                            ' First lookup at the stay's start date fills scrR; a failed request
                            ' marks the row changed and jumps past all display columns.
                            If (_frmChungGu.careRequest(crObject, sSaup, chungR.Jumin, chungR.Suname,
                                            Replace(chungR.Startymd, "-", ""), chungR.Jinchal,
                                            chungR.motherJumin, chungR.motherName)) Then
                                chungR.scrR = _frmChungGu.careRead(sSaup, chungR.Chart, chungR.Jinchal,
                                                         Replace(chungR.Startymd, "-", ""), chungR.Jumin,
                                                         chungR.Suname)
                            Else
                                chChanging = True
                                GoTo exNext
                            End If


                            ' Second lookup at the end-or-today date fills ecrR, with the same
                            ' failure handling.
                            If (_frmChungGu.careRequest(crObject, sSaup, chungR.Jumin, chungR.Suname,
                                            Replace(strData, "-", ""), chungR.Jinchal, chungR.motherJumin,
                                            chungR.motherName)) Then
                                chungR.ecrR = _frmChungGu.careRead(sSaup, chungR.Chart, chungR.Jinchal,
                                                         Replace(strData, "-", ""), chungR.Jumin, chungR.Suname)
                            Else
                                chChanging = True
                                GoTo exNext
                            End If
                        End If

                        ' Columns ending in 2 show the start-date snapshot; type, class, business
                        ' code and 공상 are compared with the stay's own values, and each mismatch
                        ' is coloured by changingSpread and flags the row.
                        .Cells(inC, .Columns("취득일자2").Index).Text = modCommon.Dtrim(chungR.scrR.Chymd)
                        .Cells(inC, .Columns("취득일자2").Index).Tag = chungR.scrR.disRegPrsonText
                        .Cells(inC, .Columns("유형2").Index).Text = Trim(chungR.scrR.Yuhyung)

                        If Trim(chungR.Yuhyung) <> Trim(chungR.scrR.Yuhyung) Then
                            changingSpread(inC, .Columns("유형2").Index)
                            chChanging = True
                        End If

                        .Cells(inC, .Columns("종별2").Index).Text = modCommon.CodeMyungSeek("종별", chungR.scrR.Jongbl, False, "", False)

                        If Trim(chungR.Jongbl) <> Trim(chungR.scrR.Jongbl) Then
                            changingSpread(inC, .Columns("종별2").Index)
                            chChanging = True
                        End If

                        .Cells(inC, .Columns("사업기호2").Index).Text = Trim(chungR.scrR.Saupkiho)

                        If Trim(chungR.Saupkiho) <> Trim(chungR.scrR.Saupkiho) Then
                            changingSpread(inC, .Columns("사업기호2").Index)
                            chChanging = True
                        End If

                        .Cells(inC, .Columns("공상2").Index).Text = Trim(chungR.scrR.Gongsang) & " " &
                                                                    modCommon.CodeMyungSeek("공상", chungR.scrR.Gongsang, False, "", False)

                        If Trim(chungR.Gongsang) <> Trim(chungR.scrR.Gongsang) Then
                            changingSpread(inC, .Columns("공상2").Index)
                            chChanging = True
                        End If

                        ' The qualification dates and benefit-limit fields of the start snapshot
                        ' are shown but not compared.
                        .Cells(inC, .Columns("자격시작일2").Index).Text = modCommon.Dtrim(chungR.scrR.Symd)
                        .Cells(inC, .Columns("자격종료일2").Index).Text = modCommon.Dtrim(chungR.scrR.Eymd)
                        .Cells(inC, .Columns("급여제한일2").Index).Text = modCommon.Dtrim(chungR.scrR.Resymd)
                        .Cells(inC, .Columns("급여제한구분2").Index).Text = Trim(chungR.scrR.resGubun) & " " &
                                                                            clsCalcModule.getResGubunName(
                                                                                chungR.scrR.resGubun)

                        ' Columns ending in 3 show the later snapshot and are compared with the
                        ' start snapshot rather than the stay, so they reveal changes during the
                        ' stay.
                        .Cells(inC, .Columns("취득일자3").Index).Text = modCommon.Dtrim(chungR.ecrR.Chymd)
                        .Cells(inC, .Columns("취득일자3").Index).Tag = chungR.ecrR.disRegPrsonText
                        .Cells(inC, .Columns("유형3").Index).Text = Trim(chungR.ecrR.Yuhyung)

                        If Trim(chungR.scrR.Yuhyung) <> Trim(chungR.ecrR.Yuhyung) Then
                            changingSpread(inC, .Columns("유형3").Index)
                            chChanging = True
                        End If

                        .Cells(inC, .Columns("종별3").Index).Text = modCommon.CodeMyungSeek("종별", chungR.ecrR.Jongbl, False, "", False)

                        If Trim(chungR.scrR.Jongbl) <> Trim(chungR.ecrR.Jongbl) Then
                            changingSpread(inC, .Columns("종별3").Index)
                            chChanging = True
                        End If

                        .Cells(inC, .Columns("사업기호3").Index).Text = Trim(chungR.ecrR.Saupkiho)

                        If Trim(chungR.scrR.Saupkiho) <> Trim(chungR.ecrR.Saupkiho) Then
                            changingSpread(inC, .Columns("사업기호3").Index)
                            chChanging = True
                        End If

                        .Cells(inC, .Columns("공상3").Index).Text = Trim(chungR.ecrR.Gongsang) & " " &
                                                                    modCommon.CodeMyungSeek("공상", chungR.ecrR.Gongsang, False, "", False)

                        If Trim(chungR.scrR.Gongsang) <> Trim(chungR.ecrR.Gongsang) Then
                            changingSpread(inC, .Columns("공상3").Index)
                            chChanging = True
                        End If

                        .Cells(inC, .Columns("자격시작일3").Index).Text = modCommon.Dtrim(chungR.ecrR.Symd)
                        .Cells(inC, .Columns("자격종료일3").Index).Text = modCommon.Dtrim(chungR.ecrR.Eymd)
                        .Cells(inC, .Columns("급여제한일3").Index).Text = modCommon.Dtrim(chungR.ecrR.Resymd)

                        ' Unlike the start snapshot, the benefit-limit date and kind are compared
                        ' here between the two snapshots.
                        If Trim(chungR.scrR.Resymd) <> Trim(chungR.ecrR.Resymd) Then
                            changingSpread(inC, .Columns("급여제한일3").Index)
                            chChanging = True
                        End If

                        .Cells(inC, .Columns("급여제한구분3").Index).Text =
                            Trim(chungR.ecrR.resGubun) & " " & clsCalcModule.getResGubunName(chungR.ecrR.resGubun)

                        If Trim(chungR.scrR.resGubun) <> Trim(chungR.ecrR.resGubun) Then
                            changingSpread(inC, .Columns("급여제한구분3").Index)
                            chChanging = True
                        End If

' Both the normal path and a failed request land here, so a failed request always shows as
' changed.
exNext:

                        If chChanging = True Then
                            .Cells(inC, .Columns("변경").Index).Text = "1"
                        Else
                            .Cells(inC, .Columns("변경").Index).Text = " "
                        End If

                        ' Rows without a difference are hidden only when nChanged is set; they
                        ' stay in the sheet.
                        If nChanged And chChanging = False Then .Rows(inC).Visible = False

                        ' Each row gets its own button cell, salmon when the two snapshots'
                        ' disRegPrsonText differ and white otherwise.
                        Dim btnC As New FarPoint.Win.Spread.CellType.ButtonCellType
                        btnC.UseVisualStyleBackColor = False

                        btnC.ButtonColor = If(Trim(chungR.scrR.disRegPrsonText) <>
                                              Trim(chungR.ecrR.disRegPrsonText), Color.LightSalmon, Color.White)

                        .Cells(inC, .Columns("세부내역").Index).CellType = btnC
                    Else
                        ' Without careSeek nothing is compared, so the change column is blanked
                        ' for every row.
                        .Cells(inC, .Columns("변경").Index).Text = " "
                    End If
                Next

            End With
            ' The reflected object is released only after the last row has used it.
            crObject = Nothing

            cBar.Visible = False
            _frmChungGu.subFormIng = False
        End With
    End Sub

End Class
