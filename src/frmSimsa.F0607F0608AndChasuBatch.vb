' Shows the review result lines for one claim and rebuilds the review round list from detail
' tables. F0607Load and F0608Load each run a filtered query and write their rows into a sheet of
' sprResultList. F0607Load also merges in matching item rows from a gi/gn table pair in a database
' chosen per line. The delete menu reads the active row of sprChasu through deRecordSetting, asks
' for confirmation and flags the chasulist row as deleted. The rebuild runs chasuListMakingBatch,
' then giToChasuTableBatch for each gi table found, then chasuListTableInsert for each new
' week/type/claim combination.
Imports cspCalculate
Imports cspModCommon.modCommon
Imports cspRefInterface.cspRefSelect
Imports ComPublic.cCompub
Imports cspModCOmRecord.cRecFile
Imports cspModels
Imports braneTec.modChunggu
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports Newtonsoft.Json
Imports cspModCOmSpread
Imports cspModComRecord

Imports cspCalculateStructure
Imports cspModCOmSpread.modComSpread

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False and leaves sheet 1 untouched when f0607 has no matching rows. Otherwise it
    ''' writes each f0607 line and expands it with its item details, so one line can take several
    ''' sheet rows.
    ''' </summary>
    Private Function F0607Load(Chasu As String, jupNum As String, mcNum As String, Chilyun As String, mIlyun As String, cNum As String) As Boolean
        Dim Sql As String
        Dim SR As DataTable

        Dim Sql0 As String
        Dim gTable As String = ""

        Dim gTbl As String = ""

        Dim SRg As DataTable


        Sql = " SELECT * FROM f0607 "
        Sql &= vbCrLf & " WHERE f0607_schasu = '" & EscapeSqlLiteral(Chasu) & "'  "
        Sql &= vbCrLf & " AND f0607_jupnum = '" & EscapeSqlLiteral(jupNum) & "'  "
        Sql &= vbCrLf & " AND f0607_mcnum = '" & EscapeSqlLiteral(mcNum) & "'  "
        Sql &= vbCrLf & " AND f0607_chilyun = '" & EscapeSqlLiteral(Chilyun) & "'  "
        Sql &= vbCrLf & " AND f0607_cnum = '" & EscapeSqlLiteral(cNum) & "'  "
        ' Matches milyun as given and as its numeric value, so a stored "12" is found for an input
        ' of "00012" (Val gives 12) and the reverse.
        Sql &= vbCrLf & " AND ( f0607_milyun = '" & EscapeSqlLiteral(mIlyun) & "' OR f0607_milyun = '" & Val(mIlyun) & "' ) "

        Sql &= vbCrLf & " ORDER BY f0607_julnum ASC, f0607_dup ASC "


        SR = My_SELECT(myCon, Sql, "")

        If SR.Rows.Count = 0 Then
            SR.Dispose() : SR = Nothing
            F0607Load = False
            Exit Function
        End If

        Dim Row As Integer

        Dim TbName As String = "", Saup As String = "", Weibgu As String = "", dbGubun As String = "", WeekGb As String = "", Hanbang As String = ""

        Dim DBName As String = ""

        Row = 0
        ' Row is the next sheet row to write. RowCount grows one row per f0607 line, plus the
        ' number of detail rows when any exist.
        With sprResultList.Sheets(1)
            For Each dRow As DataRow In SR.Rows
                .RowCount = Row + 1
                .Cells(Row, 0).Text = Trim(dRow("f0607_julnum") & "")
                .Cells(Row, 1).Text = Trim(dRow("f0607_sayu") & "")
                .Cells(Row, 2).Text = SayuSeek("0", "F", Trim(dRow("f0607_sayu") & ""), "")
                .Cells(Row, 3).Text = Trim(dRow("f0607_ycode") & "")

                .Cells(Row, 5).Text = Format(Val(dRow("f0607_danga")), "#,###")
                .Cells(Row, 6).Text = Format(Val(dRow("f0607_htoyak")), "#,##0.0###")
                .Cells(Row, 7).Text = Format(Val(dRow("f0607_ilto")), "#,##0.0#")
                .Cells(Row, 8).Text = Format(Val(dRow("f0607_chongto")), "#,###")
                .Cells(Row, 9).Text = Format(dRow("f0607_kumak"), "#,###")

                .Cells(Row, 15).Text = Trim(dRow("f0607_bigo") & "")

                Dim cNums As String = Trim(dRow("f0607_cnum") & "")

                Dim Ym As String = ""
                Dim Sde As String = ""
                Dim dbChasu As String = ""

                ' When ChasuChk returns False the line keeps only its f0607 columns and no detail
                ' query runs.
                If ChasuChk(cNums, TbName, Saup, Weibgu, dbGubun, WeekGb, Hanbang, Ym, Sde, dbChasu) = False Then
                    GoTo nextBun
                End If

                Try

                    ' The detail tables live in the database named from Weibgu, Saup and Hanbang,
                    ' not in the default database that was used for f0607.
                    DBName = EDIResultDBNmsetting(Weibgu, Saup, Hanbang)

                    ' The detail tables share the suffix of TbName from its third character on.
                    ' For example, "ab1234" gives gi1234 and gn1234.
                    gTable = "gi" & Mid(TbName, 3)
                    gTbl = "gn" & Mid(TbName, 3)

                    Sql0 = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,  "
                    Sql0 &= vbCrLf & "    gn_ycode, gn_myung, gn_ilto, gn_chongto, gn_toyak, gn_kumak, gn_danga, gn_mdanga, gn_drugmargin "
                    Sql0 &= vbCrLf & " FROM " & gTable & " left outer join " & gTbl & " "
                    ' Each gn row joins to its gi header on week, business, in/out code, chart,
                    ' type, date and ack code, and gn_gidup links to gi_dup.
                    Sql0 &= vbCrLf & "  ON  gi_week = gn_week  AND gi_saup = gn_saup AND gi_weibgu = gn_weibgu AND gi_chart = gn_chart  "

                    Sql0 &= vbCrLf & " AND gi_yuhyung = gn_yuhyung AND gi_inymd = gn_inymd AND gi_ackgubun = gn_ackgubun AND gi_dup = gn_gidup "

                    Sql0 &= vbCrLf & " WHERE gi_week = '" & EscapeSqlLiteral(WeekGb) & "' "
                    Sql0 &= vbCrLf & " AND gi_saup  = '" & EscapeSqlLiteral(Saup) & "' "
                    Sql0 &= vbCrLf & " AND gi_weibgu  = '" & EscapeSqlLiteral(Weibgu) & "' "
                    ' Only detail items whose gn_dup equals this f0607 line number are returned.
                    Sql0 &= vbCrLf & " AND gn_dup = '" & EscapeSqlLiteral(Trim(dRow("f0607_julnum") & "")) & "' "
                    ' gi_ilyun is stored as five digits, so "12" is padded to "00012" before
                    ' comparing.
                    Sql0 &= vbCrLf & " AND gi_ilyun = '" & Format(Val(mIlyun), "00000") & "' "

                    Sql0 &= vbCrLf & " AND gi_yuhyung = '05' "
                    ' My_SELECT receives DBName here, so the query runs against the database
                    ' chosen above.
                    SRg = My_SELECT(myCon, Sql0, DBName)

                    ' With no details the line still advances Row through nextBun, so it takes
                    ' exactly one sheet row.
                    If SRg.Rows.Count = 0 Then
                        GoTo nextBun
                    End If

                    '계산내역 세부내역은 요양기관세부내역에서 발생한 건으로 다시 한번 압축 재 나열한다.
                    .RowCount += SRg.Rows.Count

                    ' The first detail row overwrites columns 3 and 4 of the f0607 line's own row.
                    ' Later details fill the rows below, where the f0607 columns stay blank. For
                    ' example, a line at row 0 with 3 details fills rows 0 to 2.
                    For Each dRowg As DataRow In SRg.Rows

                        .Cells(Row, 3).Text = Trim(dRowg("gn_ycode") & "")
                        .Cells(Row, 4).Text = Trim(dRowg("gn_myung") & "")

                        .Cells(Row, 10).Text = Format(dRowg("gn_danga"), "#,###")
                        .Cells(Row, 11).Text = Format(dRowg("gn_toyak"), "#,##0.0###")
                        .Cells(Row, 12).Text = Format(dRowg("gn_ilto"), "#,##0.0#")
                        .Cells(Row, 13).Text = Format(dRowg("gn_chongto"), "#,###")
                        .Cells(Row, 14).Text = Format(dRowg("gn_kumak"), "#,###")

                        Row += 1
                    Next

                    ' Row now sits one past the last detail row. Stepping back one cancels the
                    ' increment at nextBun, so the next f0607 line starts right after its details;
                    ' in the example it starts at row 3.
                    Row -= 1

                    SRg = Nothing

                Catch ex As Exception

                End Try

nextBun:
                Row += 1

            Next

            ' Each expanded line leaves one spare row at the end of RowCount. This trims the sheet
            ' to the last row holding data.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

        SR.Dispose() : SR = Nothing

        F0607Load = True

    End Function

    ''' <summary>
    ''' Returns False when f0608 has no matching rows. Otherwise it fills sheet 3 with exactly one
    ''' row per record, sorted by gyobu and then by line number.
    ''' </summary>
    Private Function F0608Load(Chasu As String, jupNum As String, mcNum As String, Chilyun As String, mIlyun As String, cNum As String) As Boolean
        Dim SR As DataTable
        Dim Sql As String

        Sql = " SELECT * FROM f0608  "
        Sql &= vbCrLf & " WHERE f0608_schasu = '" & EscapeSqlLiteral(Chasu) & "'  "
        Sql &= vbCrLf & " AND f0608_jupnum = '" & EscapeSqlLiteral(jupNum) & "'  "
        Sql &= vbCrLf & " AND f0608_mcnum = '" & EscapeSqlLiteral(mcNum) & "'  "
        Sql &= vbCrLf & " AND f0608_chilyun = '" & EscapeSqlLiteral(Chilyun) & "'  "
        Sql &= vbCrLf & " AND f0608_cnum = '" & EscapeSqlLiteral(cNum) & "'  "
        ' Uses the same padded-or-numeric milyun match as F0607Load.
        Sql &= vbCrLf & " AND ( f0608_milyun = '" & EscapeSqlLiteral(mIlyun) & "' OR f0608_milyun = '" & Val(mIlyun) & "' ) "

        Sql &= vbCrLf & " ORDER BY f0608_gyobu ASC, f0608_julnum ASC, f0608_dup ASC "

        SR = My_SELECT(myCon, Sql, "")

        If SR.Rows.Count = 0 Then
            SR.Dispose() : SR = Nothing
            F0608Load = False
            Exit Function
        End If

        Dim Row As Long
        Row = 0
        With sprResultList.Sheets(3)
            .RowCount = SR.Rows.Count
            For Each dRow As DataRow In SR.Rows
                ' gyobu is shown as 13 zero-padded digits split 8-5. For example, 1234567890123
                ' becomes "12345678-90123" and 123 becomes "00000000-00123".
                .Cells(Row, 0).Text = Format(Val(Trim(dRow("f0608_gyobu") & "")), "00000000-00000")
                .Cells(Row, 1).Text = Trim(dRow("f0608_julnum") & "")
                .Cells(Row, 2).Text = Trim(dRow("f0608_sayu") & "")
                .Cells(Row, 3).Text = SayuSeek("0", "F", Trim(dRow("f0608_sayu") & ""), "")
                .Cells(Row, 4).Text = Format(Val(dRow("f0608_haesu")), "#,###")
                .Cells(Row, 5).Text = Trim(dRow("f0608_bigo") & "")

                Row += 1
            Next
        End With

        SR.Dispose() : SR = Nothing

        F0608Load = True
    End Function


    ''' <summary>
    ''' Returns "" when no ich row matches all five keys or when ch_etc4 is not "3". Otherwise it
    ''' returns the label for ch_etc9. Only the first matching row is read.
    ''' </summary>
    Private Function ichSpGubunSeek(Chart As String, Yuhyung As String,
                                    Ibymd As String, Startymd As String, Jabo As String) As String

        Dim Sql As String
        Dim SR As DataTable

        Sql = " SELECT ch_etc4, ch_etc9 FROM ich 
                WHERE ch_chart = '" & EscapeSqlLiteral(Chart) & "' 
                AND ch_ibymd = '" & EscapeSqlLiteral(Ibymd) & "'
                AND ch_yuhyung = '" & EscapeSqlLiteral(Yuhyung) & "' 
                AND ch_startymd = '" & EscapeSqlLiteral(Startymd) & "'
                AND ch_jabo = '" & EscapeSqlLiteral(Jabo) & "' "
        SR = My_SELECT(myCon, Sql, WSREC.DBDir)
        If SR.Rows.Count < 1 Then
            SR.Dispose() : SR = Nothing

            ichSpGubunSeek = ""
            Exit Function
        End If


        Dim SpGbm As String = Trim(SR.Rows(0)("ch_etc4") & "")
        Dim SpGname As String = "", SpDesc As String = ""

        If Trim(SpGbm) = "3" Then
            SpDesc = Trim(SR.Rows(0)("ch_etc9") & "")
            SpGname = spGubunNameSeek(SpDesc)
        End If


        SR.Dispose() : SR = Nothing
        ichSpGubunSeek = SpGname

    End Function

    ''' <summary>
    ''' Turns Nothing into "" and escapes it with MySqlHelper.EscapeString, so the text can be
    ''' placed between single quotes in the statements built here.
    ''' </summary>
    Private Shared Function EscapeSqlLiteral(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Codes "1" to "6" have their own labels. Any other value, including an empty string, maps to
    ''' "특정기간".
    ''' </summary>
    Private Function spGubunNameSeek(spGubun As String) As String

        Select Case Trim(spGubun)
            Case "1"
                spGubunNameSeek = "폐렴"
            Case "2"
                spGubunNameSeek = "패혈증"
            Case "3"
                spGubunNameSeek = "ICU"
            Case "4"
                spGubunNameSeek = "격리실"
            Case "5"
                spGubunNameSeek = "외과적수술"
            Case "6"
                spGubunNameSeek = "체내출혈"
            Case Else
                spGubunNameSeek = "특정기간"
        End Select
    End Function

    ''' <summary>
    ''' Marks the chasulist row behind the active sprChasu row as deleted instead of removing it.
    ''' Nothing happens if Jogun fails or the user answers No.
    ''' </summary>
    Private Sub mnuChasuDelete_Click(sender As Object, e As EventArgs) Handles mnuChasuDelete.Click
        Dim deR As New DBEntri, Sql As String
        Dim Row As Integer, Auto As Double
        With sprChasu.Sheets(0)
            Dim GetColumnIndex = Function(colName As String) .Columns(colName).Index
            Row = .ActiveRowIndex : Auto = 0
            ' A non-numeric Auto cell leaves Auto at 0, and the update then targets cl_auto = 0.
            If IsNumeric(.Cells(Row, GetColumnIndex("Auto")).Value) Then Auto = CDbl(.Cells(Row, GetColumnIndex("Auto")).Value)

            If _frmChungGu.Jogun(deR) = False Then Exit Sub


            deRecordSetting(deR, Row)

            ' dbYm is shown through Val and "0000년 00월", so "202003" reads "2020년 03월".
            If MsgBox(Format(Val(deR.dbYm), "0000년 00월") & " " &
                      deR.dbYuhyungMyung & " " & deR.dbChasu & "차 자료를 삭제하시겠습니까?" &
                      vbCrLf & "해당 유형 전체데이터가 삭제됩니다.!!", MsgBoxStyle.YesNo, "예 시 소 프 트 (주)") = MsgBoxResult.No Then
                Exit Sub
            End If

            Transaction(myCon, Sub()

                               End Sub)

            ' Sets cl_dc to '1' and records the user and the time as yyyyMMddHHmmss, so the
            ' deletion can be traced later.
            Sql = " UPDATE chasulist SET
                cl_dc = '1', 
                cl_dcuser = '" & EscapeSqlLiteral(cUsrR.ID) & "',
                cl_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s')
                WHERE cl_auto = " & Auto & " "
            My_EXECUTE(myCon, Sql, WSREC.DBDir)

            '2020-03-06 차수관리화면 데이터 리로드
            SimsaChasuListLoad()

        End With
    End Sub

    ''' <summary>
    ''' Copies the key columns of one sprChasu row into odeR. Columns are looked up by their key, so
    ''' this depends on the sheet defining those column keys.
    ''' </summary>
    Public Sub deRecordSetting(ByRef odeR As DBEntri, Row As Integer)

        With sprChasu.Sheets(0)
            odeR.dbChasu = Trim(.Cells(Row, .Columns("차수").Index).Value)

            odeR.dbWeek = .Cells(Row, .Columns("week").Index).Value
            odeR.dbGubun = .Cells(Row, .Columns("gubun").Index).Value
            odeR.dbYuhyung = .Cells(Row, .Columns("yuhyung").Index).Value
            odeR.dbChunggu = .Cells(Row, .Columns("chunggu").Index).Value


            ' Dashes are removed from the dates, so "2020-03-01" becomes "20200301".
            odeR.dbSymd = Replace(.Cells(Row, .Columns("시작일자").Index).Value, "-", "")
            odeR.dbEymd = Replace(.Cells(Row, .Columns("종료일자").Index).Value, "-", "")

            ' Setting both range ends to the same type limits later work to this single type.
            odeR.dbSYuhyung = odeR.dbYuhyung
            odeR.dbEYuhyung = odeR.dbYuhyung

            ' dbSde and dbYm are not set here, so the file name uses whatever values odeR already
            ' held.
            odeR.dbGFile = odeR.dbSde & odeR.dbGubun & odeR.dbChasu & odeR.dbYm

        End With
    End Sub

    Private Sub chk정액수가색적용안함_Click(sender As Object, e As EventArgs) Handles chk정액수가색적용안함.Click
        ' The checkbox state is saved as soon as it is clicked, so it persists between sessions.
        Dim setting As New My.MySettings
        setting.Simsa_정액수가색적용안함 = chk정액수가색적용안함.Checked
        setting.Save()
    End Sub

    Private Sub btnChasuMake_Click(sender As Object, e As EventArgs) Handles btnChasuMake.Click
        chasuListMakingBatch()
    End Sub

    ''' <summary>
    ''' Finds every table starting with "gi" in any schema whose name contains "gdata". Each table
    ''' is handed to giToChasuTableBatch with exExist True. When nothing is found it returns without
    ''' showing the completion message.
    ''' </summary>
    Private Sub chasuListMakingBatch()
        Dim Sql As String
        Dim SR As DataTable


        Sql = " 
      SELECT DISTINCT TABLE_SCHEMA, TABLE_NAME FROM INFORMATION_SCHEMA.COLUMNS
      WHERE TABLE_SCHEMA LIKE '%gdata%' 
      AND TABLE_NAME Like 'gi%' "

        SR = My_SELECT(myCon, Sql, deR.dbGDbName)

        If SR.Rows.Count < 1 Then
            SR.Dispose() : SR = Nothing
            Exit Sub
        End If

        Dim gdbName As String
        Dim giTbl As String
        For Each dRow As DataRow In SR.Rows
            gdbName = Trim(dRow("TABLE_SCHEMA") & "")
            giTbl = Trim(dRow("TABLE_NAME") & "")

            giToChasuTableBatch(gdbName, giTbl, True)

        Next

        SR.Dispose() : SR = Nothing

        Msg("작업이 완료되었습니다.!", MessageBoxButtons.OK, 1, "")

    End Sub

    ''' <summary>
    ''' Derives every chasulist key from the table and schema names. For table "giabc123456", myYear
    ''' is "a", myChasu is "b", myGubun is "c" and ymd is "123456".
    ''' </summary>
    Private Sub giToChasuTableBatch(gdbName As String, giTbl As String, Optional exExist As Boolean = False)

        Dim Sql As String
        Dim SR As DataTable

        Dim myYear As String = Mid(giTbl, 3, 1)
        Dim myChasu As String = Mid(giTbl, 4, 1)
        Dim myGubun As String = Mid(giTbl, 5, 1)
        Dim ymd As String = Mid(giTbl, 6, 6)

        Dim YuhyungCode As String = ""
        Dim WeekCode As String = ""
        Dim ChungguCode As String = ""

        Dim HospID As String = ""

        Dim preChK As String = "", cChK As String = ""
        ' For schema "Higdata07", Sde is "H", SaupCode is "07" and WeibguCode is "1". A schema
        ' without "igdata" in its name gets WeibguCode "2".
        Dim Sde As String = If(UCase(Microsoft.VisualBasic.Left(gdbName, 1)) = "H", "H", "Y")
        Dim SaupCode As String = Microsoft.VisualBasic.Right(gdbName, 2)
        Dim WeibguCode As String = If(InStr(gdbName, "igdata") > 0, "1", "2")

        Sql = " SELECT DISTINCT gi_week, gi_yuhyung, gi_chunggu FROM " & giTbl & " "
        Sql &= " WHERE gi_saup = '" & EscapeSqlLiteral(SaupCode) & "' "
        Sql &= " And gi_weibgu = '" & EscapeSqlLiteral(WeibguCode) & "' "
        Sql &= " ORDER BY gi_week, gi_yuhyung, gi_chunggu"

        SR = My_SELECT(myCon, Sql, gdbName)

        If SR.Rows.Count < 1 Then
            SR.Dispose() : SR = Nothing
            Exit Sub
        End If

        For Each dRow As DataRow In SR.Rows

            WeekCode = Trim(dRow("gi_week") & "") : YuhyungCode = Trim(dRow("gi_yuhyung") & "") : ChungguCode = Trim(dRow("gi_chunggu") & "")

            Dim ShallExist As Boolean = False

            ' Claim codes other than "1" and "2" are folded into "0". Only code "2" sets
            ' ShallExist.
            Select Case Trim(ChungguCode)
                Case "1", "2"
                Case Else
                    ChungguCode = "0"
            End Select

            ShallExist = Trim(ChungguCode) = "2"

            ' Duplicates are skipped only against the previous row. Because the query is sorted,
            ' codes such as "3" and "4" for the same week and type sit next to each other. Both
            ' fold to "0", so only the first of them is inserted.
            cChK = WeekCode & YuhyungCode & ChungguCode

            If Trim(preChK) <> Trim(cChK) Then

                ' HospID is always passed as "" from this path.
                chasuListTableInsert(Sde, SaupCode, ymd, WeibguCode, myYear, myChasu, myGubun, YuhyungCode, WeekCode,
                                     ChungguCode, "", "", HospID, "", ShallExist, exExist)


                preChK = cChK
            End If
        Next

        SR.Dispose() : SR = Nothing

    End Sub

    Partial Friend Structure DetailHang
        Public Shared Hang1_1 As String()
        Public Shared HangKita As String()
    End Structure

End Class
