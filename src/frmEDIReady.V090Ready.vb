' Builds fixed-width text files, one for each Yuhyung code from deR.dbSYuhyung to deR.dbEYuhyung,
' using five in-memory tables from TempTableQuery and one gt row read from the database. For each
' file it writes a single header line from the giTotalSeek totals and from settings in deR and
' WKSREC. It then writes one WriteLine for every matching gi row, in sort order. That line holds
' an A record followed by CRLF-joined B, C, D and E records taken from the gs, gn, ge and gc
' tables. Those rows are tied to the gi row by week, saup, weibgu, chart, yuhyung, ackgubun, inymd
' and dup. On every early exit the local lambda funcErr hides cBar and disposes the tables, but
' each caller closes the StreamWriter itself, and the final message depends on ediEnding.
Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon
Imports cspChungGu.modChunggu
Imports cspChungGu.modEDIStructure
Imports System.Data.SqlClient
Imports System.IO
Imports cspModComRecord.modComRecord
Imports System.Text


Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SAMVersion only decides the width of the C-record unit price, and Yoyangkiho goes unchanged
    ''' into the header and every A record. ediEnding is forced to False on entry and set True after
    ''' each file is closed. Because of that, a caller sees True once any one file was completed,
    ''' even if a later Yuhyung then leaves through an early Exit Sub.
    ''' </summary>
    Private Sub V090Ready(ByVal SAMVersion As String, ByVal Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)

        ' These tables are declared before funcErr so that the lambda captures the variables
        ' themselves. It disposes whatever each one holds at the moment it runs, including tables
        ' reloaded on a later pass of the loop.
        Dim dtGt As DataTable = Nothing
        Dim dt As DataTable = Nothing
        Dim dt1 As DataTable = Nothing
        Dim dt2 As DataTable = Nothing
        Dim dt3 As DataTable = Nothing
        Dim dt4 As DataTable = Nothing

        Dim Yuhyung$, SQL$, GFileName$

        Dim ix%, ij%, ik%
        Dim ilen%
        Dim sLine$
        Dim iFile As StreamWriter

        ' Doctorcnt, Sililsu and Chajisu come from the gt row. They are zeroed in most cases and
        ' written with decimals into the header only in one branch further down.
        Dim Sililsu#, Chajisu#, Doctorcnt#
        Dim iRec1 As H010V087
        Dim iRec2 As AV087
        Dim iRec3 As BV086
        Dim iRec4 As CV086
        Dim iRec5 As DV090
        Dim iRec6 As EV065

        ' SangBun collects the B-record data for one gi row. Index 0 is never filled; entries run
        ' from 1 to UBound(SangBun), so UBound doubles as the entry count.
        Dim SangBun() As SangV086

        Dim ChungNo$, Version$
        Dim FGubun$
        Dim tmprs As DataRow()
        Dim tmprs1 As DataRow()
        Dim tmprs2 As DataRow()
        Dim tmprs3 As DataRow()
        Dim tmprs4 As DataRow()
        Dim TOTRec As giTotalRecord
        ' jjj counts stored skGubun "2" entries for the current gi row, and kij counts gi rows
        ' processed so far, for the progress text.
        Dim jjj% = 0
        Dim kij% = 0
        Dim FOUND As Boolean
        Dim Ymd$

        ' funcErr does not close iFile, so every early-exit path calls iFile.Close() right after
        ' it. The partly written file stays on disk.
        Dim funcErr = Sub()
                          cBar.Visible = False

                          If dtGt IsNot Nothing Then
                              dtGt.Dispose()
                              dtGt = Nothing
                          End If

                          If dt IsNot Nothing Then
                              dt.Dispose()
                              dt = Nothing
                          End If

                          If dt1 IsNot Nothing Then
                              dt1.Dispose()
                              dt1 = Nothing
                          End If

                          If dt2 IsNot Nothing Then
                              dt2.Dispose()
                              dt2 = Nothing
                          End If

                          If dt3 IsNot Nothing Then
                              dt3.Dispose()
                              dt3 = Nothing
                          End If

                          If dt4 IsNot Nothing Then
                              dt4.Dispose()
                              dt4 = Nothing
                          End If
                      End Sub

        cBar.IsRunning = True
        cBar.Visible = True

        ' Reset first, so an exit before any file completes leaves the ByRef flag False for the
        ' caller.
        ediEnding = False '20201221

        ' Yuhyung steps through two-digit codes with string comparison, for example "04" then
        ' "05". Format(..., "00") keeps the leading zero so the <= test against dbEYuhyung
        ' compares strings of equal length.
        Yuhyung = deR.dbSYuhyung
        Do While Yuhyung <= deR.dbEYuhyung
            ' When IlyunAdd returns False, this Yuhyung gets no file. The loop ends if it was the
            ' last code; otherwise it moves to the next code without touching the tables.
            If IlyunAdd(Yuhyung, "") = False Then
                If Trim(Yuhyung) = Trim(deR.dbEYuhyung) Then
                    Exit Do
                Else
                    Yuhyung = Format(CInt(Yuhyung) + 1, "00")
                    Continue Do
                End If
            End If

            cBar.Visible = True
            ' All five tables are reloaded for each Yuhyung. The per-row lookups below are
            ' DataTable.Select filters over them rather than database queries.
            dt = TempTableQuery("gi")
            dt1 = TempTableQuery("gn")
            dt2 = TempTableQuery("ge")
            dt3 = TempTableQuery("gs")
            dt4 = TempTableQuery("gc")
            ' ChungNo feeds both the file name and the ChungguNO field repeated at the start of
            ' every record line.
            ChungNo = ChungNoSave(Yuhyung, "")

            ' Only the status label depends on this branch: "05" and deR.dbGubun choose which text
            ' lblinfo shows.
            If Trim(Yuhyung) = "05" Then
                If deR.dbGubun.ToUpper = "L" Then
                    lblinfo.Text = "의료급여 장기요양정액 EDI 준비작업"
                ElseIf deR.dbGubun.ToUpper = "C" Then
                    lblinfo.Text = "노숙자및외국인 EDI 준비작업"
                ElseIf deR.dbGubun.ToUpper = "W" Then
                    lblinfo.Text = "의료급여 완화의료수가정액 EDI 준비작업"
                Else
                    lblinfo.Text = "의료급여 EDI 준비작업"
                End If
            Else
                If deR.dbGubun.ToUpper = "L" Then
                    lblinfo.Text = "건강보험 장기요양정액 EDI 준비작업"
                ElseIf deR.dbGubun.ToUpper = "M" Then
                    lblinfo.Text = "보훈(무자격자) EDI 준비작업"
                ElseIf deR.dbGubun.ToUpper = "U" Then
                    lblinfo.Text = "보훈(무자격자-장기요양) EDI 준비작업"
                ElseIf deR.dbGubun.ToUpper = "W" Then
                    lblinfo.Text = "건강보험 완화의료수가정액 EDI 준비작업"
                Else
                    lblinfo.Text = "건강보험 EDI 준비작업"
                End If
            End If

            ' Called once per file, before the gt read and before the .ghp file is opened.
            ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

            Doctorcnt = 0 : Sililsu = 0 : Chajisu = 0
            ' Only deR.dbWeek, dbSaup and dbWeibgu have single quotes doubled. The sutak bounds
            ' are built from Yuhyung, which is formatted as digits in this loop.
            SQL = " SELECT gt_doctorcnt, gt_sililsu, gt_chajisu, gt_version FROM gt" & deR.dbGFile & "  "
            SQL = SQL & vbCrLf & " WHERE gt_week = '" & Replace(deR.dbWeek, "'", "''") & "' "
            SQL = SQL & vbCrLf & " AND gt_saup = '" & Replace(deR.dbSaup, "'", "''") & "' "
            SQL = SQL & vbCrLf & " AND gt_weibgu = '" & Replace(deR.dbWeibgu, "'", "''") & "' "
            ' The sutak range uses the second character of Yuhyung: "04" selects gt_sutak from
            ' "40" to "41" inclusive.
            SQL = SQL & vbCrLf & " AND gt_sutak >= '" & Mid(Yuhyung, 2, 1) & "0' "
            SQL = SQL & vbCrLf & " AND gt_sutak <= '" & Mid(Yuhyung, 2, 1) & "1' "
            dtGt = My_SELECT(myCon, SQL, deR.dbGDbName)
            ' Only the first gt row is read. With no row, the three counts stay 0, and Version
            ' keeps whatever it held before.
            If dtGt.Rows.Count > 0 Then
                Dim gtRows As DataRow() = dtGt.Select()
                Doctorcnt = gtRows(0).Item("gt_doctorcnt")
                Sililsu = gtRows(0).Item("gt_Sililsu")
                Chajisu = gtRows(0).Item("gt_chajisu")
                Version = Trim(gtRows(0).Item("gt_version") & "")
            End If
            dtGt = Nothing

            ' The counts survive only when Yuhyung is not "05" and deR.dbWeibgu is "2"; every
            ' other case zeroes them.
            If Not (Trim(Yuhyung) <> "05" And Trim(deR.dbWeibgu) = "2") Then
                Doctorcnt = 0
                Sililsu = 0
                Chajisu = 0
            End If

            ' The name is EDISendDir, then dbYm, then ChungNo padded to four digits, then ".ghp".
            ' For example, ChungNo "7" gives "0007". With a six-character dbYm, the same ten
            ' characters form ChungguNO.
            GFileName = EDISendDir & Trim(deR.dbYm) & Format(Val(ChungNo), "0000") & ".ghp"
            ' False makes the StreamWriter overwrite any existing file of that name. The Korean
            ' code page ks_c_5601-1987 is used for every line written.
            iFile = New StreamWriter(GFileName, False, Encoding.GetEncoding("ks_c_5601-1987"))

            ' giTotalSeek fills TOTRec with the totals for the header. If it returns False, the
            ' method shows a message, closes the empty file and exits, so the final completion
            ' message is never shown.
            If giTotalSeek(TOTRec, deR.dbWeek, deR.dbSaup, deR.dbWeibgu, Yuhyung, "gi" & deR.dbGFile, deR.dbGDbName) = False Then
                Call Msg("조건에 맞는 검색자료가 없습니다.!!")
                funcErr()
                iFile.Close()
                Exit Sub
            End If

            sLine = ""

            ' Each header field is set on iRec1 and then appended to sLine through HLeft with its
            ' field length. Field order in sLine is the record layout, so moving a pair of lines
            ' moves the field in the file.
            iRec1.Version = deR.dbPVersion
            sLine = sLine & HLeft(iRec1.Version, 3)

            iRec1.MVersion = deR.dbPVersion
            sLine = sLine & HLeft(iRec1.MVersion, 3)

            iRec1.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
            sLine = sLine & HLeft(iRec1.ChungguNO, 10)

            ' Yuhyung "05" marks the header as H011; every other code gives H010.
            If Trim(Yuhyung) = "05" Then
                iRec1.Seosikno = "H011"
            Else
                iRec1.Seosikno = "H010"
            End If
            sLine = sLine & HLeft(iRec1.Seosikno, 4)

            iRec1.Yoyangkiho = Yoyangkiho
            sLine = sLine & HLeft(iRec1.Yoyangkiho, 8)

            iRec1.SusinSite = "1"
            sLine = sLine & HLeft(iRec1.SusinSite, 1)

            ' For "05", BohumGubun is "9" when dbGubun is C, else it is the Boho value from
            ' WKSREC. For other codes it is "7" when dbGubun is M or U, else "4".
            If Trim(Yuhyung) = "05" Then
                If UCase(deR.dbGubun) = "C" Then '노숙자및외국인(BOGNO)
                    iRec1.BohumGubun = "9"
                Else
                    iRec1.BohumGubun = WKSREC(deR.dbSaup).Boho
                End If
            Else
                If UCase(deR.dbGubun) = "M" Or UCase(deR.dbGubun) = "U" Then '보훈
                    iRec1.BohumGubun = "7"
                Else
                    iRec1.BohumGubun = "4"
                End If
            End If
            sLine = sLine & HLeft(iRec1.BohumGubun, 1, -1)

            iRec1.Chunggu = deR.dbChunggu
            ' A claim value of "0" is written as a single space rather than the digit.
            If Trim(iRec1.Chunggu) = "0" Then iRec1.Chunggu = Space(1)
            sLine = sLine & HLeft(iRec1.Chunggu, 1)

            iRec1.WeekDanwi = deR.dbWeek
            sLine = sLine & HLeft(iRec1.WeekDanwi, 1)

            iRec1.JinryoGu = "1"
            sLine = sLine & HLeft(iRec1.JinryoGu, 1)

            iRec1.Jinryobunya = ""
            ' Jinryobunya stays empty unless WSREC.HanLocalYn is set, in which case it takes
            ' deR.dbDivision.
            If WSREC.HanLocalYn Then
                iRec1.Jinryobunya = Trim(deR.dbDivision)
            End If
            sLine = sLine & HLeft(iRec1.Jinryobunya, 1)

            ' For weibgu "1", HyungTae is "A" when dbGubun is L or U, "B" when it is W, else "1".
            ' For any other weibgu it is "C" when dbGubun is X, else "2".
            If Trim(deR.dbWeibgu) = "1" Then
                If UCase(deR.dbGubun) = "L" Or UCase(deR.dbGubun) = "U" Then
                    iRec1.HyungTae = "A"
                ElseIf UCase(deR.dbGubun) = "W" Then
                    iRec1.HyungTae = "B"
                Else
                    iRec1.HyungTae = "1"
                End If
            Else
                If UCase(deR.dbGubun) = "X" Then '노숙자및외국인(BOGNO)
                    iRec1.HyungTae = "C"
                Else
                    iRec1.HyungTae = "2"
                End If
            End If
            sLine = sLine & HLeft(iRec1.HyungTae, 1)

            iRec1.Jinym = deR.dbYm
            sLine = sLine & HLeft(iRec1.Jinym, 6)

            ' The counts and amounts from TOTRec are zero-padded: 6 digits for the count and 12
            ' for each amount. For example, a total of 1500 becomes "000000001500".
            iRec1.Gensu = Format(TOTRec.Count, "000000")
            sLine = sLine & HLeft(iRec1.Gensu, 6)

            iRec1.Chong = Format(TOTRec.chongKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.Chong, 12)

            iRec1.Bon = Format(TOTRec.bonKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.Bon, 12)

            iRec1.Sang = Format(TOTRec.sangKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.Sang, 12)

            iRec1.Chung = Format(TOTRec.chungKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.Chung, 12)

            iRec1.Jiwon = Format(TOTRec.jiwonKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.Jiwon, 12)

            iRec1.Kikum = Format(TOTRec.jangKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.Kikum, 12)

            iRec1.chongKumak = Format(TOTRec.allChongKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.chongKumak, 12)

            iRec1.BChung = Format(TOTRec.bChungKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.BChung, 12)

            iRec1.aChongKumak = Format(TOTRec.aChongKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.aChongKumak, 12)

            iRec1.bhBonKumak = Format(TOTRec.bhBonKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.bhBonKumak, 12)

            iRec1.pChongKumak = Format(TOTRec.pChongKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.pChongKumak, 12)

            iRec1.pBonKumak = Format(TOTRec.pbonKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.pBonKumak, 12)

            iRec1.pChungKumak = Format(TOTRec.pChungKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.pChungKumak, 12)

            iRec1.pBChungKumak = Format(TOTRec.pbChungKumak, "000000000000")
            sLine = sLine & HLeft(iRec1.pBChungKumak, 12)

            ' This branch runs only for weibgu "2", Yuhyung "04" and dbYm sorting before "201512".
            ' Decimals are fixed by the format and the point is then removed. For example, Sililsu
            ' 12.5 gives "0012.50" and then "001250". Doctorcnt 3.5 gives "0350", and Chajisu
            ' 0.1234567 gives "01234567". Otherwise all four fields are zero strings of the same
            ' widths.
            If Trim(deR.dbWeibgu) = "2" And Trim(Yuhyung) = "04" And Trim(deR.dbYm) < "201512" Then
                iRec1.Sililsu = Replace(Format(Val(Sililsu), "0000.00"), ".", "")
                sLine = sLine & HLeft(iRec1.Sililsu, 6)

                iRec1.Doctorcnt = Replace(Format(Val(Doctorcnt), "00.00"), ".", "")
                sLine = sLine & HLeft(iRec1.Doctorcnt, 4)

                iRec1.Chajisu = Replace(Format(Val(Chajisu), "0.0000000"), ".", "")
                sLine = sLine & HLeft(iRec1.Chajisu, 8)

                iRec1.Chachung = Format(TOTRec.chaChungKumak, "000000000000")
                sLine = sLine & HLeft(iRec1.Chachung, 12)
            Else
                iRec1.Sililsu = "000000"
                sLine = sLine & HLeft(iRec1.Sililsu, 6)

                iRec1.Doctorcnt = "0000"
                sLine = sLine & HLeft(iRec1.Doctorcnt, 4)

                iRec1.Chajisu = "00000000"
                sLine = sLine & HLeft(iRec1.Chajisu, 8)

                iRec1.Chachung = "000000000000"
                sLine = sLine & HLeft(iRec1.Chachung, 12)
            End If

            iRec1.Chungymd = deR.dbCymd
            sLine = sLine & HLeft(iRec1.Chungymd, 8)

            iRec1.Chungname = WKSREC(deR.dbSaup).Daepyo
            sLine = sLine & HLeft(iRec1.Chungname, 20)

            iRec1.Damdang = WKSREC(deR.dbSaup).ChungName
            sLine = sLine & HLeft(iRec1.Damdang, 20)

            ' Only the first six characters of ChungJuminNo, with hyphens removed, are kept. The
            ' rest is filled with seven zeros to reach 13 characters.
            iRec1.Damdangjumin = Strings.Left(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6) & "0000000"
            sLine = sLine & HLeft(iRec1.Damdangjumin, 13)

            ' SeunginNo comes from kSetup13 for L and U, from deR.dbWDRGLicense for W, and from
            ' kSetup3 for every other dbGubun.
            Select Case UCase(deR.dbGubun)
                Case "L", "U"
                    iRec1.SeunginNo = WKSREC(deR.dbSaup).kSetup13 '장기요양
                Case "W"
                    iRec1.SeunginNo = deR.dbWDRGLicense 'WDRG
                Case Else
                    iRec1.SeunginNo = WKSREC(deR.dbSaup).kSetup3 '기관번호
            End Select
            sLine = sLine & HLeft(iRec1.SeunginNo, 35)

            iRec1.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
            sLine = sLine & HLeft(iRec1.Daehang, 5)

            ' When dbChamgo is Nothing, vbNullChar is passed to HLeft for the 1750-length field
            ' instead of the empty iRec1.Chamgo.
            If deR.dbChamgo Is Nothing Then
                iRec1.Chamgo = ""
                sLine = sLine & HLeft(vbNullChar, 1750)
            Else
                iRec1.Chamgo = deR.dbChamgo
                sLine = sLine & HLeft(iRec1.Chamgo, 1750)
            End If

            ' The header is the first line of each file; every later WriteLine holds the records
            ' for one gi row.
            iFile.WriteLine(sLine)

            '==============================================
            'giDataSeek 함수 대신 DataTable 로 처리
            SQL = " gi_week = '" & deR.dbWeek & "' "
            SQL = SQL & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
            SQL = SQL & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
            ' The same sutak range as the gt query, taken here with Right(Yuhyung, 1): "05"
            ' selects gi_sutak "50" to "51".
            SQL = SQL & vbCrLf & " AND gi_sutak >= '" & Strings.Right(Yuhyung, 1) & "0' "
            SQL = SQL & vbCrLf & " AND gi_sutak <= '" & Strings.Right(Yuhyung, 1) & "1' "
            ' Version is reused as the sort expression for dt.Select, replacing the gt_version
            ' value read earlier. The sort expression is the one that decides gi row order and so
            ' the line order in the file. For dbYm from "200505" onward, a dbWeek of "0" or above
            ' (as a string) sorts by chart, yuhyung, inymd, ackgubun and dup.
            If Trim(deR.dbYm) >= "200505" Then
                If Trim(deR.dbWeek) >= "0" Then
                    Version = "gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
                ElseIf Trim(deR.dbYm) >= "200507" And (deR.dbGubun.ToUpper = "L" Or deR.dbGubun.ToUpper = "U") Then
                    Version = "gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_chymd ASC, gi_dup ASC "
                Else
                    Version = " gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                End If
            Else
                Version = "  gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
            End If

            ' tmprs is filled only when dt is not Nothing. An empty result shows the message,
            ' closes the file and exits the whole method, not just this Yuhyung.
            If dt IsNot Nothing Then
                tmprs = dt.Select(SQL, Version)
            End If
            '==============================================================

            If tmprs.Count = 0 Then
                Call Msg("조건에 맞는 검색자료가 없습니다.!!")
                funcErr()
                iFile.Close()
                Exit Sub
            End If
            ' ij holds the total gi row count and is the denominator of the progress percentage.
            ij = tmprs.Count
            kij = 0

            ' Each gi row becomes exactly one WriteLine: one A record, then its B, C, D and E
            ' records, joined by CRLF in sLine.
            For Each row As DataRow In tmprs

                ' DoEvents keeps the form responsive and lets subFormEnd be set from the UI. When
                ' it is set, the method cleans up, closes the file and exits at once.
                System.Windows.Forms.Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then
                    funcErr()
                    iFile.Close()
                    Exit Sub
                End If

                kij = kij + 1

                sLine = ""

                ' The gs filter matches the gi row on eight key columns. gi_dup is compared as a
                ' number with no quotes, and the other keys as trimmed strings.
                SQL = "gs_week = '" & Trim(row.Item("gi_week") & "") & "' "
                SQL = SQL & vbCrLf & " AND gs_saup = '" & Trim(row.Item("gi_saup") & "") & "' "
                SQL = SQL & vbCrLf & " AND gs_weibgu = '" & Trim(row.Item("gi_weibgu") & "") & "' "
                SQL = SQL & vbCrLf & " AND gs_chart = '" & Trim(row.Item("gi_chart") & "") & "' "
                SQL = SQL & vbCrLf & " AND gs_yuhyung = '" & Trim(row.Item("gi_yuhyung") & "") & "' "
                SQL = SQL & vbCrLf & " AND gs_ackgubun = '" & Trim(row.Item("gi_ackgubun") & "") & "' "
                SQL = SQL & vbCrLf & " AND gs_inymd = '" & Trim(row.Item("gi_inymd") & "") & "' "
                SQL = SQL & vbCrLf & " AND gs_gidup = " & row.Item("gi_dup") & " "

                Version = " gs_skgubun ASC, gs_dup ASC "

                tmprs4 = Nothing
                ' Sorting by gs_skgubun and then gs_dup decides which gs row is met first, and
                ' that first row supplies Gyungro and Result for the A record.
                tmprs4 = dt3.Select(SQL, Version)
                ' A gi row with no gs rows stops the whole run, leaving the file with only the
                ' lines written so far.
                If tmprs4.Count = 0 Then
                    Call Msg(Trim(row.Item("gi_suname") & "") & "(" & Trim(row.Item("gi_chart") & "") & ") 님의 상병자료가 없습니다. 다시 검색 하세요..!!")
                    funcErr()
                    iFile.Close()
                    Exit Sub
                End If

                ' SangBun is cleared for each gi row. The ReDim Preserve on Nothing creates a
                ' fresh one-slot array whose slot 0 stays unused.
                SangBun = Nothing
                ReDim Preserve SangBun(0 To 0)
                ilen = 0 : jjj = 0 : ik = 0

                For Each row4 As DataRow In tmprs4
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then
                        funcErr()
                        iFile.Close()
                        Exit Sub
                    End If

                    FOUND = False
                    FGubun = Trim(row4.Item("gs_skgubun") & "")

                    ' Every skGubun other than "3" is renamed: the first stored entry becomes "1"
                    ' and later ones become "2". For example, gs values 1, 1, 3 are stored as 1,
                    ' 2, 3.
                    If Trim(FGubun) <> "3" Then
                        If ilen = 0 Then
                            FGubun = "1"
                        Else
                            FGubun = "2"
                        End If
                    End If

                    Select Case Trim(FGubun)
                        Case "1"
                            FOUND = True

                        Case "2"
                            FOUND = True
                            jjj = jjj + 1

                        Case "3"
                            FOUND = True
                            ik = ik + 1

                        Case Else
                            Call Msg(Trim(row.Item("gi_suname") & "") & "(" & Trim(row.Item("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!")
                            funcErr()
                            iFile.Close()
                            Exit Sub
                    End Select

                    ' When a row would push the "2" count past 89 or the "3" count past 10, the
                    ' counter is held at its limit and that row is dropped, while later rows are
                    ' still checked.
                    If jjj > 89 Then
                        jjj = 89
                        FOUND = False
                    End If
                    If ik > 10 Then
                        ik = 10
                        FOUND = False
                    End If

                    If FOUND = True Then
                        ilen = ilen + 1
                        ' ilen is checked before the ReDim, so at most 99 entries are stored. The
                        ' loop ends at the 100th accepted row, and SangBun stays sized 0 to 99.
                        If ilen > 99 Then Exit For
                        ReDim Preserve SangBun(0 To ilen)

                        SangBun(ilen).skGubun = FGubun
                        ' Dots are removed from the code before it is passed to HLeft with length
                        ' 6.
                        SangBun(ilen).skCode = HLeft(Replace(Trim(row4.Item("gs_skcode") & ""), ".", ""), 6)
                        SangBun(ilen).Specialcode = Trim(row4.Item("gs_specialcode") & "")
                        SangBun(ilen).Sanghae = Trim(row4.Item("gs_sanghae") & "")
                        SangBun(ilen).Susul = Trim(row4.Item("gs_susul") & "")
                        SangBun(ilen).Kwamok = Trim(row4.Item("gs_kwamok") & "")
                        SangBun(ilen).Skymd = Trim(row4.Item("gs_ymd") & "")
                        SangBun(ilen).Fill = ""
                        ' Gyungro joins gs_chakgyungro and gs_ibgyungro; only the first entry's
                        ' value is used, in the A record's 2-length field.
                        SangBun(ilen).Gyungro = Trim(row4.Item("gs_chakgyungro") & "") & Trim(row4.Item("gs_ibgyungro") & "")
                        SangBun(ilen).Result = Trim(row4.Item("gs_result") & "")
                        SangBun(ilen).docType = Trim(row4.Item("gs_etc1") & "")
                        SangBun(ilen).docMeonheo = Trim(row4.Item("gs_etc2") & "")
                    End If
                Next

                ' The A record starts here with the same ChungguNO as the header, the gi_ilyun
                ' serial padded to five digits, and type letter "A".
                iRec2.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
                sLine = sLine & HLeft(iRec2.ChungguNO, 10)

                iRec2.Ilyun = Format(Val(row.Item("gi_ilyun")), "00000")
                sLine = sLine & HLeft(iRec2.Ilyun, 5)

                iRec2.Naeyokgu = "A"
                sLine = sLine & HLeft(iRec2.Naeyokgu, 1)

                ' For weibgu "1", the A form is H130 or H030 for "05", and H120 or H020 for other
                ' codes, depending on whether dbGubun is L (or L/U for non-"05"). For any other
                ' weibgu it is H031 for "05" and H021 otherwise.
                If Trim(deR.dbWeibgu) = "1" Then
                    If Trim(Yuhyung) = "05" Then
                        If deR.dbGubun.ToUpper = "L" Then
                            iRec2.Seosikno = "H130"
                        Else
                            iRec2.Seosikno = "H030"
                        End If
                    Else
                        If deR.dbGubun.ToUpper = "L" Or deR.dbGubun.ToUpper = "U" Then  '장기요양, 보훈장기
                            iRec2.Seosikno = "H120"
                        Else
                            iRec2.Seosikno = "H020"
                        End If
                    End If
                Else
                    If Trim(Yuhyung) = "05" Then
                        iRec2.Seosikno = "H031"
                    Else
                        iRec2.Seosikno = "H021"
                    End If
                End If
                sLine = sLine & HLeft(iRec2.Seosikno, 4)

                iRec2.Yoyangkiho = Yoyangkiho
                sLine = sLine & HLeft(iRec2.Yoyangkiho, 8)

                iRec2.saupKiho = Trim(row.Item("gi_saupkiho") & "")
                sLine = sLine & HLeft(iRec2.saupKiho, 11)

                ' gi_jongbl is reduced to one digit. A "7" becomes "6" when kSetup10 is M or
                ' weibgu is "1", else "8". A "0" is then written as a space. The remapped value is
                ' what the Kikum condition and the gn filter test later.
                iRec2.Jongbl = Format(Val(row.Item("gi_jongbl") & ""), "0")
                If Trim(iRec2.Jongbl) = "7" Then
                    If UCase(Trim(WKSREC(deR.dbSaup).kSetup10)) = "M" Then
                        iRec2.Jongbl = "6"
                    Else
                        If Trim(deR.dbWeibgu) = "1" Then
                            iRec2.Jongbl = "6"  '장기요양
                        Else
                            iRec2.Jongbl = "8"  '보훈
                        End If
                    End If
                End If
                If Trim(iRec2.Jongbl) = "0" Then iRec2.Jongbl = " "
                sLine = sLine & HLeft(iRec2.Jongbl, 1)

                iRec2.Gongsang = Trim(row.Item("gi_gongsangchk") & "")
                sLine = sLine & HLeft(iRec2.Gongsang, 1)

                ' For L and U, a gi_yulaek of "0" becomes "1" and any other value becomes "2". For
                ' W it is forced to "7", and all other dbGubun values pass gi_yulaek through.
                iRec2.Jy = Trim(row.Item("gi_yulaek") & "")
                If UCase(deR.dbGubun) = "L" Or UCase(deR.dbGubun) = "U" Then

                    If Trim(iRec2.Jy) = "0" Then
                        iRec2.Jy = "1"
                    Else
                        iRec2.Jy = "2"
                    End If
                Else
                    If UCase(deR.dbGubun) = "W" Then 'WDRG
                        iRec2.Jy = "7"
                    End If
                End If
                sLine = sLine & HLeft(iRec2.Jy, 1)

                ' This is a string comparison, so any dbChunggu sorting above "0" takes this
                ' branch. Jupsuno then prefers gi_etc3 and falls back to gi_jupsuno when gi_etc3
                ' is blank.
                If Trim(deR.dbChunggu) > "0" Then
                    iRec2.Chunggu = deR.dbChunggu
                    sLine = sLine & HLeft(iRec2.Chunggu, 1)

                    iRec2.Jupsuno = If(Trim(row.Item("gi_etc3") & "") <> "", Trim(row.Item("gi_etc3") & ""), Trim(row.Item("gi_jupsuno") & ""))
                    sLine = sLine & HLeft(iRec2.Jupsuno, 7)

                    iRec2.Myungilyun = Format(Val(row.Item("gi_beforeilyun")), "00000")
                    sLine = sLine & HLeft(iRec2.Myungilyun, 5)

                    iRec2.Sayu = ""
                    ' Sayu is filled only when dbChunggu is exactly "1"; otherwise it stays empty.
                    If Trim(deR.dbChunggu) = "1" Then iRec2.Sayu = Trim(row.Item("gi_sayu") & "")
                    sLine = sLine & HLeft(iRec2.Sayu, 2)
                Else
                    iRec2.Chunggu = Trim(row.Item("gi_chunggu") & "")
                    ' The nested single-line If keeps gi_chunggu only when it is "3"; "0" and
                    ' every other value are blanked.
                    If Trim(iRec2.Chunggu) = "0" Then iRec2.Chunggu = "" Else If Trim(iRec2.Chunggu) <> "3" Then iRec2.Chunggu = ""
                    sLine = sLine & HLeft(iRec2.Chunggu, 1)

                    iRec2.Jupsuno = Trim(row.Item("gi_etc3") & "")
                    ' All-zero placeholders are blanked: a receipt number of "0000000" here, and a
                    ' previous serial of "00000" just below.
                    If Trim(iRec2.Jupsuno) = "0000000" Then iRec2.Jupsuno = ""
                    sLine = sLine & HLeft(iRec2.Jupsuno, 7)

                    iRec2.Myungilyun = Format(Val(row.Item("gi_beforeilyun")), "00000")
                    If Trim(iRec2.Myungilyun) = "00000" Then iRec2.Myungilyun = ""
                    sLine = sLine & HLeft(iRec2.Myungilyun, 5)

                    iRec2.Sayu = ""
                    sLine = sLine & HLeft(iRec2.Sayu, 2)
                End If

                ' FirstIbymd is filled only for weibgu "1". The candidate date is gi_etc4, or
                ' gi_ibymd when gi_etc4 is blank. It is written only when it differs from
                ' gi_chymd. For W rows with gi_chymd of "20150715" or later, gi_wfibymd is used
                ' instead. Candidates before "20080301" fall back to comparing gi_ibymd with
                ' gi_chymd directly.
                iRec2.FirstIbymd = ""
                If Trim(deR.dbWeibgu) = "1" Then
                    Ymd = Trim(row.Item("gi_etc4") & "")
                    If Trim(Ymd) = "" Then Ymd = Trim(row.Item("gi_ibymd") & "")
                    If Trim(Ymd) >= "20080301" Then
                        If Trim(Ymd) <> Trim(row.Item("gi_chymd") & "") Then
                            If deR.dbGubun.ToUpper = "W" And Trim(row.Item("gi_chymd") & "") >= "20150715" Then
                                iRec2.FirstIbymd = Trim(row.Item("gi_wfibymd") & "")
                            Else
                                iRec2.FirstIbymd = Trim(Ymd)
                            End If
                        End If
                    Else
                        If Trim(row.Item("gi_ibymd") & "") <> Trim(row.Item("gi_chymd") & "") Then
                            iRec2.FirstIbymd = Trim(row.Item("gi_ibymd") & "")
                        End If
                    End If
                End If
                sLine = sLine & HLeft(iRec2.FirstIbymd, 8)

                iRec2.Piboname = Trim(row.Item("gi_piboname") & "")
                sLine = sLine & HLeft(iRec2.Piboname, 20)

                iRec2.Jungno = Trim(row.Item("gi_jungno") & "")
                sLine = sLine & HLeft(iRec2.Jungno, 20)

                iRec2.Suname = Trim(row.Item("gi_suname") & "")
                sLine = sLine & HLeft(iRec2.Suname, 20)

                ' gijumin is passed to DecryptValue with the row's gi_enctype, and hyphens are
                ' removed before the 13-length field.
                iRec2.Jumin = Replace(DecryptValue(Trim(row.Item("gijumin") & ""), Trim(row.Item("gi_enctype") & "")), "-", "")
                sLine = sLine & HLeft(iRec2.Jumin, 13)

                iRec2.Kigan = Format(Val(row.Item("gi_kigan")), "000")
                sLine = sLine & HLeft(iRec2.Kigan, 3)

                iRec2.Ilsu = Format(Val(row.Item("gi_ilsu")), "000")
                sLine = sLine & HLeft(iRec2.Ilsu, 3)

                ' Nawonil is always sent as an empty 31-length field.
                iRec2.Nawonil = ""
                sLine = sLine & HLeft(iRec2.Nawonil, 31)

                ' The first gs row is always stored, because ilen is 0 and both counters are below
                ' their caps. That guarantees SangBun(1) exists here.
                iRec2.Gyungro = SangBun(1).Gyungro
                sLine = sLine & HLeft(iRec2.Gyungro, 2)

                iRec2.Result = SangBun(1).Result
                sLine = sLine & HLeft(iRec2.Result, 1)

                iRec2.Chong = Format(Val(row.Item("gi_chong")), "0000000000")
                sLine = sLine & HLeft(iRec2.Chong, 10)

                iRec2.Bon = Format(Val(row.Item("gi_bon")), "0000000000")
                sLine = sLine & HLeft(iRec2.Bon, 10)

                ' gi_daebulkum goes into the Sang field for Yuhyung "04" and into the Daebul field
                ' for "05". Each field is otherwise ten zeros.
                iRec2.Sang = "0000000000"
                If Trim(Yuhyung) = "04" Then
                    iRec2.Sang = Format(Val(row.Item("gi_daebulkum")), "0000000000")
                End If
                sLine = sLine & HLeft(iRec2.Sang, 10)

                iRec2.Chung = Format(Val(row.Item("gi_chung")), "0000000000")
                sLine = sLine & HLeft(iRec2.Chung, 10)

                iRec2.Jiwon = Format(Val(row.Item("gi_jiwon")), "0000000000")
                sLine = sLine & HLeft(iRec2.Jiwon, 10)

                iRec2.Kikum = "0000000000"
                ' And binds tighter than Or. The long-term amount is sent either for "04" with
                ' dbYm of "200904" or later and Gongsang F, or for "05" with the remapped Jongbl
                ' "6" or "8".
                If Trim(Yuhyung) = "04" And Trim(deR.dbYm) >= "200904" And iRec2.Gongsang.ToUpper = "F" Or Trim(Yuhyung) = "05" And (Trim(iRec2.Jongbl) = "6" Or Trim(iRec2.Jongbl) = "8") Then
                    iRec2.Kikum = Format(Val(row.Item("gi_jangkikum")), "0000000000")
                End If
                sLine = sLine & HLeft(iRec2.Kikum, 10)

                iRec2.Daebul = "0000000000"
                If Trim(Yuhyung) = "05" Then
                    iRec2.Daebul = Format(Val(row.Item("gi_daebulkum")), "0000000000")
                End If
                sLine = sLine & HLeft(iRec2.Daebul, 10)

                iRec2.chongKumak = Format(Val(row.Item("gi_chongkumak")), "0000000000")
                sLine = sLine & HLeft(iRec2.chongKumak, 10)

                iRec2.BChung = Format(Val(row.Item("gi_bchung")), "0000000000")
                sLine = sLine & HLeft(iRec2.BChung, 10)

                iRec2.drugMargin = Format(Val(row.Item("gi_drugmargin")), "0000000000")
                sLine = sLine & HLeft(iRec2.drugMargin, 10)

                iRec2.sChong = Format(Val(row.Item("gi_schong")), "0000000000")
                sLine = sLine & HLeft(iRec2.sChong, 10)

                iRec2.aChongKumak = Format(Val(row.Item("gi_achongkumak")), "0000000000")
                sLine = sLine & HLeft(iRec2.aChongKumak, 10)

                iRec2.bhBonKumak = Format(Val(row.Item("gi_bhbonkumak")), "0000000000")
                sLine = sLine & HLeft(iRec2.bhBonKumak, 10)

                iRec2.pChongKumak = Format(Val(row.Item("gi_pchongkumak")), "0000000000")
                sLine = sLine & HLeft(iRec2.pChongKumak, 10)

                iRec2.pBonKumak = Format(Val(row.Item("gi_pbonkumak")), "0000000000")
                sLine = sLine & HLeft(iRec2.pBonKumak, 10)

                iRec2.pChungKumak = Format(Val(row.Item("gi_pchungkumak")), "0000000000")
                sLine = sLine & HLeft(iRec2.pChungKumak, 10)

                iRec2.pBChungKumak = Format(Val(row.Item("gi_pbchungkumak")), "0000000000")
                sLine = sLine & HLeft(iRec2.pBChungKumak, 10)

                ' Each stored SangBun entry becomes one B record, appended after a CRLF so that
                ' all records of the gi row go out in one WriteLine.
                ilen = UBound(SangBun)
                For ix = 1 To ilen
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then
                        funcErr()
                        iFile.Close()
                        Exit Sub
                    End If
                    sLine = sLine & vbCrLf
                    iRec3.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
                    sLine = sLine & HLeft(iRec3.ChungguNO, 10)

                    iRec3.Ilyun = Format(Val(row.Item("gi_ilyun")), "00000")
                    sLine = sLine & HLeft(iRec3.Ilyun, 5)

                    iRec3.Naeyokgu = "B"
                    sLine = sLine & HLeft(iRec3.Naeyokgu, 1)

                    iRec3.skGubun = Trim(SangBun(ix).skGubun)
                    sLine = sLine & HLeft(iRec3.skGubun, 1)

                    iRec3.skCode = Trim(SangBun(ix).skCode)
                    sLine = sLine & HLeft(iRec3.skCode, 6)

                    iRec3.Kwamok = Trim(SangBun(ix).Kwamok)
                    sLine = sLine & HLeft(iRec3.Kwamok, 2)

                    ' sebuKwamok is fixed to "00", and the four 8-length fields below are always
                    ' sent empty.
                    iRec3.sebuKwamok = "00"
                    sLine = sLine & HLeft(iRec3.sebuKwamok, 2)

                    iRec3.Ymd = Trim(SangBun(ix).Skymd)
                    sLine = sLine & HLeft(iRec3.Ymd, 8)

                    iRec3.docType = Trim(SangBun(ix).docType)
                    sLine = sLine & HLeft(iRec3.docType, 1)

                    iRec3.docMeonheo = Trim(SangBun(ix).docMeonheo)
                    sLine = sLine & HLeft(iRec3.docMeonheo, 10)

                    iRec3.DRT = ""
                    sLine = sLine & HLeft(iRec3.DRT, 8)

                    iRec3.DLT = ""
                    sLine = sLine & HLeft(iRec3.DLT, 8)

                    iRec3.DRB = ""
                    sLine = sLine & HLeft(iRec3.DRB, 8)

                    iRec3.DLB = ""
                    sLine = sLine & HLeft(iRec3.DLB, 8)
                Next

                '==============================================
                'giDataSeek 함수 대신 DataTable로 처리
                SQL = "gn_week = '" & row.Item("gi_week") & "' "
                SQL = SQL & vbCrLf & " AND gn_saup = '" & row.Item("gi_saup") & "' "
                SQL = SQL & vbCrLf & " AND gn_weibgu = '" & row.Item("gi_weibgu") & "'  "
                SQL = SQL & vbCrLf & " AND gn_chart = '" & row.Item("gi_chart") & "' "
                SQL = SQL & vbCrLf & " AND gn_yuhyung = '" & row.Item("gi_yuhyung") & "' "
                SQL = SQL & vbCrLf & " AND gn_ackgubun = '" & row.Item("gi_ackgubun") & "' "
                SQL = SQL & vbCrLf & " AND gn_inymd = '" & row.Item("gi_inymd") & "' "
                SQL = SQL & vbCrLf & " AND gn_gidup = " & row.Item("gi_dup") & " "
                ' Only gn rows whose gn_yakgu is not "0" become C records, sorted by gn_ehcode,
                ' gn_emcode and gn_dup.
                SQL = SQL & vbCrLf & " AND gn_yakgu <> '0' "

                ' These bounds are string comparisons. Gongsang "4" or "7", or Jongbl "9", admits
                ' hcodes below "19"; every other row is limited to "16" and below.
                If Trim(iRec2.Gongsang) = "4" Or Trim(iRec2.Gongsang) = "7" Or Trim(iRec2.Jongbl) = "9" Then
                    SQL = SQL & vbCrLf & " AND gn_hcode < '19' "
                Else
                    SQL = SQL & vbCrLf & " AND gn_hcode <= '16' "
                End If

                Version = "gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

                tmprs1 = Nothing
                tmprs1 = dt1.Select(SQL, Version)

                If tmprs1.Count > 0 Then
                    For Each row1 As DataRow In tmprs1
                        System.Windows.Forms.Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then
                            funcErr()
                            iFile.Close()
                            Exit Sub
                        End If
                        sLine = sLine & vbCrLf
                        iRec4.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
                        sLine = sLine & HLeft(iRec4.ChungguNO, 10)

                        iRec4.Ilyun = Format(Val(row.Item("gi_ilyun")), "00000")
                        sLine = sLine & HLeft(iRec4.Ilyun, 5)

                        iRec4.Naeyokgu = "C"
                        sLine = sLine & HLeft(iRec4.Naeyokgu, 1)

                        ' A numeric gn_ehcode is padded to two digits, for example "3" becomes
                        ' "03". A non-numeric one is kept as trimmed text.
                        If IsNumeric(row1.Item("gn_ehcode")) = True Then
                            iRec4.hCode = Format(Val(Trim(row1.Item("gn_ehcode") & "")), "00")
                        Else
                            iRec4.hCode = Trim(row1.Item("gn_ehcode") & "")
                        End If
                        iRec4.mCode = Format(Val(Trim(row1.Item("gn_emcode") & "")), "00")
                        sLine = sLine & HLeft(iRec4.hCode, 2)
                        sLine = sLine & HLeft(iRec4.mCode, 2)

                        iRec4.LineNO = Format(Val(row1.Item("gn_dup")), "0000")
                        sLine = sLine & HLeft(iRec4.LineNO, 4)

                        iRec4.Yakgu = Trim(row1.Item("gn_yakgu") & "")
                        sLine = sLine & HLeft(iRec4.Yakgu, 1)

                        iRec4.Code = Trim(row1.Item("gn_ycode") & "")
                        sLine = sLine & HLeft(iRec4.Code, 9)

                        ' SAMVersion is compared as a string, so "091" or later gives a 12-digit
                        ' price. For example, 1234.5 becomes "0000001234.50" and then
                        ' "000000123450". Lower versions use the 10-digit form "0000123450".
                        If UCase(SAMVersion) >= "091" Then
                            iRec4.Danga = Replace(Format(Val(row1.Item("gn_danga")), "0000000000.00"), ".", "")
                            sLine = sLine & HLeft(iRec4.Danga, 12)
                        Else
                            iRec4.Danga = Replace(Format(Val(row1.Item("gn_danga")), "00000000.00"), ".", "")
                            sLine = sLine & HLeft(iRec4.Danga, 10)
                        End If

                        ' These three values are read through implicit conversion under Option
                        ' Strict Off and are used only in the comparison below.
                        Dim gn_ilto# = row1.Item("gn_ilto")
                        Dim gn_haesu% = row1.Item("gn_haesu")
                        Dim gn_toyak# = row1.Item("gn_toyak")

                        ' The defaults "0000100" and "000010000" stand for 1.00 and 1.0000 once
                        ' the point is removed. For yakgu "3" or "4" with toyak 0.5, haesu 2 and
                        ' ilto 3, the product 1.0 is below 3. In that case hToyak takes ilto as
                        ' "000030000" and Ilto keeps its default. Otherwise haesu and toyak fill
                        ' Ilto and hToyak.
                        iRec4.Ilto = "0000100"
                        iRec4.hToyak = "000010000"
                        If Trim(iRec4.Yakgu) = "3" Or Trim(iRec4.Yakgu) = "4" Then
                            If gn_toyak * gn_haesu < gn_ilto Then
                                iRec4.hToyak = Replace(Format(Val(row1.Item("gn_ilto")), "00000.0000"), ".", "")
                            Else
                                iRec4.Ilto = Replace(Format(Val(row1.Item("gn_haesu")), "00000.00"), ".", "")
                                iRec4.hToyak = Replace(Format(Val(row1.Item("gn_toyak")), "00000.0000"), ".", "")
                            End If
                        Else
                            iRec4.Ilto = Replace(Format(Val(row1.Item("gn_ilto")), "00000.00"), ".", "")
                        End If

                        iRec4.Chongto = Replace(Format(Val(row1.Item("gn_chongto")), "000"), ".", "")

                        sLine = sLine & HLeft(iRec4.Ilto, 7)
                        sLine = sLine & HLeft(iRec4.Chongto, 3)
                        sLine = sLine & HLeft(iRec4.hToyak, 9)

                        ' The amount fields are formatted with no decimal places, so Format rounds
                        ' them to whole numbers and removing the point changes nothing.
                        iRec4.Kumak = Replace(Format(Val(row1.Item("gn_kumak")), "0000000000"), ".", "")
                        sLine = sLine & HLeft(iRec4.Kumak, 10)

                        iRec4.mDanga = Replace(Format(Val(row1.Item("gn_mdanga")), "0000000000"), ".", "")
                        sLine = sLine & HLeft(iRec4.mDanga, 10)

                        iRec4.drugMargin = Replace(Format(Val(row1.Item("gn_drugmargin")), "0000000000"), ".", "")
                        sLine = sLine & HLeft(iRec4.drugMargin, 10)

                        iRec4.Ymd = Trim(row1.Item("gn_ymd") & "")
                        sLine = sLine & HLeft(iRec4.Ymd, 8)

                        iRec4.docType = Trim(row1.Item("gn_etc4") & "")
                        sLine = sLine & HLeft(iRec4.docType, 1)

                        iRec4.docMeonheo = Trim(row1.Item("gn_etc5") & "")
                        sLine = sLine & HLeft(iRec4.docMeonheo, 100)

                        iRec4.DRT = ""
                        sLine = sLine & HLeft(iRec4.DRT, 8)

                        iRec4.DLT = ""
                        sLine = sLine & HLeft(iRec4.DLT, 8)

                        iRec4.DRB = ""
                        sLine = sLine & HLeft(iRec4.DRB, 8)

                        iRec4.DLB = ""
                        sLine = sLine & HLeft(iRec4.DLB, 8)

                    Next
                End If
                '==============================================


                '==============================================
                'giDataSeek 함수 대신 DataTable 로 처리
                SQL = "ge_week = '" & row.Item("gi_week") & "' "
                SQL = SQL & vbCrLf & " AND ge_saup = '" & row.Item("gi_saup") & "' "
                SQL = SQL & vbCrLf & " AND ge_weibgu = '" & row.Item("gi_weibgu") & "' "
                SQL = SQL & vbCrLf & " AND ge_chart = '" & row.Item("gi_chart") & "' "
                SQL = SQL & vbCrLf & " AND ge_yuhyung = '" & row.Item("gi_yuhyung") & "' "
                SQL = SQL & vbCrLf & " AND ge_ackgubun = '" & row.Item("gi_ackgubun") & "' "
                SQL = SQL & vbCrLf & " AND ge_inymd = '" & row.Item("gi_inymd") & "' "
                SQL = SQL & vbCrLf & " AND ge_gidup = " & row.Item("gi_dup") & " "

                Version = " ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

                tmprs2 = Nothing
                tmprs2 = dt2.Select(SQL, Version)

                If tmprs2.Count > 0 Then
                    For Each row2 As DataRow In tmprs2
                        System.Windows.Forms.Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then
                            funcErr()
                            iFile.Close()
                            Exit Sub
                        End If
                        sLine = sLine & vbCrLf
                        iRec5.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
                        sLine = sLine & HLeft(iRec5.ChungguNO, 10)

                        iRec5.Ilyun = Format(Val(row.Item("gi_ilyun")), "00000")
                        sLine = sLine & HLeft(iRec5.Ilyun, 5)

                        iRec5.Naeyokgu = "D"
                        sLine = sLine & HLeft(iRec5.Naeyokgu, 1)

                        ' Gyobu joins ge_ymd with ge_gyobu padded to five digits; for example, 12
                        ' becomes "00012" after an eight-character ge_ymd, filling the 13-length
                        ' field.
                        iRec5.Gyobu = Trim(row2.Item("ge_ymd") & "") & Format(Val(row2.Item("ge_gyobu") & ""), "00000")
                        sLine = sLine & HLeft(iRec5.Gyobu, 13)

                        iRec5.Ilsu = Format(Val(row2.Item("ge_ilsu")), "000")
                        sLine = sLine & HLeft(iRec5.Ilsu, 3)

                        iRec5.Jojehaesu = Format(Val(row2.Item("ge_jojehaesu")), "00")
                        sLine = sLine & HLeft(iRec5.Jojehaesu, 2)

                        iRec5.LineNO = Format(Val(row2.Item("ge_dup")), "0000")
                        sLine = sLine & HLeft(iRec5.LineNO, 4)

                        iRec5.Yakgu = Trim(row2.Item("ge_yakgu") & "")
                        sLine = sLine & HLeft(iRec5.Yakgu, 1)

                        iRec5.Code = Trim(row2.Item("ge_ycode") & "")
                        sLine = sLine & HLeft(iRec5.Code, 9)

                        ' The ge dose uses the same four-decimal layout as the C record: 0.5 gives
                        ' "00000.5000" and then "000005000".
                        iRec5.hToyak = Replace(Format(Val(row2.Item("ge_ilto")), "00000.0000"), ".", "")
                        sLine = sLine & HLeft(iRec5.hToyak, 9)

                        iRec5.Haesu = Format(Val(row2.Item("ge_haesu")), "00")
                        sLine = sLine & HLeft(iRec5.Haesu, 2)

                        iRec5.Chongto = Format(Val(row2.Item("ge_chongto")), "000")
                        sLine = sLine & HLeft(iRec5.Chongto, 3)

                        iRec5.bonGubun = Trim(row2.Item("ge_etc2") & "")
                        sLine = sLine & HLeft(iRec5.bonGubun, 1)

                    Next
                End If

                '==============================================
                'giDataSeek 함수 대신 DataTable 로 처리
                SQL = "gc_week = '" & row.Item("gi_week") & "' "
                SQL = SQL & vbCrLf & " AND gc_saup = '" & row.Item("gi_saup") & "' "
                SQL = SQL & vbCrLf & " AND gc_weibgu = '" & row.Item("gi_weibgu") & "' "
                SQL = SQL & vbCrLf & " AND gc_chart = '" & row.Item("gi_chart") & "' "
                SQL = SQL & vbCrLf & " AND gc_yuhyung = '" & row.Item("gi_yuhyung") & "' "
                SQL = SQL & vbCrLf & " AND gc_ackgubun = '" & row.Item("gi_ackgubun") & "' "
                SQL = SQL & vbCrLf & " AND gc_inymd = '" & row.Item("gi_inymd") & "' "
                SQL = SQL & vbCrLf & " AND gc_gidup = " & row.Item("gi_dup") & " "

                Version = "gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_etc2, gc_spcode ASC, gc_dup ASC "

                tmprs3 = Nothing
                tmprs3 = dt4.Select(SQL, Version)


                If tmprs3.Count > 0 Then
                    For Each row3 As DataRow In tmprs3
                        System.Windows.Forms.Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then
                            funcErr()
                            iFile.Close()
                            Exit Sub
                        End If
                        sLine = sLine & vbCrLf
                        iRec6.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
                        sLine = sLine & HLeft(iRec6.ChungguNO, 10)

                        iRec6.Ilyun = Format(Val(row.Item("gi_ilyun")), "00000")
                        sLine = sLine & HLeft(iRec6.Ilyun, 5)

                        iRec6.Naeyokgu = "E"
                        sLine = sLine & HLeft(iRec6.Naeyokgu, 1)

                        iRec6.spGubun = Trim(row3.Item("gc_spgubun") & "")
                        sLine = sLine & HLeft(iRec6.spGubun, 1)

                        iRec6.Gyobu = ""
                        ' gc_etc1 is sent as Gyobu only when spGubun is "3" or "4". gc_gndup fills
                        ' LineNO only when spGubun is "2" or "3"; otherwise LineNO stays "0000".
                        If Trim(iRec6.spGubun) = "3" Or Trim(iRec6.spGubun) = "4" Then
                            iRec6.Gyobu = Trim(row3.Item("gc_etc1") & "")
                        End If
                        sLine = sLine & HLeft(iRec6.Gyobu, 13)

                        iRec6.LineNO = "0000"
                        If Trim(iRec6.spGubun) = "2" Or Trim(iRec6.spGubun) = "3" Then
                            iRec6.LineNO = Format(Val(row3.Item("gc_gndup")), "0000")
                        End If
                        sLine = sLine & HLeft(iRec6.LineNO, 4)

                        iRec6.spCode = Trim(row3.Item("gc_spcode") & "")
                        sLine = sLine & HLeft(iRec6.spCode, 5)

                        ' CRLF inside the note is replaced by a space, so the note cannot split
                        ' this E record across lines, since CRLF is the record separator within
                        ' sLine.
                        iRec6.Chamgo = Replace(Trim(row3.Item("gc_chamgo") & ""), vbCrLf, " ")
                        sLine = sLine & HLeft(iRec6.Chamgo, 700)

                    Next
                End If
                ' One WriteLine ends the gi row's block; the CRLF added by WriteLine separates it
                ' from the next block.
                iFile.WriteLine(sLine)

                ' sLine is cleared before the next gi row. The progress text is kij/ij as a whole
                ' percent: 3 of 8 rows gives 37.5, which CLng rounds to 38, with ties going to the
                ' even integer.
                sLine = ""
                '==============================================

                cBar.ProgressText = CLng(CDbl(kij) / CDbl(ij) * 100.0#) & "%"

            Next

            dtGt = Nothing

            ' ediEnding is set only after the file has been closed with all gi rows written.
            iFile.Close()

            ediEnding = True '20201221

            ' The next code keeps two digits, so "09" is followed by "10" and the loop's string
            ' comparison still holds.
            Yuhyung = Format(CInt(Yuhyung) + 1, "00")
        Loop

        ' This repeats funcErr's cleanup for the normal path, apart from dtGt, which is already
        ' Nothing at this point.
        cBar.Visible = False

        If dt IsNot Nothing Then
            dt.Dispose()
            dt = Nothing
        End If

        If dt1 IsNot Nothing Then
            dt1.Dispose()
            dt1 = Nothing
        End If

        If dt2 IsNot Nothing Then
            dt2.Dispose()
            dt2 = Nothing
        End If
        If dt3 IsNot Nothing Then
            dt3.Dispose()
            dt3 = Nothing
        End If
        If dt4 IsNot Nothing Then
            dt4.Dispose()
            dt4 = Nothing
        End If

        ' The run counts as successful when at least one file was completed. Runs left through
        ' Exit Sub never reach either message.
        If ediEnding = True Then
            Call cspModCommon.modCommon.Msg("EDI 준비작업이 완료되었습니다.!!!")
        Else
            Call cspModCommon.modCommon.Msg("EDI 준비작업이 실패하였습니다.!!!")
        End If


    End Sub
End Class
