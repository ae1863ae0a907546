' Reads the child records of one header record (gs, gn, gc, ge and gy) from MySQL tables whose
' names end in a suffix the caller passes, and builds or merges in-memory gn and gc arrays. Each
' reader filters on the header's key fields and its Dup, orders by the child dup column, and fills
' a 1-based array whose slot 0 stays unused. hSogaeAdd builds a gn record from header fields and
' hands it to treatmentRecordAdd, which merges it into a matching entry or appends it.
' sanjaeDrugMarginAdd inserts an extra line after each priced gn entry, using gnReSort to shift
' later entries up. gcStructureAdd appends a gc entry unless gcChamgoExist finds an equal one.
Imports MySql.Data.MySqlClient
Imports cspCalculateStructure.clsCalculateStructure
Imports cspCalculateStructure.clsCalculateStructure.giRecord
Imports cspCalculateStructure.clsCalculateStructure.gnRecord
Imports cspCalculateStructure.clsCalculateStructure.gyRecord
Imports cspCalculateStructure.clsCalculateStructure.gcRecord
Imports cspCalculateStructure.clsCalculateStructure.geRecord
Imports cspCalculateStructure.clsCalculateStructure.gsRecord
Imports ComPublic.myThingRecord
Imports ComPublic.clsPublic
Imports cspModCommon.modCommon
Imports cspModCommon.clsDB

