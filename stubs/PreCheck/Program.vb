' Stand-in for the claim pre-check program (settings [PreCheck] Program) that the screen review starts
' (frmSimsa beforeCheck / beforeCheckBatch):  PreCheck.exe P <claim no> <link serial> <window> | A <claim no> <window>.
' The claim no is year-month + "0001" (medical aid) or "0000" (the rest). It reads the claim tables of that month
' (gi/gn/gs in the claim databases that the settings name), checks each 04/05 statement whose link serial
' (gi_nextilyun, which the claim check numbers) is named (P) or set (A), and writes the findings to pcheckrslt, where
' the screen review and cspPreCheck read them. The finishing notice (WM_COPYDATA to the window) cannot cross processes under Mono:
' the results show when the patient is opened again.
Imports System.IO
Imports cspModCommon.modCommon

Public Module Program

    Public Function Main(ByVal args() As String) As Integer
        If args.Length < 2 Then Console.WriteLine("PreCheck P <청구번호> <연계일련번호> [창] | A <청구번호> [창]") : Return 1
        SettingsLoad(FindSettings(AppDomain.CurrentDomain.BaseDirectory))
        Dim clNo = args(1), ym = Left(clNo, 6), aid = Mid(clNo, 7) = "0001"
        Dim one = If(args(0).ToUpper() = "P" AndAlso args.Length > 2, CStr(Val(args(2))), "")
        TableExist(myCon, "", WSREC.DBDir, "pcheckrslt", True)

        Dim prefixes = {WSREC.GdiskDir, WSREC.DiskDir, WSREC.Setup38, WSREC.Setup39}.Where(Function(p) Trim(p) <> "").ToList()
        Dim tables = My_SELECT(myCon, " SELECT table_schema, table_name FROM information_schema.tables " &
                                      " WHERE table_name LIKE 'gi%' AND table_name LIKE CONCAT('%', @ym) ", "", New With {ym})
        Dim n = 0
        For Each t As DataRow In tables.Rows
            Dim db = t("table_schema").ToString(), gfile = t("table_name").ToString().Substring(2)
            If Not prefixes.Any(Function(p) db.StartsWith(p)) Then Continue For
            Dim gi = My_SELECT(myCon, $" SELECT * FROM gi{gfile} WHERE TRIM(gi_nextilyun) <> '' AND gi_yuhyung IN ('04', '05') ", db)
            For Each g As DataRow In gi.Rows
                Dim seq = CStr(Val(g("gi_nextilyun") & ""))
                If one <> "" AndAlso seq <> one Then Continue For
                If (Trim(g("gi_yuhyung") & "") = "05") <> aid Then Continue For
                Check(clNo, seq, db, gfile, g)
                n += 1
            Next
        Next
        Console.WriteLine(clNo & " : " & n & "건 점검")
        Return 0
    End Function

    ''' <summary>Checks one statement and replaces its rows in pcheckrslt.</summary>
    Private Sub Check(ByVal clNo As String, ByVal seq As String, ByVal db As String, ByVal gfile As String, ByVal g As DataRow)
        Dim found As New List(Of String())    ' dtl_cls, line_no, ck_id, msg_numb, msg_desc
        Dim key = New With {.week = g("gi_week") & "", .saup = g("gi_saup") & "", .weibgu = g("gi_weibgu") & "", .chart = g("gi_chart") & "",
                            .yuhyung = g("gi_yuhyung") & "", .inymd = g("gi_inymd") & "", .dup = g("gi_dup"),
                            .section = g("gi_section") & "", .ack = g("gi_ackgubun") & ""}
        Dim cond = " _week = @week AND _saup = @saup AND _weibgu = @weibgu AND _chart = @chart AND _yuhyung = @yuhyung AND _inymd = @inymd AND _gidup = @dup AND _section = @section AND _ackgubun = @ack "
        Dim gn = My_SELECT(myCon, $" SELECT * FROM gn{gfile} WHERE {cond.Replace(" _", " gn_")} ORDER BY gn_dup ", db, key)
        Dim gs = My_SELECT(myCon, $" SELECT COUNT(*) FROM gs{gfile} WHERE {cond.Replace(" _", " gs_")} ", db, key)

        Dim lineSum As Double = 0, seen As New HashSet(Of String)
        For Each r As DataRow In gn.Rows
            Dim lineNo = CStr(Val(r("gn_dup") & "")), code = Trim(r("gn_ycode") & "")
            lineSum += Val(r("gn_kumak") & "")
            Dim calc = Math.Round(Val(r("gn_danga") & "") * Val(r("gn_ilto") & "") * Val(r("gn_haesu") & "") * Val(r("gn_chongto") & ""), 0, MidpointRounding.AwayFromZero)
            If calc <> Val(r("gn_kumak") & "") Then
                found.Add({"I", lineNo, "PCK02", "P0201", $"{code} 금액 {Val(r("gn_kumak") & "")} 이 단가×1회량×1일투여횟수×총투여일수({calc}) 와 다릅니다."})
            End If
            If Not seen.Add(Trim(r("gn_ymd") & "") & "|" & code) Then
                found.Add({"I", lineNo, "PCK03", "P0301", $"{code} 가 같은 날({Trim(r("gn_ymd") & "")}) 두 번 이상 청구되었습니다."})
            End If
        Next
        If Val(g("gi_chong") & "") <> lineSum Then
            found.Add({"E", "0", "PCK01", "P0101", $"총진료비 {Val(g("gi_chong") & "")} 이 진료 내역 금액의 합 {lineSum} 과 다릅니다."})
        End If
        If CInt(gs.Rows(0)(0)) = 0 Then found.Add({"D", "0", "PCK04", "P0401", "상병이 없습니다."})
        If found.Count = 0 Then found.Add({"E", "0", "PCK00", "P0000", "점검 결과 이상이 없습니다."})

        My_EXECUTE(myCon, " DELETE FROM pcheckrslt WHERE cl_no = @clNo AND dtl_seq = @seq ", WSREC.DBDir, New With {clNo, seq})
        For Each f In found
            My_EXECUTE(myCon, " INSERT INTO pcheckrslt (cl_no, dtl_seq, dtl_cls, ord_no, line_no, ck_id, msg_numb, msg_desc, msg_lvl) " &
                              " VALUES (@clNo, @seq, @cls, '1', @lineNo, @ck, @numb, @desc, @lvl) ", WSREC.DBDir,
                       New With {clNo, seq, .cls = f(0), .lineNo = f(1), .ck = f(2), .numb = f(3), .desc = f(4), .lvl = If(f(2) = "PCK00", "0", "1")})
        Next
    End Sub

    ''' <summary>config/braneTec.ini, looked for upwards from the program folder (as the host does).</summary>
    Private Function FindSettings(ByVal dir As String) As String
        Dim d As New DirectoryInfo(dir)
        Do While d IsNot Nothing
            Dim f = Path.Combine(d.FullName, "config", "braneTec.ini")
            If File.Exists(f) Then Return f
            d = d.Parent
        Loop
        Throw New FileNotFoundException("config/braneTec.ini")
    End Function
End Module
