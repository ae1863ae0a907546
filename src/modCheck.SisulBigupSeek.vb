' Helper routines for the claim checks, all working against the shared connection myCon.
' sisulBigupSeek reads one visit's prescription rows joined with yj and turns qualifying rows into
' reference notes under code MS012 through chamgoAdd. bsStartTimeSeek and bsEndTimeSeek build
' yyyyMMdd plus HHmm stamps from the bsh history. The other functions map an error row to
' errorTableRecord, look up a number by encrypted jumin and date range, translate claim-type
' letters into labels, test a BR code, and block edits on locked months. chasuListLockingCheck
' uses chungYuhyungNameSeek to build the text of its warning.
Imports cspModCommon.modCommon
Imports cspChungGu.modChunggu
Imports MySql.Data.MySqlClient

Partial Module modCheck

    ''' <summary>
    ''' Returns True only when at least one note was added. Notes are collected first and passed to
    ''' chamgoAdd after the loop. If any 03/04 row fails the validation, the function exits with
    ''' False and adds none of the notes, including those built from earlier rows.
    ''' </summary>
    Private Function sisulBigupSeek(ByRef odeR As DBEntri, dbName As String, jyTbl As String, adR As cspCalculateStructure.clsCalculateStructure.calculateDateRecord,
                                    ByRef cdR As checkDateRecord) As Boolean
        '확인코드 : MS012
        Dim rtMk As Boolean = False
        ' The database and table names are joined into the SQL as given. Each filter value below
        ' goes through sqlText before it is quoted.
        Dim strSql As String = " SELECT * FROM " & dbName & "." & jyTbl & ", " & WSREC.DBDir & ".yj "

        strSql = strSql & " WHERE jy_yscode = ys_code "
        strSql = strSql & " AND jy_saup = '" & sqlText(adR.jrR.Saup) & "' "
        strSql = strSql & " AND jy_weibgu = '" & sqlText(adR.jrR.Weibgu) & "' "
        strSql = strSql & " AND jy_chart = '" & sqlText(adR.jrR.Chart) & "' "
        strSql = strSql & " AND jy_yuhyung = '" & sqlText(adR.jrR.Yuhyung) & "' "
        strSql = strSql & " AND jy_jinchal = '" & sqlText(adR.jrR.Jinchal) & "' "
        strSql = strSql & " AND jy_ymd = '" & sqlText(adR.jrR.Ymd) & "' "
        strSql = strSql & " AND jy_dc <> '1' "

        Dim sDb As DataTable = My_SELECT(myCon, strSql, WSREC.DBDir)

        ' Exit Function leaves the function's return value unassigned, so the result is False.
        If sDb.Rows.Count = 0 Then
            sDb = Nothing
            rtMk = False
            Exit Function
        End If

        Dim dbYscode As String
        Dim dbYcode As String
        Dim dbKormyung As String
        Dim dbJygu As String
        Dim dbWcode As String
        Dim dbIlto As Double
        Dim dbBdome As Double
        Dim dbHaesu As Integer
        Dim dbChongto As Integer
        Dim dbHcode As String
        Dim dbMcode As String
        Dim ysYakgu As String

        Dim vSize As Long = 0
        Dim vArry() As String = Nothing

        ' Element 0 is never filled. Notes start at index 1, so a UBound below 1 later means
        ' nothing was collected.
        ReDim Preserve vArry(0)

        For Each sDr As DataRow In sDb.Rows

            dbYscode = Trim(sDr!jy_yscode & "")
            dbYcode = Trim(sDr!jk_ycode & "")
            dbKormyung = GetStr(HLeft(Trim(sDr!jk_kormyung & ""), 50))
            dbJygu = Trim(sDr!jy_gu & "")
            dbWcode = Trim(sDr!jy_wecode & "")
            dbIlto = sDr!jy_ilto
            dbHaesu = sDr!jy_haesu
            dbChongto = sDr!jy_chongto
            dbHcode = Trim(sDr!jy_hcode & "")
            dbMcode = Trim(sDr!jy_mcode & "")
            ysYakgu = Trim(sDr!ys_yakgu & "")

            ' Only rows whose hcode is 03 or 04 produce a note. Rows with any other hcode are
            ' skipped.
            If Trim(dbHcode) = "03" Or Trim(dbHcode) = "04" Then
                ' A 03/04 row needs jy_gu "2", an empty wecode and ys_yakgu "3". Any other
                ' combination fails the whole check.
                If Trim(dbJygu) <> "2" Or (Trim(dbWcode) <> "" Or Trim(ysYakgu) <> "3") Then
                    sDb = Nothing
                    rtMk = False
                    Exit Function
                End If

                ' Per-dose amount is ilto divided by haesu, rounded to 4 places. Example: ilto 3
                ' and haesu 2 give 1.5, formatted "00001.5000", with sIlto "00003.00". A chongto
                ' of 7 becomes "007". When haesu is zero or negative, ilto is used unchanged.
                dbBdome = dbIlto
                If dbHaesu > 0 Then
                    dbBdome = RoundD(dbIlto / dbHaesu, 4)
                End If
                Dim sIlto As String = Format(dbIlto, "00000.00")
                Dim sBdome As String = Format(dbBdome, "00000.0000")
                Dim schongto As String = Format(dbChongto, "000")

                vSize = vSize + 1
                ReDim Preserve vArry(vSize)

                ' When dbSde is "S" (any case), the note gets a label prefix and a comma.
                ' Otherwise only the slash-joined fields are used.
                If UCase(odeR.dbSde) = "S" Then
                    vArry(vSize) = "비급여약제처방내역," & dbYcode & "/" & sBdome & "/" & sIlto & "/" & schongto & "/" & dbKormyung
                Else
                    vArry(vSize) = dbYcode & "/" & sBdome & "/" & sIlto & "/" & schongto & "/" & dbKormyung
                End If
            End If
        Next
        sDb = Nothing

        If UBound(vArry) < 1 Then
            rtMk = False
        Else
            For vSize = 1 To UBound(vArry)
                ' Each note is attached to cdR.cgR with the visit date and code MS012.
                Call chamgoAdd(cdR.cgR, vArry(vSize), adR.jrR.Ymd, "1", "MS012", "", 0, "", False, 0, False)
            Next
            rtMk = True
        End If
        sisulBigupSeek = rtMk
    End Function
    ''' <summary>
    ''' Returns field timeIndex of a tab-separated line only when the line splits into exactly five
    ''' fields (UBound 4). Otherwise it returns "". timeIndex must be 0 to 4.
    ''' </summary>
    Private Function homeHospiceTimeSeek(timeIndex As Integer, timeLine As String) As String
        Dim aTo() As String = Split(timeLine, vbTab)
        If UBound(aTo) <> 4 Then
            homeHospiceTimeSeek = ""
        Else
            homeHospiceTimeSeek = aTo(timeIndex)
        End If
    End Function
    ''' <summary>
    ''' Result is Fymd followed by a 4-character HHmm. The query takes the latest bsh row on or
    ''' before Fymd for this chart and admission date. Example: with no row, Ibymd equal to Fymd and
    ''' ibTime "0930", the result is Fymd &amp; "0930".
    ''' </summary>
    Public Function bsStartTimeSeek(Chart As String, Ibymd As String, Fymd As String, ibTime As String) As String
        Dim strSql As String = ""
        Dim tDr As cspModels.Cs2002.Bsh
        Dim tYmd As String
        Dim tTime As String

        strSql = " SELECT * FROM bsh  
      WHERE bsh_chart = @Chart
      AND bsh_ibymd = @Ibymd
      AND bsh_ymd <= @Fymd 
      ORDER BY bsh_ymd DESC "

        ' Parameters are bound by name from the anonymous object. A Nothing result means no
        ' matching row.
        tDr = DpQueryFirst(Of cspModels.Cs2002.Bsh)(myCon, strSql, New With {.Chart = Chart, .Ibymd = Ibymd, .Fymd = Fymd}, "cs2002")

        If tDr Is Nothing Then
            ' With no history row, the admission time is used only when admission day is Fymd.
            ' Otherwise the start is the beginning of the day, "0000".
            If Trim(Ibymd) = Trim(Fymd) And Trim(ibTime) <> "" Then
                tTime = Left(Trim(ibTime), 4)
            Else
                tTime = "0000"
            End If
        Else
            tYmd = Trim(tDr.Ymd)
            tTime = Left(Trim(tDr.Time), 4)
            ' On the admission day, a non-blank ibTime overrides the history time. A row from an
            ' earlier day than Fymd means the stamp starts at 0000.
            If Trim(Ibymd) = Trim(Fymd) Then
                If Trim(ibTime) <> "" Then
                    tTime = Left(Trim(ibTime), 4)
                End If
                If Trim(tTime) = "" Then
                    tTime = "0000"
                End If
            ElseIf Trim(tYmd) = Trim(Fymd) Then
                If Trim(tTime) = "" Then
                    tTime = "0000"
                End If
            Else
                tTime = "0000"
            End If
        End If

        bsStartTimeSeek = Fymd & tTime

    End Function
    ''' <summary>
    ''' Result is BaseYmd followed by HHmm. BaseYmd is Lymd unless the extension case moves it to
    ''' Teymd. The query takes the earliest bsh row on or after Lymd.
    ''' </summary>
    Public Function bsEndTimeSeek(Chart As String, Ibymd As String, Lymd As String, itGubun As String, Teymd As String, TeTime As String) As String
        Dim strSql As String = ""
        Dim tDr As cspModels.Cs2002.Bsh
        Dim tYmd As String
        Dim beYmd As String
        Dim tTime As String
        Dim cTime As String
        Dim BaseYmd As String = Lymd
        '해당퇴원일(Lymd) 기준으로 bsh_ymd 가 같거나 큰 bsh_ymd 가져온다.
        strSql = " SELECT * FROM bsh  
      WHERE bsh_chart = @Chart
      AND bsh_ibymd = @Ibymd
      AND bsh_ymd >= @Lymd 
      ORDER BY bsh_ymd ASC "
        tDr = DpQueryFirst(Of cspModels.Cs2002.Bsh)(myCon, strSql, New With {.Chart = Chart, .Ibymd = Ibymd, .Lymd = Lymd}, "cs2002")


        If tDr Is Nothing Then
            ' When itGubun is "2" and Lymd is the day before Teymd, the end shifts to Teymd at
            ' TeTime, or at 2359 if TeTime is blank. Every other case without a row ends at 2359.
            If Trim(itGubun) = "2" Then '입원 연장
                ' The yyyyMMdd value is reshaped to yyyy-MM-dd so DateAdd can parse it, then
                ' stepped back one day.
                beYmd = Format(DateAdd("d", -1, Format(myVal(Teymd), "0000-00-00")), "yyyyMMdd")
                If Trim(Lymd) = Trim(beYmd) Then
                    BaseYmd = Teymd '해당퇴원일 이후로 변경
                    If Trim(TeTime) <> "" Then
                        tTime = TeTime
                    Else
                        tTime = "2359"
                    End If
                Else
                    tTime = "2359"
                End If
            Else
                tTime = "2359"
            End If
        Else
            tYmd = Trim(tDr.Ymd)
            tTime = Left(Trim(tDr.Time), 4)
            ' A history row on Lymd itself means the day runs to 2359.
            If Trim(tYmd) = Trim(Lymd) Then
                tTime = "2359"
            Else
                beYmd = Format(DateAdd("d", -1, Format(myVal(tYmd), "0000-00-00")), "yyyyMMdd")
                ' A row on the day after Lymd ends the stay one minute before that row's time.
                ' Example: time "0900" gives "0859". Time "0000" rolls back to "2359" on the
                ' previous day, but only HHmm is kept, so it still follows Lymd. A row later than
                ' the next day gives 2359.
                If Trim(beYmd) = Trim(Lymd) Then
                    If Trim(tTime) = "" Then
                        tTime = "2359"
                    Else
                        cTime = beYmd & tTime & "00"
                        tTime = Format(DateAdd("n", -1, Format(myVal(cTime), "0000-00-00 00:00:00")), "HHmm")
                    End If
                Else
                    tTime = "2359"
                End If
            End If
        End If
        bsEndTimeSeek = BaseYmd & tTime
    End Function
    ''' <summary>
    ''' Copies each err_ column, trimmed, into a fresh record. Appending "" turns DBNull into an
    ''' empty string.
    ''' </summary>
    Public Function etReadFromDR(dR As DataRow) As errorTableRecord
        Dim etR As errorTableRecord

        etR.Initialize()
        etR.Index = Trim(dR!err_index & "")
        etR.Saup = Trim(dR!err_saup & "")
        etR.Weibgu = Trim(dR!err_weibgu & "")
        etR.Chart = Trim(dR!err_chart & "")
        etR.Yuhyung = Trim(dR!err_yuhyung & "")
        etR.Ymd = Trim(dR!err_ymd & "")
        etR.Suname = Trim(dR!err_suname & "")
        etR.Ibymd = Trim(dR!err_ibymd & "")
        etR.Startymd = Trim(dR!err_startymd & "")
        etR.Endymd = Trim(dR!err_endymd & "")
        etR.Jy = Trim(dR!err_jy & "")
        etR.errorCode = Trim(dR!err_errorcode & "")
        etR.errorName = Trim(dR!err_errorname & "")
        etR.ysCode = Trim(dR!err_yscode & "")
        etR.yCode = Trim(dR!err_ycode & "")
        etR.ysMyung = Trim(dR!err_ysmyung & "")
        etR.Extend = Trim(dR!err_extend & "")
        etR.Jabo = Trim(dR!err_jabo & "")
        etR.Kwamok = Trim(dR!err_kwamok & "")
        etR.itVcode = Trim(dR!err_itvcode & "")
        etR.itSanghae = Trim(dR!err_itsanghae & "")

        ' For Weibgu "2", a blank start or end date falls back to the record's Ymd.
        If Trim(etR.Weibgu) = "2" Then
            etR.Startymd = If(Trim(etR.Startymd) = "", etR.Ymd, etR.Startymd)
            etR.Endymd = If(Trim(etR.Endymd) = "", etR.Ymd, etR.Endymd)
        End If
        Return etR
    End Function
    ''' <summary>
    ''' Returns ndis_number from the row whose symd..eymd range covers Ymd, taking the latest symd
    ''' when several match. Returns "" when no row matches.
    ''' </summary>
    Private Function nMsgDisNumberSeek(nInx As String, Jumin As String, Ymd As String, Optional Suname As String = "") As String
        Dim bbGubun As String = BabyCheck(Jumin, Ymd)
        Dim sDb As DataTable
        Dim strSql As String = " SELECT ndis_number FROM nmsgdis "

        strSql = strSql & " WHERE ndis_index = '" & sqlText(nInx) & "' "
        ' Encryptsql output is appended as-is, with no quotes added here.
        strSql = strSql & " AND ndis_jumin = " & Encryptsql(Jumin) & " "
        ' When BabyCheck returns "1" for this jumin and date, Suname is also required to match.
        If Trim(bbGubun) = "1" Then
            strSql = strSql & " AND ndis_suname = '" & sqlText(Suname) & "' "
        End If
        strSql = strSql & " AND ndis_symd <= '" & sqlText(Ymd) & "' "
        strSql = strSql & " AND ndis_eymd >= '" & sqlText(Ymd) & "' "
        strSql = strSql & " ORDER BY ndis_symd DESC "

        sDb = My_SELECT(myCon, strSql, WSREC.DBDir)

        If sDb.Rows.Count = 0 Then
            nMsgDisNumberSeek = ""
        Else
            nMsgDisNumberSeek = Trim(sDb.Rows(0)!ndis_number & "")
        End If
        sDb = Nothing
    End Function
    ''' <summary>
    ''' Maps the claim-type letter, in any case, to a label. For B, L, W and X, checkTrue gives the
    ''' combined label. Otherwise sYuhyung "04" selects the insurance variant and any other value
    ''' selects the medical-aid variant. Unknown letters return "".
    ''' </summary>
    Public Function chungYuhyungNameSeek(dbGubun As String, sYuhyung As String, eYuhyung As String, Optional checkTrue As Boolean = False) As String
        Select Case UCase(dbGubun)
            Case "B"
                If checkTrue = True Then
                    Return "보험+의급"
                Else
                    If Trim(sYuhyung) = "04" Then
                        Return "건강보험"
                    Else
                        Return "의료급여"
                    End If
                End If
            Case "L"
                If checkTrue = True Then
                    Return "장기요양"
                Else
                    If Trim(sYuhyung) = "04" Then
                        Return "장기(보험)"
                    Else
                        Return "장기(의급)"
                    End If
                End If
            Case "W"
                If checkTrue = True Then
                    Return "완화의료"
                Else
                    If Trim(sYuhyung) = "04" Then
                        Return "완화(보험)"
                    Else
                        Return "완화(의급)"
                    End If
                End If
            Case "X"
                If checkTrue = True Then
                    Return "가정형완화의료"
                Else
                    If Trim(sYuhyung) = "04" Then
                        Return "가정형완화(보험)"
                    Else
                        Return "가정형완화(의급)"
                    End If
                End If
            Case "I"
                Return "일반"
            Case "J"
                Return "자동차보험"
            Case "K"
                Return "자동차(장기요양)"
            Case "S"
                Return "산재보험"
            Case "F"
                Return "산재(후유증상)"
            Case "H"
                Return "보험100%"
            Case "N"
                Return "정신과정액"
            Case "P"
                Return "정신과정액(낮병동)"
            Case "D"
                Return "DRG"
            Case "O"
                Return "DRG(보훈무자격)"
            Case "M"
                Return "보훈(무자격자)"
            Case "C"
                Return "의료급여(외국인및노숙자)"
            Case "T"
                Return "의료급여(투석정액)"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' True when BR has a row whose code is brGubun joined directly to brCode and whose br_etc1 is
    ''' '1'.
    ''' </summary>
    Public Function detailVCodeSeek(brGubun As String, brCode As String) As Boolean
        Dim sStr As String = " SELECT * FROM BR "

        sStr = sStr & " WHERE br_code = '" & sqlText(brGubun & brCode) & "' "
        sStr = sStr & " AND br_etc1 = '1' "

        If My_SELECT(myCon, sStr, WSREC.DBDir).Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True when editing is allowed. When a locked list is found, it shows a message box
    ''' and returns False.
    ''' </summary>
    Public Function chasuListLockingCheck(ByRef odeR As DBEntri) As Boolean
        ' Weibgu "1" is labelled inpatient. Any other value is labelled outpatient.
        Dim weiMsg As String = IIf(Trim(odeR.dbWeibgu) = "1", "입원", "외래")

        ' The year-month is numeric-formatted into a 4-digit year and 2-digit month. The type
        ' label comes from the combined form (checkTrue True).
        weiMsg = Format(Val(odeR.dbYm), "0000년 00월") & " " & weiMsg & " ( " & chungYuhyungNameSeek(odeR.dbGubun, "", "", True) & " ) "

        Select Case UCase(odeR.dbGubun)
            Case "B", "L", "W"
                ' With dbYuh "ALL", both type 04 and type 05 are checked, in that order. The first
                ' locked one stops the check and names its type in the message.
                If UCase(odeR.dbYuh) = "ALL" Then
                    If chasuListLockCheck(odeR, "04") = True Then
                        MsgBox(weiMsg & " `건강보험` 자료는 더 이상 수정 불가합니다.!!", MsgBoxStyle.Information, "가 람 정 보 (주)")
                        Return False
                    ElseIf chasuListLockCheck(odeR, "05") = True Then
                        MsgBox(weiMsg & " `의료급여` 자료는 더 이상 수정 불가합니다.!!", MsgBoxStyle.Information, "가 람 정 보 (주)")
                        Return False
                    End If
                Else
                    ' Otherwise only the record's own dbYuhyung is checked, and CodeMyungSeek
                    ' supplies its name for the message.
                    If chasuListLockCheck(odeR, odeR.dbYuhyung) = True Then
                        MsgBox(weiMsg & "`" & CodeMyungSeek("유형", odeR.dbYuhyung, False, "", False) & "` 자료는 더 이상 수정 불가합니다.!!", MsgBoxStyle.Information, "가 람 정 보 (주)")
                        Return False
                    End If
                End If
            Case Else
                If chasuListLockCheck(odeR, odeR.dbYuhyung) = True Then
                    MsgBox(weiMsg & " 자료는 더 이상 수정 불가합니다.!!", MsgBoxStyle.Information, "가 람 정 보 (주)")
                    Return False
                End If
        End Select
        Return True
    End Function
End Module
