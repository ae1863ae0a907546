Imports cspModCommon

Partial Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the claim transmission file for one claim number and business code. It writes one
    ''' header line first. Then, for each patient row, it writes one A line, one B line per kept
    ''' diagnosis, and the C, D and E lines taken from three child tables. It returns True only when
    ''' every patient row has been written. It returns False when the summary or patient query finds
    ''' nothing, when a patient has no diagnosis rows, or when the user cancels through
    ''' _frmChungGu.subFormEnd. It reads its filters and header values from the form-level deR,
    ''' WKSREC and WSREC.
    ''' </summary>
    Private Function V010JaboMaking(ByVal ChungguNO As Integer, ByVal Yoyangkiho As String,
                                    ByVal saupKiho As String) As Boolean

        Dim sSql As String
        Dim sSql2 As String
        Dim sSql3 As String
        Dim i, Scnt, Ucnt As Integer

        Dim RtnDtTmp As DataTable
        Dim RtnDtTmp2 As DataTable
        Dim strTmp As Object
        Dim rRow() As System.Data.DataRow
        Dim strSpace As String
        Dim nLineNo As Long
        Dim SangCnt As Integer
        Dim Sebu1, Sebu2 As Long
        Dim strGubun, strChart, strYuhyung, strAckGubun, strInymd, strRowid As String

        Dim GoV010 As C010V010
        Dim GoV1101 As C1101V010
        Dim GoV1102 As C1102V010
        Dim GoV1103 As C1103V010
        Dim GoV1104 As C1104V010
        Dim GoV1105 As C1105V010

        ' Diagnosis buffer for the current patient. Slot 0 is never filled; kept diagnoses occupy
        ' slots 1 to SangCnt, and it is reset for each patient.
        Dim SangArray() As SangV086

        Dim Filename As String
        Dim Sw As System.IO.StreamWriter

        ' The progress bar stays visible while the file is built. It is hidden only after the last
        ' patient row has been written.
        cBar.IsRunning = True
        cBar.Visible = True

        ' The file name is the send directory, then the trimmed dbYm, the claim number as four
        ' digits and the business code, with a ".car" extension. For example, ChungguNO 7 gives
        ' "0007" in the name.
        Filename = EDISendDir & Trim(deR.dbYm) & Format(Val(ChungguNO), "0000") & saupKiho & ".car"
        ' Passing False makes the writer overwrite any earlier file of the same name instead of
        ' appending. The text is encoded in the Korean ks_c_5601-1987 code page.
        Sw = New System.IO.StreamWriter(Filename, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        ' The Finally block closes the writer on every way out of the method, including a cancel
        ' through Exit Function.
        Try

        ' The summary query adds the five per-category columns into one total for each amount,
        ' over the same week, business, ward, sutak range (70 to 71) and business code filters
        ' that the patient query uses below.
        sSql = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ) AS gttoyak, "
        sSql = sSql & vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "
        sSql = sSql & vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ) AS gtcnt, "
        sSql = sSql & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ) AS gtchong, "
        sSql = sSql & vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ) AS gtbon, "
        sSql = sSql & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ) AS gtchung, "
        sSql = sSql & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ) AS gtkikum, "
        sSql = sSql & vbCrLf & " SUM(gt_sang) AS gtsang, "
        sSql = sSql & vbCrLf & " SUM(gt_chachung) AS gtchachung, "
        sSql = sSql & vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
        sSql = sSql & vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak "
        sSql = sSql & vbCrLf & " FROM gt" & deR.dbGFile & "  "
        sSql = sSql & vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        sSql = sSql & vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        sSql = sSql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        sSql = sSql & vbCrLf & " AND gt_sutak >= '70' "
        sSql = sSql & vbCrLf & " AND gt_sutak <= '71' "
        sSql = sSql & vbCrLf & " AND gt_saupkiho = '" & saupKiho & "' "
        ' An aggregate query without GROUP BY returns one row even when nothing matches, and its
        ' SUMs are then NULL. That is why the check below also tests gtcnt for DBNull and not only
        ' the row count.
        RtnDtTmp = My_SELECT(myCon, sSql, deR.dbGDbName)

        Scnt = RtnDtTmp.Rows.Count

        ' With no matching rows, nothing is written, the writer is closed and the method returns
        ' False.
        If Scnt = 0 OrElse IsDBNull(RtnDtTmp.Rows(0).Item("gtcnt")) Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            RtnDtTmp = Nothing
            Sw.Close()
            Return False
        End If

        ' Only rRow(0) is read below, because the summary query yields a single row.
        rRow = RtnDtTmp.Select()

        strTmp = ""
        ' The header line is built by assigning each field and then appending it through HLeft
        ' with its width. The order of the appends is therefore the field order of the line, and a
        ' width change shifts every later field.
        GoV010.Version = "010"
        strTmp = strTmp & HLeft(GoV010.Version, 3, False)
        GoV010.MVersion = "010"
        strTmp = strTmp & HLeft(GoV010.MVersion, 3, False)
        GoV010.saupKiho = Trim(saupKiho)
        strTmp = strTmp & HLeft(GoV010.saupKiho, 2, False)
        ' The claim number field is the trimmed dbYm followed by the four-digit claim number,
        ' written into 10 characters. The same value starts every A to E line below.
        GoV010.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNO), "0000")
        strTmp = strTmp & HLeft(GoV010.ChungguNO, 10, False)
        GoV010.Seosikno = "C010"
        strTmp = strTmp & HLeft(GoV010.Seosikno, 4, False)
        GoV010.Yoyangkiho = Yoyangkiho
        strTmp = strTmp & HLeft(GoV010.Yoyangkiho, 8, False)
        GoV010.SusinSite = "1"
        strTmp = strTmp & HLeft(GoV010.SusinSite, 1, False)
        GoV010.BohumGubun = "8"
        strTmp = strTmp & HLeft(GoV010.BohumGubun, 1, False)
        ' A dbChunggu of 0 leaves this field blank rather than writing "0".
        GoV010.Chunggu = CStr(deR.dbChunggu)
        If Trim(GoV010.Chunggu) = "0" Then
            GoV010.Chunggu = ""
        End If
        strTmp = strTmp & HLeft(GoV010.Chunggu, 1, False)
        GoV010.WeekDanwi = deR.dbWeek
        strTmp = strTmp & HLeft(GoV010.WeekDanwi, 1, False)
        GoV010.JinryoGu = "1"
        strTmp = strTmp & HLeft(GoV010.JinryoGu, 1, False)
        GoV010.Jinryobunya = ""
        ' This field stays blank unless WSREC.HanLocalYn is set, in which case it becomes "2".
        If WSREC.HanLocalYn = True Then
            GoV010.Jinryobunya = "2"
        End If
        strTmp = strTmp & HLeft(GoV010.Jinryobunya, 1, False)
        ' The form code depends on the ward value and dbGubun. Ward "1" with gubun "K" (in any
        ' case) gives "A", ward "1" with any other gubun gives "1", and any other ward gives "2".
        If Trim(deR.dbWeibgu) = "1" Then
            If UCase(deR.dbGubun) = "K" Then
                GoV010.HyungTae = "A"
            Else
                GoV010.HyungTae = "1"
            End If
        Else
            GoV010.HyungTae = "2"
        End If
        strTmp = strTmp & HLeft(GoV010.HyungTae, 1, False)
        GoV010.Jinym = deR.dbYm
        strTmp = strTmp & HLeft(GoV010.Jinym, 6, False)
        ' Totals are zero-padded numerically. For example, a gtcnt of 42 becomes "000042", and the
        ' money totals take 12 digits each.
        GoV010.Gensu = Format(Val(rRow(0).Item("gtcnt")), "000000")
        strTmp = strTmp & HLeft(GoV010.Gensu, 6, False)
        GoV010.Chong = Format(Val(rRow(0).Item("gtChong")), "000000000000")
        strTmp = strTmp & HLeft(GoV010.Chong, 12, False)
        GoV010.Bon = Format(Val(rRow(0).Item("gtBon")), "000000000000")
        strTmp = strTmp & HLeft(GoV010.Bon, 12, False)
        GoV010.Chung = Format(Val(rRow(0).Item("gtChung")), "000000000000")
        strTmp = strTmp & HLeft(GoV010.Chung, 12, False)
        GoV010.Chungymd = deR.dbCymd
        strTmp = strTmp & HLeft(GoV010.Chungymd, 8, False)
        GoV010.Chungname = WKSREC(deR.dbSaup).Daepyo
        strTmp = strTmp & HLeft(GoV010.Chungname, 20, False)
        GoV010.Damdang = WKSREC(deR.dbSaup).ChungName
        strTmp = strTmp & HLeft(GoV010.Damdang, 20, False)
        ' Hyphens are removed from the contact's resident number. Only its first 6 characters are
        ' kept, and seven zeros are added so the field has 13 characters.
        GoV010.Damdangjumin = HLeft(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6, False) & "0000000"
        strTmp = strTmp & HLeft(GoV010.Damdangjumin, 13, False)
        GoV010.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
        strTmp = strTmp & HLeft(GoV010.Daehang, 5, False)
        ' When dbChamgo is Nothing, vbNullChar is passed to HLeft in place of the text. The
        ' 1750-character remark field still occupies its slot in the line.
        If deR.dbChamgo Is Nothing Then
            GoV010.Chamgo = ""
            strTmp = strTmp & HLeft(vbNullChar, 1750, False)
        Else
            GoV010.Chamgo = deR.dbChamgo
            strTmp = strTmp & HLeft(GoV010.Chamgo, 1750, False)
        End If

        RtnDtTmp = Nothing

        ' The header is written before any detail line, so it is always the first line of the
        ' file.
        Sw.WriteLine(strTmp)

        strTmp = ""

        ' Decryptsql adds a decrypted copy of gi_jumin under the alias gijumin. That alias is what
        ' the A line reads further down.
        sSql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
        sSql = sSql & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        sSql = sSql & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        sSql = sSql & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        sSql = sSql & vbCrLf & " AND gi_sutak >= '70' "
        sSql = sSql & vbCrLf & " AND gi_sutak <= '71' "
        sSql = sSql & vbCrLf & " AND gi_saupkiho = '" & saupKiho & "' "
        ' The sort order is chosen by string comparison of the trimmed dbYm and dbWeek against the
        ' values in these conditions. Patients are written in this order, so changing it reorders
        ' the A to E groups in the file.
        If Trim(deR.dbYm) >= "200505" Then
            ' A week value that sorts at or above "0" uses chart-first ordering. Otherwise gi_jy
            ' leads, and the third key depends on dbYm and on gubun "K".
            If Trim(deR.dbWeek) >= "0" Then
                sSql = sSql & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
            Else
                If Trim(deR.dbYm) >= "200507" And deR.dbGubun.ToUpper = "K" Then
                    sSql = sSql & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_chymd ASC, gi_dup ASC "
                Else
                    sSql = sSql & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                End If
            End If
        Else
            sSql = sSql & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If
        RtnDtTmp = My_SELECT(myCon, sSql, deR.dbGDbName)

        Ucnt = RtnDtTmp.Rows.Count

        ' A header already written with no patient rows behind it is abandoned: the writer is
        ' closed and False is returned.
        If Ucnt = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            RtnDtTmp = Nothing
            Sw.Close()
            Return False
        End If

        ' ocnt and jcnt drive the percentage shown at the end of each patient row.
        Dim ocnt As Long
        Dim jcnt As Long = 0

        ocnt = RtnDtTmp.Rows.Count
        jcnt = 0

        ' Each patient row produces a whole group of lines: one A, then its B, C, D and E lines.
        ' All child queries are keyed on the patient's week, business, ward, chart, yuhyung,
        ' ackgubun, inymd and dup.
        For Each Row As DataRow In RtnDtTmp.Rows
            ' DoEvents keeps the form responsive and lets a cancel request set subFormEnd. Exit
            ' Function then returns False, and the lines written so far stay in the file when it
            ' is closed.
            Application.DoEvents()
            If _frmChungGu.subFormEnd Then Exit Function

            jcnt = jcnt + 1

            strTmp = ""

            ' This query fetches the patient's diagnosis rows, sorted by class and then by dup.
            ' The first row fetched is therefore the first one kept.
            sSql2 = " SELECT * FROM gs" & deR.dbGFile & " "
            sSql2 = sSql2 & vbCrLf & " WHERE gs_week = '" & Trim(Row("gi_week") & "") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gs_saup = '" & Trim(Row("gi_saup") & "") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gs_weibgu = '" & Trim(Row("gi_weibgu") & "") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gs_chart = '" & Trim(Row("gi_chart") & "") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gs_yuhyung = '" & Trim(Row("gi_yuhyung") & "") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gs_ackgubun = '" & Trim(Row("gi_ackgubun") & "") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gs_inymd = '" & Trim(Row("gi_inymd") & "") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gs_gidup = " & Row("gi_dup") & " "
            sSql2 = sSql2 & vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "

            RtnDtTmp2 = My_SELECT(myCon, sSql2, deR.dbGDbName)

            ' Each patient must have at least one diagnosis row. Otherwise the whole file is
            ' abandoned with False.
            If RtnDtTmp2.Rows.Count = 0 Then
                Msg(Trim(Row("gi_suname") & "") & "(" & Trim(Row("gi_chart") & "") & ") 님의 상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                Sw.Close()
                Return False
            End If

            ' The buffer and counters are reset for each patient so one patient's diagnoses never
            ' carry over to the next.
            ReDim SangArray(0)

            SangCnt = 0
            Sebu1 = 0
            Sebu2 = 0

            For Each Row2 As DataRow In RtnDtTmp2.Rows

                Application.DoEvents()
                If _frmChungGu.subFormEnd Then Exit Function

                Dim syn As Boolean = False
                Dim syn2 As String


                ' The stored class is used as-is only when it is "3". Any other value is
                ' renumbered by position: if nothing has been kept yet it becomes "1", otherwise
                ' "2".
                syn2 = Trim(Row2("gs_skgubun") & "")

                ' For example, rows with classes 1, 1, 3 become "1", "2", "3". If the first row is
                ' "3", every later non-3 row becomes "2".
                If Trim(syn2) <> "3" Then
                    If SangCnt = 0 Then
                        syn2 = "1"
                    Else
                        syn2 = "2"
                    End If
                End If

                ' Sebu1 counts class "2" rows and Sebu2 counts class "3" rows. Class "1" rows are
                ' not counted, and the first row kept is never past either cap.
                Select Case Trim(syn2)

                    Case "1"
                        syn = True
                    Case "2"
                        syn = True
                        Sebu1 = Sebu1 + 1
                    Case "3"
                        syn = True
                        Sebu2 = Sebu2 + 1
                    Case Else
                        Msg(Trim(Row("gi_suname") & "") & "(" & Trim(Row("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!", MessageBoxButtons.OK, 1, "")
                        Sw.Close()
                        Return False
                End Select

                ' Class "2" is limited to 29 rows. The thirtieth is skipped, and the counter is
                ' pulled back to 29 so later rows are also skipped.
                If Sebu1 > 29 Then
                    Sebu1 = 29
                    syn = False
                End If

                ' Class "3" is limited to 10 rows in the same way.
                If Sebu2 > 10 Then
                    Sebu2 = 10
                    syn = False
                End If

                If syn = True Then
                    SangCnt = SangCnt + 1
                    ' The loop stops once more than 40 diagnoses would be kept.
                    If SangCnt > 40 Then Exit For
                    ' Preserve keeps the rows already stored while the buffer grows by one, so
                    ' slot SangCnt always holds the newest kept diagnosis.
                    ReDim Preserve SangArray(SangCnt)
                    SangArray(SangCnt).skGubun = syn2
                    ' Dots are removed from the diagnosis code before its first 6 characters are
                    ' taken. For example, "A12.3" becomes "A123".
                    SangArray(SangCnt).skCode = HLeft(Replace(Trim(Row2("gs_skcode") & ""), ".", ""), 6, False)
                    SangArray(SangCnt).Specialcode = Trim(Row2("gs_specialcode") & "")
                    SangArray(SangCnt).Sanghae = Trim(Row2("gs_sanghae") & "")
                    SangArray(SangCnt).Susul = Trim(Row2("gs_susul") & "")
                    SangArray(SangCnt).Kwamok = Trim(Row2("gs_kwamok") & "")
                    SangArray(SangCnt).Skymd = Trim(Row2("gs_ymd") & "")
                    SangArray(SangCnt).Fill = HLeft("", 1, False)
                    ' The route field joins the gs_chakgyungro and gs_ibgyungro values into one
                    ' string. The A line later writes it into 2 characters.
                    SangArray(SangCnt).Gyungro = Trim(Row2("gs_chakgyungro") & "") & Trim(Row2("gs_ibgyungro") & "")
                    SangArray(SangCnt).Result = Trim(Row2("gs_result") & "")
                End If
            Next

            RtnDtTmp2 = Nothing

            ' The A line, one per patient, starts with the claim number, the 5-digit gi_ilyun and
            ' the record letter "A". The B to E lines repeat this prefix with their own letter.
            GoV1101.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNO), "0000")
            strTmp = strTmp & HLeft(GoV1101.ChungguNO, 10, False)
            GoV1101.Ilyun = Format(Val(Row("gi_ilyun")), "00000")
            strTmp = strTmp & HLeft(GoV1101.Ilyun, 5, False)
            GoV1101.Naeyokgu = "A"
            strTmp = strTmp & HLeft(GoV1101.Naeyokgu, 1, False)

            ' The form number follows the same ward and gubun rule as the header's form code:
            ' C120, C020 or C021.
            If Trim(deR.dbWeibgu) = "1" Then
                If deR.dbGubun.ToUpper = "K" Then
                    GoV1101.Seosikno = "C120"
                Else
                    GoV1101.Seosikno = "C020"
                End If
            Else
                GoV1101.Seosikno = "C021"
            End If

            strTmp = strTmp & HLeft(GoV1101.Seosikno, 4, False)
            GoV1101.Yoyangkiho = Yoyangkiho
            strTmp = strTmp & HLeft(GoV1101.Yoyangkiho, 8, False)
            ' Under gubun "K", a gi_yulaek of "0" becomes "1" and any other value becomes "2".
            ' Under any other gubun the stored value is written unchanged.
            GoV1101.Jy = Trim(Row("gi_yulaek") & "")
            If deR.dbGubun.ToUpper = "K" Then
                If Trim(GoV1101.Jy) = "0" Then
                    GoV1101.Jy = "1"
                Else
                    GoV1101.Jy = "2"
                End If
            End If
            strTmp = strTmp & HLeft(GoV1101.Jy, 1, False)
            ' This is a string comparison, so any dbChunggu that sorts above "0" takes this
            ' branch. A zero falls to the Else branch, which uses the row's own gi_chunggu.
            If Trim(CStr(deR.dbChunggu)) > "0" Then
                GoV1101.Chunggu = CStr(deR.dbChunggu)
                strTmp = strTmp & HLeft(GoV1101.Chunggu, 1, False)
                ' The receipt number prefers gi_etc3 and falls back to gi_jupsuno when gi_etc3 is
                ' blank.
                If Trim(Row("gi_etc3") & "") <> "" Then
                    GoV1101.Jupsuno = Trim(Row("gi_etc3") & "")
                Else
                    GoV1101.Jupsuno = Trim(Row("gi_jupsuno") & "")
                End If
                strTmp = strTmp & HLeft(GoV1101.Jupsuno, 7, False)
                GoV1101.Myungilyun = Format(Val(Row("gi_beforeilyun")), "00000")
                strTmp = strTmp & HLeft(GoV1101.Myungilyun, 5, False)
                GoV1101.Sayu = ""
                ' A reason is written only when dbChunggu is "1". Other values leave the
                ' 2-character field blank.
                If Trim(CStr(deR.dbChunggu)) = "1" Then
                    GoV1101.Sayu = Trim(Row("gi_sayu") & "")
                End If
                strTmp = strTmp & HLeft(GoV1101.Sayu, 2, False)
            Else
                GoV1101.Chunggu = Trim(Row("gi_chunggu") & "")
                ' Any row value other than "3" blanks this field, so only "3" is ever written from
                ' gi_chunggu.
                If Trim(GoV1101.Chunggu) = "0" OrElse Trim(GoV1101.Chunggu) <> "3" Then
                    GoV1101.Chunggu = ""
                End If
                strTmp = strTmp & HLeft(GoV1101.Chunggu, 1, False)
                GoV1101.Jupsuno = Trim(Row("gi_etc3") & "")
                ' An all-zero receipt number is written as blank.
                If Trim(GoV1101.Jupsuno) = "0000000" Then
                    GoV1101.Jupsuno = ""
                End If
                strTmp = strTmp & HLeft(GoV1101.Jupsuno, 7, False)
                GoV1101.Myungilyun = Format(Val(Row("gi_beforeilyun")), "00000")
                ' A zero or empty gi_beforeilyun formats to "00000" and is then blanked, so the
                ' field is written as spaces rather than zeros.
                If Trim(GoV1101.Myungilyun) = "00000" Then
                    GoV1101.Myungilyun = ""
                End If
                strTmp = strTmp & HLeft(GoV1101.Myungilyun, 5, False)
                GoV1101.Sayu = ""
                strTmp = strTmp & HLeft(GoV1101.Sayu, 2, False)
            End If

            GoV1101.FirstIbymd = ""
            ' The first admission date is filled only for ward "1". It prefers gi_etc4 and falls
            ' back to gi_ibymd.
            If Trim(deR.dbWeibgu) = "1" Then
                GoV1101.FirstIbymd = Trim(Row("gi_etc4") & "")
                If Trim(GoV1101.FirstIbymd) = "" Then
                    GoV1101.FirstIbymd = Trim(Row("gi_ibymd") & "")
                End If
            End If
            strTmp = strTmp & HLeft(GoV1101.FirstIbymd, 8, False)


            GoV1101.acceptNO = GetStr(HLeft(Trim(Row("gi_acceptno") & ""), 30, False), 0)
            strTmp = strTmp & HLeft(GoV1101.acceptNO, 30, False)
            GoV1101.vouchNO = GetStr(HLeft(Trim(Row("gi_vouchno") & ""), 17, False), 0)
            strTmp = strTmp & HLeft(GoV1101.vouchNO, 17, False)

            GoV1101.Suname = Trim(Row("gi_suname") & "")
            strTmp = strTmp & HLeft(GoV1101.Suname, 20, False)

            ' The resident number is decrypted from the gijumin alias, using the row's gi_enctype.
            GoV1101.Jumin = DecryptValue(Trim(Row("gijumin") & ""), Trim(Row("gi_enctype") & ""))

            strTmp = strTmp & HLeft(GoV1101.Jumin, 13, False)
            GoV1101.Kigan = Format(Val(Row("gi_kigan")), "000")
            strTmp = strTmp & HLeft(GoV1101.Kigan, 3, False)
            GoV1101.Ilsu = Format(Val(Row("gi_ilsu")), "000")
            strTmp = strTmp & HLeft(GoV1101.Ilsu, 3, False)
            ' Slot 1 always exists at this point. At least one diagnosis row was required, and the
            ' first row fetched is always kept. So route and result come from the first kept
            ' diagnosis.
            GoV1101.Gyungro = SangArray(1).Gyungro
            strTmp = strTmp & HLeft(GoV1101.Gyungro, 2, False)
            GoV1101.Result = SangArray(1).Result
            strTmp = strTmp & HLeft(GoV1101.Result, 2, False)
            ' Money fields on the A line are zero-padded to 10 digits. For example, a gi_chong of
            ' 15300 becomes "0000015300".
            GoV1101.drugMargin = Format(Val(Row("gi_drugmargin")), "0000000000")
            strTmp = strTmp & HLeft(GoV1101.drugMargin, 10, False)
            GoV1101.Chong = Format(Val(Row("gi_chong")), "0000000000")
            strTmp = strTmp & HLeft(GoV1101.Chong, 10, False)
            GoV1101.Bon = Format(Val(Row("gi_bon")), "0000000000")
            strTmp = strTmp & HLeft(GoV1101.Bon, 10, False)
            GoV1101.Chung = Format(Val(Row("gi_chung")), "0000000000")
            strTmp = strTmp & HLeft(GoV1101.Chung, 10, False)

            Sw.WriteLine(strTmp)

            strTmp = ""

            ' One B line is written per kept diagnosis, from slot 1 up. Slot 0 is skipped because
            ' it is never filled.
            For i = 1 To UBound(SangArray)

                strTmp = ""

                GoV1102.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNO), "0000")
                strTmp = strTmp & HLeft(GoV1102.ChungguNO, 10, False)
                GoV1102.Ilyun = Format(Val(Row("gi_ilyun")), "00000")
                strTmp = strTmp & HLeft(GoV1102.Ilyun, 5, False)
                GoV1102.Naeyokgu = "B"
                strTmp = strTmp & HLeft(GoV1102.Naeyokgu, 1, False)
                GoV1102.skGubun = Trim(SangArray(i).skGubun)
                strTmp = strTmp & HLeft(GoV1102.skGubun, 1, False)
                GoV1102.skCode = Trim(SangArray(i).skCode)
                strTmp = strTmp & HLeft(GoV1102.skCode, 6, False)
                GoV1102.Kwamok = Trim(SangArray(i).Kwamok)
                strTmp = strTmp & HLeft(GoV1102.Kwamok, 2, False)
                ' The sub-subject code is always written as "00", and the four fields after the
                ' date are always written blank.
                GoV1102.sebuKwamok = "00"
                strTmp = strTmp & HLeft(GoV1102.sebuKwamok, 2, False)
                GoV1102.Ymd = Trim(SangArray(i).Skymd)
                strTmp = strTmp & HLeft(GoV1102.Ymd, 8, False)
                GoV1102.DRT = ""
                strTmp = strTmp & HLeft(GoV1102.DRT, 8, False)
                GoV1102.DLT = ""
                strTmp = strTmp & HLeft(GoV1102.DLT, 8, False)
                GoV1102.DRB = ""
                strTmp = strTmp & HLeft(GoV1102.DRB, 8, False)
                GoV1102.DLB = ""
                strTmp = strTmp & HLeft(GoV1102.DLB, 8, False)

                Sw.WriteLine(strTmp)
            Next

            strTmp = ""

            ' Only item rows whose gn_yakgu is not '0' and whose gn_hcode sorts below '16' as a
            ' string become C lines.
            sSql2 = " SELECT * FROM gn" & deR.dbGFile & " "
            sSql2 = sSql2 & vbCrLf & " WHERE gn_week = '" & Row("gi_week") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gn_saup = '" & Row("gi_saup") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gn_weibgu = '" & Row("gi_weibgu") & "'  "
            sSql2 = sSql2 & vbCrLf & " AND gn_chart = '" & Row("gi_chart") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gn_yuhyung = '" & Row("gi_yuhyung") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gn_ackgubun = '" & Row("gi_ackgubun") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gn_inymd = '" & Row("gi_inymd") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gn_gidup = " & Row("gi_dup") & " "
            sSql2 = sSql2 & vbCrLf & " AND gn_yakgu <> '0' "
            sSql2 = sSql2 & vbCrLf & " AND gn_hcode < '16' "
            sSql2 = sSql2 & vbCrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

            RtnDtTmp2 = My_SELECT(myCon, sSql2, deR.dbGDbName)

            ' A patient may have no item, dispensing or remark rows. Those sections are then
            ' simply left out of the file.
            If RtnDtTmp2.Rows.Count > 0 Then

                For Each Row2 As DataRow In RtnDtTmp2.Rows

                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then Exit Function

                    strTmp = ""

                    GoV1103.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNO), "0000")
                    strTmp = strTmp & HLeft(GoV1103.ChungguNO, 10, False)
                    GoV1103.Ilyun = Format(Val(Row("gi_ilyun")), "00000")
                    strTmp = strTmp & HLeft(GoV1103.Ilyun, 5, False)
                    GoV1103.Naeyokgu = "C"
                    strTmp = strTmp & HLeft(GoV1103.Naeyokgu, 1, False)
                    GoV1103.hCode = Trim(Row2("gn_ehcode") & "")
                    strTmp = strTmp & HLeft(GoV1103.hCode, 2, False)
                    ' Val followed by Format turns the item code into 2 digits. For example, "5"
                    ' becomes "05", and a blank value becomes "00".
                    GoV1103.mCode = Format(Val(Trim(Row2("gn_emcode") & "")), "00")
                    strTmp = strTmp & HLeft(GoV1103.mCode, 2, False)
                    GoV1103.LineNO = Format(Val(Row2("gn_dup")), "0000")
                    strTmp = strTmp & HLeft(GoV1103.LineNO, 4, False)
                    GoV1103.Yakgu = Trim(Row2("gn_yakgu") & "")
                    strTmp = strTmp & HLeft(GoV1103.Yakgu, 1, False)
                    GoV1103.Code = Trim(Row2("gn_ycode") & "")
                    strTmp = strTmp & HLeft(GoV1103.Code, 9, False)
                    ' The unit price is formatted with two decimals and the point is removed,
                    ' leaving 10 digits. For example, 1234.5 gives "00001234.50" and then
                    ' "0000123450".
                    GoV1103.Danga = Replace(Format(Val(Row2("gn_danga")), "00000000.00"), ".", "")
                    strTmp = strTmp & HLeft(GoV1103.Danga, 10, False)
                    Dim sFirst, sHaesu, sToyak As Double
                    Dim shaesu2, sChongto As Integer

                    Dim hToyak As String

                    ' These three columns are converted directly with CDbl and CInt. A DBNull in
                    ' any of them raises an exception instead of becoming zero.
                    sFirst = CDbl(Row2("gn_ilto"))
                    shaesu2 = CInt(Row2("gn_haesu"))
                    sToyak = CDbl(Row2("gn_toyak"))
                    ' The defaults mean 1.00 for the daily field ("0000100") and 1.0000 for the
                    ' dose field ("000010000"). They are written as-is unless a branch below
                    ' replaces them.
                    GoV1103.Ilto = "0000100"
                    GoV1103.hToyak = "000010000"
                    ' For yakgu 3 or 4, the fields depend on how the dose times the count compares
                    ' with gn_ilto. For example, with ilto 3, haesu 2 and toyak 1, the product 2
                    ' is below 3, so hToyak becomes "000030000" and Ilto keeps "0000100". If the
                    ' product is not below ilto, Ilto takes haesu and hToyak takes toyak.
                    If Trim(GoV1103.Yakgu) = "3" Or Trim(GoV1103.Yakgu) = "4" Then
                        If (sToyak * shaesu2) < sFirst Then
                            GoV1103.hToyak = Replace(Format(Val(Row2("gn_ilto")), "00000.0000"), ".", "")
                        Else
                            GoV1103.Ilto = Replace(Format(Val(Row2("gn_haesu")), "00000.00"), ".", "")
                            GoV1103.hToyak = Replace(Format(Val(Row2("gn_toyak")), "00000.0000"), ".", "")
                        End If
                    Else
                        ' For every other yakgu, only Ilto changes: gn_ilto is written with two
                        ' implied decimals. For example, 3 becomes "0000300", and hToyak stays at
                        ' its default.
                        GoV1103.Ilto = Replace(Format(Val(Row2("gn_ilto")), "00000.00"), ".", "")
                    End If
                    GoV1103.Chongto = Format(Val(Row2("gn_chongto")), "000")
                    ' These fields are appended as Ilto, Chongto, hToyak. That order, not the
                    ' order of assignment above, is their order in the line.
                    strTmp = strTmp & HLeft(GoV1103.Ilto, 7, False)
                    strTmp = strTmp & HLeft(GoV1103.Chongto, 3, False)
                    strTmp = strTmp & HLeft(GoV1103.hToyak, 9, False)
                    GoV1103.Kumak = Format(Val(Row2("gn_kumak")), "0000000000")
                    strTmp = strTmp & HLeft(GoV1103.Kumak, 10, False)
                    GoV1103.mDanga = Format(Val(Row2("gn_mdanga")), "0000000000")
                    strTmp = strTmp & HLeft(GoV1103.mDanga, 10, False)
                    GoV1103.drugMargin = Format(Val(Row2("gn_drugmargin")), "0000000000")
                    strTmp = strTmp & HLeft(GoV1103.drugMargin, 10, False)

                    GoV1103.Ymd = Trim(Row2("gn_ymd") & "")
                    strTmp = strTmp & HLeft(GoV1103.Ymd, 8, False)
                    GoV1103.DRT = ""
                    strTmp = strTmp & HLeft(GoV1103.DRT, 8, False)
                    GoV1103.DLT = ""
                    strTmp = strTmp & HLeft(GoV1103.DLT, 8, False)
                    GoV1103.DRB = ""
                    strTmp = strTmp & HLeft(GoV1103.DRB, 8, False)
                    GoV1103.DLB = ""
                    strTmp = strTmp & HLeft(GoV1103.DLB, 8, False)

                    Sw.WriteLine(strTmp)

                Next
            End If

            RtnDtTmp2 = Nothing

            ' The next query fetches the patient's dispensing rows, sorted by date, dispensing
            ' number and dup. Each row becomes one D line.
            sSql2 = " SELECT * FROM ge" & deR.dbGFile & " "
            sSql2 = sSql2 & vbCrLf & " WHERE ge_week = '" & Row("gi_week") & "' "
            sSql2 = sSql2 & vbCrLf & " AND ge_saup = '" & Row("gi_saup") & "' "
            sSql2 = sSql2 & vbCrLf & " AND ge_weibgu = '" & Row("gi_weibgu") & "' "
            sSql2 = sSql2 & vbCrLf & " AND ge_chart = '" & Row("gi_chart") & "' "
            sSql2 = sSql2 & vbCrLf & " AND ge_yuhyung = '" & Row("gi_yuhyung") & "' "
            sSql2 = sSql2 & vbCrLf & " AND ge_ackgubun = '" & Row("gi_ackgubun") & "' "
            sSql2 = sSql2 & vbCrLf & " AND ge_inymd = '" & Row("gi_inymd") & "' "
            sSql2 = sSql2 & vbCrLf & " AND ge_gidup = " & Row("gi_dup") & " "
            sSql2 = sSql2 & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

            RtnDtTmp2 = My_SELECT(myCon, sSql2, deR.dbGDbName)

            If RtnDtTmp2.Rows.Count > 0 Then

                For Each Row2 As DataRow In RtnDtTmp2.Rows

                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then Exit Function

                    strTmp = ""

                    GoV1104.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNO), "0000")
                    strTmp = strTmp & HLeft(GoV1104.ChungguNO, 10, False)
                    GoV1104.Ilyun = Format(Val(Row("gi_ilyun")), "00000")
                    strTmp = strTmp & HLeft(GoV1104.Ilyun, 5, False)
                    GoV1104.Naeyokgu = "D"
                    strTmp = strTmp & HLeft(GoV1104.Naeyokgu, 1, False)
                    ' This field joins the date and the dispensing number as 5 digits. An
                    ' 8-character date plus 5 digits fills the 13-character field exactly.
                    GoV1104.Gyobu = Trim(Row2("ge_ymd") & "") & Format(Val(Row2("ge_gyobu")) & "", "00000")
                    strTmp = strTmp & HLeft(GoV1104.Gyobu, 13, False)
                    GoV1104.Ilsu = Format(Val(Row2("ge_ilsu")), "000")
                    strTmp = strTmp & HLeft(GoV1104.Ilsu, 3, False)
                    GoV1104.LineNO = Format(Val(Row2("ge_dup")), "0000")
                    strTmp = strTmp & HLeft(GoV1104.LineNO, 4, False)
                    GoV1104.Yakgu = Trim(Row2("ge_yakgu") & "")
                    strTmp = strTmp & HLeft(GoV1104.Yakgu, 1, False)
                    GoV1104.Code = Trim(Row2("ge_ycode") & "")
                    strTmp = strTmp & HLeft(GoV1104.Code, 9, False)
                    ' The dose is taken from ge_ilto with four implied decimals. For example, 0.5
                    ' becomes "000005000".
                    GoV1104.hToyak = Replace(Format(Val(Row2("ge_ilto")), "00000.0000"), ".", "")
                    strTmp = strTmp & HLeft(GoV1104.hToyak, 9, False)
                    GoV1104.Haesu = Format(Val(Row2("ge_haesu")), "00")
                    strTmp = strTmp & HLeft(GoV1104.Haesu, 2, False)
                    GoV1104.Chongto = Format(Val(Row2("ge_chongto")), "000")
                    strTmp = strTmp & HLeft(GoV1104.Chongto, 3, False)

                    Sw.WriteLine(strTmp)

                Next
            End If


            RtnDtTmp2 = Nothing

            ' The next query fetches the patient's remark rows. Each becomes one E line, sorted by
            ' type, gc_etc1, gc_gndup, code and dup.
            sSql2 = " SELECT * FROM gc" & deR.dbGFile & " "
            sSql2 = sSql2 & vbCrLf & " WHERE gc_week = '" & Row("gi_week") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gc_saup = '" & Row("gi_saup") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gc_weibgu = '" & Row("gi_weibgu") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gc_chart = '" & Row("gi_chart") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gc_yuhyung = '" & Row("gi_yuhyung") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gc_ackgubun = '" & Row("gi_ackgubun") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gc_inymd = '" & Row("gi_inymd") & "' "
            sSql2 = sSql2 & vbCrLf & " AND gc_gidup = " & Row("gi_dup") & " "
            sSql2 = sSql2 & vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

            RtnDtTmp2 = My_SELECT(myCon, sSql2, deR.dbGDbName)

            If RtnDtTmp2.Rows.Count > 0 Then

                For Each Row2 As DataRow In RtnDtTmp2.Rows

                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then Exit Function

                    strTmp = ""

                    GoV1105.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNO), "0000")
                    strTmp = strTmp & HLeft(GoV1105.ChungguNO, 10, False)
                    GoV1105.Ilyun = Format(Val(Row.Item("gi_ilyun")), "00000")
                    strTmp = strTmp & HLeft(GoV1105.Ilyun, 5, False)
                    GoV1105.Naeyokgu = "E"
                    strTmp = strTmp & HLeft(GoV1105.Naeyokgu, 1, False)
                    GoV1105.spGubun = Trim(Row2("gc_spgubun") & "")
                    strTmp = strTmp & HLeft(GoV1105.spGubun, 1, False)
                    GoV1105.Gyobu = ""
                    ' The dispensing reference is written only for types 3 and 4. Other types
                    ' leave it blank.
                    If Trim(GoV1105.spGubun) = "3" Or Trim(GoV1105.spGubun) = "4" Then
                        GoV1105.Gyobu = Trim(Row2("gc_etc1") & "")
                    End If
                    strTmp = strTmp & HLeft(GoV1105.Gyobu, 13, False)
                    GoV1105.LineNO = "0000"
                    ' The line reference comes from gc_gndup only for types 2 and 3. Other types
                    ' write "0000".
                    If Trim(GoV1105.spGubun) = "2" Or Trim(GoV1105.spGubun) = "3" Then
                        GoV1105.LineNO = Format(Val(Row2("gc_gndup")), "0000")
                    End If
                    strTmp = strTmp & HLeft(GoV1105.LineNO, 4, False)
                    GoV1105.spCode = Trim(Row2("gc_spcode") & "")
                    strTmp = strTmp & HLeft(GoV1105.spCode, 5, False)
                    ' Line breaks in the remark are replaced by spaces. Because each record ends
                    ' with WriteLine, an embedded break would otherwise split one E record across
                    ' two lines.
                    GoV1105.Chamgo = Replace(Trim(Row2("gc_chamgo") & "") & "", vbCrLf, " ")
                    strTmp = strTmp & HLeft(GoV1105.Chamgo, 700, False)

                    Sw.WriteLine(strTmp)

                Next
            End If

            RtnDtTmp = Nothing

            ' The percentage comes from patients done over total patients. For example, 3 of 12
            ' shows "25%".
            cBar.ProgressText = CStr(CLng((jcnt / ocnt) * 100)) & "%"

        Next

        ' The writer is closed here once every patient has been written. The Finally block closes
        ' it again on the way out.
        Sw.Close()

        cBar.Visible = False

        ' True is reached only after every patient row has produced its A to E lines.
        Return True

        Finally
            Sw.Close()
        End Try

    End Function

End Class