Partial Module modSimsa

    ''' <summary>
    ''' Copies the header key fields from giR into a fresh gn record, adds the passed code, count
    ''' and amounts, fixes Yakgu at "0", and merges the result into gnR. Any other field keeps the
    ''' value set by Initialize.
    ''' </summary>
    Private Sub hSogaeAdd(ByVal giR As giRecord, ByRef gnR() As gnRecord, ByVal Npyn As String, ByVal Weibgu As String, ByVal Yuhyung As String, ByVal Ymd As String, ByVal itR As ittRecord, ByVal hCode As String, ByVal mCode As String, ByVal Haesu As Integer, ByVal Kumak1 As Double, ByVal Kumak2 As Double)
        Dim ognR As New gnRecord
        ognR.Initialize()

        ognR.Week = giR.Week
        ognR.Section = giR.Section
        ognR.Saup = giR.Saup
        ognR.Weibgu = giR.Weibgu
        ognR.Chart = giR.Chart
        ognR.Yuhyung = giR.Yuhyung
        ognR.ackGubun = giR.ackGubun
        ognR.Inymd = giR.Inymd
        ognR.giDup = giR.Dup
        ognR.Haesu = Haesu
        ognR.hCode = hCode
        ognR.Kumak1 = Kumak1
        ognR.Kumak2 = Kumak2
        ognR.mCode = mCode
        ognR.Yakgu = "0"

        Call treatmentRecordAdd(gnR, ognR, Npyn, Weibgu, Yuhyung, Ymd, itR)
    End Sub

    ''' <summary>
    ''' Merges ognR into the first entry of gnR (slots 1 to UBound) whose composite key equals its
    ''' own, or appends it when none qualifies. Merged entries accumulate Ilto, Haesu or Chongto
    ''' instead of adding a new line, so the array stays one entry per key and date combination
    ''' where the rules allow.
    ''' </summary>
    Private Sub treatmentRecordAdd(ByRef gnR() As gnRecord, ByVal ognR As gnRecord, ByVal Npyn As String, ByVal Weibgu As String, ByVal Yuhyung As String, ByVal Ymd As String, itR As ittRecord)
        Dim Find As Boolean
        Dim myCode As String
        Dim vCode As String
        Dim i As Long

        i = UBound(gnR)

        Find = False

        ' VB's And binds tighter than Or, so the "14" branch means hCode "14" with mCode "83" or
        ' "84". EdiDir and Yakgu are compared as strings, character by character: Yakgu "5" passes
        ' ">= 3", but "10" does not, because "1" sorts before "3". When the test passes, Toyak
        ' becomes part of the key.
        If Trim(WSREC.EdiDir) >= "065" And
           (Trim(ognR.hCode) = "03" Or
            Trim(ognR.hCode) = "04" Or
            Trim(ognR.hCode) = "14" And (Trim(ognR.mCode) = "83" Or Trim(ognR.mCode) = "84")) And
            Trim(ognR.Yakgu) >= "3" Then
            myCode = ognR.yCode & ognR.hCode & ognR.mCode & ognR.Danga & ognR.Toyak & ognR.Yakgu & ognR.sutakGu & ognR.Yoyangno & ognR.Gu & ognR.drgGubun
        Else
            myCode = ognR.yCode & ognR.hCode & ognR.mCode & ognR.Danga & ognR.Yakgu & ognR.sutakGu & ognR.Yoyangno & ognR.Gu & ognR.drgGubun
        End If

        Dim x As Long
        For x = 1 To i

            vCode = ""
            ' Builds the existing entry's key with the same rule, so Toyak is part of both keys or
            ' of neither only when both records take the same branch.
            If Trim(WSREC.EdiDir) >= "065" And
            (Trim(gnR(x).hCode) = "03" Or
            Trim(gnR(x).hCode) = "04" Or
            Trim(ognR.hCode) = "14" And (Trim(ognR.mCode) = "83" Or Trim(ognR.mCode) = "84")) And
            Trim(gnR(x).Yakgu) >= "3" Then
                vCode = gnR(x).yCode & gnR(x).hCode & gnR(x).mCode & gnR(x).Danga & gnR(x).Toyak & gnR(x).Yakgu & gnR(x).sutakGu & gnR(x).Yoyangno & gnR(x).Gu & gnR(x).drgGubun
            Else
                vCode = gnR(x).yCode & gnR(x).hCode & gnR(x).mCode & gnR(x).Danga & gnR(x).Yakgu & gnR(x).sutakGu & gnR(x).Yoyangno & gnR(x).Gu & gnR(x).drgGubun
            End If

            ' Three merge cases are tried in order, and the first that applies ends the search. If
            ' the keys match but no case applies, the loop goes on to later entries.
            If vCode = myCode Then
                ' For hCode "04" (or a new "14"/"84" record) with the same date, Chongto and Ilto,
                ' the daily amounts add up. Example: Ilto 2 and Haesu 1 on both sides give Ilto 4
                ' and Haesu 2.
                If (Trim(gnR(x).hCode) = "04" Or Trim(ognR.hCode) = "14" And Trim(ognR.mCode) = "84") And
                        Trim(gnR(x).Ymd) = Trim(ognR.Ymd) And gnR(x).Chongto = ognR.Chongto And gnR(x).Ilto = ognR.Ilto Then
                    gnR(x).Ilto = gnR(x).Ilto + ognR.Ilto
                    gnR(x).Haesu = gnR(x).Haesu + ognR.Haesu
                    Find = True
                    Exit For
                ElseIf Trim(gnR(x).Ymd) = Trim(ognR.Ymd) And gnR(x).Chongto = ognR.Chongto Then
                    ' An hCode "03" entry dated on itR.Teymd is not merged when Weibgu is "1" and
                    ' itR.Gubun is "2". The search continues, and if nothing else matches, the
                    ' record is appended as its own line.
                    If Not (Trim(Weibgu) = "1" And Trim(itR.Gubun) = "2" And
                           Trim(gnR(x).Ymd) = Trim(itR.Teymd) And Trim(gnR(x).hCode) = "03") Then
                        gnR(x).Ilto = gnR(x).Ilto + ognR.Ilto
                        gnR(x).Haesu = gnR(x).Haesu + ognR.Haesu
                        ' Ymd is assumed to be in yyyymmdd form, so the string comparison acts as
                        ' a date cutoff. From that date, for hCode "01" with the listed mCodes,
                        ' docMeonheo values are joined. Example: "A" merged with "B" gives "A/B",
                        ' and an empty incoming value leaves the existing one unchanged.
                        If Trim(Ymd) >= "20130701" Then
                            Select Case Trim(gnR(x).hCode)
                                Case "01"
                                    Select Case Trim(gnR(x).mCode)
                                        Case "10", "14", "20", "21", "24", "33", "34"
                                            If Trim(ognR.docMeonheo) <> "" Then
                                                If Trim(gnR(x).docMeonheo) = "" Then
                                                    gnR(x).docMeonheo = ognR.docMeonheo
                                                Else
                                                    gnR(x).docMeonheo = gnR(x).docMeonheo & "/" & ognR.docMeonheo
                                                End If
                                            End If

                                    End Select
                            End Select
                        End If
                        Find = True
                        Exit For
                    End If
                ElseIf Trim(gnR(x).Ymd) <> Trim(ognR.Ymd) And gnR(x).Ilto = ognR.Ilto Then
                    gnR(x).Chongto = gnR(x).Chongto + ognR.Chongto
                    Find = True
                    Exit For
                End If
            End If

        Next

        ' No entry qualified, so the array grows by one and the record goes at the new last index.
        If Find = False Then
            i = i + 1
            ReDim Preserve gnR(i)

            gnR(i) = ognR
        End If

    End Sub


    ''' <summary>
    ''' For every gn entry with a nonzero mDanga, inserts right after it a copy that carries the
    ''' drugMargin as its price and amount, with counts of 1 and a fixed yCode. The walk runs from
    ''' the top index down, so inserted lines only shift entries that have already been visited.
    ''' </summary>
    Private Sub sanjaeDrugMarginAdd(ByRef gnR() As gnRecord)
        Dim tgnR As New gnRecord
        Dim iL As Integer
        Dim i As Integer

        iL = UBound(gnR)

        ' UBound 0 means only the unused slot 0 exists, so there is nothing to scan.
        If iL >= 1 Then
            i = iL
            Dim x = iL
            For x = iL To 1 Step -1
                If Not gnR(x).mDanga = 0 Then
                    ' Grows the array by one, then opens slot x + 1. Example: entries 1 to 3 with
                    ' entry 2 priced give i = 4, entry 3 moves to 4, and the copy lands in 3.
                    i = i + 1
                    ReDim Preserve gnR(i)
                    Call gnReSort(gnR, x, i)
                    tgnR = gnR(x)
                    tgnR.yCode = "BBBBBB"
                    ' The copy's name is the original name wrapped in a fixed prefix and
                    ' parentheses.
                    tgnR.Myung = "상한차액(" & tgnR.Myung & ")"
                    tgnR.Ilto = 1
                    tgnR.Haesu = 1
                    tgnR.Chongto = 1
                    tgnR.Danga = tgnR.drugMargin
                    tgnR.Kumak1 = tgnR.drugMargin
                    gnR(x + 1) = tgnR
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Moves entries Snx + 1 to dCnt - 1 up one slot, freeing Snx + 1. dCnt must already be
    ''' allocated. The copy runs from the top down, so no entry is overwritten before it is moved.
    ''' When Snx = dCnt - 1, the loop body does not run.
    ''' </summary>
    Private Sub gnReSort(ByRef gnR() As gnRecord, ByVal Snx As Integer, ByVal dCnt As Integer)
        Dim X As Integer
        Dim otR As New gnRecord
        X = dCnt - 1

        For X = X To Snx + 1 Step -1
            otR = gnR(X)
            gnR(X + 1) = otR
        Next

    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string before escaping with MySqlHelper.EscapeString, so the quoted
    ''' literals built below always receive a string.
    ''' </summary>
    Private Function sqlEscape(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Loads the gs rows belonging to giR from the table "gs" &amp; gFile (gFile "01" reads gs01).
    ''' A dbYh of "H" in any case is passed to gsReadFromRs as a flag. Returns False when no row
    ''' matches.
    ''' </summary>
    Public Function gsTableRead(ByRef odeR As modChunggu.DBEntri,
                               ByRef gsR() As gsRecord,
                               ByVal giR As giRecord,
                               ByVal gFile As String,
                               ByVal gdbName As String) As Boolean

        Dim i As Integer = 0
        Dim gsDt As DataTable
        Dim sql As String

        ' Assigning Nothing and then ReDim Preserve gives a fresh one-element array. Slot 0 is
        ' left at its default and rows start at index 1, so a caller sees UBound 0 when nothing
        ' was read.
        gsR = Nothing
        ReDim Preserve gsR(0)

        sql = " SELECT * FROM gs" & gFile & " "
        sql = sql & " WHERE gs_week = '" & sqlEscape(giR.Week) & "' "
        sql = sql & " AND gs_saup = '" & sqlEscape(giR.Saup) & "' "
        sql = sql & " AND gs_weibgu = '" & sqlEscape(giR.Weibgu) & "' "
        sql = sql & " AND gs_chart = '" & sqlEscape(giR.Chart) & "' "
        sql = sql & " AND gs_yuhyung = '" & sqlEscape(giR.Yuhyung) & "' "
        sql = sql & " AND gs_ackgubun = '" & sqlEscape(giR.ackGubun) & "' "
        sql = sql & " AND gs_inymd = '" & sqlEscape(giR.Inymd) & "' "
        ' Dup goes in unquoted as a number. The string keys are quoted and escaped.
        sql = sql & " AND gs_gidup = " & giR.Dup & " "
        sql = sql & " ORDER BY gS_dup ASC "

        gsDt = My_SELECT(myCon, sql, gdbName)

        If gsDt.Rows.Count < 1 Then

            gsDt = Nothing
            Return False

        End If

        ' The array grows by one per row, keeping the ORDER BY sequence in indices 1 to the row
        ' count.
        For Each row As DataRow In gsDt.Rows
            i += 1
            ReDim Preserve gsR(i)
            gsR(i) = gsReadFromRs(row, UCase(odeR.dbYh) = "H")
        Next

        gsDt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Same pattern as gsTableRead for gn rows, except that rows whose yakgu is '0' are left out.
    ''' That is the Yakgu value hSogaeAdd assigns, so records like those are not read back here.
    ''' </summary>
    Public Function gnTableRead(ByRef gnR() As gnRecord,
                               ByVal giR As giRecord,
                               ByVal gFile As String,
                               ByVal gdbName As String) As Boolean

        Dim i As Integer = 0
        Dim gnDt As DataTable
        Dim sql As String

        gnR = Nothing
        ReDim Preserve gnR(0)

        sql = " SELECT * FROM gn" & gFile & " "
        sql = sql & " WHERE gn_week = '" & sqlEscape(giR.Week) & "' "
        sql = sql & " AND gn_saup = '" & sqlEscape(giR.Saup) & "' "
        sql = sql & " AND gn_weibgu = '" & sqlEscape(giR.Weibgu) & "' "
        sql = sql & " AND gn_chart = '" & sqlEscape(giR.Chart) & "' "
        sql = sql & " AND gn_yuhyung = '" & sqlEscape(giR.Yuhyung) & "' "
        sql = sql & " AND gn_ackgubun = '" & sqlEscape(giR.ackGubun) & "' "
        sql = sql & " AND gn_inymd = '" & sqlEscape(giR.Inymd) & "' "
        sql = sql & " AND gn_gidup = " & giR.Dup & " "
        sql = sql & " AND gn_yakgu <> '0' "
        sql = sql & " ORDER BY gn_dup ASC "

        gnDt = My_SELECT(myCon, sql, gdbName)

        If gnDt.Rows.Count < 1 Then

            gnDt = Nothing
            Return False

        End If

        For Each row As DataRow In gnDt.Rows
            i += 1
            ReDim Preserve gnR(i)
            gnR(i) = gnReadFromRs(row)
        Next

        gnDt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Same pattern for gc rows. The result is the array that gcStructureAdd later extends.
    ''' </summary>
    Public Function gcTableRead(ByRef gcR() As gcRecord,
                               ByVal giR As giRecord,
                               ByVal gFile As String,
                               ByVal gdbName As String) As Boolean

        Dim i As Integer = 0
        Dim gcDt As DataTable
        Dim sql As String

        gcR = Nothing
        ReDim Preserve gcR(0)

        sql = " SELECT * FROM gc" & gFile & " "
        sql = sql & " WHERE gc_week = '" & sqlEscape(giR.Week) & "' "
        sql = sql & " AND gc_saup = '" & sqlEscape(giR.Saup) & "' "
        sql = sql & " AND gc_weibgu = '" & sqlEscape(giR.Weibgu) & "' "
        sql = sql & " AND gc_chart = '" & sqlEscape(giR.Chart) & "' "
        sql = sql & " AND gc_yuhyung = '" & sqlEscape(giR.Yuhyung) & "' "
        sql = sql & " AND gc_ackgubun = '" & sqlEscape(giR.ackGubun) & "' "
        sql = sql & " AND gc_inymd = '" & sqlEscape(giR.Inymd) & "' "
        sql = sql & " AND gc_gidup = " & giR.Dup & " "
        sql = sql & " ORDER BY gc_dup ASC "

        gcDt = My_SELECT(myCon, sql, gdbName)

        If gcDt.Rows.Count < 1 Then

            gcDt = Nothing
            Return False

        End If

        For Each row As DataRow In gcDt.Rows
            i += 1
            ReDim Preserve gcR(i)
            gcR(i) = gcReadFromRs(row)
        Next

        gcDt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Same pattern for ge rows, ordered by ge_dup.
    ''' </summary>
    Public Function geTableRead(ByRef geR() As geRecord,
                               ByVal giR As giRecord,
                               ByVal gFile As String,
                               ByVal gdbName As String) As Boolean

        Dim i As Integer = 0
        Dim geDt As DataTable
        Dim sql As String

        geR = Nothing
        ReDim Preserve geR(0)

        sql = " SELECT * FROM ge" & gFile & " "
        sql = sql & " WHERE ge_week = '" & sqlEscape(giR.Week) & "' "
        sql = sql & " AND ge_saup = '" & sqlEscape(giR.Saup) & "' "
        sql = sql & " AND ge_weibgu = '" & sqlEscape(giR.Weibgu) & "' "
        sql = sql & " AND ge_chart = '" & sqlEscape(giR.Chart) & "' "
        sql = sql & " AND ge_yuhyung = '" & sqlEscape(giR.Yuhyung) & "' "
        sql = sql & " AND ge_ackgubun = '" & sqlEscape(giR.ackGubun) & "' "
        sql = sql & " AND ge_inymd = '" & sqlEscape(giR.Inymd) & "' "
        sql = sql & " AND ge_gidup = " & giR.Dup & " "
        sql = sql & " ORDER BY ge_dup ASC "

        geDt = My_SELECT(myCon, sql, gdbName)

        If geDt.Rows.Count < 1 Then

            geDt = Nothing
            Return False

        End If

        For Each row As DataRow In geDt.Rows
            i += 1
            ReDim Preserve geR(i)
            geR(i) = geReadFromRs(row)
        Next

        geDt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Same pattern for gy rows, ordered by gy_dup.
    ''' </summary>
    Public Function gyTableRead(ByRef gyR() As gyRecord,
                               ByVal giR As giRecord,
                               ByVal gFile As String,
                               ByVal gdbName As String) As Boolean

        Dim i As Integer = 0
        Dim gyDt As DataTable
        Dim sql As String

        gyR = Nothing
        ReDim Preserve gyR(0)

        sql = " SELECT * FROM gy" & gFile & " "
        sql = sql & " WHERE gy_week = '" & sqlEscape(giR.Week) & "' "
        sql = sql & " AND gy_saup = '" & sqlEscape(giR.Saup) & "' "
        sql = sql & " AND gy_weibgu = '" & sqlEscape(giR.Weibgu) & "' "
        sql = sql & " AND gy_chart = '" & sqlEscape(giR.Chart) & "' "
        sql = sql & " AND gy_yuhyung = '" & sqlEscape(giR.Yuhyung) & "' "
        sql = sql & " AND gy_ackgubun = '" & sqlEscape(giR.ackGubun) & "' "
        sql = sql & " AND gy_inymd = '" & sqlEscape(giR.Inymd) & "' "
        sql = sql & " AND gy_gidup = " & giR.Dup & " "
        sql = sql & " ORDER BY gy_dup ASC "

        gyDt = My_SELECT(myCon, sql, gdbName)

        If gyDt.Rows.Count < 1 Then

            gyDt = Nothing
            Return False

        End If

        For Each row As DataRow In gyDt.Rows
            i += 1
            ReDim Preserve gyR(i)
            gyR(i) = gyReadFromRs(row)
        Next

        gyDt = Nothing
        Return True

    End Function


    ''' <summary>
    ''' True when an entry in slots 1 to UBound has the same Ymd (exact) and gnDup, and the same
    ''' spCode and Chamgo ignoring case. An array holding only slot 0 gives False.
    ''' </summary>
    Private Function gcChamgoExist(ByVal gcR() As gcRecord, ByVal ogcR As gcRecord) As Boolean

        Dim i As Integer = 0
        Dim gCnt As Integer = UBound(gcR)

        For i = 1 To gCnt

            If gcR(i).Ymd = ogcR.Ymd And
                UCase(gcR(i).spCode) = UCase(ogcR.spCode) And
                UCase(gcR(i).Chamgo) = UCase(ogcR.Chamgo) And
                gcR(i).gnDup = ogcR.gnDup Then
                Return True
            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' Builds a gc record from the header fields and the given values, and appends it only if no
    ''' equal entry exists. Returns True when it was added. When it returns False, gcR is unchanged.
    ''' </summary>
    Private Function gcStructureAdd(ByRef gcR() As gcRecord,
                                    ByVal giR As giRecord,
                                    ByVal Ymd As String,
                                    ByVal spCode As String,
                                    ByVal Chamgo As String,
                                    Optional ByVal gnDup As Integer = 0,
                                    Optional ByVal gcSeq As Integer = 0,
                                    Optional ByVal onSimsaAutoAdd As Boolean = False) As Boolean
        Dim ogcR As New gcRecord
        Dim aDup As Integer

        ' The next free index becomes the record's Dup, so Dup matches its array slot. Example:
        ' with 3 entries, aDup is 4.
        aDup = UBound(gcR) + 1

        ogcR.Week = giR.Week
        ogcR.Section = giR.Section
        ogcR.Saup = giR.Saup
        ogcR.Weibgu = giR.Weibgu
        ogcR.Chart = giR.Chart
        ogcR.Yuhyung = giR.Yuhyung
        ogcR.ackGubun = giR.ackGubun
        ogcR.Inymd = giR.Inymd
        ogcR.giDup = giR.Dup
        ogcR.yulAek = giR.yulAek
        ogcR.Sutak = giR.Sutak
        ogcR.Dup = aDup
        ogcR.spCode = spCode
        ogcR.gnDup = gnDup
        ogcR.Chamgo = Chamgo

        ' spGubun comes from the first letter of spCode, ignoring case: "c12" gives "3", "J5"
        ' gives "2", and anything else, including an empty code, gives "1".
        Select Case UCase(Left(spCode, 1))
            Case "J"
                ogcR.spGubun = "2"
            Case "C"
                ogcR.spGubun = "3"
            Case Else
                ogcR.spGubun = "1"
        End Select

        ogcR.Ymd = Ymd
        ogcR.Etc2 = CStr(gcSeq)
        ' Etc2 stores gcSeq as text, and Etc3 records whether the entry was added automatically
        ' ("1") or not ("0").
        ogcR.Etc3 = If(onSimsaAutoAdd, "1", "0")

        If gcChamgoExist(gcR, ogcR) Then
            Return False
        Else
            ReDim Preserve gcR(aDup)
            gcR(aDup) = ogcR
            Return True
        End If

    End Function

End Module
