Imports System.Linq
Imports cspCalculateStructure.clsCalculateStructure
Imports cspDrawPrint.clsDrawPrint
Imports cspModels.clsModels
Imports cspModCommon.modCommon
Imports cspChungGu.modChunggu

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps one MT008 row for the patient row dR in the gc table whose name ends in deR.dbGFile.
    ''' It looks for an MT008 row with the same week, saup, weibgu, chart, yuhyung, ackgubun, gidup
    ''' and inymd. If there is none, it inserts one with the next gc_dup. If there is one, it only
    ''' overwrites that row's gc_chamgo with the DoctorsIlsu text. Every path returns True; this
    ''' method never reports failure itself.
    ''' </summary>
    Private Function MT008Add(ByVal dR As DataRow) As Boolean

        '-------------------------------------------------------------
        'EDI 자료없이 입력하는 사항.

        Dim Chart As String = CStr(dR!gi_chart)
        Dim Yuhyung As String = CStr(dR!gi_yuhyung)
        Dim Ackgubun As String = CStr(dR!gi_ackgubun)
        Dim GiDup As String = CStr(dR!gi_dup)
        Dim Inymd As String = CStr(dR!gi_inymd)
        ' CInt(GiDup) must parse here, so a non-numeric gi_dup stops the method before any SQL
        ' runs. Dup is only a seed: the insert branch adds one to it, and the update branch
        ' replaces it with the found row's gc_dup.
        Dim Dup As Integer = gcMaxDupSeek(Chart, Yuhyung, Ackgubun, Inymd, CInt(GiDup))

        ' DoctorsIlsu is called once for the month in deR.dbYm. Its text goes to gc_chamgo on both
        ' branches.
        Dim Chamgo As String = DoctorsIlsu(deR.dbYm)

        '한의사 일수 가져온다.
        '-------------------------------------------------------------

        Dim sSql As String = ""
        Dim sSql2 As String = ""
        Dim od As DataTable
        Dim Ymd As String

        ' The table is "gc" followed by deR.dbGFile, so each file suffix addresses a different gc
        ' table. The UPDATE below reuses these key columns and adds gc_dup.
        sSql = " SELECT * FROM gc" & deR.dbGFile & " "
        sSql += vbLf & " WHERE gc_week = '" & deR.dbWeek & "' "
        sSql += vbLf & " AND gc_saup = '" & deR.dbSaup & "' "
        sSql += vbLf & " AND gc_weibgu = '" & deR.dbWeibgu & "' "
        sSql += vbLf & " AND gc_chart = '" & Chart & "' "
        sSql += vbLf & " AND gc_yuhyung = '" & Yuhyung & "' "
        sSql += vbLf & " AND gc_ackgubun = '" & Ackgubun & "' "
        ' gc_gidup is numeric, so GiDup is concatenated without quotes. Every other key is quoted
        ' as text.
        sSql += vbLf & " AND gc_gidup = " & GiDup & " "
        sSql += vbLf & " AND gc_inymd = '" & Inymd & "' "
        sSql += vbLf & " AND gc_spcode = 'MT008' "

        od = My_SELECT(myCon, sSql, deR.dbGDbName)
        ' With no MT008 row yet, a new one is written. It uses the same fixed literals as the
        ' MT050 insert: gc_section '0', gc_spgubun '1', gc_gndup 0 and single-space etc columns.
        If od.Rows.Count = 0 Then
            Ymd = CStr(dR!gi_inymd)
            ' An empty inymd is replaced with dbYm followed by "01" for gc_ymd only. gc_inymd
            ' still receives the original Inymd, even when that is empty.
            If Trim(Ymd) = "" Then
                Ymd = deR.dbYm & "01"
            End If

            ' If gcMaxDupSeek returned 3, the new row gets gc_dup 4.
            Dup += 1
            ' MySQL REPLACE INTO inserts the row. If a row with the same unique key already
            ' exists, it deletes that row and inserts this one in its place.
            sSql2 = " REPLACE INTO gc" & deR.dbGFile & " "
            sSql2 += vbLf & " ( gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, gc_chamgo, gc_yulaek, gc_sutak, "
            sSql2 += vbLf & " gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 ) "
            sSql2 += vbLf & " VALUES ( "
            sSql2 += vbLf & " '" & deR.dbWeek & "', '0', '" & deR.dbSaup & "', '" & deR.dbWeibgu & "', '" & Chart & "', '" & Yuhyung & "', "
            sSql2 += vbLf & " '" & Ackgubun & "', '" & Inymd & "', " & GiDup & ", " & CStr(Dup) & ", '1', 'MT008', 0, '" & Ymd & "', "
            ' gc_yulaek and gc_sutak are copied from dR. gc_chamgo carries the doctor-days text.
            sSql2 += vbLf & " '" & Chamgo & "', '" & dR!gi_yulaek & "', '" & dR!gi_sutak & "', ' ', ' ', ' ', ' ', ' ' ) "

            My_EXECUTE(myCon, sSql2, deR.dbGDbName)
        Else
            ' Reusing the stored gc_dup makes the UPDATE's WHERE match exactly the row found
            ' above, and no sequence number is spent.
            Dup = CInt(od.Rows(0)!gc_dup)
            ' Only gc_chamgo changes. The row's gc_ymd, gc_yulaek and gc_sutak keep their stored
            ' values.
            sSql2 = " UPDATE gc" & deR.dbGFile & " SET "
            sSql2 += vbLf & " gc_chamgo = '" & Chamgo & "' "
            sSql2 += vbLf & " WHERE gc_week = '" & deR.dbWeek & "' "
            sSql2 += vbLf & " AND gc_saup = '" & deR.dbSaup & "' "
            sSql2 += vbLf & " AND gc_weibgu = '" & deR.dbWeibgu & "' "
            sSql2 += vbLf & " AND gc_chart = '" & Chart & "' "
            sSql2 += vbLf & " AND gc_yuhyung = '" & Yuhyung & "' "
            sSql2 += vbLf & " AND gc_ackgubun = '" & Ackgubun & "' "
            sSql2 += vbLf & " AND gc_inymd = '" & Inymd & "' "
            sSql2 += vbLf & " AND gc_gidup = " & GiDup & " "
            sSql2 += vbLf & " AND gc_dup = " & CStr(Dup) & " "

            My_EXECUTE(myCon, sSql2, deR.dbGDbName)
        End If
        od = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the MT050 rows. It first deletes existing MT050 rows, then reads gh rows for the
    ''' saup in the month where gh_movesu is '5'. It writes one MT050 row for each date whose
    ''' gh_doctor is a nonzero number. It returns False only when no gh rows exist and the user
    ''' answers No.
    ''' </summary>
    Private Function MT050Add(ByVal dR As DataRow) As Boolean
        Dim rtnValue As Boolean

        '-------------------------------------------------------------
        'EDI 자료없이 입력하는 사항.

        Dim Chart As String = CStr(dR!gi_chart)
        Dim Yuhyung As String = CStr(dR!gi_yuhyung)
        Dim Ackgubun As String = CStr(dR!gi_ackgubun)
        Dim GiDup As String = CStr(dR!gi_dup)
        Dim Inymd As String = CStr(dR!gi_inymd)
        Dim Dup As Integer = gcMaxDupSeek(Chart, Yuhyung, Ackgubun, Inymd, CInt(GiDup))

        Dim Sutak As String

        '한의사 일수 가져온다.
        '-------------------------------------------------------------
        Dim sSql As String = ""
        Dim sSql2 As String = ""
        Dim od As DataTable

        ' The delete is keyed on week, saup, weibgu, yuhyung and spcode only. It therefore removes
        ' MT050 rows of every chart with this yuhyung in the period, not just dR's chart.
        sSql = " DELETE FROM gc" & deR.dbGFile & " "
        sSql += vbLf & " WHERE gc_week = '" & deR.dbWeek & "' "
        sSql += vbLf & " AND gc_saup = '" & deR.dbSaup & "' "
        sSql += vbLf & " AND gc_weibgu = '" & deR.dbWeibgu & "' "
        sSql += vbLf & " AND gc_yuhyung = '" & Yuhyung & "' "
        sSql += vbLf & " AND gc_spcode = 'MT050' "
        My_EXECUTE(myCon, sSql, deR.dbGDbName)

        sSql2 = " SELECT * FROM gh "
        sSql2 += vbLf & " WHERE gh_saup = '" & deR.dbSaup & "' "
        ' LEFT(gh_ymd, 6) keeps dates whose first six characters equal deR.dbYm.
        sSql2 += vbLf & " AND LEFT(gh_ymd, 6) = '" & deR.dbYm & "' "
        ' This is a string comparison. A trimmed week such as "1" narrows the read to the
        ' dbSymd–dbEymd range. "" or "0" keeps the whole month.
        If Trim(deR.dbWeek) > "0" Then
            sSql2 += vbLf & " AND gh_ymd >= '" & deR.dbSymd & "' "
            sSql2 += vbLf & " AND gh_ymd <= '" & deR.dbEymd & "' "
        End If
        sSql2 += vbLf & " AND gh_movesu = '5' "
        sSql2 += vbLf & " ORDER BY gh_ymd ASC "

        od = My_SELECT(myCon, sSql2, "")
        ' The delete has already run at this point. If the user chooses to continue, the result is
        ' True but no MT050 rows remain. DefaultButton2 makes No the default answer.
        If od.Rows.Count = 0 Then
            od = Nothing
            rtnValue = False
            If MsgBox("한의사 토.공휴일 근무현황이 없습니다.!!" & vbCrLf & "그래도, 계속하시겠습니까?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "샘 플 회 사 (주)") = MsgBoxResult.Yes Then
                rtnValue = True
            End If
        Else
            rtnValue = True
            For Each od2Row As DataRow In od.Rows
                Dim Ymd As String = Trim(od2Row!gh_ymd & "")
                ' An empty or non-numeric gh_doctor leaves Doctor at 0, so that date is skipped.
                Dim Doctor As Single = 0

                If IsNumeric(Trim(od2Row!gh_doctor & "")) Then
                    Doctor = CSng(Trim(od2Row!gh_doctor & ""))
                End If

                If Doctor <> 0 Then
                    ' For example, a doctor value of 1.5 gives the date followed by "/1.5", and 2
                    ' gives "/2.0". This text is stored in gc_chamgo, while gc_sutak still takes
                    ' dR's gi_sutak.
                    Sutak = Ymd & "/" & Format(Doctor, "0.0")

                    ' Dup advances once per written date. A seed of 3 with two nonzero dates gives
                    ' gc_dup values 4 and 5.
                    Dup += 1
                    sSql = " REPLACE INTO gc" & deR.dbGFile & " "
                    sSql += vbLf & " ( gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, gc_chamgo, gc_yulaek, gc_sutak, "
                    sSql += vbLf & " gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 ) "
                    sSql += vbLf & " VALUES ( "
                    sSql += vbLf & " '" & deR.dbWeek & "', '0', '" & deR.dbSaup & "', '" & deR.dbWeibgu & "', '" & Chart & "', '" & Yuhyung & "', "
                    sSql += vbLf & " '" & Ackgubun & "', '" & Inymd & "', " & GiDup & ", " & CStr(Dup) & ", '1', 'MT050', 0, '" & Ymd & "', "
                    sSql += vbLf & " '" & Sutak & "', '" & dR!gi_yulaek & "', '" & dR!gi_sutak & "', ' ', ' ', ' ', ' ', ' ' ) "

                    My_EXECUTE(myCon, sSql, deR.dbGDbName)
                End If
            Next

            od = Nothing
        End If

        '-------------------------------------------------------------

        Return rtnValue
    End Function


    ''' <summary>
    ''' Rebuilds the single MT055 row. It deletes existing MT055 rows for the period and yuhyung,
    ''' then reads docilsu rows for the saup and month. It joins each doctor number with its day
    ''' count, prefixes the total of the day counts, and inserts one row. It returns False, with a
    ''' message, when docilsu has no rows; otherwise it returns True.
    ''' </summary>
    Private Function MT055Add(ByVal odR As DataRow) As Boolean
        Dim rtnValue As Boolean

        ' Add MT055 자료없이 입력

        Dim Chart As String = odR!gi_chart
        Dim YuhYung As String = odR!gi_yuhyung
        Dim Ackgubun As String = odR!gi_ackgubun
        Dim GiDup As String = odR!gi_dup
        Dim Inymd As String = odR!gi_inymd
        Dim iWeek As String = deR.dbWeek
        ' Val gives 0 for non-numeric text. Any week outside 1 to 6 becomes "0", but only for the
        ' docilsu lookup; the gc delete and insert still use deR.dbWeek as it stands.
        If Val(iWeek) < 1 Or Val(iWeek) > 6 Then
            iWeek = "0"
        End If

        Dim Dup As Integer = gcMaxDupSeek(Chart, YuhYung, Ackgubun, Inymd, CInt(GiDup))

        Dim Sutak As String

        '한의사 일수 가져온다.
        '-------------------------------------------------------------
        Dim sSql As String = ""
        Dim sSql2 As String = ""
        Dim od As DataTable

        ' Like the MT050 delete, this ignores chart, ackgubun, inymd and gidup.
        sSql = " DELETE FROM gc" & deR.dbGFile & " "
        sSql += " WHERE gc_week = '" & deR.dbWeek & "' "
        sSql += " AND gc_saup = '" & deR.dbSaup & "' "
        sSql += " AND gc_weibgu = '" & deR.dbWeibgu & "' "
        sSql += " AND gc_yuhyung = '" & YuhYung & "' "
        sSql += " AND gc_spcode = 'MT055' "
        My_EXECUTE(myCon, sSql, deR.dbGDbName)

        sSql2 = " SELECT * FROM docilsu "
        sSql2 += " WHERE di_index = '1' "
        sSql2 += " AND di_saup = '" & deR.dbSaup & "' "
        sSql2 += " AND di_ym = '" & deR.dbYm & "' "

        ' Weibgu "1" matches docilsu rows on exact start and end dates. Any other weibgu matches
        ' di_weibgu '' or '2' together with the normalised week.
        If Trim(deR.dbWeibgu) = "1" Then
            sSql2 += " AND di_weibgu = '1' "
            sSql2 += " AND di_symd = '" & deR.dbSymd & "' "
            sSql2 += " AND di_eymd = '" & deR.dbEymd & "' "
        Else
            sSql2 += " AND di_weibgu IN ( '', '2' ) "
            sSql2 += " AND di_week = '" & iWeek & "' "
        End If

        ' This ordering fixes the order of the doctor/day pairs inside Sutak.
        sSql2 += " ORDER BY di_jinchal ASC, di_doctorno ASC "

        od = My_SELECT(myCon, sSql2, WSREC.DBDir)
        ' The MT055 delete has already run when this early False return happens.
        If od.Rows.Count < 1 Then
            od = Nothing
            MsgBox(Format(Val(deR.dbYm), "0000년 00월") & "에 등록된 한의사근무일수가 없습니다.!!", MsgBoxStyle.Information, "샘 플 회 사 (주)")
            rtnValue = False
            Exit Function
        End If

        Dim Yuseja As Long = 0
        Sutak = ""
        For Each od2Row As DataRow In od.Rows
            Dim Doctorno As String = Trim(od2Row!di_doctorno & "")
            Dim Jinilsu As Long = od2Row!di_jinilsu

            If Trim(Sutak) = "" Then
                Sutak = Doctorno & "/" & Jinilsu
            Else
                Sutak = Sutak & "/" & Doctorno & "/" & Jinilsu
            End If

            ' Yuseja accumulates the total of di_jinilsu across all rows.
            Yuseja = Yuseja + Jinilsu
        Next
        od.Dispose()
        od = Nothing

        ' Example: rows (A, 10) and (B, 5) build "A/10/B/5" in the loop, which becomes
        ' "15/A/10/B/5".
        Sutak = Yuseja & "/" & Sutak

        Dim yyymd As String = Inymd
        If Trim(yyymd) = "" Then
            yyymd = deR.dbYm & "01"
        End If

        ' Only one row is written, so gc_dup is the seed plus one. The etc columns here are empty
        ' strings rather than the single spaces used by MT008 and MT050.
        Dup += 1
        sSql = " REPLACE INTO gc" & deR.dbGFile & " "
        sSql += " ( gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, gc_chamgo, gc_yulaek, gc_sutak, "
        sSql += " gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 ) "
        sSql += " VALUES ( "
        sSql += " '" & deR.dbWeek & "', '0', '" & deR.dbSaup & "', '" & deR.dbWeibgu & "', '" & Chart & "', '" & YuhYung & "', '" & Ackgubun & "', '" & Inymd & "', " & GiDup & ", " & CStr(Dup) & ", '1', "
        ' The built Sutak text goes into gc_chamgo, and gc_sutak receives odR's gi_sutak.
        sSql += " 'MT055', 0, '" & yyymd & "', '" & Sutak & "', '" & odR!gi_yulaek & "', '" & odR!gi_sutak & "', '', '', '', '', '' ) "

        My_EXECUTE(myCon, sSql, deR.dbGDbName)

        Return True
    End Function
    ''' <summary>
    ''' Rebuilds the MJ005 rows like MT050Add, but with three differences. The gh_movesu value comes
    ''' from ghType. The date range is dbSymd–dbEymd when both are set, otherwise the month prefix.
    ''' Every gh row is written, including those with zero doctors. It returns True on every path.
    ''' </summary>
    Private Function MJ005Add(ByVal odR As DataRow, ByVal ghType As String) As Boolean
        Dim rtnValue As Boolean

        ' Add MJ005 자료없이 입력

        Dim Chart As String = Trim(odR!gi_chart & "")
        Dim YuhYung As String = Trim(odR!gi_yuhyung & "")
        Dim Ackgubun As String = Trim(odR!gi_ackgubun & "")
        ' GiDup is not trimmed, unlike the other keys. CInt on the next call still has to parse
        ' it.
        Dim GiDup As String = odR!gi_dup
        Dim giInymd As String = Trim(odR!gi_inymd & "")
        Dim Yulaek As String = Trim(odR!gi_yulaek & "")
        Dim Sutak As String = Trim(odR!gi_sutak & "")

        Dim Dup As Integer = gcMaxDupSeek(Chart, YuhYung, Ackgubun, giInymd, CInt(GiDup))
        Dim Chamgo As String

        Dim sSql As String = ""
        Dim sSql2 As String = ""
        Dim od As DataTable
        Dim tYmd As String
        Dim tDoctor As Double

        sSql = " DELETE FROM gc" & deR.dbGFile & " "
        sSql += " WHERE gc_week = '" & deR.dbWeek & "' "
        sSql += " AND gc_saup = '" & deR.dbSaup & "' "
        sSql += " AND gc_weibgu = '" & deR.dbWeibgu & "' "
        sSql += " AND gc_yuhyung = '" & YuhYung & "' "
        sSql += " AND gc_spcode = 'MJ005' "
        My_EXECUTE(myCon, sSql, deR.dbGDbName)

        sSql2 = " SELECT * FROM gh "
        sSql2 += " WHERE gh_saup = '" & deR.dbSaup & "' "
        ' The explicit range is used only when both bounds are non-blank. Otherwise LIKE dbYm%
        ' keeps dates that start with the month.
        If Trim(deR.dbSymd) <> "" And Trim(deR.dbEymd) <> "" Then
            sSql2 += " AND gh_ymd >= '" & deR.dbSymd & "' "
            sSql2 += " AND gh_ymd <= '" & deR.dbEymd & "' "
        Else
            sSql2 += " AND gh_ymd LIKE '" & deR.dbYm & "%' "
        End If
        sSql2 += " AND gh_movesu = '" & ghType & "' "
        sSql2 += " ORDER BY gh_ymd ASC "

        od = My_SELECT(myCon, sSql2, WSREC.DBDir)

        ' An empty gh result is not an error here. True is returned after the delete, leaving no
        ' MJ005 rows.
        If od.Rows.Count < 1 Then
            od = Nothing
            rtnValue = True
            Return rtnValue
        End If

        For Each od2Row As DataRow In od.Rows
            tYmd = Trim(od2Row!gh_ymd & "")

            ' Val returns 0 for blank or non-numeric text and the leading number for mixed text,
            ' so "1.5x" gives 1.5. A zero produces "/0.0" and is still written.
            tDoctor = Val(Trim(od2Row!gh_doctor & ""))

            Chamgo = tYmd & "/" & Format(tDoctor, "0.0")

            ' Each gh row takes the next gc_dup, counting up from the gcMaxDupSeek seed.
            Dup += 1
            sSql = " REPLACE INTO gc" & deR.dbGFile & " "
            sSql += " ( gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, gc_chamgo, gc_yulaek, gc_sutak, "
            sSql += " gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 ) "
            sSql += " VALUES ( "
            sSql += " '" & deR.dbWeek & "', '0', '" & deR.dbSaup & "', '" & deR.dbWeibgu & "', '" & Chart & "', '" & YuhYung & "', '" & Ackgubun & "', '" & giInymd & "', " & GiDup & ", " & CStr(Dup) & ", '1', "
            sSql += " 'MJ005', 0, '" & tYmd & "', '" & Chamgo & "', '" & Yulaek & "', '" & Sutak & "', '', '', '', '', '' ) "

            My_EXECUTE(myCon, sSql, deR.dbGDbName)
        Next

        od = Nothing
        rtnValue = True

        Return rtnValue
    End Function

    ''' <summary>
    ''' Prepares EDI data for each gt row in the period whose gt_sutak falls between '70' and '71',
    ''' optionally limited to one saupkiho. For each saupkiho it calls IlyunAdd, ChungNoSave,
    ''' GunsuCheck and V010JaboMaking, in that order. ediEnding becomes True once any saupkiho
    ''' completes V010JaboMaking. A cancel, a GunsuCheck result starting with "N", or a failed
    ''' making step leaves the sub at once, without the closing message.
    ''' </summary>
    Private Sub V010JaboReady(ByVal Yoyangkiho As String, ByRef ediEnding As Boolean)

        '-------------------------------------------------------------------
        'EDI 준비작업을 실행하는 명령이다.

        ediEnding = False
        Dim sSql As String
        Dim od As DataTable
        Dim ChungNo As String

        '-------------------------------------------------------------------

        sSql = " SELECT * FROM gt" & deR.dbGFile & "  "
        sSql += " WHERE gt_week = '" & deR.dbWeek & "' "
        sSql += " AND gt_saup = '" & deR.dbSaup & "' "
        sSql += " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        ' These are text comparisons, so '70', '705' and '71' qualify and '72' does not.
        sSql += " AND gt_sutak >= '70' "
        sSql += " AND gt_sutak <= '71' "
        ' As text, "", "0" and "00" are not greater than "00", so they select every saupkiho. A
        ' value such as "01" filters to one.
        If Trim(deR.dbJaboKiho) > "00" Then
            sSql += " AND gt_saupkiho = '" & deR.dbJaboKiho & "' "
        End If
        sSql += " ORDER BY gt_saupkiho ASC "

        od = My_SELECT(myCon, sSql, deR.dbGDbName)
        ' With no rows, ediEnding stays False and only the no-data message is shown.
        If od.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            od = Nothing
            Exit Sub
        End If

        ' The medlog.enc file in EDISendDir is produced once, before any saupkiho is processed.
        Call modChunggu.ENCFileMaking(modChunggu.EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        For Each odr As DataRow In od.Rows
            ' DoEvents keeps the form responsive and lets subFormEnd be set between saupkiho.
            ' Leaving here keeps whatever ediEnding already holds.
            Application.DoEvents()
            If _frmChungGu.subFormEnd Then Exit Sub
            Dim Saupkiho As String = Trim(odr!gt_saupkiho & "")

            'EDI환자로 찾지않고 요양기관번호로 찾아라.1999-07-16
            '------------------------------------------------------

            If deR.dbGubun.ToUpper = "K" Then
                lblinfo.Text = "자동차보험 장기요양 EDI 준비작업" & "-" & Saupkiho & "(" & modChunggu.brNameSeek("09" & Saupkiho) & ")"
            Else
                lblinfo.Text = "자동차보험 EDI 준비작업" & "-" & Saupkiho & "(" & modChunggu.brNameSeek("09" & Saupkiho) & ")"
            End If

            ' When IlyunAdd returns False, the saupkiho is skipped without a message and ediEnding
            ' is left unchanged.
            If IlyunAdd("07", Saupkiho) Then
                ErrLog2("ChungNoSave", False)
                ChungNo = ChungNoSave("07", Saupkiho, Nothing)
                ErrLog2("ChungNoSave==" & ChungNo, False)

                Dim GunsuChk As String = GunsuCheck("07", Saupkiho)
                ' A GunsuCheck result beginning with "N" stops the whole run, not only this
                ' saupkiho. The text from HLeft is shown to the user.
                If Strings.Left(GunsuChk, 1) = "N" Then
                    Msg(HLeft(GunsuChk, 3, False), MessageBoxButtons.OK, 1, "")
                    od = Nothing
                    Exit Sub
                End If

                '----------------------------------------------------------------------
                If Not V010JaboMaking(CInt(ChungNo), Yoyangkiho, Saupkiho) Then
                    od = Nothing
                    Exit Sub
                End If
                ' Once set, ediEnding is never reset. A later saupkiho that IlyunAdd skips still
                ' ends with the completion message.
                ediEnding = True
                ChungNo = _frmChungGu.ChungNoRead
            End If

        Next

        od = Nothing

        ' This is reached only when the loop finishes without an early exit.
        If ediEnding Then
            Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        Else
            Msg("EDI 준비작업이 실패하였습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If

    End Sub
End Class
