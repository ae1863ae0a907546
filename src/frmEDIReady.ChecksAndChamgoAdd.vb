Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports cspChungGu.modChunggu
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon
Imports cspModComSpread.modFarPoint
Imports cspModComRecord.modCommonRecord
Imports cspCalculate.clsCalculate

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the first sheet of sprMyungdan from row 0 through the last row holding data, checks
    ''' each row's required fields and then updates the matching row in the gi table with that row's
    ''' serial, receipt number and reason code. It returns "" on success, or a message naming the
    ''' first row that failed. Each row's UPDATE runs before the next row is checked, so rows above
    ''' a failing row are already written when the message comes back.
    ''' </summary>
    Private Function BowanCheck() As String
        Dim lastRow As Integer
        Dim rowi As Integer
        Dim WK_Chart As String
        Dim WK_Yuhyung As String
        Dim WK_Ilryun As String
        Dim WK_gino As Integer
        Dim WK_Jubsu As String
        Dim WK_Ack As String
        Dim WK_Sayu As String
        Dim WK_Ymd As String
        Dim Qry As String

        ' The loop bound is inclusive. A blank row that sits between data rows is still visited,
        ' and it fails the required-field check whenever deR.dbChunggu is "1" or "2".
        lastRow = sprMyungdan.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        With sprMyungdan.Sheets(0)
            For rowi = 0 To lastRow
                WK_Chart = Trim(.Cells(rowi, .Columns("차트번호").Index).Text)
                WK_Yuhyung = Trim(.Cells(rowi, .Columns("유형").Index).Text)
                WK_Ilryun = Trim(.Cells(rowi, .Columns("명일련").Index).Text)
                WK_Jubsu = Trim(.Cells(rowi, .Columns("접수번호").Index).Text)
                ' Only the first two characters of the trimmed reason cell are kept, so "A1 extra
                ' text" becomes "A1".
                WK_Sayu = Strings.Left(Trim(.Cells(rowi, .Columns("보완사유").Index).Text), 2)
                ' A blank or non-numeric Dup cell falls back to 1, and that value is matched
                ' against the numeric gi_dup column.
                If IsNumeric(.Cells(rowi, .Columns("Dup").Index).Text) Then
                    WK_gino = CInt(.Cells(rowi, .Columns("Dup").Index).Text)
                Else
                    WK_gino = 1
                End If
                WK_Ack = Trim(.Cells(rowi, .Columns("Ack").Index).Text)
                ' Dashes are stripped so that the date matches gi_inymd's digit-only form:
                ' "2020-08-20" becomes "20200820".
                WK_Ymd = Replace(.Cells(rowi, .Columns("진료일자").Index).Text, "-", "")
                '⓵번째 월번 첫번째 건강보험 변경 2020.8.20
                If Trim(deR.dbChunggu) = "1" Then
                    ' When dbChunggu is "1", serial, receipt and reason are all required. When it
                    ' is "2", the reason may be blank. For any other value no check runs, and the
                    ' UPDATE executes even with blank fields.
                    If Trim(WK_Ilryun) = "" Or Trim(WK_Jubsu) = "" Or Trim(WK_Sayu) = "" Then
                        BowanCheck = (rowi + 1).ToString & " 번째줄의 데이터(일련번호,접수번호,사유코드)가 없습니다.!!"
                        Exit Function
                    End If
                ElseIf Trim(deR.dbChunggu) = "2" Then
                    If Trim(WK_Ilryun) = "" Or Trim(WK_Jubsu) = "" Then
                        BowanCheck = (rowi + 1).ToString & " 번째줄의 데이터(일련번호,접수번호)가 없습니다.!!"
                        Exit Function
                    End If
                End If

                ' The table name is "gi" followed by deR.dbGFile. The row key combines week, saup
                ' and weibgu from deR with chart, type, ack, date and dup from the cell. gi_dup is
                ' numeric and is therefore left unquoted.
                Qry = " UPDATE  gi" & deR.dbGFile & " SET "
                ' Every value taken from a cell goes through EscapeCellText before it is placed
                ' inside quotes. The deR values are concatenated as they are.
                Qry = Qry & vbCrLf & " gi_beforeilyun = '" & EscapeCellText(WK_Ilryun) & "', "
                Qry = Qry & vbCrLf & " gi_etc3 = '" & EscapeCellText(WK_Jubsu) & "', "
                Qry = Qry & vbCrLf & " gi_sayu = '" & EscapeCellText(WK_Sayu) & "' "
                Qry = Qry & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
                Qry = Qry & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
                Qry = Qry & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
                Qry = Qry & vbCrLf & " AND gi_chart = '" & EscapeCellText(WK_Chart) & "' "
                Qry = Qry & vbCrLf & " AND gi_yuhyung = '" & EscapeCellText(WK_Yuhyung) & "' "
                Qry = Qry & vbCrLf & " AND gi_ackgubun = '" & EscapeCellText(WK_Ack) & "' "
                Qry = Qry & vbCrLf & " AND gi_inymd = '" & EscapeCellText(WK_Ymd) & "' "
                Qry = Qry & vbCrLf & " AND gi_dup = " & WK_gino & " "
                ' The statement runs against the database named by deR.dbGDbName, one statement
                ' per row.
                My_EXECUTE(myCon, Qry, deR.dbGDbName)
            Next
        End With

        ' This line is reached only when no row failed its check; the empty string is the success
        ' signal.
        BowanCheck = ""
    End Function
    ''' <summary>
    ''' Nothing is turned into "" first, and the result is then escaped with
    ''' MySqlHelper.EscapeString, which backslash-escapes quotes and other special characters.
    ''' </summary>
    Private Shared Function EscapeCellText(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function
    ''' <summary>
    ''' Works the same way as BowanCheck, except that serial and receipt are required whatever the
    ''' value of dbChunggu, and gi_sayu is not written.
    ''' </summary>
    Private Function BunriCheck() As String
        Dim lastRow As Integer
        Dim rowi As Integer
        Dim WK_Chart As String
        Dim WK_Yuhyung As String
        Dim WK_Ilryun As String
        Dim WK_gino As Integer
        Dim WK_Jubsu As String
        Dim WK_Ack As String
        Dim WK_Ymd As String
        Dim Qry As String

        lastRow = sprMyungdan.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        With sprMyungdan.Sheets(0)
            For rowi = 0 To lastRow
                WK_Chart = Trim(.Cells(rowi, .Columns("차트번호").Index).Text)
                WK_Yuhyung = Trim(.Cells(rowi, .Columns("유형").Index).Text)
                WK_Ilryun = Trim(.Cells(rowi, .Columns("명일련").Index).Text)
                WK_Jubsu = Trim(.Cells(rowi, .Columns("접수번호").Index).Text)
                If IsNumeric(.Cells(rowi, .Columns("Dup").Index).Text) Then
                    WK_gino = CInt(.Cells(rowi, .Columns("Dup").Index).Text)
                Else
                    WK_gino = 1
                End If
                WK_Ack = Trim(.Cells(rowi, .Columns("Ack").Index).Text)
                WK_Ymd = Replace(.Cells(rowi, .Columns("진료일자").Index).Text, "-", "")
                ' This check applies to every claim type, so a blank row between data rows always
                ' stops the loop with a message.
                If Trim(WK_Ilryun) = "" Or Trim(WK_Jubsu) = "" Then
                    BunriCheck = (rowi + 1).ToString & " 번째줄의 데이터(일련번호,접수번호)가 없습니다.!!"
                    Exit Function
                End If

                Qry = " UPDATE gi" & deR.dbGFile & " SET "
                Qry = Qry & vbCrLf & " gi_beforeilyun = '" & EscapeCellText(WK_Ilryun) & "', "
                Qry = Qry & vbCrLf & " gi_etc3 = '" & EscapeCellText(WK_Jubsu) & "' "
                Qry = Qry & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
                Qry = Qry & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
                Qry = Qry & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
                Qry = Qry & vbCrLf & " AND gi_chart = '" & EscapeCellText(WK_Chart) & "' "
                Qry = Qry & vbCrLf & " AND gi_yuhyung = '" & EscapeCellText(WK_Yuhyung) & "' "
                Qry = Qry & vbCrLf & " AND gi_ackgubun = '" & EscapeCellText(WK_Ack) & "' "
                Qry = Qry & vbCrLf & " AND gi_inymd = '" & EscapeCellText(WK_Ymd) & "' "
                Qry = Qry & vbCrLf & " AND gi_dup = " & WK_gino & " "
                My_EXECUTE(myCon, Qry, deR.dbGDbName)
            Next
        End With

        BunriCheck = ""
    End Function
    ''' <summary>
    ''' Decides the Boolean result in one of two ways. If ServerConnect does not report "Y", the
    ''' answer comes from the local WSREC.Setup101: "1" gives False and anything else gives True.
    ''' Otherwise it looks up a cs row for this site, returns False if one exists and True if not,
    ''' and writes the chosen value into the local setup row.
    ''' </summary>
    Private Function ASDate() As Boolean
        Dim ODBC_myCon As OdbcConnection = Nothing
        Dim Qry As String
        ' The Yoyangno of the WKSREC entry selected by deR.dbSaup becomes the cs_code in the
        ' lookup.
        Dim WK_YY As String = WKSREC(deR.dbSaup).Yoyangno
        Dim WK_101 As String

        ' Only the first character of ServerConnect's return value is compared,
        ' case-insensitively. The call asks for port "3306".
        If UCase(Strings.Left(ServerConnect(ODBC_myCon, "3306", ""), 1)) <> "Y" Then
            If Trim(WSREC.Setup101) = "1" Then
                ASDate = False
            Else
                ASDate = True
            End If
        Else
            Qry = " SELECT cs_etc1 FROM cs "
            Qry = Qry & vbCrLf & " WHERE cs_gubun = '001' "
            Qry = Qry & vbCrLf & " AND cs_code = '" & WK_YY & "' "
            Qry = Qry & vbCrLf & " AND cs_etc1 = '1' "
            ' The query runs over the ODBC connection against "CPM". A matching row forces the
            ' stored value to "1". With no match, the local Setup101 value is written back
            ' unchanged.
            If ODBC_SELECT(ODBC_myCon, Qry, "CPM").Rows.Count = 0 Then
                ASDate = True
                WK_101 = Trim(WSREC.Setup101)
            Else
                ASDate = False
                WK_101 = "1"
            End If

            ' The setup row with kwamok 00 and no 110 is updated only on the connected path. An
            ' offline run leaves it as it was.
            Qry = " UPDATE setup SET "
            Qry = Qry & " su_value = '" & WK_101 & "' "
            Qry = Qry & " WHERE su_kwamok = '00' "
            Qry = Qry & " AND su_no = '110' "
            My_EXECUTE(myCon, Qry, WSREC.DBDir)

            ' The ODBC connection is closed only if it is open, and the reference is then cleared.
            If ODBC_myCon.State = ConnectionState.Open Then ODBC_myCon.Close()
            ODBC_myCon = Nothing
        End If
    End Function


    ''' <summary>
    ''' Adds or refreshes the MT008 row in the gc table for one claim key, putting DoctorsIlsu's
    ''' summary string in gc_chamgo. With no match it inserts a new row numbered one past
    ''' gcMaxDupSeek's value. With a match it updates only gc_chamgo. The function always returns
    ''' True.
    ''' </summary>
    Private Function ChamgoAdd(Chart As String, Yuhyung As String, ackGubun As String, Inymd As String, giDup As Integer, Yulaek As String, Sutak As String) As Boolean
        Dim Qry As String
        Dim gcDt As DataTable
        Dim maxDup As Integer
        Dim Result As String
        Dim wkChamgo As String

        maxDup = gcMaxDupSeek(Chart, Yuhyung, ackGubun, Inymd, giDup)

        ' wkChamgo is "" when there are no docilsu rows for the month and week, and that empty
        ' string is still written.
        wkChamgo = DoctorsIlsu(deR.dbYm)

        Qry = " SELECT * FROM gc" & deR.dbGFile & " "
        Qry = Qry & vbCrLf & " WHERE gc_week = '" & deR.dbWeek & "' "
        Qry = Qry & vbCrLf & " AND gc_saup = '" & deR.dbSaup & "' "
        Qry = Qry & vbCrLf & " AND gc_weibgu = '" & deR.dbWeibgu & "' "
        Qry = Qry & vbCrLf & " AND gc_chart = '" & Chart & "' "
        Qry = Qry & vbCrLf & " AND gc_yuhyung = '" & Yuhyung & "' "
        Qry = Qry & vbCrLf & " AND gc_ackgubun = '" & ackGubun & "' "
        Qry = Qry & vbCrLf & " AND gc_inymd = '" & Inymd & "' "
        Qry = Qry & vbCrLf & " AND gc_gidup = " & giDup & " "
        Qry = Qry & vbCrLf & " AND gc_spcode = 'MT008' "
        gcDt = My_SELECT(myCon, Qry, deR.dbGDbName)

        If gcDt.Rows.Count = 0 Then
            Dim wkInymd As String = Inymd
            ' A blank Inymd falls back to the first day of the month, so dbYm "202008" gives
            ' "20200801". This value goes only into gc_ymd; gc_inymd keeps the original blank
            ' value.
            If Trim(wkInymd) = "" Then wkInymd = deR.dbYm & "01"
            maxDup = maxDup + 1
            ' There is no column list, so the values are positional. They must follow the table's
            ' column order, the same order MB001Add spells out: week, section '0', saup, weibgu,
            ' chart, type, ack, inymd, gidup, dup, spgubun '1', spcode, gndup 0, ymd, chamgo,
            ' yulaek, sutak, then five etc fields.
            Result = " REPLACE INTO gc" & deR.dbGFile & " VALUES ( "
            Result = Result & vbCrLf & " '" & deR.dbWeek & "', '0', '" & deR.dbSaup & "', '" & deR.dbWeibgu & "', '" & Chart & "', '" & Yuhyung & "', "
            Result = Result & vbCrLf & " '" & ackGubun & "', '" & Inymd & "', " & giDup & ", " & maxDup & ", '1', 'MT008', 0, '" & wkInymd & "', "
            Result = Result & vbCrLf & " '" & wkChamgo & "', '" & Yulaek & "', '" & Sutak & "', ' ', ' ', ' ', ' ', ' ' ) "
            My_EXECUTE(myCon, Result, deR.dbGDbName)
        Else
            ' When rows match, the first row returned supplies the gc_dup used as the update
            ' target. Yulaek and Sutak are not written on this path.
            maxDup = gcDt.Select()(0)("gc_dup")
            Result = " UPDATE gc" & deR.dbGFile & " SET "
            Result = Result & vbCrLf & " gc_chamgo = '" & wkChamgo & "' "
            Result = Result & vbCrLf & " WHERE gc_week = '" & deR.dbWeek & "' "
            Result = Result & vbCrLf & " AND gc_saup = '" & deR.dbSaup & "' "
            Result = Result & vbCrLf & " AND gc_weibgu = '" & deR.dbWeibgu & "' "
            Result = Result & vbCrLf & " AND gc_chart = '" & Chart & "' "
            Result = Result & vbCrLf & " AND gc_yuhyung = '" & Yuhyung & "' "
            Result = Result & vbCrLf & " AND gc_ackgubun = '" & ackGubun & "' "
            Result = Result & vbCrLf & " AND gc_inymd = '" & Inymd & "' "
            Result = Result & vbCrLf & " AND gc_gidup = " & giDup & " "
            Result = Result & vbCrLf & " AND gc_dup = " & maxDup & " "
            My_EXECUTE(myCon, Result, deR.dbGDbName)
        End If
        gcDt = Nothing

        ChamgoAdd = True
    End Function


    ''' <summary>
    ''' Chooses the claim number, writes a chasu row describing the claim and returns the number
    ''' padded to four digits. If deR.dbChungguNO is already used in chasu for this month, a fresh
    ''' number comes from _frmChungGu.ChungNoRead; otherwise deR.dbChungguNO is kept. Because chasuR
    ''' is ByRef, the caller receives the record that was written.
    ''' </summary>
    Private Function ChungNoSave(Yuhyung As String, Optional saupKiho As String = "", Optional ByRef chasuR As chasuRecord = Nothing) As String
        Dim Qry As String
        Dim Result As String
        Dim dt As DataTable
        Dim wkChungNo As Integer

        Qry = " SELECT chasu_chungno FROM chasu "
        Qry = Qry & vbCrLf & " WHERE chasu_ym = '" & deR.dbYm & "' "
        Qry = Qry & vbCrLf & " AND chasu_chungno =  " & deR.dbChungguNO & " "
        dt = My_SELECT(myCon, Qry, "")
        If dt.Rows.Count > 0 Then
            wkChungNo = _frmChungGu.ChungNoRead()
        Else
            wkChungNo = deR.dbChungguNO
        End If
        dt.Dispose()

        ' Chamgo INSERT
        If deR.dbChamgo IsNot Nothing Then deR.dbChamgo = SqlStr(GetStr(deR.dbChamgo, 0), 0)
        ' chasuR is reset before it is filled. deR.dbChamgo has just been rewritten in place by
        ' GetStr and SqlStr, so later readers of deR see the normalised text.
        chasuR.Initialize()
        chasuR.Ym = deR.dbYm
        chasuR.Sde = deR.dbSde
        chasuR.Gubun = deR.dbGubun
        chasuR.Chasu = deR.dbChasu
        chasuR.chungNo = wkChungNo
        chasuR.Chamgo = yuhyungCategorySeek(Yuhyung)
        chasuR.Week = deR.dbWeek
        chasuR.Saup = deR.dbSaup
        chasuR.Weibgu = deR.dbWeibgu
        ' Han is "Y" only when dbYh is "H" or "h"; otherwise it is empty.
        chasuR.Han = If(UCase(deR.dbYh) = "H", "Y", "")
        chasuR.Chunggu = deR.dbChunggu
        chasuR.oldChasu = deR.dbOldChasu
        chasuR.Ymd = deR.dbCymd
        chasuR.Etc1 = SqlStr(deR.dbChamgo, 0)
        chasuR.Etc2 = saupKiho
        chasuR.Etc3 = deR.dbPrevCheck
        chasuR.inUser = cUsrR.ID
        ' The MySQL REPLACE INTO statement overwrites any existing row that has the same unique
        ' key. chasu_indate takes the server clock in the form yyyyMMddHHmmss, for example
        ' 20200820143005.
        Qry = " REPLACE INTO chasu "
        Qry = Qry & vbCrLf & " ( chasu_ym, chasu_sde, chasu_gubun, chasu_chasu, chasu_chungno, chasu_chamgo, chasu_week, chasu_saup, chasu_weibgu, chasu_han, chasu_chunggu, chasu_oldchasu, "
        Qry = Qry & vbCrLf & " chasu_ymd, chasu_etc1, chasu_etc2, chasu_etc3, chasu_inuser, chasu_indate ) "
        Qry = Qry & vbCrLf & " VALUES ( "
        Qry = Qry & vbCrLf & " '" & chasuR.Ym & "', '" & chasuR.Sde & "', '" & chasuR.Gubun & "', '" & chasuR.Chasu & "', " & chasuR.chungNo & ", '" & chasuR.Chamgo & "', '" & chasuR.Week & "', "
        Qry = Qry & vbCrLf & " '" & chasuR.Saup & "', '" & chasuR.Weibgu & "', '" & chasuR.Han & "', '" & chasuR.Chunggu & "', '" & chasuR.oldChasu & "', "
        Qry = Qry & vbCrLf & " '" & chasuR.Ymd & "', '" & chasuR.Etc1 & "', '" & chasuR.Etc2 & "', '" & chasuR.Etc3 & "', '" & chasuR.inUser & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s') ) "
        My_EXECUTE(myCon, Qry, WSREC.DBDir)
        ' Val followed by a four-digit format pads the number, so 7 becomes "0007". Numbers above
        ' 9999 keep all their digits.
        Result = Format(Val(wkChungNo), "0000")

        ChungNoSave = Result
    End Function

    ''' <summary>
    ''' Builds a slash-separated string from the docilsu rows with index '0' for the current saup,
    ''' the month Ym and the current week. Each row contributes the first six characters of
    ''' di_doctorjumin and a two-digit di_jinilsu. Rows ("111111…", 12) and ("222222…", 3) give
    ''' "111111/12/222222/03". The result is "" when no rows match.
    ''' </summary>
    Private Function DoctorsIlsu(Ym As String) As String
        Dim Qry As String
        Dim docilsuDt As DataTable
        Dim JuminYm As String, wkJuminYm As String
        Dim jinIlsu As String

        Qry = " SELECT di_doctorjumin, di_jinilsu FROM docilsu "
        Qry = Qry & vbCrLf & " WHERE di_index = '0' "
        Qry = Qry & vbCrLf & " AND di_saup = '" & deR.dbSaup & "' "
        Qry = Qry & vbCrLf & " AND di_ym = '" & Ym & "' "
        Qry = Qry & vbCrLf & " AND di_week = '" & deR.dbWeek & "' "
        docilsuDt = My_SELECT(myCon, Qry, "")

        If docilsuDt.Rows.Count = 0 Then
            DoctorsIlsu = ""
            docilsuDt = Nothing
            Exit Function
        End If

        JuminYm = ""
        For Each dr As DataRow In docilsuDt.Rows
            wkJuminYm = Mid(Trim(dr("di_doctorjumin") & ""), 1, 6)
            ' A non-numeric day count becomes 0, formatted as "00". Values above 99 keep all their
            ' digits, so 123 stays "123".
            jinIlsu = Format(Val(dr("di_jinilsu")), "00")

            ' The first pair gets no leading slash. Each later pair is appended after a slash.
            If Trim(JuminYm) = "" Then
                JuminYm = wkJuminYm & "/" & jinIlsu
            Else
                JuminYm = JuminYm & "/" & wkJuminYm & "/" & jinIlsu
            End If
        Next
        docilsuDt = Nothing

        DoctorsIlsu = JuminYm
    End Function

    ''' <summary>
    ''' Rebuilds the MB001 rows in the gc table. It returns False with no changes if
    ''' careExistSeek("") fails. Otherwise it deletes the existing MB001 rows, then inserts one row
    ''' per careilsu record for saup '00' whose start, end or re-entry date falls in dbYm, and
    ''' returns True.
    ''' </summary>
    Private Function MB001Add(Chart As String, Yuhyung As String, ackGubun As String, Inymd As String, giDup As Integer, Yulaek As String, Sutak As String, Optional Startymd As String = "") As Boolean
        Dim Qry As String
        Dim Result As String
        Dim careDt As DataTable
        Dim maxDup As Integer
        Dim Career As String

        If careExistSeek("") = False Then
            MB001Add = False
            Exit Function
        End If

        ' The maximum is taken before the delete, so the new rows are numbered upward from
        ' whatever gcMaxDupSeek returned at that moment.
        maxDup = gcMaxDupSeek(Chart, Yuhyung, ackGubun, Inymd, giDup)

        Qry = " DELETE FROM gc" & deR.dbGFile & " "
        Qry = Qry & vbCrLf & " WHERE gc_week = '" & deR.dbWeek & "' "
        Qry = Qry & vbCrLf & " AND gc_saup = '" & deR.dbSaup & "' "
        Qry = Qry & vbCrLf & " AND gc_weibgu = '" & deR.dbWeibgu & "' "
        ' The delete key leaves out chart, ack, inymd and gidup. MB001 rows for every chart of
        ' this type in the week are removed, not only those of this chart.
        Qry = Qry & vbCrLf & " AND gc_yuhyung = '" & Yuhyung & "' "
        Qry = Qry & vbCrLf & " AND gc_spcode = 'MB001' "
        My_EXECUTE(myCon, Qry, deR.dbGDbName)

        'ci_symd(입사일), ci_eymd(퇴사일), ci_field4(퇴사후재입사일)
        Qry = " SELECT * FROM careilsu "
        Qry = Qry & vbCrLf & " WHERE ci_saup = '00' "
        ' Comparing the first six characters is a yyyymm match, so dbYm "202008" matches ci_symd
        ' "20200815".
        Qry = Qry & vbCrLf & " AND ( mid(ci_symd, 1, 6) = '" & deR.dbYm & "' OR mid(ci_eymd, 1, 6) = '" & deR.dbYm & "' OR mid(ci_field4, 1, 6) = '" & deR.dbYm & "' ) "
        careDt = My_SELECT(myCon, Qry, "")
        If careDt.Rows.Count = 0 Then
            ' The MB001 rows were deleted before this check, so a False return here leaves none in
            ' place.
            Msg("등록된 간병인이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            careDt = Nothing
            MB001Add = False
            Exit Function
        End If

        For Each dr As DataRow In careDt.Rows
            ' The fields are joined with slashes. An empty ci_eymd leaves a trailing slash, as in
            ' "a/b/c/d/20200801/".
            Career = Trim(dr("ci_field1") & "") & "/" & Trim(dr("ci_key") & "") & "/" & Trim(dr("ci_field2") & "") & "/" & Trim(dr("ci_field3") & "") & "/" &
                Trim(dr("ci_symd") & "") & "/" & Trim(dr("ci_eymd") & "")

            maxDup = maxDup + 1
            Result = " REPLACE INTO gc" & deR.dbGFile & " "
            Result = Result & vbCrLf & " ( gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, gc_chamgo, gc_yulaek, gc_sutak, "
            Result = Result & vbCrLf & " gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 ) "
            Result = Result & vbCrLf & " VALUES ( "
            Result = Result & vbCrLf & " '" & deR.dbWeek & "', '0', '" & deR.dbSaup & "', '" & deR.dbWeibgu & "', '" & Chart & "', '" & Yuhyung & "', '" & ackGubun & "', '" & Inymd & "', " & giDup & ", " & maxDup & ", "
            ' gc_ymd receives Startymd, which defaults to "".
            Result = Result & vbCrLf & " '1', 'MB001', 0, '" & Startymd & "', '" & Career & "', '" & Yulaek & "', '" & Sutak & "', '', '', '', '', '' ) "
            My_EXECUTE(myCon, Result, deR.dbGDbName)
        Next
        careDt = Nothing

        MB001Add = True
    End Function
    ''' <summary>
    ''' Rebuilds the MT025 rows in the gc table. It deletes the type's existing MT025 rows, reads
    ''' the saup's gh rows for the month in date order, skips rows where gh_movesu is '5', and
    ''' inserts one row per day with a nonzero numeric gh_doctor. It returns False when no gh rows
    ''' are found, which happens after the delete. Otherwise it returns True, even if no row was
    ''' inserted.
    ''' </summary>
    Private Function MT025Add(Chart As String, Yuhyung As String, ackGubun As String, Inymd As String, giDup As Integer, Yulaek As String, Sutak As String) As Boolean
        Dim Qry As String
        Dim Result As String
        Dim kyDt As DataTable
        Dim maxDup As Integer
        Dim kyGongji As Single
        Dim kyValue As String
        Dim kyBaeksu As String

        maxDup = gcMaxDupSeek(Chart, Yuhyung, ackGubun, Inymd, giDup)

        Qry = " DELETE FROM gc" & deR.dbGFile & " "
        Qry = Qry & vbCrLf & " WHERE gc_week = '" & deR.dbWeek & "' "
        Qry = Qry & vbCrLf & " AND gc_saup = '" & deR.dbSaup & "' "
        Qry = Qry & vbCrLf & " AND gc_weibgu = '" & deR.dbWeibgu & "' "
        Qry = Qry & vbCrLf & " AND gc_yuhyung = '" & Yuhyung & "' "
        Qry = Qry & vbCrLf & " AND gc_spcode = 'MT025' "
        My_EXECUTE(myCon, Qry, deR.dbGDbName)

        Qry = " SELECT * FROM gh "
        Qry = Qry & vbCrLf & " WHERE gh_saup = '" & deR.dbSaup & "' "
        Qry = Qry & vbCrLf & " AND mid(gh_ymd, 1, 6) = '" & deR.dbYm & "' "
        ' This is a text comparison. A week of "1" through "9" adds the dbSymd–dbEymd range, while
        ' "0" or blank uses the whole month.
        If Trim(deR.dbWeek) > "0" Then
            Qry = Qry & vbCrLf & " AND gh_ymd >= '" & deR.dbSymd & "' "
            Qry = Qry & vbCrLf & " AND gh_ymd <= '" & deR.dbEymd & "' "
        End If
        Qry = Qry & vbCrLf & " AND gh_movesu <> '5' "
        Qry = Qry & vbCrLf & " ORDER BY gh_ymd ASC "
        kyDt = My_SELECT(myCon, Qry, "")
        If kyDt.Rows.Count = 0 Then
            kyDt = Nothing
            MT025Add = False
            Exit Function
        End If

        For Each dr As DataRow In kyDt.Rows
            kyValue = Trim(dr("gh_ymd") & "")
            kyGongji = 0.0
            ' A blank or non-numeric gh_doctor leaves the value at 0, and that day is skipped.
            If IsNumeric(Trim(dr("gh_doctor") & "")) Then kyGongji = CSng(Trim(dr("gh_doctor") & ""))

            If kyGongji <> 0 Then
                ' This is a text comparison against "082". Values of "082" or higher keep the
                ' decimal point, so a value of 2 gives "20200803/2.0". Lower values drop the point
                ' and give "20200803/20".
                If UCase(WSREC.EdiDir) >= "082" Then
                    kyBaeksu = kyValue & "/" & Format(Val(kyGongji), "0.0")
                Else
                    kyBaeksu = kyValue & "/" & Replace(Format(Val(kyGongji), "0.0"), ".", "")
                End If

                ' The dup counter advances only when a row is inserted, so the gc_dup numbers run
                ' consecutively from gcMaxDupSeek's value.
                maxDup = maxDup + 1
                Result = " REPLACE INTO gc" & deR.dbGFile & " "
                Result = Result & vbCrLf & " ( gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, gc_chamgo, gc_yulaek, gc_sutak, "
                Result = Result & vbCrLf & " gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 ) "
                Result = Result & vbCrLf & " VALUES ( "
                Result = Result & vbCrLf & " '" & deR.dbWeek & "', '0', '" & deR.dbSaup & "', '" & deR.dbWeibgu & "', '" & Chart & "', '" & Yuhyung & "', "
                Result = Result & vbCrLf & " '" & ackGubun & "', '" & Inymd & "', " & giDup & ", " & maxDup & ", '1', 'MT025', 0, '" & kyValue & "', "
                Result = Result & vbCrLf & " '" & kyBaeksu & "', '" & Yulaek & "', '" & Sutak & "', ' ', ' ', ' ', ' ', ' ' ) "
                My_EXECUTE(myCon, Result, deR.dbGDbName)
            End If
        Next
        kyDt = Nothing

        MT025Add = True
    End Function
End Class
