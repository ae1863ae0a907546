Imports System.IO
Imports Microsoft.VisualBasic.Strings
Imports cspChungGu.modEDIStructure
Imports cspModCommon
Imports ComPublic

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the claim files for one saupKiho in order: a one-line C010 header from the summed gt
    ''' totals, then four files from the matching gi patient rows. For each patient it queries that
    ''' patient's gs, gn and gc rows and writes one line to C110.1 and a line per kept row to
    ''' C110.2, C110.3 and C110.4. It returns False on empty data, a missing diagnosis or a cancel,
    ''' and True only after the whole loop ends and all four writers are closed.
    ''' </summary>
    Private Function V010JaboMaking_Han(ByVal ChungguNO As Integer, Yoyangkiho As String, saupKiho As String) As Boolean
        Dim RecV010 As C010V010_Han
        Dim RecV110 As C1101V010_Han
        Dim RecV1102 As C1102V010_Han
        Dim RecV1103 As C1103V010_Han
        Dim RecV1104 As C1104V010_Han

        ' Counts the sub-diagnosis ("2") rows of the current patient; it is reset per patient and
        ' capped at 29.
        Dim sCNT As Long
        Dim WK_SQL As String
        Dim i As Integer
        Dim sumRows() As DataRow
        Dim stWrite As StreamWriter
        Dim stWrite2 As StreamWriter
        Dim stWrite3 As StreamWriter
        Dim stWrite4 As StreamWriter
        Dim szLine As String

        ' Holds the kept diagnosis rows of one patient. Slot 0 is never filled; entries run from 1
        ' to ipLine, and the array is rebuilt for every patient.
        Dim SangV086() As SangV086         '청구상병자료 임시 배열 변수  

        Dim ipLine As Integer
        Dim Read_Ok As Boolean

        Dim WK_Table As DataTable
        Dim WK_Table3 As DataTable
        Dim Tot_Count As Long
        Dim Loop_Count As Long

        Dim WK_File1 As String
        Dim WK_File2 As String
        Dim WK_File3 As String
        Dim WK_File4 As String

        ' Counts the class "3" diagnosis rows of the current patient; it is reset per patient and
        ' capped at 10.
        Dim suktakHap As Long

        ' The progress bar stays visible until the end of the function or a cancel; the early
        ' returns on empty data leave it as it is.
        cBar.IsRunning = True
        cBar.Visible = True
        ' Each total adds the five matching gt_ column groups, so the header reports one grand
        ' total rather than a value per group.
        WK_SQL = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ) AS gttoyak, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ) AS gtcnt, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ) AS gtchong, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ) AS gtbon, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ) AS gtchung, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ) AS gtkikum, "

        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_sang) AS gtsang, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_chachung) AS gtchachung, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
        WK_SQL = WK_SQL & vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak "
        WK_SQL = WK_SQL & vbCrLf & " FROM gt" & dbGFile & "  "
        WK_SQL = WK_SQL & vbCrLf & " WHERE gt_week = '" & dbWeek & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND gt_saup = '" & dbSaup & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND gt_weibgu = '" & dbWeibgu & "' "
        ' Text comparison on gt_sutak, so only values that sort between '70' and '71' are
        ' included. The gi query below uses the same filter, so header and detail cover the same
        ' rows.
        WK_SQL = WK_SQL & vbCrLf & " AND gt_sutak >= '70' "
        WK_SQL = WK_SQL & vbCrLf & " AND gt_sutak <= '71' "
        WK_SQL = WK_SQL & vbCrLf & " AND gt_saupkiho = '" & saupKiho & "' "
        ' An aggregate with no matching rows still returns one row of NULLs, which is why the
        ' check below also tests gtcnt for DBNull.
        WK_Table = My_SELECT(myCon, WK_SQL, dbGDbName)

        If WK_Table.Rows.Count = 0 OrElse IsDBNull(WK_Table.Rows(0)("gtcnt")) Then
            Msg("조건에 맞는 검색자료가 없습니다.!!")
            WK_Table = Nothing
            V010JaboMaking_Han = False
            Exit Function
        End If

        ' Only the first row of sumRows is used, because the aggregate query produces a single
        ' row.
        sumRows = WK_Table.Select()

        '수진자총괄표 생성
        WK_File4 = EDISendDir & "C010"
        ' The C010 header is written and closed before the detail queries run, so it stays on disk
        ' even if the detail step later returns False. Append is False, so an earlier file is
        ' overwritten. The encoding is the Korean code page.
        stWrite4 = New StreamWriter(WK_File4, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        szLine = ""

        ' Fields are appended in a fixed order with the width given in each HLeft call. Reordering
        ' or resizing any of them changes the layout of the whole line.
        RecV010.Version = "010" : szLine = szLine & HLeft(RecV010.Version, 3)
        RecV010.MVersion = "010" : szLine = szLine & HLeft(RecV010.MVersion, 3)
        RecV010.saupKiho = Trim(saupKiho) : szLine = szLine & HLeft(RecV010.saupKiho, 2)
        ' The claim number is dbYm followed by ChungguNO as four digits. For example, a
        ' six-character dbYm and ChungguNO 7 give dbYm & "0007", ten characters. Every C110 record
        ' below repeats this value.
        RecV010.ChungguNO = Trim(dbYm) & Format(Val(ChungguNO), "0000") : szLine = szLine & HLeft(RecV010.ChungguNO, 10)
        RecV010.Seosikno = "C010" : szLine = szLine & HLeft(RecV010.Seosikno, 4)
        RecV010.Yoyangkiho = Yoyangkiho : szLine = szLine & HLeft(RecV010.Yoyangkiho, 8)

        RecV010.SusinSite = "1" : szLine = szLine & HLeft(RecV010.SusinSite, 1)
        RecV010.BohumGubun = "8" : szLine = szLine & HLeft(RecV010.BohumGubun, 1)

        ' A claim type of "0" is written as blank, and any other value passes through unchanged.
        RecV010.Chunggu = dbChunggu
        If Trim(RecV010.Chunggu) = "0" Then RecV010.Chunggu = ""
        szLine = szLine & HLeft(RecV010.Chunggu, 1)
        RecV010.WeekDanwi = dbWeek : szLine = szLine & HLeft(RecV010.WeekDanwi, 1)
        RecV010.JinryoGu = "9" : szLine = szLine & HLeft(RecV010.JinryoGu, 1)
        ' The field stays blank unless WSREC.HanLocalYn is set, in which case it is "9".
        RecV010.Jinryobunya = "" : If WSREC.HanLocalYn Then RecV010.Jinryobunya = "9"
        szLine = szLine & HLeft(RecV010.Jinryobunya, 1)
        ' dbWeibgu "1" selects form type "8" here and form number C110 in the detail lines. Any
        ' other value gives "9" and C111.
        If Trim(dbWeibgu) = "1" Then RecV010.HyungTae = "8" Else RecV010.HyungTae = "9"
        szLine = szLine & HLeft(RecV010.HyungTae, 1)
        RecV010.Jinym = dbYm : szLine = szLine & HLeft(RecV010.Jinym, 6)
        ' Count and amounts come from the summed columns and are zero-padded: count to 6 digits,
        ' amounts to 12. For example, a gtcnt of 42 becomes "000042".
        RecV010.Gensu = Format(Val(sumRows(0)("gtcnt")), "000000") : szLine = szLine & HLeft(RecV010.Gensu, 6)
        RecV010.Chong = Format(Val(sumRows(0)("gtChong")), "000000000000") : szLine = szLine & HLeft(RecV010.Chong, 12)
        RecV010.Bon = Format(Val(sumRows(0)("gtBon")), "000000000000") : szLine = szLine & HLeft(RecV010.Bon, 12)
        RecV010.Chung = Format(Val(sumRows(0)("gtChung")), "000000000000") : szLine = szLine & HLeft(RecV010.Chung, 12)
        RecV010.Chungymd = dbCymd : szLine = szLine & HLeft(RecV010.Chungymd, 8)
        RecV010.Chungname = WKSREC(dbSaup).Daepyo : szLine = szLine & HLeft(RecV010.Chungname, 20)
        RecV010.Damdang = WKSREC(dbSaup).ChungName : szLine = szLine & HLeft(RecV010.Damdang, 20)

        ' Only the first six characters after the hyphens are kept, followed by seven zeros, which
        ' fills the 13-character field.
        RecV010.Damdangjumin = HLeft(Replace(WKSREC(dbSaup).ChungJuminNo, "-", ""), 6) & "0000000" : szLine = szLine & HLeft(RecV010.Damdangjumin, 13)
        RecV010.Daehang = Trim(WKSREC(dbSaup).kSetup1) : szLine = szLine & HLeft(RecV010.Daehang, 5)
        ' When no note is set, vbNullChar is passed to HLeft in place of the note text, at the
        ' same 1750 width.
        If dbChamgo Is Nothing Then
            RecV010.Chamgo = "" : szLine = szLine & HLeft(vbNullChar, 1750)
        Else
            RecV010.Chamgo = dbChamgo : szLine = szLine & HLeft(RecV010.Chamgo, 1750)
        End If
        WK_Table = Nothing
        stWrite4.WriteLine(szLine)
        stWrite4.Close()

        szLine = ""
        ' Decryptsql adds a decrypted resident-number column aliased gijumin. DecryptValue reads
        ' that alias further down.
        WK_SQL = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & dbGFile & " "

        WK_SQL = WK_SQL & vbCrLf & " WHERE gi_week = '" & dbWeek & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND gi_saup = '" & dbSaup & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND gi_weibgu = '" & dbWeibgu & "' "
        WK_SQL = WK_SQL & vbCrLf & " AND gi_sutak >= '70' "
        WK_SQL = WK_SQL & vbCrLf & " AND gi_sutak <= '71' "
        WK_SQL = WK_SQL & vbCrLf & " AND gi_saupkiho = '" & saupKiho & "' "

        ' These are string comparisons on dbYm and dbWeek, so any dbWeek that sorts at or above
        ' "0" takes the first order. The order chosen here sets the sequence of patients in every
        ' C110 file.
        If Trim(dbYm) >= "200505" Then
            If Trim(dbWeek) >= "0" Then
                WK_SQL = WK_SQL & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
            ElseIf Trim(dbYm) >= "200507" And UCase(dbGubun) = "K" Then
                WK_SQL = WK_SQL & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_chymd ASC, gi_dup ASC "
            Else
                WK_SQL = WK_SQL & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
            End If
        Else
            WK_SQL = WK_SQL & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If

        ' WK_Table3 is reused as the table for each per-patient query inside the loop. The loop
        ' keeps iterating over the rows it started with.
        WK_Table3 = My_SELECT(myCon, WK_SQL, dbGDbName)

        ' The C010 header has already been written at this point, even though the function returns
        ' False.
        If WK_Table3.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!")
            WK_Table3 = Nothing
            WK_Table = Nothing
            V010JaboMaking_Han = False
            Exit Function
        End If
        ' Tot_Count is taken before the loop, because WK_Table3 is reassigned on each iteration.
        Tot_Count = WK_Table3.Rows.Count
        WK_File1 = EDISendDir & "C110.1"
        WK_File2 = EDISendDir & "C110.2"
        WK_File3 = EDISendDir & "C110.3"
        WK_File4 = EDISendDir & "C110.4"

        ' The four detail writers are opened together. Every exit path after this point closes all
        ' four, whether directly or through CloseWriters.
        stWrite = New StreamWriter(WK_File1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        stWrite2 = New StreamWriter(WK_File2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        stWrite3 = New StreamWriter(WK_File3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        stWrite4 = New StreamWriter(WK_File4, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        Loop_Count = 0
        ' Each gi row is one patient claim. Its key fields link it to the gs, gn and gc rows
        ' queried below.
        For Each drGi As DataRow In WK_Table3.Rows
            Application.DoEvents()
            ' subFormEnd is checked on each row after DoEvents, so the user can cancel mid-run.
            ' The writers are closed and the function returns False.
            If _frmChungGu.subFormEnd Then
                V010JaboMaking_Han = False
                cBar.Visible = False
                stWrite.Close()
                stWrite2.Close()
                stWrite3.Close()
                stWrite4.Close()
                Exit Function
            End If
            Loop_Count = Loop_Count + 1

            szLine = ""
            ' The diagnosis rows are linked to the patient by the seven key columns plus gs_gidup
            ' = gi_dup. gi_dup is inserted without quotes, so it is compared as a number.
            WK_SQL = " SELECT * FROM gs" & dbGFile & " "
            WK_SQL = WK_SQL & " WHERE gs_week = '" & Trim(drGi("gi_week") & "") & "' "
            WK_SQL = WK_SQL & " AND gs_saup = '" & Trim(drGi("gi_saup") & "") & "' "
            WK_SQL = WK_SQL & " AND gs_weibgu = '" & Trim(drGi("gi_weibgu") & "") & "' "
            WK_SQL = WK_SQL & " AND gs_chart = '" & Trim(drGi("gi_chart") & "") & "' "
            WK_SQL = WK_SQL & " AND gs_yuhyung = '" & Trim(drGi("gi_yuhyung") & "") & "' "
            WK_SQL = WK_SQL & " AND gs_ackgubun = '" & Trim(drGi("gi_ackgubun") & "") & "' "
            WK_SQL = WK_SQL & " AND gs_inymd = '" & Trim(drGi("gi_inymd") & "") & "' "
            WK_SQL = WK_SQL & " AND gs_gidup = " & drGi("gi_dup") & " "

            WK_SQL = WK_SQL & " ORDER BY gs_skgubun ASC, gs_dup ASC "
            WK_Table3 = My_SELECT(myCon, WK_SQL, dbGDbName)
            ' Every patient needs at least one diagnosis row, because the C110.1 line below reads
            ' SangV086(1). A patient without one stops the whole run.
            If WK_Table3.Rows.Count = 0 Then
                Msg(Trim(drGi("gi_suname") & "") & "(" & Trim(drGi("gi_chart") & "") & ") 님의 상병자료가 없습니다. 다시 검색 하세요..!!")
                WK_Table3 = Nothing
                V010JaboMaking_Han = False
                stWrite.Close()
                stWrite2.Close()
                stWrite3.Close()
                stWrite4.Close()
                Exit Function
            End If

            ' The array is reset per patient, so slot 0 exists and the entries start at 1.
            SangV086 = Nothing
            ReDim Preserve SangV086(0)
            ipLine = 0
            ' Both counters restart for each patient, so the caps of 29 and 10 apply per patient.
            sCNT = 0 : suktakHap = 0

            For Each DataSang As DataRow In WK_Table3.Rows
                Application.DoEvents()
                If _frmChungGu.subFormEnd Then
                    V010JaboMaking_Han = False
                    cBar.Visible = False
                    CloseWriters(stWrite, stWrite2, stWrite3, stWrite4)
                    Exit Function
                End If

                Read_Ok = False
                ' WK_File1 is reused here to hold the classification code; its file path was
                ' already used to open stWrite.
                WK_File1 = Trim(DataSang("gs_skgubun") & "")
                Select Case Trim(WK_File1)
                    ' Any code other than "3" is renumbered. The first kept row becomes "1" (main)
                    ' and later rows become "2", because ipLine only grows for kept rows. Row
                    ' order comes from ORDER BY gs_skgubun, gs_dup.
                    Case Is <> "3"
                        If ipLine = 0 Then
                            WK_File1 = "1"
                        Else
                            WK_File1 = "2"
                        End If
                End Select

                Select Case Trim(WK_File1)
                    Case "1"
                        Read_Ok = True

                    Case "2"
                        Read_Ok = True
                        sCNT = sCNT + 1

                    Case "3"
                        Read_Ok = True
                        suktakHap = suktakHap + 1

                    Case Else
                        Msg(Trim(drGi("gi_suname") & "") & "(" & Trim(drGi("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!")
                        WK_Table3 = Nothing
                        V010JaboMaking_Han = False
                        CloseWriters(stWrite, stWrite2, stWrite3, stWrite4)
                        Exit Function

                End Select


                ' The 30th and later sub-diagnosis rows are skipped. sCNT is held at 29, so every
                ' further "2" row pushes it to 30 and is dropped again.
                Select Case sCNT
                    Case Is > 29
                        sCNT = 29
                        Read_Ok = False
                End Select

                ' The same applies to class "3" rows: the first 10 are kept and the rest are
                ' dropped.
                Select Case suktakHap
                    Case Is > 10
                        suktakHap = 10
                        Read_Ok = False
                End Select

                If Read_Ok Then
                    ipLine = ipLine + 1

                    ' At most 40 rows are kept. On the 41st, ipLine is already 41 but the array is
                    ' not resized, so UBound stays 40 and the loop ends.
                    If ipLine > 40 Then Exit For
                    ReDim Preserve SangV086(ipLine)
                    SangV086(ipLine).skGubun = WK_File1
                    SangV086(ipLine).skCode = HLeft(Replace(Trim(DataSang("gs_skcode") & ""), ".", ""), 6)
                    SangV086(ipLine).Specialcode = Trim(DataSang("gs_specialcode") & "")
                    SangV086(ipLine).Sanghae = Trim(DataSang("gs_sanghae") & "")
                    SangV086(ipLine).Susul = Trim(DataSang("gs_susul") & "")

                    SangV086(ipLine).Kwamok = Trim(DataSang("gs_kwamok") & "")
                    SangV086(ipLine).Skymd = Trim(DataSang("gs_ymd") & "")

                    SangV086(ipLine).Fill = ""
                    ' The route value is the two route columns joined with no separator.
                    SangV086(ipLine).Gyungro = Trim(DataSang("gs_chakgyungro") & "") + Trim(DataSang("gs_ibgyungro") & "")
                    SangV086(ipLine).Result = Trim(DataSang("gs_result") & "")
                End If

            Next
            ' The very first diagnosis row of a patient always passes the caps, so SangV086(1) is
            ' filled before the C110.1 line is built.
            WK_Table3 = Nothing

            '청구소계 출력 건수 약품 및 서대
            RecV110.ChungguNO = Trim(dbYm) & Format(Val(ChungguNO), "0000") : szLine = szLine & HLeft(RecV110.ChungguNO, 10)
            RecV110.Ilyun = Format(Val(drGi("gi_ilyun")), "00000") : szLine = szLine & HLeft(RecV110.Ilyun, 5)
            ' The form number depends on dbWeibgu, as in the header: C110 for "1", C111 otherwise.
            If Trim(dbWeibgu) = "1" Then RecV110.Seosikno = "C110" Else RecV110.Seosikno = "C111"
            szLine = szLine & HLeft(RecV110.Seosikno, 4)
            RecV110.Yoyangkiho = Yoyangkiho : szLine = szLine & HLeft(RecV110.Yoyangkiho, 8)
            ' A run-level claim type above "0" takes priority. In that case the receipt number
            ' comes from gi_etc3, falling back to gi_jupsuno when gi_etc3 is blank, and a reason
            ' code is written only for type "1".
            If Trim(dbChunggu) > "0" Then
                RecV110.Chunggu = dbChunggu : szLine = szLine & HLeft(RecV110.Chunggu, 1)
                RecV110.Jupsuno = If(Trim(drGi!gi_etc3 & "") <> "", Trim(drGi!gi_etc3 & ""), Trim(drGi!gi_jupsuno & "")) : szLine = szLine & HLeft(RecV110.Jupsuno, 7)
                RecV110.Myungilyun = Format(Val(drGi("gi_beforeilyun")), "00000") : szLine = szLine & HLeft(RecV110.Myungilyun, 5)
                RecV110.Sayu = "" : If Trim(dbChunggu) = "1" Then RecV110.Sayu = Trim(drGi("gi_sayu") & "")
                szLine = szLine & HLeft(RecV110.Sayu, 2)

            Else
                ' Without a run-level type, the per-row values are used, and all-zero placeholders
                ' ("0", "0000000", "00000") are written as blanks.
                RecV110.Chunggu = Trim(drGi("gi_chunggu") & "")
                If Trim(RecV110.Chunggu) = "0" Then RecV110.Chunggu = ""
                szLine = szLine & HLeft(RecV110.Chunggu, 1)
                RecV110.Jupsuno = Trim(drGi!gi_etc3 & "")
                If Trim(RecV110.Jupsuno) = "0000000" Then RecV110.Jupsuno = ""
                szLine = szLine & HLeft(RecV110.Jupsuno, 7)
                RecV110.Myungilyun = Format(Val(drGi("gi_beforeilyun")), "00000")
                If Trim(RecV110.Myungilyun) = "00000" Then RecV110.Myungilyun = ""
                szLine = szLine & HLeft(RecV110.Myungilyun, 5)
                RecV110.Sayu = "" : szLine = szLine & HLeft(RecV110.Sayu, 2)
            End If

            ' A first admission date is written only when dbWeibgu is "1". gi_etc4 is used,
            ' falling back to gi_Ibymd when it is blank; otherwise the field is blank.
            RecV110.FirstIbymd = ""
            If Trim(dbWeibgu) = "1" Then
                RecV110.FirstIbymd = Trim(drGi("gi_etc4") & "")
                If Trim(RecV110.FirstIbymd) = "" Then RecV110.FirstIbymd = Trim(drGi("gi_Ibymd") & "")
            End If
            szLine = szLine & HLeft(RecV110.FirstIbymd, 8)


            RecV110.acceptNO = GetStr(HLeft(Trim(drGi("gi_acceptno") & ""), 30, False), 0)
            szLine = szLine & HLeft(RecV110.acceptNO, 30)

            '기타[접수번호가]...
            RecV110.vouchNO = GetStr(HLeft(Trim(drGi("gi_vouchno") & ""), 17, False), 0)
            szLine = szLine & HLeft(RecV110.vouchNO, 17)

            RecV110.Suname = Trim(drGi("gi_suname") & "") : szLine = szLine & HLeft(RecV110.Suname, 20)

            ' gijumin is the decrypted column added by Decryptsql, and gi_enctype is passed so
            ' DecryptValue can handle the value for this row.
            RecV110.Jumin = DecryptValue(Trim(drGi("gijumin") & ""), Trim(drGi("gi_enctype") & ""))
            szLine = szLine & HLeft(RecV110.Jumin, 13)

            RecV110.Kigan = Format(Val(drGi!gi_kigan), "000") : szLine = szLine & HLeft(RecV110.Kigan, 3)
            RecV110.Ilsu = Format(Val(drGi!gi_ilsu), "000") : szLine = szLine & HLeft(RecV110.Ilsu, 3)

            ' The outcome field is taken from the first kept diagnosis, which is the first row in
            ' gs_skgubun order.
            RecV110.Result = SangV086(1).Result : szLine = szLine & HLeft(RecV110.Result, 2)
            RecV110.Chong = Format(Val(drGi!gi_chong), "0000000000") : szLine = szLine & HLeft(RecV110.Chong, 10)
            RecV110.Bon = Format(Val(drGi!gi_bon), "0000000000") : szLine = szLine & HLeft(RecV110.Bon, 10)
            RecV110.Chung = Format(Val(drGi!gi_chung), "0000000000") : szLine = szLine & HLeft(RecV110.Chung, 10)
            stWrite.WriteLine(szLine)

            szLine = ""
            '청구 상병 item 개수만큼 ROUNP
            ipLine = UBound(SangV086)
            For i = 1 To ipLine
                szLine = ""
                ' One C110.2 line is written per kept diagnosis. Each line repeats the claim
                ' number and gi_ilyun so the line can be matched to its C110.1 record.
                RecV1102.ChungguNO = Trim(dbYm) & Format(Val(ChungguNO), "0000") : szLine = szLine & HLeft(RecV1102.ChungguNO, 10)
                RecV1102.Ilyun = Format(Val(drGi!gi_ilyun), "00000") : szLine = szLine & HLeft(RecV1102.Ilyun, 5)
                RecV1102.skGubun = Trim(SangV086(i).skGubun) : szLine = szLine & HLeft(RecV1102.skGubun, 1)
                RecV1102.skCode = Trim(SangV086(i).skCode) : szLine = szLine & HLeft(RecV1102.skCode, 6)
                RecV1102.Kwamok = Trim(SangV086(i).Kwamok) : szLine = szLine & HLeft(RecV1102.Kwamok, 2)
                RecV1102.Ymd = Trim(SangV086(i).Skymd) : szLine = szLine & HLeft(RecV1102.Ymd, 8)
                stWrite2.WriteLine(szLine)
            Next
            szLine = ""

            '약품처방
            WK_SQL = " SELECT * FROM gn" & dbGFile & " "
            WK_SQL = WK_SQL & " WHERE gn_week = '" & drGi("gi_week") & "" & "' "
            WK_SQL = WK_SQL & " AND gn_saup = '" & drGi("gi_saup") & "" & "' "
            WK_SQL = WK_SQL & " AND gn_weibgu = '" & drGi("gi_weibgu") & "" & "'  "
            WK_SQL = WK_SQL & " AND gn_chart = '" & drGi("gi_chart") & "" & "' "
            WK_SQL = WK_SQL & " AND gn_yuhyung = '" & drGi("gi_yuhyung") & "" & "' "
            WK_SQL = WK_SQL & " AND gn_ackgubun = '" & drGi("gi_ackgubun") & "" & "' "
            WK_SQL = WK_SQL & " AND gn_inymd = '" & drGi("gi_inymd") & "" & "' "
            ' The prescription rows use the same patient key as the diagnoses. The two extra
            ' filters exclude the rows described by the comments beside them.
            WK_SQL = WK_SQL & " AND gn_gidup = " & drGi("gi_dup") & " "
            WK_SQL = WK_SQL & " AND gn_yakgu <> '0' "   '3000원 이하 제외
            WK_SQL = WK_SQL & " AND gn_hcode < '16' "   '진찰료 및 재진찰료 제외 
            WK_SQL = WK_SQL & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "
            WK_Table3 = My_SELECT(myCon, WK_SQL, dbGDbName)

            ' A patient with no prescription rows simply writes nothing to C110.3; this is not an
            ' error.
            If WK_Table3.Rows.Count > 0 Then
                For Each dataNum As DataRow In WK_Table3.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then
                        V010JaboMaking_Han = False
                        cBar.Visible = False
                        CloseWriters(stWrite, stWrite2, stWrite3, stWrite4)
                        Exit Function
                    End If
                    szLine = ""
                    RecV1103.ChungguNO = Trim(dbYm) & Format(Val(ChungguNO), "0000") : szLine = szLine & HLeft(RecV1103.ChungguNO, 10)
                    RecV1103.Ilyun = Format(Val(drGi!gi_ilyun), "00000") : szLine = szLine & HLeft(RecV1103.Ilyun, 5)
                    RecV1103.hCode = Trim(dataNum("gn_ehcode") & "") : szLine = szLine & HLeft(RecV1103.hCode, 2)
                    ' The code is read as a number and padded to two digits, so "5" becomes "05".
                    RecV1103.mCode = Format(Val(Trim(dataNum("gn_emcode") & "")), "00") : szLine = szLine & HLeft(RecV1103.mCode, 2)
                    RecV1103.LineNO = Format(Val(dataNum!gn_dup), "0000") : szLine = szLine & HLeft(RecV1103.LineNO, 4)
                    RecV1103.Yakgu = hYakguSeek(Trim(dataNum("gn_yakgu") & "")) : szLine = szLine & HLeft(RecV1103.Yakgu, 1)
                    RecV1103.Code = Trim(dataNum("gn_ycode") & "") : szLine = szLine & HLeft(RecV1103.Code, 9)
                    ' The unit price keeps two decimals with the point removed. For example,
                    ' 1234.5 formats as "00001234.50" and is written as "0000123450", ten
                    ' characters.
                    RecV1103.Danga = Replace(Format(Val(dataNum("gn_danga")), "00000000.00"), ".", "") : szLine = szLine & HLeft(RecV1103.Danga, 10)
                    ' The daily dose is formatted the same way: 1.5 becomes "00001.50", which is
                    ' written as "0000150", seven characters.
                    RecV1103.Ilto = Replace(Format(Val(dataNum("gn_ilto")), "00000.00"), ".", "") : szLine = szLine & HLeft(RecV1103.Ilto, 7)
                    RecV1103.Chongto = Format(Val(dataNum("gn_chongto")), "000") : szLine = szLine & HLeft(RecV1103.Chongto, 3)
                    RecV1103.Kumak = Format(Val(dataNum("gn_kumak")), "0000000000") : szLine = szLine & HLeft(RecV1103.Kumak, 10)
                    RecV1103.seCode = Trim(dataNum("gn_etc3") & "") : szLine = szLine & HLeft(RecV1103.seCode, 10)
                    RecV1103.Ymd = Trim(dataNum("gn_ymd") & "") : szLine = szLine & HLeft(RecV1103.Ymd, 8)
                    stWrite3.WriteLine(szLine)
                Next
            End If

            WK_Table3 = Nothing
            ' The gc rows use the same patient key. As with prescriptions, an empty result writes
            ' nothing to C110.4.
            WK_SQL = " SELECT * FROM gc" & dbGFile & " "
            WK_SQL = WK_SQL & " WHERE gc_week = '" & drGi("gi_week") & "' "
            WK_SQL = WK_SQL & " AND gc_saup = '" & drGi("gi_saup") & "' "
            WK_SQL = WK_SQL & " AND gc_weibgu = '" & drGi("gi_weibgu") & "' "
            WK_SQL = WK_SQL & " AND gc_chart = '" & drGi("gi_chart") & "' "
            WK_SQL = WK_SQL & " AND gc_yuhyung = '" & drGi("gi_yuhyung") & "' "
            WK_SQL = WK_SQL & " AND gc_ackgubun = '" & drGi("gi_ackgubun") & "' "
            WK_SQL = WK_SQL & " AND gc_inymd = '" & drGi("gi_inymd") & "' "
            WK_SQL = WK_SQL & " AND gc_gidup = " & drGi("gi_dup") & " "
            WK_SQL = WK_SQL & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "
            WK_Table3 = My_SELECT(myCon, WK_SQL, dbGDbName)

            If WK_Table3.Rows.Count > 0 Then
                For Each dataSP As DataRow In WK_Table3.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then
                        V010JaboMaking_Han = False
                        cBar.Visible = False
                        CloseWriters(stWrite, stWrite2, stWrite3, stWrite4)
                        Exit Function
                    End If
                    szLine = ""
                    RecV1104.ChungguNO = Trim(dbYm) & Format(Val(ChungguNO), "0000") : szLine = szLine & HLeft(RecV1104.ChungguNO, 10)
                    RecV1104.Ilyun = Format(Val(drGi!gi_ilyun), "00000") : szLine = szLine & HLeft(RecV1104.Ilyun, 5)
                    RecV1104.spGubun = Trim(dataSP("gc_spgubun") & "") : szLine = szLine & HLeft(RecV1104.spGubun, 1)
                    ' Only type "2" rows carry a line number, taken from gc_gndup; every other
                    ' type writes "0000".
                    RecV1104.LineNO = "0000" : If Trim(RecV1104.spGubun) = "2" Then RecV1104.LineNO = Format(Val(dataSP!gc_gndup), "0000")

                    szLine = szLine & HLeft(RecV1104.LineNO, 4)
                    RecV1104.spCode = Trim(dataSP("gc_spcode") & "") : szLine = szLine & HLeft(RecV1104.spCode, 5)
                    ' Line breaks inside the note are replaced with spaces so each gc row stays on
                    ' a single line of C110.4.
                    RecV1104.Chamgo = Replace(Trim(dataSP("gc_chamgo") & ""), vbCrLf, " ")
                    szLine = szLine & HLeft(RecV1104.Chamgo, 700)

                    stWrite4.WriteLine(szLine)
                Next
            End If
            WK_Table3 = Nothing

            ' Progress is the share of patients done, rounded by CLng. For example, 3 of 12
            ' patients shows "25%".
            cBar.ProgressText = CLng((Loop_Count / Tot_Count) * 100) & "%"

        Next

        WK_Table = Nothing
        cBar.Visible = False
        stWrite.Close()
        stWrite2.Close()
        stWrite3.Close()
        stWrite4.Close()
        ' True is returned only after every patient has been written and all four detail files are
        ' closed.
        V010JaboMaking_Han = True
    End Function

End Class
