Imports System.IO
Imports braneTec.modChunggu
Imports cspModCommon.modCommon

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the single MT062 record in the gc table for this week, saup, weibgu and yuhyung.
    ''' The record's chamgo text is built from the docilsu work days. Returns True when no gi row is
    ''' marked gi_etc14 = '1', since nothing is needed, and True after writing. Returns False, with
    ''' a message, when no work days are registered.
    ''' </summary>
    Private Function MT062Add(ByVal Chart As String, ByVal yuhyung As String, ByVal ackGubun As String,
                      ByVal Inymd As String, ByVal giDup As Integer,
                      ByVal Yulaek As String, ByVal Sutak As String) As Boolean

        ' False is the default, so the early Exit Function on missing work days reports failure.
        MT062Add = False
        If Not gajungListExist(deR.dbGFile, deR.dbWeek, deR.dbSaup, _
                           deR.dbWeibgu, yuhyung) Then
            MT062Add = True
            Exit Function
        End If


        ' Only the docilsu lookup uses this mapped week; the gc statements keep deR.dbWeek.
        ' Example: Val("") = 0 maps to "0", while "3" stays "3".
        Dim dbWeek As String = deR.dbWeek
        If Val(dbWeek) < 1 Or Val(dbWeek) > 6 Then
            dbWeek = "0"
        End If

        ' The maximum is read before the DELETE, across every spcode for this statement key, so an
        ' MT062 row about to be removed still counts toward it.
        Dim maxDup As Integer = gcMaxDupSeek(Chart, yuhyung, ackGubun, Inymd, giDup)

        ' The DELETE does not filter on chart, so every MT062 row in this week, saup, weibgu and
        ' yuhyung is removed. After the insert exactly one remains.
        Dim SqlStr As String = " DELETE FROM gc" & deR.dbGFile & " "
        SqlStr += " WHERE gc_week = '" & deR.dbWeek & "' "
        SqlStr += " AND gc_saup = '" & deR.dbSaup & "' "
        SqlStr += " AND gc_weibgu = '" & deR.dbWeibgu & "' "
        SqlStr += " AND gc_yuhyung = '" & yuhyung & "' "

        SqlStr += " AND gc_spcode = 'MT062' "

        My_EXECUTE(myCon, SqlStr, deR.dbGDbName)


        '가정전문간호사 정보를 읽어 -> 총건수, 일수 -> 의사번호 * 간호사 근무일수 문자열을 만든다.
        SqlStr = " SELECT * FROM docilsu "
        ' Rows are ordered by di_jinchal and doctor number so the built string has a stable order.
        SqlStr += " WHERE di_index = '2' "
        SqlStr += " AND di_saup = '" & deR.dbSaup & "' "
        SqlStr += " AND di_ym = '" & deR.dbYm & "' "
        SqlStr += " AND di_week = '" & dbWeek & "' "

        SqlStr += " ORDER BY di_jinchal ASC, di_doctorno ASC "

        Dim Mydt As DataTable
        Mydt = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        ' This exit happens after the DELETE has already run.
        If Mydt.Rows.Count < 1 Then
            Mydt = Nothing
            MsgBox(Format(Val(deR.dbYm), "0000년 00월") & "에 등록된 가정전문간호사 근무일수가 없습니다.!!", vbInformation, "예제상사 (주)")
            Exit Function
        End If

        Dim tongGun As Long = 0
        Dim gunsu As String = ""
        ' Builds "total/doctor/days/doctor/days…". Example: (D1, 10) and (D2, 5) give
        ' "D1/10/D2/5", then tongGun 15 makes "15/D1/10/D2/5".
        For Each dr As DataRow In Mydt.Rows
            Dim doctno As String = Trim(dr("di_doctorno") & "")
            Dim inday As Long = dr("di_jinilsu")
            If Trim(gunsu) = "" Then
                gunsu = doctno & "/" & inday
            Else
                gunsu += "/" & doctno & "/" & inday
            End If
            tongGun += inday
        Next

        Mydt = Nothing

        gunsu = tongGun & "/" & gunsu

        Dim ymd As String = Inymd

        ' An empty Inymd falls back to the first day of the claim month (dbYm followed by "01")
        ' for gc_ymd only. gc_inymd still stores Inymd as given.
        If Trim(ymd) = "" Then
            ymd = deR.dbYm & "01"
        End If

        ' The new gc_dup is one above the highest existing for the statement key, so it is 1 when
        ' none exist.
        maxDup += 1

        ' REPLACE INTO overwrites any row with the same primary or unique key instead of failing
        ' on a duplicate.
        SqlStr = " REPLACE INTO gc" & deR.dbGFile & " "
        SqlStr += " ( gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, gc_chamgo, gc_yulaek, gc_sutak, "
        SqlStr += " gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 ) "
        SqlStr += " VALUES ( "
        ' Fixed values: gc_section '0', gc_spgubun '1' and gc_gndup 0. The doctor and day string
        ' goes into gc_chamgo.
        SqlStr += " '" & deR.dbWeek & "', '0', '" & deR.dbSaup & "', '" & deR.dbWeibgu & "', '" & Chart & "', '" & yuhyung & "', '" & ackGubun & "', '" & Inymd & "', " & giDup & ", " & maxDup & ", '1', "
        SqlStr += " 'MT062', 0, '" & ymd & "', '" & gunsu & "', '" & Yulaek & "', '" & Sutak & "', '', '', '', '', '' ) "

        My_EXECUTE(myCon, SqlStr, deR.dbGDbName)

        MT062Add = True

    End Function

    ''' <summary>
    ''' True when at least one gi row for the given week, saup, weibgu and yuhyung has gi_etc14 =
    ''' '1'. It matches gi_yuhyung directly rather than the gi_sutak range. dbName is the table
    ''' suffix.
    ''' </summary>
    Private Function gajungListExist(ByVal dbName As String, ByVal dbWeek As String, ByVal Saup As String,
                                  ByVal Weibgu As String, ByVal Yuhyung As String) As Boolean
        Dim sqlstr As String
        Dim mydt As DataTable

        gajungListExist = False

        sqlstr = " SELECT * FROM gi" & dbName & " "
        sqlstr = sqlstr & " WHERE gi_week = '" & dbWeek & "'"
        sqlstr = sqlstr & " AND gi_saup = '" & Saup & "' "
        sqlstr = sqlstr & " AND gi_weibgu = '" & Weibgu & "' "
        sqlstr = sqlstr & " AND gi_yuhyung = '" & Yuhyung & "' "

        sqlstr = sqlstr & " AND gi_etc14 = '1' "

        mydt = My_SELECT(myCon, sqlstr, deR.dbGDbName)

        If mydt.Rows.Count < 1 Then
            gajungListExist = False
        Else
            gajungListExist = True
        End If

        mydt.Dispose()

    End Function
    ''' <summary>
    ''' Returns the highest gc_dup for the exact statement key, including gc_gidup, or 0. IFNULL
    ''' turns the aggregate's NULL into 0 when nothing matches.
    ''' </summary>
    Private Function gcMaxDupSeek(ByVal Chart As String, ByVal yuhyung As String, ByVal ackGubun As String,
                                  ByVal Inymd As String, ByVal giDup As Integer) As Integer

        Dim SqlStr As String

        SqlStr = " SELECT IFNULL(MAX(gc_dup), 0) AS maxdup FROM gc" & deR.dbGFile & " " & vbCrLf
        SqlStr += " WHERE gc_week = '" & deR.dbWeek & "' " & vbCrLf
        SqlStr += " AND gc_saup = '" & deR.dbSaup & "' " & vbCrLf
        SqlStr += " AND gc_weibgu = '" & deR.dbWeibgu & "' " & vbCrLf
        SqlStr += " AND gc_chart = '" & Chart & "' " & vbCrLf
        SqlStr += " AND gc_yuhyung = '" & yuhyung & "' " & vbCrLf
        SqlStr += " AND gc_ackgubun = '" & ackGubun & "' " & vbCrLf
        SqlStr += " AND gc_inymd = '" & Inymd & "' " & vbCrLf
        SqlStr += " AND gc_gidup = " & giDup & " "

        Dim Mydt As DataTable
        Mydt = My_SELECT(myCon, SqlStr, deR.dbGDbName)

        If Mydt.Rows.Count = 0 Then
            Mydt = Nothing
            gcMaxDupSeek = 0
            Exit Function
        End If

        Dim dr() As DataRow
        dr = Mydt.Select()

        ' An aggregate always returns one row, so the empty-table and DBNull branches are
        ' fallbacks that also yield 0.
        If IsDBNull(dr(0)("maxdup")) Then
            gcMaxDupSeek = 0
        Else
            gcMaxDupSeek = dr(0)("maxdup")
        End If

        Mydt = Nothing

    End Function
    ''' <summary>
    ''' Compares totals in the gt table with totals in the gi table under the same week, saup,
    ''' weibgu and sutak filter. Returns "Y" when the count and all three amounts agree. Otherwise
    ''' it returns text starting with "N " that names the first mismatch or the missing data.
    ''' </summary>
    Private Function GunsuCheck(ByVal yuhyung As String, Optional ByVal saupKiho As String = "") As String

        GunsuCheck = ""

        Dim anbunMsg As String = ""
        ' Only type "07" gets a suffix: the name from brNameSeek("09" & saupKiho) in parentheses.
        ' It is appended to every "N" message.
        If Trim(yuhyung) = "07" Then
            anbunMsg = "(" & brNameSeek("09" & saupKiho) & ")"
        End If

        Dim sqlStr As String

        ' Each gt row's count and amounts add five category columns, then SUM adds the rows.
        ' Example: counts 2,1,0,0,0 and 3,0,0,0,0 give gtcnt 6. A NULL addend makes that row's sum
        ' NULL, and SUM skips it.
        sqlStr = " SELECT SUM(gt_nooncnt   + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ) AS gtcnt, "
        sqlStr += vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ) AS gtchong, "
        sqlStr += vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ) AS gtbon, "
        sqlStr += vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ) AS gtchung "

        sqlStr += vbCrLf & " FROM gt" & deR.dbGFile & "  "
        sqlStr += vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        sqlStr += vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        sqlStr += vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "

        sqlStr += vbCrLf & " AND gt_sutak >= '" & Mid(yuhyung, 2, 1) & "0' "
        sqlStr += vbCrLf & " AND gt_sutak <= '" & Mid(yuhyung, 2, 1) & "1' "

        ' Here type "07" always filters on saupKiho, even when blank, whereas IlyunAdd drops the
        ' filter for a blank value.
        If Trim(yuhyung) = "07" Then
            sqlStr += vbCrLf & " AND gt_saupkiho = '" & saupKiho & "' "
        End If

        Dim mydt As DataTable
        mydt = My_SELECT(myCon, sqlStr, deR.dbGDbName)

        If mydt.Rows.Count = 0 Then
            GunsuCheck = "N 조건에 맞는 청구서가 없습니다.!!" & vbCrLf & vbCrLf & anbunMsg
            mydt = Nothing
            Exit Function
        End If

        Dim tdr() As DataRow = mydt.Select()

        Dim TtCnt As Long = 0
        ' SUM over no rows is NULL, so each total stays 0 in that case. "gtChong" finds the column
        ' "gtchong" because DataRow name lookup falls back to a case-insensitive match.
        If Not IsDBNull(tdr(0)("gtcnt")) Then
            TtCnt = tdr(0)("gtcnt")
        End If

        Dim TtChong As Double = 0
        If Not IsDBNull(tdr(0)("gtChong")) Then
            TtChong = tdr(0)("gtChong")
        End If

        Dim TtBon As Double = 0
        If Not IsDBNull(tdr(0)("gtBon")) Then
            TtBon = tdr(0)("gtBon")
        End If

        Dim TtChung As Double = 0
        If Not IsDBNull(tdr(0)("gtChung")) Then
            TtChung = tdr(0)("gtChung")
        End If

        mydt = Nothing

        ' COUNT(*) counts statement rows, so it must equal the summed per-category counts from gt.
        sqlStr = " SELECT COUNT(*) AS gicnt, SUM(gi_chong ) AS gichong, SUM(gi_bon ) AS gibon, SUM(gi_chung ) AS gichung "
        sqlStr += vbCrLf & " FROM gi" & deR.dbGFile & "  "
        sqlStr += vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        sqlStr += vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        sqlStr += vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "

        sqlStr += vbCrLf & " AND gi_sutak >= '" & Mid(yuhyung, 2, 1) & "0' "
        sqlStr += vbCrLf & " AND gi_sutak <= '" & Mid(yuhyung, 2, 1) & "1' "

        If Trim(yuhyung) = "07" Then
            sqlStr += vbCrLf & " AND gi_saupkiho = '" & saupKiho & "' "
        End If

        mydt = My_SELECT(myCon, sqlStr, deR.dbGDbName)

        If mydt.Rows.Count = 0 Then
            GunsuCheck = "N 조건에 맞는 검색자료가 없습니다.!!" & vbCrLf & vbCrLf & anbunMsg
            mydt = Nothing
            Exit Function
        End If

        tdr = mydt.Select()
        Dim TtCnt2 As Long = 0
        If Not IsDBNull(tdr(0)("gicnt")) Then
            TtCnt2 = tdr(0)("gicnt")
        End If

        Dim TtChong2 As Double = 0
        If Not IsDBNull(tdr(0)("giChong")) Then
            TtChong2 = tdr(0)("giChong")
        End If

        Dim TtBon2 As Double = 0
        If Not IsDBNull(tdr(0)("giBon")) Then
            TtBon2 = tdr(0)("giBon")
        End If

        Dim TtChung2 As Double = 0
        If Not IsDBNull(tdr(0)("giChung")) Then
            TtChung2 = tdr(0)("giChung")
        End If
        mydt = Nothing

        ' The label is the claim month, the kind from dbGubun, then the inpatient or outpatient
        ' wording. An unlisted dbGubun adds no kind text.
        Dim sutakYn As String = Format(Val(deR.dbYm), "0000년 00월")

        Select Case UCase(deR.dbGubun)
            Case "B"
                If Trim(yuhyung) = "04" Then
                    sutakYn += " 건강보헙"
                Else
                    sutakYn += " 의료급여"
                End If
            Case "N"
                sutakYn += " 정신과정액"
            Case "D"
                sutakYn += " DRG"
            Case "P"
                sutakYn += " 정신과낮병동"
            Case "S"
                sutakYn += " 산재"
            Case "F"
                sutakYn += " 산재후유증상"
            Case "L"
                sutakYn += " 장기요양"
            Case "C"
                sutakYn += " 외국인및노숙자"
            Case "M"
                sutakYn += " 보훈무자격자"
            Case "J"
                sutakYn += " 자동차보험"
            Case "K"
                sutakYn += " 자보 장기요양"
        End Select

        ' weibgu "1" gets the inpatient wording, and any other value the outpatient wording.
        If Trim(deR.dbWeibgu) = "1" Then
            sutakYn += " 입원 청구자료의 " & vbCrLf
        Else
            sutakYn += " 외래 청구자료의 " & vbCrLf
        End If

        ' Checks run in order (count, total, patient share, claim amount), so only the first
        ' mismatch is reported. Amounts are compared as exact Doubles.
        If TtCnt <> TtCnt2 Then
            GunsuCheck = "N " & sutakYn & "청구서 건수와 명세서 건수가 틀립니다." & vbCrLf & _
                         "청구검색작업에서 전체검색을 해주세요.!!" & vbCrLf & vbCrLf & anbunMsg
            Exit Function
        End If

        If TtChong <> TtChong2 Then
            GunsuCheck = "N " & sutakYn & "청구서 총금액과 명세서 총금액의 합이 틀립니다." & vbCrLf & _
                         "청구검색작업에서 전체검색을 해주세요.!!" & vbCrLf & vbCrLf & anbunMsg
            Exit Function
        End If

        If TtBon <> TtBon2 Then
            GunsuCheck = "N " & sutakYn & "청구서 본인부담과 명세서 본인부담의 합이 틀립니다." & vbCrLf & _
                         "청구검색작업에서 전체검색을 해주세요.!!" & vbCrLf & vbCrLf & anbunMsg
            Exit Function
        End If

        If TtChung <> TtChung2 Then
            GunsuCheck = "N " & sutakYn & "청구서 청구액과 명세서 청구액의 합이 틀립니다." & vbCrLf & _
                         "청구검색작업에서 전체검색을 해주세요.!!" & vbCrLf & vbCrLf & anbunMsg
            Exit Function
        End If

        GunsuCheck = "Y"

    End Function
    ''' <summary>
    ''' Hands the prepared SAM files to the external sending program chosen by yuhyung "07" or
    ''' WSREC.DDDir. Each branch first checks with Dir that the program file exists, and otherwise
    ''' shows a message and stops. The "07" and H branches only back the files up, leaving them in
    ''' place, and start the program with -update. Y and the other values move the files into
    ''' EdiSendDir and then open their program.
    ''' </summary>
    Private Sub ediConveting(Optional ByVal yuhyung As String = "")

        Dim savePath As String

        Select Case (Trim(yuhyung))
            Case "07"
                savePath = "c:\hira\ddmd\bin\exam.exe"
                If Dir(savePath) = "" Then
                    Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                ' onlyBackup True leaves the source files in place and does not clear EdiSendDir.
                SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir, True)
                ProcStart(savePath, " -update", ProcessWindowStyle.Normal)

            Case Else
                Select Case UCase(WSREC.DDDir)
                    Case "H"  'HIRA 청구SW

                        savePath = "c:\hira\ddmd\bin\exam.exe"
                        If Dir(savePath) = "" Then
                            Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                            Exit Sub
                        End If
                        SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir, True)
                        ProcStart(savePath, " -update", ProcessWindowStyle.Normal)

                    Case "Y"  '청구 web에디휴먼 SOFT

                        ' Strips "TR\GEN_IN\" from the send folder to reach the program root.
                        ' Example: "X:\EDI\TR\GEN_IN\" becomes "X:\EDI\".
                        Dim EdiPath As String = Replace(Trim(WSREC.EdiSendDir), "TR\GEN_IN\", "")
                        savePath = EdiPath & "ui\bin\WKTITCP.DLL"
                        If Dir(savePath) = "" Then
                            Msg("WEB EDI를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                            Exit Sub
                        End If

                        'sam파일 -> TR\GEN_IN 폴더로 복사
                        SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir)

                        ' Changes the process's current directory to the program's bin folder
                        ' before WebediOpen(0), and it is not restored here.
                        ChDir(EdiPath & "ui\bin\")
                        WebediOpen(0)

                    Case Else
                        '웹탑 kt
                        Dim EdiPath As String = Replace(Trim(WSREC.EdiSendDir), "TR\GEN_IN\", "")
                        savePath = EdiPath & "ui\bin\sndmap.exe"
                        If Dir(savePath) = "" Then
                            Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                            Exit Sub
                        End If
                        SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir)

                        ProcessStart(savePath, False)
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Processes each file in srcDIR whose name ends in ENC, GHP or CAR or starts with one of the
    ''' listed four-character prefixes. Each file is copied into a monthly backup folder with a run
    ''' timestamp prefix. Unless onlyBackup is set, dstDIR is first cleared, then each file is
    ''' copied to dstDIR and deleted from srcDIR. Both folders are joined by plain concatenation, so
    ''' they must end with a backslash.
    ''' </summary>
    Private Sub SAMFileCopy(ByVal srcDIR As String, ByVal dstDIR As String, Optional ByVal onlyBackup As Boolean = False)

        Dim fileDir As String
        Dim fileName As String
        Dim sourceName As String
        Dim backName As String
        Dim destName As String

        ' The destination is emptied only when files are being moved.
        If onlyBackup = False Then
            Call SamFileDelete(dstDIR)
        End If

        '기존 백업
        Dim backupDir As String = srcDIR & "backup\"
        If Not Directory.Exists(backupDir) Then
            Directory.CreateDirectory(backupDir)
        End If

        ' Backups go into a subfolder named by the current year and month in yyyyMM form, created
        ' when missing.
        backupDir += Format(Date.Today, "yyyyMM") & "\"
        If Not Directory.Exists(backupDir) Then
            Directory.CreateDirectory(backupDir)
        End If


        ' One timestamp is taken for the whole run, so every file backed up in this call shares
        ' the same prefix, as in "<yyyyMMddHHmmss>H0101.TXT".
        Dim backTime As String = Format(Now, "yyyyMMddHHmmss")

        'SAM -> EDI 폴더로 복사

        fileDir = srcDIR
        ' Listing with the Directory attribute also returns subfolders and "." and "..". The
        ' checks below skip those.
        fileName = Dir(fileDir, FileAttribute.Directory)
        Do While fileName <> ""

            System.Windows.Forms.Application.DoEvents()

            If Trim(fileName) <> "." And Trim(fileName) <> ".." Then
                If (File.GetAttributes(fileDir & fileName) And FileAttributes.Directory) <> FileAttributes.Directory Then
                    ' Matches on the last three characters of the upper-cased name, not on a real
                    ' extension.
                    Select Case Microsoft.VisualBasic.Right(fileName.ToUpper(), 3)
                        Case "ENC", "GHP", "CAR"

                            sourceName = srcDIR & fileName
                            backName = backupDir & backTime & fileName
                            destName = dstDIR & fileName

                            If Not onlyBackup Then
                                Call CopyStatus(sourceName, destName, dstDIR)
                            End If

                            Call CopyStatus(sourceName, backName, "")

                            If Not onlyBackup Then
                                ' The source is deleted only after both the destination copy and
                                ' the backup copy.
                                Kill(sourceName)
                            End If

                        Case Else
                            Select Case Mid(fileName.ToUpper(), 1, 4)
                                ' Files without those endings are selected by the first four
                                ' characters of their name.
                                Case "H010", "H040", "D020", "K020", "H060", "H070", "H061", "H080", "M010", "M020", "C060", "C100", "C010", "C110"

                                    sourceName = srcDIR & fileName
                                    backName = backupDir & backTime & fileName
                                    destName = dstDIR & fileName

                                    If Not onlyBackup Then
                                        Call CopyStatus(sourceName, destName, dstDIR)
                                    End If

                                    Call CopyStatus(sourceName, backName, "")

                                    If Not onlyBackup Then
                                        Kill(sourceName)
                                    End If

                            End Select
                    End Select
                End If
            End If

            ' Dir() without arguments continues the listing started above and returns "" when it
            ' is exhausted.
            fileName = Dir()
        Loop

    End Sub
End Class
