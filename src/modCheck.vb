' Resets review flags and removes per-file review data for one business unit (saup). gTableCheck
' makes sure the seven tables named by a prefix plus dbGFile exist. dbDelete first sends the gi
' rows through simsaEndUpdateAll, which resets flags on the linked ich or monthly jr/cjr records,
' and then deletes the rows from all seven tables in one batch. simsaEndUpdate picks its target
' from each giR: Weibgu "1" goes to ich, and otherwise the Week field or the Naewonil day mask
' decides which monthly tables and days are updated. All SQL is built by string concatenation,
' with values passed through SqlValue.
Imports MySql.Data.MySqlClient
Imports cspModCommon

Partial Module modCheck
    Private Property frmCheck As frmCheck
    Private onSimsa As Boolean = False

    Public Sub gTableCheck(ByRef odeR As DBEntri, ByVal dbGFile As String)
        Dim jrTbl As String = ""

        jrTbl = "gumsaek"
        ' The seven prefixes are the same ones dbDelete clears, so each dbGFile gets the full set
        ' of tables it later deletes from.
        cspModCommon.TableCreate(myCon, jrTbl, odeR.dbGDbName, {"gi" & dbGFile, "gc" & dbGFile, "gs" & dbGFile,
                                                                "gn" & dbGFile, "ge" & dbGFile, "gy" & dbGFile,
                                                                "gt" & dbGFile})
    End Sub

    ''' <summary>
    ''' Writes the review flag on the records linked to each gi row of the saup, optionally narrowed
    ''' to one Yuhyung. onlyEnd both limits the rows to gi_okchk '1' and writes '1' instead of '0';
    ''' the check flag is always written as '0'.
    ''' </summary>
    Public Sub simsaEndUpdateAll(ByVal odeR As DBEntri, ByVal Yuhyung As String, Optional onlyEnd As Boolean = False)
        Dim dt1 As DataTable
        Dim msSQL As String
        Dim giR As cspCalculateStructure.clsCalculateStructure.giRecord

        ' Decryptsql adds a computed column aliased gijumin next to all gi columns, so
        ' giReadFromRs gets the decrypted value from the same row.
        msSQL = $" SELECT *, {Decryptsql("gi_jumin", "gijumin")} FROM {"gi" & odeR.dbGFile}
     WHERE 1=1 "
        msSQL = msSQL & $" AND gi_saup = '{SqlValue(odeR.dbSaup)}' "
        If Trim(Yuhyung) <> "" Then msSQL = msSQL & $" AND gi_yuhyung = '{SqlValue(Yuhyung)}' "
        If onlyEnd Then msSQL = msSQL & " AND gi_okchk = '1' "
        dt1 = My_SELECT(myCon, msSQL, odeR.dbGDbName)

        ' No matching gi rows means nothing to reset, so the table is released and the Sub
        ' returns.
        If dt1.Rows.Count = 0 Then
            dt1.Dispose()
            dt1 = Nothing
            Exit Sub
        End If

        For Each dt1ROW As DataRow In dt1.Rows
            giR = giReadFromRs(dt1ROW)
            ' Each row is passed to its own Transaction call rather than one call for all rows. Ym
            ' is the first six characters of Inymd, used only when the Naewonil mask is expanded.
            Transaction(myCon, Sub()
                                   simsaEndUpdate(odeR.dbJDbName, giR, If(onlyEnd, "1", "0"), "0", Left(giR.Inymd, 6))
                               End Sub, True)
        Next
        dt1.Dispose()
        dt1 = Nothing
    End Sub

    Public Sub dbDelete(ByVal odeR As DBEntri)
        Dim msSQL As String
        Dim strSql As List(Of String)
        Dim Yuhyung As String
        ' A Yuhyung filter applies only when the start and end values are equal; a real range
        ' gives "", which deletes every type for the saup.
        Yuhyung = If(Trim(odeR.dbSYuhyung) = Trim(odeR.dbEYuhyung), odeR.dbSYuhyung, "")
        ' The reset must run before the deletes, because it reads the gi rows they remove. When
        ' dbChunggu is "2" or "9" it is skipped and the linked flags keep their values.
        If Trim(odeR.dbChunggu) <> "2" And Trim(odeR.dbChunggu) <> "9" Then simsaEndUpdateAll(odeR, Yuhyung, False)

        strSql = New List(Of String)
        'gi, ge, gc, gn, gs, gt, gy
        msSQL = " DELETE FROM gi" & odeR.dbGFile & " "
        msSQL = msSQL & " WHERE gi_saup = '" & SqlValue(odeR.dbSaup) & "' "
        If Trim(Yuhyung) <> "" Then msSQL = msSQL & " AND gi_yuhyung = '" & SqlValue(Yuhyung) & "' "
        strSql.Add(msSQL)

        msSQL = " DELETE FROM ge" & odeR.dbGFile & " "
        msSQL = msSQL & " WHERE ge_saup = '" & SqlValue(odeR.dbSaup) & "' "
        If Trim(Yuhyung) <> "" Then msSQL = msSQL & " AND ge_yuhyung = '" & SqlValue(Yuhyung) & "' "
        strSql.Add(msSQL)

        msSQL = " DELETE FROM gc" & odeR.dbGFile & " "
        msSQL = msSQL & " WHERE gc_saup = '" & SqlValue(odeR.dbSaup) & "' "
        If Trim(Yuhyung) <> "" Then msSQL = msSQL & " AND gc_yuhyung = '" & SqlValue(Yuhyung) & "' "
        strSql.Add(msSQL)

        msSQL = " DELETE FROM gn" & odeR.dbGFile & " "
        msSQL = msSQL & " WHERE gn_saup = '" & SqlValue(odeR.dbSaup) & "' "
        If Trim(Yuhyung) <> "" Then msSQL = msSQL & " AND gn_yuhyung = '" & SqlValue(Yuhyung) & "' "
        strSql.Add(msSQL)

        msSQL = " DELETE FROM gs" & odeR.dbGFile & " "
        msSQL = msSQL & " WHERE gs_saup = '" & SqlValue(odeR.dbSaup) & "' "
        If Trim(Yuhyung) <> "" Then msSQL = msSQL & " AND gs_yuhyung = '" & SqlValue(Yuhyung) & "' "
        strSql.Add(msSQL)

        msSQL = " DELETE FROM gt" & odeR.dbGFile & " "
        msSQL = msSQL & " WHERE gt_saup = '" & SqlValue(odeR.dbSaup) & "' "
        ' gt is filtered by comparing the first character of gt_sutak with the second character of
        ' Yuhyung; for example, Yuhyung "12" matches gt_sutak values starting with "2".
        If Trim(Yuhyung) <> "" Then msSQL = msSQL & " AND LEFT(gt_sutak, 1) = '" & SqlValue(Mid(Yuhyung, 2, 1)) & "' "
        strSql.Add(msSQL)

        msSQL = " DELETE FROM gy" & odeR.dbGFile & " "
        msSQL = msSQL & " WHERE gy_saup = '" & SqlValue(odeR.dbSaup) & "' "
        If Trim(Yuhyung) <> "" Then msSQL = msSQL & " AND gy_yuhyung = '" & SqlValue(Yuhyung) & "' "
        strSql.Add(msSQL)

        ' The seven statements are joined with ";" and sent in a single My_EXECUTE call.
        msSQL = Join(strSql.ToArray, ";")
        My_EXECUTE(myCon, msSQL, odeR.dbGDbName)
    End Sub

    Private Sub simsaEndUpdate(ByVal jdbName As String, ByVal giR As cspCalculateStructure.clsCalculateStructure.giRecord, simsaEnd As String, checkEnd As String, Ym As String)
        Dim msSQL As String
        Dim jrTbl As String

        ' Weibgu "1" records are updated in ich in the WSREC.DBDir database, not in jdbName. The
        ' Exit Sub leaves the jr tables untouched for them.
        If Trim(giR.Weibgu) = "1" Then
            msSQL = " UPDATE ich SET "
            msSQL = msSQL & " ch_simchk = '" & SqlValue(simsaEnd) & "', "
            msSQL = msSQL & " ch_etc10 = '" & SqlValue(checkEnd) & "', "
            msSQL = msSQL & " ch_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            msSQL = msSQL & " ch_upuser = '" & SqlValue(USERNAME) & "' "
            msSQL = msSQL & " WHERE ch_chart = '" & SqlValue(giR.Chart) & "' "
            msSQL = msSQL & " AND ch_ibymd = '" & SqlValue(giR.Ibymd) & "' "
            msSQL = msSQL & " AND ch_yuhyung = '" & SqlValue(giR.Yuhyung) & "' "
            msSQL = msSQL & " AND ch_startymd = '" & SqlValue(giR.Chymd) & "' "
            msSQL = msSQL & " AND ch_endymd = '" & SqlValue(giR.Teymd) & "' "
            msSQL = msSQL & " AND ch_saup = '" & SqlValue(giR.Saup) & "' "
            msSQL = msSQL & " AND ch_jabo = '" & SqlValue(giR.Etc1) & "' "
            msSQL = msSQL & " AND ch_etc7 = '" & SqlValue(giR.Etc15) & "' "
            ' For Etc1 "3", rows are also matched on ch_etc5. Because the comparison is on
            ' strings, a blank itSanghae or "0" takes the < '1' branch, which matches ch_etc5
            ' values of blank or '0' alike.
            If Trim(giR.Etc1) = "3" Then
                If Trim(giR.itSanghae) < "1" Then
                    msSQL = msSQL & " AND ch_etc5 < '1' "
                Else
                    msSQL = msSQL & " AND ch_etc5 = '" & SqlValue(giR.itSanghae) & "' "
                End If
            End If

            My_EXECUTE(myCon, msSQL, WSREC.DBDir)
            Exit Sub
        End If

        ' Week is compared as a string; a single digit from 0 to 6 means one update for Inymd in
        ' its month's jr table. When Setup4 is "Y", the cjr table for that month is updated as
        ' well.
        If Trim(giR.Week) >= "0" And Trim(giR.Week) <= "6" Then
            jrTbl = "jr" & Left(giR.Inymd, 6)
            jinryoSimsaUpdate(jdbName, jrTbl, simsaEnd, checkEnd, giR.Saup, giR.Weibgu, giR.Chart, giR.Yuhyung, giR.Inymd)

            If UCase(Trim(WSREC.Setup4)) = "Y" Then
                jrTbl = "cjr" & Left(giR.Inymd, 6)
                jinryoSimsaUpdate(jdbName, jrTbl, simsaEnd, checkEnd, giR.Saup, giR.Weibgu, giR.Chart, giR.Yuhyung, giR.Inymd)
            End If
        Else
            ' Otherwise every day flagged in Naewonil gets its own update, and each day's table is
            ' chosen by that day's year-month.
            Dim naewonilDays As String()
            naewonilDays = naewonilToDays(giR.Naewonil, Ym)

            Dim sDay As String
            ' The loop starts at 1 because index 0 of naewonilToDays is an empty placeholder.
            For FiDx As Integer = 1 To UBound(naewonilDays)
                sDay = naewonilDays(FiDx)
                jrTbl = "jr" & Left(sDay, 6)
                jinryoSimsaUpdate(jdbName, jrTbl, simsaEnd, checkEnd, giR.Saup, giR.Weibgu, giR.Chart, giR.Yuhyung, sDay)

                If UCase(Trim(WSREC.Setup4)) = "Y" Then
                    jrTbl = "cjr" & Left(sDay, 6)
                    jinryoSimsaUpdate(jdbName, jrTbl, simsaEnd, checkEnd, giR.Saup, giR.Weibgu, giR.Chart, giR.Yuhyung, sDay)
                End If
            Next
        End If
    End Sub

    Private Function naewonilToDays(ByVal Naewonil As String, ByVal Ym As String) As String()
        Dim nIDX As Integer
        Dim iDay() As String = Nothing
        ' Slot 0 is a placeholder so the days sit at indexes 1..n and UBound equals the day count.
        ' A mask with no "9" returns one empty slot, with UBound 0.
        ReDim Preserve iDay(0)

        nIDX = 0
        Dim FiDx As Integer
        For FiDx = 1 To 31
            ' Position n of the mask stands for day n. A mask with "9" at positions 1 and 4 yields
            ' {"", Ym & "01", Ym & "04"}. Mid returns "" past the end, so a shorter mask simply
            ' yields fewer days.
            If Mid(Naewonil, FiDx, 1) = "9" Then
                nIDX = nIDX + 1
                ReDim Preserve iDay(nIDX)
                iDay(nIDX) = Ym & Format(FiDx, "00")
            End If
        Next

        naewonilToDays = iDay
    End Function

    Private Sub jinryoSimsaUpdate(ByVal jdbName As String, ByVal jrTbl As String, simsaEnd As String, checkEnd As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Ymd As String)
        ' Any error raised in this Sub is ignored and execution continues, so a failing update for
        ' one table or day does not stop the caller's loop.
        On Error Resume Next

        Dim msSQL As String

        msSQL = " UPDATE " & jrTbl & " SET "
        msSQL = msSQL & " jr_simsa = '" & SqlValue(simsaEnd) & "', "
        msSQL = msSQL & " jr_etc20 = '" & SqlValue(checkEnd) & "', "
        msSQL = msSQL & " jr_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        ' The updating user comes from cUsrR.ID here, whereas the ich update uses USERNAME.
        msSQL = msSQL & " jr_upuser = '" & SqlValue(cUsrR.ID) & "' "
        msSQL = msSQL & " WHERE jr_saup = '" & SqlValue(Saup) & "' "
        msSQL = msSQL & " AND jr_weibgu = '" & SqlValue(Weibgu) & "'  "
        msSQL = msSQL & " AND jr_chart = '" & SqlValue(Chart) & "'  "
        msSQL = msSQL & " AND jr_yuhyung = '" & SqlValue(Yuhyung) & "'  "
        msSQL = msSQL & " AND jr_ymd = '" & SqlValue(Ymd) & "' "
        My_EXECUTE(myCon, msSQL, jdbName)

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Escapes quotes and backslashes for embedding the value in a single-quoted MySQL literal;
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function
End Module
