' Builds the fixed-width EDI send files for one workers' compensation claim batch and writes them
' to EDISendDir. It reserves a claim sequence through IlyunAdd and ChungNoSave, turns it into the
' ten-character chungNo, writes medlog.enc, then writes one header line to M010.1 from totals over
' the gt table and one line to M010.2 from up to nine careilsu rows. It then walks every gi row
' and, for each one, writes one line to M020.1 and detail lines to M020.2 through M020.5 from the
' matching gs, gn, ge and gc rows. Every detail line starts with chungNo plus the gi_ilyun number,
' which keys it to its M020.1 line. The shared form state deR, WKSREC, WSREC, myCon and cBar
' drives the run, and _frmChungGu.subFormEnd is polled between rows so the user can stop it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports cspModCommon
Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Yoyangkiho is not looked up here; it is copied into the 7-wide field of the M010.1 header
    ''' and of every M020.1 line.
    ''' </summary>
    Private Sub V070SanjaeReady(ByVal Yoyangkiho As String)

        ' There is one record variable per output file: dr for M010.1, ex for M010.2, and gi, gs,
        ' gn, ge and gc for M020.1 through M020.5. The gi-to-gc variables are refilled for each
        ' claim row and each detail row, and every field is assigned just before it is appended to
        ' lineString.
        Dim dr As M0101V070
        Dim ex As M0102V070
        Dim gi As M0201V070
        Dim gs As M0202V070
        Dim gn As M0203V070
        Dim ge As M0204V070
        Dim gc As M0205V070
        Dim len11 As Long
        Dim len12 As Long
        Dim len2 As Long
        Dim selectSQL As String
        Dim selectSQL1 As String
        Dim sangSQL As String
        Dim wTable As DataTable
        Dim mTable As DataTable
        Dim sTable As DataTable
        Dim m0101Chk As Boolean
        Dim M0101filePath As String
        Dim M0102filePath As String

        Dim M0201filePath As String
        Dim M0202filePath As String
        Dim M0203filePath As String
        Dim M0204filePath As String
        Dim M0205filePath As String
        Dim errCode As String
        Dim errMsg As String

        Dim sTmp As String
        Dim j As Long
        Dim cntTotal As Long
        Dim m0202Count As Integer
        Dim kwamokArr() As String
        Dim sangArr() As Sangbyung
        Dim kFlag As Boolean

        Dim chungNo As String : Dim ddQuery As String : Dim i As Long
        Dim kwamok As String : Dim p As Integer : Dim saveOkay As Boolean
        Dim owenNo As String : Dim tmp As String
        Dim ciLen As Integer : Dim ResultCode As String : Dim baseRow() As DataRow
        Dim seriNO As String : Dim gsRow As DataRow : Dim lineString As String

        ' Nothing is written when IlyunAdd reports failure for type "08", so no sequence is
        ' reserved and no file is touched.
        If IlyunAdd("08", "") = False Then Exit Sub

        Call ErrLog2("ChungNoSave", False)
        Dim Yuhyung As String : Yuhyung = "08"
        Dim saupKiho As String : saupKiho = ""
        Dim NewChungNo As String
        Dim chasuRec As cspCalculateStructure.clsCalculateStructure.chasuRecord
        ' ChungNoSave returns the claim sequence for type "08" as text, and the Select below
        ' formats it into chungNo. It is logged before and after the call so a failure can be
        ' placed in the log.
        NewChungNo = ChungNoSave(Yuhyung, saupKiho, chasuRec)
        Call ErrLog2("ChungNoSave==" & NewChungNo, False)

        Me.lblinfo.Text = "산재 EDI 준비작업(" & WSREC.Setup77 & ")"

        ' chungNo is always 10 characters: for "S", six-character dbYm plus a 4-digit number
        ' (NewChungNo "7" gives dbYm & "0007"); for "F", dbYm plus "A" plus 3 digits (dbYm &
        ' "A007"). This holds only while NewChungNo is at most 9999 ("S") or 999 ("F"). A
        ' non-numeric NewChungNo becomes 0 through Val. Any other dbGubun stops here, before any
        ' file is opened.
        Select Case deR.dbGubun.ToUpper
            Case "S"
                chungNo = Trim(deR.dbYm) & VB.Format(Val(NewChungNo), "0000")
            Case "F"
                chungNo = Trim(deR.dbYm) & "A" & VB.Format(Val(NewChungNo), "000")
            Case Else
                Exit Sub
        End Select

        ' The progress bar stays visible on every early Exit Sub below; only the normal end of the
        ' method hides it again.
        cBar.IsRunning = True
        cBar.Visible = True

        ' medlog.enc is written before any M0xx file, from the site, department and title stored
        ' on deR.
        Call ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        M0101filePath = EDISendDir & "M010.1"
        M0102filePath = EDISendDir & "M010.2"

        Dim sw As System.IO.StreamWriter
        ' Every output file is written in ks_c_5601-1987 with append set to False, so each run
        ' overwrites what a previous run left. The field widths passed to HLeft therefore apply to
        ' text in that encoding.
        sw = New System.IO.StreamWriter(M0101filePath, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ' Each SUM adds the four column groups (noon, yul, aek, old) row by row and then totals
        ' them over all gt rows for the current saup and weibgu. gtcnt and gtchung feed the M010.1
        ' counts and amounts.
        ddQuery = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak) AS gttoyak, "
        ddQuery = ddQuery & vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu) AS gtilsu, "
        ddQuery = ddQuery & vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt) AS gtcnt, "
        ddQuery = ddQuery & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong) AS gtchong, "
        ddQuery = ddQuery & vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon) AS gtbon, "
        ddQuery = ddQuery & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung) AS gtchung, "
        ddQuery = ddQuery & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum) AS gtkikum, "
        ddQuery = ddQuery & vbCrLf & " SUM(gt_sang) AS gtsang, "
        ddQuery = ddQuery & vbCrLf & " SUM(gt_chachung) AS gtchachung "
        ddQuery = ddQuery & vbCrLf & " FROM gt" & deR.dbGFile & "  "
        ddQuery = ddQuery & vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
        ddQuery = ddQuery & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "

        mTable = My_SELECT(myCon, ddQuery, deR.dbGDbName)
        ' An aggregate with no GROUP BY returns one row even when nothing matches, with NULL sums,
        ' so the NULL test on gtcnt is what detects "no data". M010.1 has already been created at
        ' this point, so it is closed empty.
        If mTable.Rows.Count = 0 OrElse IsDBNull(mTable.Rows(0).Item("gtcnt")) Then
            Call Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            mTable = Nothing
            sw.Close()
            Exit Sub
        End If

        ' baseRow(0) is the single totals row, and it is read for both the per-type slot and the
        ' overall count and amount.
        baseRow = mTable.Select()

        lineString = ""
        i = 1
        ' ReDim Preserve grows M0101SF one slot at a time, giving indices 1 to 6, and slot 0 is
        ' never written. Each slot starts as its own type number with a zero count and amount
        ' right-aligned by RSet, for example "     0" in the six-wide count.
        Do While i <= 6
            ReDim Preserve dr.M0101SF(i)
            dr.M0101SF(i).HyungTae = CStr(i)
            dr.M0101SF(i).Gensu = RSet("0", 6)
            dr.M0101SF(i).Chung = RSet("0", 12)
            i = i + 1
        Loop

        ' The M010.1 header is one line whose HLeft widths add up to 1966: 44 for the fixed
        ' fields, 6 × 19 for the type slots, 58 for totals and names, and 1750 for the remark.
        dr.Version = "070"
        lineString = HLeft(dr.Version, 3, False)
        dr.MVersion = "070"
        lineString = lineString & HLeft(dr.MVersion, 3, False)
        dr.ChungguNO = Trim(chungNo)
        lineString = lineString & HLeft(dr.ChungguNO, 10, False)

        ' dbGubun can only be "S" or "F" here, because the chungNo Select has already exited for
        ' anything else. The same S/F split sets the form number and the sjGubun flag.
        Select Case deR.dbGubun.ToUpper
            Case "S"
                dr.Seosikno = "M110"
            Case "F"
                dr.Seosikno = "M120"
        End Select

        lineString = lineString & HLeft(dr.Seosikno, 4, False)
        dr.Yoyangkiho = Yoyangkiho
        lineString = lineString & HLeft(dr.Yoyangkiho, 7, False)
        dr.SusinSite = "2"
        lineString = lineString & HLeft(dr.SusinSite, 1, False)

        Select Case deR.dbGubun.ToUpper
            Case "S"
                dr.sjGubun = "1"
            Case "F"
                dr.sjGubun = "2"
        End Select

        lineString = lineString & HLeft(dr.sjGubun, 1, False)
        dr.Chunggu = deR.dbChunggu
        lineString = lineString & HLeft(dr.Chunggu, 1, False)
        dr.Jinym = Trim(deR.dbYm)
        lineString = lineString & HLeft(dr.Jinym, 6, False)
        dr.Chungymd = Trim(deR.dbCymd)
        lineString = lineString & HLeft(dr.Chungymd, 8, False)

        ' Only one of the six type slots carries the real totals: slot 1 when dbWeibgu is "1",
        ' otherwise slot 2. The other five keep their zero defaults.
        If Trim(deR.dbWeibgu) = "1" Then
            dr.M0101SF(1).HyungTae = "1"
            dr.M0101SF(1).Gensu = RSet(CStr(baseRow(0).Item("gtcnt")), 6)
            dr.M0101SF(1).Chung = RSet(CStr(baseRow(0).Item("gtChung")), 12)
        Else
            dr.M0101SF(2).HyungTae = "2"
            dr.M0101SF(2).Gensu = RSet(CStr(baseRow(0).Item("gtcnt")), 6)
            dr.M0101SF(2).Chung = RSet(CStr(baseRow(0).Item("gtChung")), 12)
        End If

        i = 1
        Do While i <= 6
            lineString = lineString & HLeft(dr.M0101SF(i).HyungTae, 1, False)
            lineString = lineString & HLeft(dr.M0101SF(i).Gensu, 6, False)
            lineString = lineString & HLeft(dr.M0101SF(i).Chung, 12, False)
            i = i + 1
        Loop

        ' The same gtcnt and gtchung are written again as the file-level total after the six
        ' slots. Since only one slot is filled, the total always equals that slot.
        dr.Gensu = baseRow(0).Item("gtcnt")
        lineString = lineString & HLeft(dr.Gensu, 6, False)
        dr.Chung = baseRow(0).Item("gtChung")
        lineString = lineString & HLeft(dr.Chung, 12, False)
        ' WKSREC is indexed by the saup code, and its Daepyo and ChungName fill the two 20-wide
        ' name fields.
        dr.Chungname = WKSREC(deR.dbSaup).Daepyo
        lineString = lineString & HLeft(dr.Chungname, 20, False)
        dr.Damdang = WKSREC(deR.dbSaup).ChungName
        lineString = lineString & HLeft(dr.Damdang, 20, False)

        ' When dbChamgo is Nothing, vbNullChar is passed to HLeft instead of the empty string, but
        ' the field still takes its 1750 width.
        If deR.dbChamgo Is Nothing Then
            dr.Chamgo = ""
            lineString = lineString & HLeft(vbNullChar, 1750, False)
        Else
            dr.Chamgo = deR.dbChamgo
            lineString = lineString & HLeft(dr.Chamgo, 1750, False)
        End If

        mTable = Nothing
        ' M010.1 holds exactly this one line.
        sw.WriteLine(lineString)
        sw.Close()

        ' M010.2 is created and truncated even when careilsu returns no rows, so that case leaves
        ' an empty file.
        sw = New System.IO.StreamWriter(M0102filePath, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ddQuery = " SELECT * FROM careilsu  "
        ddQuery = ddQuery & vbCrLf & " WHERE ci_saup = '" & deR.dbSaup & "' "
        ddQuery = ddQuery & vbCrLf & " AND ci_key = '" & deR.dbYm & "' "
        ' LIMIT 9 matches the nine M0102SF slots. The i > 9 test in the loop below is a second cap
        ' on the same count.
        ddQuery = ddQuery & vbCrLf & " LIMIT 9 "


        mTable = My_SELECT(myCon, ddQuery, "")

        If mTable.Rows.Count > 0 Then
            Application.DoEvents()
            If _frmChungGu.subFormEnd = True Then
                sw.Close()
                Exit Sub
            End If

            lineString = ""

            ex.Initialize()

            ex.ChungguNO = Trim(chungNo)
            lineString = lineString & HLeft(ex.ChungguNO, 10, False)

            ' M0102SF is sized 0 to 9 and all ten slots are initialized. Rows go into slots 1 to
            ' 9, and slot 0 is never written.
            ReDim Preserve ex.M0102SF(9)

            i = 0
            Do While i <= 9
                ex.M0102SF(i).Initialize()
                i = i + 1
            Loop

            i = 0
            ' Rows fill slots in query order from 1. With three rows, slots 4 to 9 keep their
            ' initialized values and are still written below.
            For Each gRow As DataRow In mTable.Rows

                i = i + 1
                If i > 9 Then
                    Exit For
                End If

                ex.M0102SF(i).gTerm = Trim(gRow("ci_symd") & "") & Trim(gRow("ci_eymd") & "")
                ex.M0102SF(i).gGrade = Trim(gRow("ci_field1") & "")
                ex.M0102SF(i).gRate = Trim(gRow("ci_field4") & "")
                ' Bed and person counts go through Val and become four digits, so "25" becomes
                ' "0025" and a blank becomes "0000".
                ex.M0102SF(i).gBeds = VB.Format(Val(Trim(gRow("ci_field2") & "")), "0000")
                ex.M0102SF(i).gPersons = VB.Format(Val(Trim(gRow("ci_field3") & "")), "0000")

            Next

            ' The line always has nine slots of 26 characters after the 10-character claim number,
            ' 244 in all, whatever the row count.
            i = 1
            Do While i <= 9
                lineString = lineString & HLeft(ex.M0102SF(i).gTerm, 16, False)
                lineString = lineString & HLeft(ex.M0102SF(i).gGrade, 1, False)
                lineString = lineString & HLeft(ex.M0102SF(i).gRate, 1, False)
                lineString = lineString & HLeft(ex.M0102SF(i).gBeds, 4, False)
                lineString = lineString & HLeft(ex.M0102SF(i).gPersons, 4, False)
                i = i + 1
            Loop

            sw.WriteLine(lineString)

        End If

        mTable = Nothing
        sw.Close()

        lineString = ""

        ' Decryptsql adds a decrypted resident-number column under the alias gijumin, which
        ' DecryptValue reads later together with gi_enctype.
        ddQuery = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & ""
        ddQuery = ddQuery & vbCrLf & " WHERE gi_saup = '" & deR.dbSaup & "' "
        ddQuery = ddQuery & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "

        ' Six-character year-month strings compare in calendar order. From that period on, claims
        ' are sorted by gi_jy first; earlier periods sort by gi_sutak and gi_saupkiho before it.
        ' This order is the order of lines in every M020 file.
        If Trim(deR.dbYm) >= "200505" Then
            ddQuery = ddQuery & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        Else
            ddQuery = ddQuery & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If

        wTable = My_SELECT(myCon, ddQuery, deR.dbGDbName)

        ' Returning here leaves M010.1 and M010.2 written and closed but opens none of the M020
        ' files.
        If wTable.Rows.Count = 0 Then
            Call Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            wTable = Nothing
            Exit Sub
        End If

        ' len12 is the number of claims and the divisor for the percentage shown at the end of
        ' each claim.
        len12 = wTable.Rows.Count


        M0201filePath = EDISendDir & "M020.1"
        M0202filePath = EDISendDir & "M020.2"
        M0203filePath = EDISendDir & "M020.3"
        M0204filePath = EDISendDir & "M020.4"
        M0205filePath = EDISendDir & "M020.5"

        Dim sw01 As System.IO.StreamWriter
        Dim sw02 As System.IO.StreamWriter
        Dim sw03 As System.IO.StreamWriter
        Dim sw04 As System.IO.StreamWriter
        Dim sw05 As System.IO.StreamWriter

        ' From here on, every exit path closes all five writers before leaving: the three cancel
        ' checks, the missing-diagnosis abort and the normal end.
        sw01 = New System.IO.StreamWriter(M0201filePath, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        sw02 = New System.IO.StreamWriter(M0202filePath, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        sw03 = New System.IO.StreamWriter(M0203filePath, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        sw04 = New System.IO.StreamWriter(M0204filePath, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        sw05 = New System.IO.StreamWriter(M0205filePath, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ResultCode = ""

        cntTotal = 0

        ' Each gi row is one claim. Its key columns (saup, weibgu, chart, yuhyung, ackgubun, dup)
        ' select its gs, gn, ge and gc detail rows.
        For Each giRow As DataRow In wTable.Rows

            Application.DoEvents()
            ' Cancelling between rows leaves each M020 file holding whatever lines were already
            ' written.
            If _frmChungGu.subFormEnd = True Then
                sw01.Close()
                sw02.Close()
                sw03.Close()
                sw04.Close()
                sw05.Close()
                Exit Sub
            End If


            cntTotal = cntTotal + 1

            '상병코드 
            selectSQL1 = " SELECT * , (SELECT sk_kormyung FROM " & WSREC.DBDir & ".sk "

            ' The correlated subquery takes the sk name with the earliest sk_ymd not after gs_ymd
            ' for the same code. That name is only a fallback for when gs_etc3 is blank.
            selectSQL1 = selectSQL1 & vbCrLf & " WHERE sk_code = gs_skcode AND sk_ymd <= gs_ymd ORDER BY sk_ymd LIMIT 1) as skmyung "
            selectSQL1 = selectSQL1 & vbCrLf & " FROM gs" & deR.dbGFile & " "
            selectSQL1 = selectSQL1 & vbCrLf & " WHERE gs_saup = '" & Trim(giRow("gi_saup") & "") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gs_weibgu = '" & Trim(giRow("gi_weibgu") & "") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gs_chart = '" & Trim(giRow("gi_chart") & "") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gs_yuhyung = '" & Trim(giRow("gi_yuhyung") & "") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gs_ackgubun = '" & Trim(giRow("gi_ackgubun") & "") & "' "
            ' gi_dup is placed into the SQL without quotes, unlike the other keys, so it must hold
            ' a numeric value.
            selectSQL1 = selectSQL1 & vbCrLf & " AND gs_gidup = " & (giRow("gi_dup") & "") & " "
            selectSQL1 = selectSQL1 & vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "

            mTable = My_SELECT(myCon, selectSQL1, deR.dbGDbName)

            ' A single claim with no diagnosis rows stops the whole run, and the M020 files keep
            ' only the claims before it.
            If mTable.Rows.Count = 0 Then
                Call Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")

                mTable = Nothing
                wTable = Nothing

                sw01.Close()
                sw02.Close()
                sw03.Close()
                sw04.Close()
                sw05.Close()

                Exit Sub
            End If

            '상병구분 기록
            ReDim kwamokArr(0)

            ' sangArr and kwamokArr are reset for each claim. Slot 0 of each stays unused, and
            ' real entries start at index 1.
            ReDim sangArr(0)

            m0202Count = 0

            For Each sRow As DataRow In mTable.Rows

                Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then
                    sw01.Close()
                    sw02.Close()
                    sw03.Close()
                    sw04.Close()
                    sw05.Close()
                    Exit Sub
                End If

                ' At most 30 diagnoses are kept. The counter is raised before the test, so the
                ' 31st row leaves the loop without being stored.
                m0202Count = m0202Count + 1
                If m0202Count > 30 Then
                    Exit For
                End If

                ReDim Preserve sangArr(m0202Count)

                With sangArr(m0202Count)

                    ' Dots are removed before the six-character cut, so "S82.0" is stored as
                    ' "S820".
                    .skCode = HLeft(Replace(Trim(sRow.Item("gs_skcode") & ""), ".", ""), 6, False)
                    .Specialcode = Trim(sRow.Item("gs_specialcode") & "")
                    .Sanghae = Trim(sRow.Item("gs_sanghae") & "")

                    ' Only the first row in gs_skgubun, gs_dup order is marked "1", and every
                    ' later row is "2", whatever gs_skgubun holds.
                    If m0202Count = 1 Then
                        .skGubun = "1"
                    Else
                        .skGubun = "2"
                    End If

                    .Susul = Trim(sRow.Item("gs_susul") & "")
                    .Kwamok = Trim(sRow.Item("gs_kwamok") & "")
                    .Skymd = Trim(sRow.Item("gs_ymd") & "")

                    .Gyungro = Trim(sRow.Item("gs_chakgyungro") & "") & Trim(sRow.Item("gs_ibgyungro") & "")
                    ' sanjaeResultSeek maps gs_result for each diagnosis, but only
                    ' sangArr(1).Result reaches the file, as the M020.1 Kyulkwa field.
                    .Result = sanjaeResultSeek(Trim(sRow.Item("gs_result") & ""))

                    .skMyung = Trim(sRow.Item("gs_etc3") & "")

                    ' The name typed into gs_etc3 wins. Otherwise the looked-up sk name is cut to
                    ' 70 and passed through GetStr.
                    If Trim(.skMyung) = "" Then
                        .skMyung = GetStr(HLeft(Trim(sRow.Item("skmyung") & ""), 70, False), 0)
                    End If

                    kFlag = False

                    ' The scan starts at index 1 because slot 0 is the empty placeholder. It marks
                    ' a department already listed for this claim.
                    For j = 1 To UBound(kwamokArr)

                        If Trim(kwamokArr(j)) = Trim(.Kwamok) Then
                            kFlag = True
                            Exit For
                        End If

                    Next

                    ' Departments are kept once each in first-seen order. For rows with kwamok
                    ' "01", "02", "01" the array becomes "", "01", "02".
                    If kFlag = False Then

                        j = UBound(kwamokArr) + 1
                        ReDim Preserve kwamokArr(j)
                        kwamokArr(j) = .Kwamok

                    End If

                End With

            Next

            mTable = Nothing

            ' gi_etc20 is read here so the JinryoGu choice below can test it.
            ResultCode = Trim(giRow("gi_etc20") & "")
            lineString = ""
            gi.ChungguNO = Trim(chungNo)
            lineString = HLeft(gi.ChungguNO, 10, False)
            ' The claim serial becomes five digits, so 12 becomes "00012". The same value opens
            ' every M020.2 to M020.5 line for this claim.
            gi.Ilyun = VB.Format(Val(giRow("gi_ilyun")), "00000")
            lineString = lineString & HLeft(gi.Ilyun, 5, False)

            Select Case UCase(deR.dbGubun)
                Case "S"
                    gi.Seosikno = "M311"
                Case "F"
                    gi.Seosikno = "M321"
            End Select

            lineString = lineString & HLeft(gi.Seosikno, 4, False)
            gi.Yoyangkiho = Yoyangkiho
            lineString = lineString & HLeft(gi.Yoyangkiho, 7, False)

            Select Case UCase(deR.dbGubun)
                Case "S"
                    gi.sjGubun = "1"
                Case "F"
                    gi.sjGubun = "2"
            End Select

            lineString = lineString & HLeft(gi.sjGubun, 1, False)
            gi.Chunggu = deR.dbChunggu


            ' Only for chunggu "1" or "2" are the receipt number, prior serial and reason filled,
            ' and the reason only for "1". Any other value blanks all four fields, including
            ' Chunggu itself.
            Select Case Trim(deR.dbChunggu)
                Case "1", "2"
                    gi.Jupsuno = If(Trim(giRow("gi_etc3") & "") <> "", Trim(giRow("gi_etc3") & ""), Trim(giRow("gi_jupsuno") & ""))
                    gi.Myungilyun = VB.Format(Val(giRow("gi_beforeilyun")), "00000")

                    gi.Sayu = ""

                    If Trim(deR.dbChunggu) = "1" Then
                        gi.Sayu = Trim(giRow("gi_sayu") & "")
                    End If

                Case Else
                    gi.Chunggu = ""
                    gi.Jupsuno = ""
                    gi.Myungilyun = ""
                    gi.Sayu = ""
            End Select

            lineString = lineString & HLeft(gi.Chunggu, 1, False)
            lineString = lineString & HLeft(gi.Jupsuno, 15, False)
            lineString = lineString & HLeft(gi.Myungilyun, 5, False)
            lineString = lineString & HLeft(gi.Sayu, 4, False)
            gi.Suname = Trim(giRow("gi_suname") & "")
            lineString = lineString & HLeft(gi.Suname, 20, False)
            ' The decrypted resident number loses its hyphens before the 13-wide cut.
            gi.Jumin = Replace(DecryptValue(Trim(giRow("gijumin") & ""), Trim(giRow("gi_enctype") & "")), "-", "")

            lineString = lineString & HLeft(gi.Jumin, 13, False)
            gi.Sagoymd = Trim(giRow("gi_gongjeno") & "")
            lineString = lineString & HLeft(gi.Sagoymd, 8, False)
            gi.Upchemyung = Trim(giRow("gi_simsachasu") & "")
            lineString = lineString & HLeft(gi.Upchemyung, 35, False)
            ' Join includes the empty slot 0, so the result is the distinct departments run
            ' together, for example "0102", then cut to 20.
            gi.Kwamok = Join(kwamokArr, "")
            lineString = lineString & HLeft(gi.Kwamok, 20, False)
            gi.Gaesiil = Trim(giRow("gi_ibymd") & "")
            lineString = lineString & HLeft(gi.Gaesiil, 8, False)
            gi.JinryoGigan = Trim(giRow("gi_chymd") & "") & Trim(giRow("gi_teymd") & "")
            lineString = lineString & HLeft(gi.JinryoGigan, 16, False)
            ' Val then Format gives three-digit day counts, so 7 becomes "007".
            gi.Ilsu = VB.Format(Val(giRow("gi_ilsu")), "000")
            lineString = lineString & HLeft(gi.Ilsu, 3, False)
            gi.ToyakIlsu = VB.Format(Val(giRow("gi_kigan")), "000")
            lineString = lineString & HLeft(gi.ToyakIlsu, 3, False)
            gi.Naewonil = Trim(giRow("gi_naewonil") & "")
            ' Every "9" in gi_naewonil becomes "1" before the 31-wide field, so "1901" is written
            ' as "1101".
            gi.Naewonil = Replace(gi.Naewonil, "9", "1")
            lineString = lineString & HLeft(gi.Naewonil, 31, False)
            gi.ICUGigan = ""
            lineString = lineString & HLeft(gi.ICUGigan, 16, False)
            gi.ICUIlsu = "0"
            lineString = lineString & HLeft(gi.ICUIlsu, 3, False)

            ' When dbWeibgu is "1", gi_etc2 values 1 to 7 map to the even codes 06, 12, 10, 08,
            ' 14, 16, 18. Any other value falls through to the ResultCode and setup checks.
            If Trim(deR.dbWeibgu) = "1" Then
                Select Case Trim(giRow("gi_etc2") & "")
                    Case "1"
                        gi.JinryoGu = "06"
                    Case "2"
                        gi.JinryoGu = "12"
                    Case "3"
                        gi.JinryoGu = "10"
                    Case "4"
                        gi.JinryoGu = "08"
                    Case "5"
                        gi.JinryoGu = "14"
                    Case "6"
                        gi.JinryoGu = "16"
                    Case "7"
                        gi.JinryoGu = "18"
                    Case Else
                        ' ResultCode "103001" gives "03" and "104001" gives "23", and both are
                        ' tested before the setup-based rule.
                        If Trim(ResultCode) = "103001" Then
                            gi.JinryoGu = "03"
                        ElseIf Trim(ResultCode) = "104001" Then
                            gi.JinryoGu = "23"
                        Else
                            ' "03" also results when the saup setup has kSetup10 "M" and kSetup4
                            ' "Y" and gi_yulaek is "0". Any other combination gives "01".
                            If WKSREC(deR.dbSaup).kSetup10.ToUpper = "M" And (WKSREC(deR.dbSaup).kSetup4 IsNot Nothing AndAlso WKSREC(deR.dbSaup).kSetup4.ToUpper = "Y") And Trim(giRow("gi_yulaek") & "") = "0" Then
                                gi.JinryoGu = "03"
                            Else
                                gi.JinryoGu = "01"
                            End If
                        End If

                End Select
            Else
                ' For any dbWeibgu other than "1", the same gi_etc2 values map to the odd codes,
                ' each one above its "1" counterpart, and everything else gives "02".
                Select Case Trim(giRow("gi_etc2") & "")
                    Case "1"
                        gi.JinryoGu = "07"
                    Case "2"
                        gi.JinryoGu = "13"
                    Case "3"
                        gi.JinryoGu = "11"
                    Case "4"
                        gi.JinryoGu = "09"
                    Case "5"
                        gi.JinryoGu = "15"
                    Case "6"
                        gi.JinryoGu = "17"
                    Case "7"
                        gi.JinryoGu = "19"
                    Case Else
                        gi.JinryoGu = "02"
                End Select
            End If

            lineString = lineString & HLeft(gi.JinryoGu, 2, False)
            ' sangArr(1) always exists at this point, because a claim with no gs rows has already
            ' stopped the run.
            gi.Kyulkwa = sangArr(1).Result
            lineString = lineString & HLeft(gi.Kyulkwa, 1, False)
            gi.gRange = Trim(giRow("gi_etc13") & "")
            lineString = lineString & HLeft(gi.gRange, 2, False)
            ' The three amounts and the rate are taken from the row without Format, so their
            ' digits and padding are whatever HLeft makes of the stored values.
            gi.Hap1 = giRow("gi_1hap")
            lineString = lineString & HLeft(gi.Hap1, 10, False)
            gi.Hap2 = giRow("gi_2hap")
            lineString = lineString & HLeft(gi.Hap2, 10, False)
            gi.Chung = giRow("gi_chung")
            lineString = lineString & HLeft(gi.Chung, 10, False)
            gi.gasanYul = giRow("gi_gasanyul")
            lineString = lineString & HLeft(gi.gasanYul, 3, False)

            ' One M020.1 line per claim, and its HLeft widths add up to 266.
            sw01.WriteLine(lineString)

            i = 1
            ' One M020.2 line per kept diagnosis, each 22 wide: claim number, serial, the "1"/"2"
            ' mark and the dot-free code.
            Do While i <= UBound(sangArr)

                lineString = ""
                gs.ChungguNO = Trim(chungNo)
                lineString = HLeft(gs.ChungguNO, 10, False)
                gs.Ilyun = VB.Format(Val(giRow("gi_ilyun")), "00000")
                lineString = lineString & HLeft(gs.Ilyun, 5, False)
                gs.skGubun = sangArr(i).skGubun
                lineString = lineString & HLeft(gs.skGubun, 1, False)
                gs.skCode = Trim(sangArr(i).skCode)
                lineString = lineString & HLeft(gs.skCode, 6, False)

                sw02.WriteLine(lineString)

                i = i + 1

            Loop


            ' gn rows come in gn_hcode, gn_mcode, gn_dup order, but the file takes its codes from
            ' gn_ehcode and gn_emcode.
            selectSQL1 = " SELECT * FROM gn" & deR.dbGFile & " "
            selectSQL1 = selectSQL1 & vbCrLf & " WHERE gn_saup = '" & giRow("gi_saup") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gn_weibgu = '" & giRow("gi_weibgu") & "'  "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gn_chart = '" & giRow("gi_chart") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gn_yuhyung = '" & giRow("gi_yuhyung") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gn_ackgubun = '" & giRow("gi_ackgubun") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gn_gidup = " & giRow("gi_dup") & " "
            ' Rows with gn_yakgu "0" are left out of M020.3.
            selectSQL1 = selectSQL1 & vbCrLf & " AND gn_yakgu <> '0' "
            selectSQL1 = selectSQL1 & vbCrLf & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "

            mTable = My_SELECT(myCon, selectSQL1, deR.dbGDbName)

            If mTable.Rows.Count > 0 Then

                For Each gnRow As DataRow In mTable.Rows

                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then
                        sw01.Close()
                        sw02.Close()
                        sw03.Close()
                        sw04.Close()
                        sw05.Close()
                        Exit Sub
                    End If

                    lineString = ""
                    gn.ChungguNO = Trim(chungNo)
                    lineString = HLeft(gn.ChungguNO, 10, False)
                    gn.Ilyun = VB.Format(Val(giRow("gi_ilyun")), "00000")
                    lineString = lineString & HLeft(gn.Ilyun, 5, False)
                    gn.hCode = Trim(gnRow.Item("gn_ehcode") & "")
                    gn.mCode = Trim(gnRow.Item("gn_emcode") & "")
                    lineString = lineString & HLeft(gn.hCode, 2, False)
                    lineString = lineString & HLeft(gn.mCode, 2, False)
                    gn.LineNO = VB.Format(Val(gnRow.Item("gn_dup")), "0000")
                    lineString = lineString & HLeft(gn.LineNO, 4, False)
                    gn.Yakgu = Trim(gnRow.Item("gn_yakgu") & "")
                    lineString = lineString & HLeft(gn.Yakgu, 1, False)
                    gn.yCode = Trim(gnRow.Item("gn_ycode") & "")
                    lineString = lineString & HLeft(gn.yCode, 9, False)
                    gn.Myung = GetStr(HLeft(Trim(gnRow.Item("gn_myung") & ""), 70, False), 0)
                    lineString = lineString & HLeft(gn.Myung, 70, False)
                    gn.Gigan = Trim(gnRow.Item("gn_symd") & "") & Trim(gnRow.Item("gn_eymd") & "")
                    lineString = lineString & HLeft(gn.Gigan, 16, False)
                    gn.Gasan = Trim(gnRow.Item("gn_gasangu") & "")
                    lineString = lineString & HLeft(gn.Gasan, 1, False)
                    ' Two decimals are kept by formatting and then dropping the point, so 1234.5
                    ' gives "00001234.50" and then "0000123450", exactly 10 wide.
                    gn.Danga = Replace(VB.Format(Val(gnRow.Item("gn_danga")), "00000000.00"), ".", "")
                    lineString = lineString & HLeft(gn.Danga, 10, False)
                    ' The same trick on "00000.00" turns a daily dose of 1.5 into "0000150", 7
                    ' wide.
                    gn.Ilto = Replace(VB.Format(Val(gnRow.Item("gn_ilto")), "00000.00"), ".", "")
                    lineString = lineString & HLeft(gn.Ilto, 7, False)
                    gn.Chongto = Replace(VB.Format(Val(gnRow.Item("gn_chongto")), "000"), ".", "")
                    lineString = lineString & HLeft(gn.Chongto, 3, False)
                    ' Unlike the other amounts, gn_kumak is formatted without Val, so its text
                    ' must already be numeric for the ten-digit pattern to apply.
                    gn.Kumak = Replace(VB.Format(gnRow.Item("gn_kumak"), "0000000000"), ".", "")
                    lineString = lineString & HLeft(gn.Kumak, 10, False)
                    ' The four 8-wide D fields are always written blank.
                    gn.DRT = ""
                    lineString = lineString & HLeft(gn.DRT, 8, False)
                    gn.DLT = ""
                    lineString = lineString & HLeft(gn.DLT, 8, False)
                    gn.DRB = ""
                    lineString = lineString & HLeft(gn.DRB, 8, False)
                    gn.DLB = ""
                    lineString = lineString & HLeft(gn.DLB, 8, False)

                    ' Each M020.3 line is 182 wide.
                    sw03.WriteLine(lineString)

                Next

            End If

            mTable = Nothing


            ' ge rows are ordered by date, then gyobu number, then dup, which sets the line order
            ' in M020.4.
            selectSQL1 = " SELECT * FROM ge" & deR.dbGFile & " "
            selectSQL1 = selectSQL1 & vbCrLf & " WHERE ge_saup = '" & giRow("gi_saup") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND ge_weibgu = '" & giRow("gi_weibgu") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND ge_chart = '" & giRow("gi_chart") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND ge_yuhyung = '" & giRow("gi_yuhyung") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND ge_ackgubun = '" & giRow("gi_ackgubun") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND ge_gidup = " & giRow("gi_dup") & " "
            selectSQL1 = selectSQL1 & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

            mTable = My_SELECT(myCon, selectSQL1, deR.dbGDbName)

            If mTable.Rows.Count > 0 Then

                For Each geRow As DataRow In mTable.Rows


                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then
                        sw01.Close()
                        sw02.Close()
                        sw03.Close()
                        sw04.Close()
                        sw05.Close()
                        Exit Sub
                    End If


                    lineString = ""
                    ge.ChungguNO = Trim(chungNo)
                    lineString = HLeft(ge.ChungguNO, 10, False)
                    ge.Ilyun = VB.Format(Val(giRow("gi_ilyun")), "00000")
                    lineString = lineString & HLeft(ge.Ilyun, 5, False)
                    ' The date is followed by a five-digit gyobu number, so an eight-character
                    ' ge_ymd with gyobu 3 fills the 13-wide field as that date plus "00003".
                    ge.Gyobu = Trim(geRow.Item("ge_ymd") & "") & VB.Format(Val(geRow.Item("ge_gyobu") & ""), "00000")
                    lineString = lineString & HLeft(ge.Gyobu, 13, False)
                    ge.Ilsu = VB.Format(Val(geRow.Item("ge_ilsu")), "000")
                    lineString = lineString & HLeft(ge.Ilsu, 3, False)
                    ge.LineNO = VB.Format(Val(geRow.Item("ge_dup")), "0000")
                    lineString = lineString & HLeft(ge.LineNO, 4, False)
                    ge.Yakgu = Trim(geRow.Item("ge_yakgu") & "")
                    lineString = lineString & HLeft(ge.Yakgu, 1, False)
                    ge.yCode = Trim(geRow.Item("ge_ycode") & "")
                    lineString = lineString & HLeft(ge.yCode, 9, False)
                    ge.Myung = GetStr(HLeft(Trim(geRow.Item("ge_ysmyung") & ""), 70, False), 0)
                    lineString = lineString & HLeft(ge.Myung, 70, False)
                    ' The daily dose loses its decimal point the same way as in M020.3, so 2.25
                    ' becomes "0000225".
                    ge.hToyak = Replace(VB.Format(Val(geRow.Item("ge_ilto")), "00000.00"), ".", "")
                    lineString = lineString & HLeft(ge.hToyak, 7, False)
                    ge.Haesu = VB.Format(Val(geRow.Item("ge_haesu")), "00")
                    lineString = lineString & HLeft(ge.Haesu, 2, False)
                    ge.Chongto = VB.Format(Val(geRow.Item("ge_chongto")), "000")
                    lineString = lineString & HLeft(ge.Chongto, 3, False)

                    ' Each M020.4 line is 127 wide.
                    sw04.WriteLine(lineString)
                Next

            End If

            mTable = Nothing
            ' gc rows are ordered by spgubun, then gc_etc1, gndup, spcode and dup.
            selectSQL1 = " SELECT * FROM gc" & deR.dbGFile & " "
            selectSQL1 = selectSQL1 & vbCrLf & " WHERE gc_saup = '" & giRow("gi_saup") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gc_weibgu = '" & giRow("gi_weibgu") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gc_chart = '" & giRow("gi_chart") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gc_yuhyung = '" & giRow("gi_yuhyung") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gc_ackgubun = '" & giRow("gi_ackgubun") & "' "
            selectSQL1 = selectSQL1 & vbCrLf & " AND gc_gidup = " & giRow("gi_dup") & " "
            selectSQL1 = selectSQL1 & vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

            mTable = My_SELECT(myCon, selectSQL1, deR.dbGDbName)

            If mTable.Rows.Count > 0 Then

                For Each gcRow As DataRow In mTable.Rows

                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then
                        sw01.Close()
                        sw02.Close()
                        sw03.Close()
                        sw04.Close()
                        sw05.Close()
                        Exit Sub
                    End If

                    lineString = ""
                    gc.ChungguNO = Trim(chungNo)
                    lineString = HLeft(gc.ChungguNO, 10, False)
                    gc.Ilyun = VB.Format(Val(giRow("gi_ilyun")), "00000")
                    lineString = lineString & HLeft(gc.Ilyun, 5, False)
                    gc.spGubun = Trim(gcRow.Item("gc_spgubun") & "")
                    lineString = lineString & HLeft(gc.spGubun, 1, False)
                    gc.Gyobu = ""

                    ' The 13-wide gyobu field is filled from gc_etc1 only for spGubun "3" or "4",
                    ' and it stays blank otherwise.
                    If Trim(gc.spGubun) = "3" Or Trim(gc.spGubun) = "4" Then
                        gc.Gyobu = Trim(gcRow.Item("gc_etc1") & "")
                    End If

                    lineString = lineString & HLeft(gc.Gyobu, 13, False)
                    gc.LineNO = "0000"

                    ' Only spGubun "2" or "3" carries a line number from gc_gndup. Every other
                    ' kind writes "0000".
                    If Trim(gc.spGubun) = "2" Or Trim(gc.spGubun) = "3" Then
                        gc.LineNO = VB.Format(Val(gcRow.Item("gc_gndup")), "0000")
                    End If

                    lineString = lineString & HLeft(gc.LineNO, 4, False)
                    gc.spCode = Trim(gcRow.Item("gc_spcode") & "")
                    lineString = lineString & HLeft(gc.spCode, 5, False)
                    ' Only CR LF pairs become spaces, so the note stays on one line before being
                    ' cut to 700 and passed through GetStr.
                    gc.Chamgo = GetStr(HLeft(Replace(Trim(gcRow.Item("gc_chamgo") & ""), vbCrLf, " "), 700, False), 0)

                    lineString = lineString & HLeft(gc.Chamgo, 700, False)

                    ' Each M020.5 line is 738 wide.
                    sw05.WriteLine(lineString)

                Next

            End If

            mTable = Nothing

            ' CLng rounds half to even, so 1 of 8 claims shows "12%" and 3 of 8 shows "38%".
            cBar.ProgressText = CLng(cntTotal / len12 * 100) & "%"

        Next

        mTable = Nothing

        ' This is the only place that hides the progress bar.
        cBar.Visible = False


        ' The five M020 files are closed only after the last claim, so none of them is complete
        ' before this point.
        sw01.Close()
        sw02.Close()
        sw03.Close()
        sw04.Close()
        sw05.Close()

        ' The completion message appears only on this path. Every earlier exit shows a different
        ' message or none at all.
        Call Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")

    End Sub

End Class
