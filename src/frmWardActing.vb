' Lists, for one chart and date range, the items stored in monthly jy tables, each with up to six
' scheduled slots and any saved record from md. actingList stores the chart and range and calls
' actingLoad, which walks the range day by day, forward or backward by WSREC.listAscending, and
' queries that day's rows. For each row it fills one reused jyRecord, gets slot times from
' timeStamp, lets mdRead overlay saved checks, users and times, and passes the result to
' actingDisplay to write one spreadsheet row. timeStamp must run before mdRead, because mdRead
' formats whatever times the slots already hold.
Imports braneTec
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon.modCommon
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModComSpread.modComSpread
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient
Public Class frmWardActing
    ''' <summary>
    ''' Symd and Eymd are yyyyMMdd strings: actingLoad compares them as text and cuts the month from
    ''' them, and actingDisplay formats them with "0000-00-00". Chart filters the jy query and is
    ''' copied into each record.
    ''' </summary>
    Public Symd, Eymd, Chart As String
    Public Sub firstSetting()

        ComNameSeek()


    End Sub
    Public Sub actingList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String, ByVal sSaup As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd

        actingLoad(sSaup)

    End Sub
    ''' <summary>
    ''' One of the six slots per item. Chk is "1" or "2" when a saved record marks it. tTime first
    ''' holds a raw HHmm schedule and then an "HH:mm" or blank display value.
    ''' </summary>
    Private Structure TimeStampRecord
        Public Chk, User, uName, tTime As String

        Sub Initialize()
            Chk = "0"
            User = ""
            uName = ""
            tTime = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Appending "" turns Nothing into an empty string before escaping, so every value built into a
    ''' query goes through this.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value & "")
    End Function

    Public Sub actingLoad(ByVal Saup As String)

        Dim ojyR As jyRecord
        ojyR = New jyRecord
        Dim ojyDt As DataTable
        Dim jyTable, jyDir, SysDate, sqlQuery, FromDate As String
        ' Only indexes 1 to 6 are read or written by actingLoad, mdRead, timeStamp and
        ' actingDisplay.
        Dim tsR(6) As TimeStampRecord
        Dim mdUser, bTable As String
        Dim vData() As String


        mdUser = ""
        sprWardActing.ActiveSheet.RowCount = 0

        ' Ascending starts at Symd and stops after Eymd. Descending starts at Eymd and stops
        ' before Symd. Plain text comparison works because both ends are eight-digit dates.
        FromDate = If(WSREC.listAscending = True, Trim(Symd), Trim(Eymd))


        Dim Row As Integer
        Row = -1
        Do Until If(WSREC.listAscending = True, Trim(FromDate) > Trim(Eymd), Trim(FromDate) < Trim(Symd))
            ' Tables are split by month, so the name comes from the first six characters. Stepping
            ' one day at a time switches tables when the month changes.
            jyTable = "jy" & Microsoft.VisualBasic.Left(FromDate, 6)
            bTable = "jinryo"
            jyDir = WSREC.JinryoDir & Saup
            If TableExist(myCon, bTable, jyDir, jyTable, False) = False Then
                ' A missing table or an empty day still has to reach the skip label, because that
                ' is the only place the date moves on.
                GoTo skip

            End If
            SysDate = FromDate

            sqlQuery = " SELECT * FROM " & jyDir & "." & jyTable & " "
            sqlQuery = sqlQuery & " WHERE jy_weibgu = '1' "
            sqlQuery = sqlQuery & " And jy_chart = '" & SqlText(Chart) & "' "
            sqlQuery = sqlQuery & " And jy_ymd = '" & SqlText(SysDate) & "' "
            sqlQuery = sqlQuery & " AND jy_gu <> 'M' "
            sqlQuery = sqlQuery & " AND jy_yscode <> '' "
            sqlQuery = sqlQuery & " AND jy_dc <> '1' "
            sqlQuery = sqlQuery & " ORDER BY jy_hcode, jy_mcode ASC, jy_yscode ASC "
            ojyDt = My_SELECT(myCon, sqlQuery, "")

            If ojyDt.Rows.Count = 0 Then
                ojyDt = Nothing
                GoTo skip
            End If

            ' ojyR is one instance reused for every row. Each field read here is overwritten per
            ' row, so nothing from the previous item carries over.
            For Each dr As DataRow In ojyDt.Rows
                Application.DoEvents()


                ojyR.Auto = dr("jy_auto")
                ojyR.jrAuto = dr("jy_jrauto")
                ojyR.OldJyAuto = ojyR.Auto
                ojyR.Chart = Chart
                ojyR.Dup = dr("jy_dup")
                ojyR.OldJy = ojyR.Dup
                ojyR.ysCode = Trim(dr("jy_yscode") & "")
                ojyR.Myung = Trim(dr("jy_myung") & "")
                ojyR.Gu = Trim(dr("jy_gu") & "")
                ojyR.Wecode = Trim(dr("jy_wecode") & "")
                ojyR.Ilto = CDec(dr("jy_ilto"))
                ojyR.Haesu = dr("jy_haesu")
                ojyR.Chongto = dr("jy_chongto")
                ojyR.Htoyak = dr("jy_htoyak")
                ojyR.Yongbup = Trim(dr("jy_yongbup") & "")
                ojyR.Yongbup = GetStr(ojyR.Yongbup, 0)
                ojyR.Chamgo = Trim(dr("jy_chamgo") & "")
                ojyR.hCode = Trim(dr("jy_hcode") & "")
                ojyR.mCode = Trim(dr("jy_mcode") & "")
                ojyR.Bs = Trim(dr("jy_bs") & "")

                ojyR.Jy11 = dr("jy_bilto")
                ' jy_etc1 holds tab-separated parts. Jy12 and Jy13 are set only when there are at
                ' least two; otherwise they stay empty.
                vData = Split(Trim(dr("jy_etc1") & ""), vbTab)
                ojyR.Jy12 = ""
                ojyR.Jy13 = ""
                If UBound(vData) > 0 Then
                    ojyR.Jy12 = vData(0)
                    ojyR.Jy13 = vData(1)
                End If


                Call timeStamp(tsR, ojyR.hCode, ojyR.Haesu, ojyR.Yongbup)
                Dim mdDup As Integer

                Call mdRead(ojyR, tsR, SysDate, mdDup, mdUser)
                With sprWardActing.ActiveSheet
                    Row = Row + 1
                    ' The sheet grows 100 rows at a time before it fills. The extra blank rows are
                    ' trimmed after the loop.
                    If .RowCount <= Row + 1 Then
                        .RowCount += 100
                    End If

                End With

                Call actingDisplay(Row, ojyR, SysDate, tsR, mdDup, mdUser)

            Next

            ojyDt = Nothing
skip:
            ' The date is turned into "yyyy-MM-dd", moved one day, and formatted back, so a month
            ' end rolls into the next month's table.
            FromDate = Format(DateAdd("d", If(WSREC.listAscending = True, 1, -1), Format(myVal(FromDate), "0000-00-00")), "yyyyMMdd")
        Loop

        With sprWardActing.ActiveSheet

            ' The rows added in blocks of 100 are cut back to just past the last row that holds
            ' data.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With


    End Sub

    ''' <summary>
    ''' Chk and User are cleared for each slot, but tTime is kept. In this way the schedule from
    ''' timeStamp shows when no md record exists.
    ''' </summary>
    Private Sub mdRead(ByRef ojyR As jyRecord, ByRef tsR() As TimeStampRecord, ByVal Ymd As String, ByRef mdDup As Long, ByRef mdUser As String)
        Dim i As Integer
        Dim mdDt As DataTable
        Dim sqlQuery As String
        Dim rowsData() As DataRow

        For i = 1 To 6
            With tsR(i)
                .Chk = 0
                .uName = ""
                .User = ""

            End With

        Next
        mdDup = 0
        mdUser = ""


        sqlQuery = " SELECT * FROM md "
        sqlQuery = sqlQuery & " WHERE md_chart = '" & SqlText(ojyR.Chart) & "' "
        sqlQuery = sqlQuery & " AND md_ymd = '" & SqlText(Ymd) & "' "
        sqlQuery = sqlQuery & " AND md_jyauto = " & ojyR.Auto & " "

        sqlQuery = sqlQuery & " AND md_dc <> '1' "

        mdDt = My_SELECT(myCon, sqlQuery, "")
        ' With no saved record, the scheduled times are displayed as they are. For example, "0800"
        ' becomes 800 and formats as "08:00", and an empty slot becomes the blank placeholder.
        If mdDt.Rows.Count = 0 Then
            For i = 1 To 6
                If IsNumeric(tsR(i).tTime) Then
                    tsR(i).tTime = Format(myVal(tsR(i).tTime), "00:00")
                Else
                    tsR(i).tTime = "  :  "
                End If
            Next
        Else

            ' Only the first matching md row is used, and its saved times replace the schedule in
            ' every slot. A slot saved with an empty time shows blank even if it was scheduled.
            rowsData = mdDt.Select()
            mdDup = rowsData(0)("md_dup")
            tsR(1).Chk = Trim(rowsData(0)("md_chk1") & "")
            tsR(2).Chk = Trim(rowsData(0)("md_chk2") & "")
            tsR(3).Chk = Trim(rowsData(0)("md_chk3") & "")
            tsR(4).Chk = Trim(rowsData(0)("md_chk4") & "")
            tsR(5).Chk = Trim(rowsData(0)("md_chk5") & "")
            tsR(6).Chk = Trim(rowsData(0)("md_chk6") & "")
            tsR(1).User = Trim(rowsData(0)("md_user1") & "")
            tsR(2).User = Trim(rowsData(0)("md_user2") & "")
            tsR(3).User = Trim(rowsData(0)("md_user3") & "")
            tsR(4).User = Trim(rowsData(0)("md_user4") & "")
            tsR(5).User = Trim(rowsData(0)("md_user5") & "")
            tsR(6).User = Trim(rowsData(0)("md_user6") & "")
            ' Colons are stripped so the value takes the same numeric check and "00:00" formatting
            ' as a raw schedule. For example, "13:05" becomes "1305" and then "13:05" again.
            tsR(1).tTime = Replace(Trim(rowsData(0)("md_time1") & ""), ":", "")
            tsR(2).tTime = Replace(Trim(rowsData(0)("md_time2") & ""), ":", "")
            tsR(3).tTime = Replace(Trim(rowsData(0)("md_time3") & ""), ":", "")
            tsR(4).tTime = Replace(Trim(rowsData(0)("md_time4") & ""), ":", "")
            tsR(5).tTime = Replace(Trim(rowsData(0)("md_time5") & ""), ":", "")
            tsR(6).tTime = Replace(Trim(rowsData(0)("md_time6") & ""), ":", "")
            mdUser = Trim(rowsData(0)("md_username") & "")

            For i = 1 To 6
                If IsNumeric(tsR(i).tTime) Then
                    tsR(i).tTime = Format(myVal(tsR(i).tTime), "00:00")
                Else
                    tsR(i).tTime = "  :  "
                End If
            Next

        End If
        mdDt = Nothing
    End Sub


    ''' <summary>
    ''' Builds a six-character on/off mask and a string of 4-digit times, then copies the time of
    ''' each active slot into tsR. The first Haesu slots are on; for example, Haesu 3 gives
    ''' "111000".
    ''' </summary>
    Private Sub timeStamp(ByRef tsR() As TimeStampRecord, ByVal hCode As String, ByVal Haesu As Integer, ByVal brCode As String)
        Dim sqlQuery, brToyak, ktTime, ItemCode As String
        Dim tsDt As DataTable
        Dim i As Integer

        Dim tsChk As String
        tsChk = ""
        For i = 1 To 6
            If i > Haesu Then
                tsChk = tsChk & "0"
            Else
                tsChk = tsChk & "1"
            End If
        Next
        ' For hCode "03" the mask and the second key digit can come from the br row for "13" plus
        ' brCode. br_username is cut down to "1" or else "2". br_toyak with "00" appended becomes
        ' the mask. If there is no br row and Haesu is 2, slots 1 and 3 are used.
        If Trim(hCode) = "03" Then
            brToyak = "2"
            If Trim(brCode) <> "" Then
                sqlQuery = " SELECT br_toyak, br_username FROM br "
                sqlQuery = sqlQuery & " WHERE br_code = '13" & SqlText(brCode) & "' "
                tsDt = My_SELECT(myCon, sqlQuery, "")
                If tsDt.Rows.Count > 0 Then
                    Dim brRows() As DataRow
                    brRows = tsDt.Select()
                    brToyak = Trim(brRows(0)("br_username") & "")

                    If Trim(brToyak) <> "1" Then
                        brToyak = "2"

                    End If

                    tsChk = Trim(brRows(0)("br_toyak") & "") & "00"

                ElseIf Haesu = 2 Then
                    tsChk = "101000"
                End If
                tsDt = Nothing
            End If
            ' The kt lookup key is the two characters after the "25" prefix of kt_code, here "31"
            ' or "32". kt_myung holds the times. If no kt row is found, four fixed times are used.
            ItemCode = "3" & brToyak
            sqlQuery = " SELECT kt_myung FROM kt "
            sqlQuery = sqlQuery & " WHERE LEFT(kt_code, 2) = '25' "
            sqlQuery = sqlQuery & " AND MID(kt_code, 3, 2) = '" & SqlText(ItemCode) & "' "
            sqlQuery = sqlQuery & " AND MID(kt_code,3, 2) <>'00' "

            tsDt = My_SELECT(myCon, sqlQuery, "")
            If tsDt.Rows.Count > 0 Then
                ktTime = Trim(tsDt.Select()(0)("kt_myung") & "")

            Else
                ktTime = "0800130018002200"
            End If
            tsDt = Nothing

        Else
            ' Codes 10 to 15 map to letters A to D. Any other code uses its second character; for
            ' example, "02" with Haesu 3 gives key "23".
            Select Case Trim(hCode)
                Case "10"
                    ItemCode = "A" & Haesu

                Case "11"
                    ItemCode = "B" & Haesu

                Case "12"
                    ItemCode = "C" & Haesu

                Case "13", "14", "15"
                    ItemCode = "D" & Haesu


                Case Else
                    ItemCode = Mid(hCode, 2, 1) & CStr(Haesu)
            End Select

            sqlQuery = " SELECT kt_myung FROM kt "
            sqlQuery = sqlQuery & " WHERE LEFT(kt_code, 2) = '25' "
            sqlQuery = sqlQuery & " AND MID(kt_code, 3, 2) = '" & SqlText(ItemCode) & "' "
            sqlQuery = sqlQuery & " AND MID(kt_code,3, 2) <>'00' "
            tsDt = My_SELECT(myCon, sqlQuery, "")
            If tsDt.Rows.Count = 0 Then
                ' If no kt row is found, every slot gets "0000". The only exception is hCode "04",
                ' which gets the same four fixed times as the "03" case.
                ktTime = "000000000000000000000000"
                If Trim(hCode) = "04" Then
                    ktTime = "0800130018002200"
                End If
            Else
                ktTime = Trim(tsDt.Select()(0)("kt_myung") & "")
            End If
            tsDt = Nothing

        End If
        For i = 1 To 6
            If Mid(tsChk, i, 1) = "1" Then
                ' Slot i reads characters (i-1)*4+1 to i*4; for example, slot 2 of
                ' "0800130018002200" gives "1300". A slot beyond the end of the string gets an
                ' empty string.
                tsR(i).tTime = Mid(ktTime, (i - 1) * 4 + 1, 4)

            Else
                tsR(i).tTime = ""

            End If

        Next

    End Sub


    ''' <summary>
    ''' Column 25 keeps the raw date of each row. The next row compares against it to decide whether
    ''' to start a new date group.
    ''' </summary>
    Private Sub actingDisplay(ByVal Row As Integer, ByRef ojyR As jyRecord, ByVal Jymd As String, ByVal tsR() As TimeStampRecord, ByVal mdDup As Integer, ByVal mdUser As String)

        Dim col, i As Integer
        Dim frDate As String
        With sprWardActing.ActiveSheet
            ' The date is written only on the first row and on each row where the date changes. A
            ' change also gets a border above the row, so rows of the same day sit under one date.
            If Row > 0 Then

                frDate = .Cells(Row - 1, 25).Value
                If Trim(frDate) <> "" And Trim(frDate) <> Trim(Jymd) Then

                    BorderSet(sprWardActing.ActiveSheet, Row, 0, Row, .ColumnCount - 1, Nothing, False, True, False, False)
                    .Cells(Row, 0).Value = Format(myVal(Jymd), "0000-00-00")
                End If


            Else


                .Cells(Row, 0).Value = Format(myVal(Jymd), "0000-00-00")


            End If

            .Cells(Row, 1).Value = Trim(ojyR.ysCode)
            .Cells(Row, 2).Value = Trim(ojyR.Myung)
            .Cells(Row, 3).Value = ojyR.Yongbup
            .Cells(Row, 4).Value = Trim(ojyR.Chamgo)

            .Cells(Row, 5).Value = Format(ojyR.Ilto, "#,##0.##")
            If Trim(ojyR.Bs) = "1" Then
                .Cells(Row, 6).Value = True

            ElseIf Trim(ojyR.Bs) = "2" Then
                .Cells(Row, 6).Value = 2

            End If
            ' Slot i fills three columns starting at 4 + 3*i. Slot 1 uses columns 7 to 9 and slot
            ' 6 uses 22 to 24, each as check, user and time.
            col = 4
            i = 1
            Do
                col = col + 3

                If Trim(tsR(i).Chk) = "1" Then
                    .Cells(Row, col).Value = True

                ElseIf Trim(tsR(i).Chk) = "2" Then
                    .Cells(Row, col).Value = 2

                End If
                .Cells(Row, col + 1).Value = Trim(tsR(i).User)
                .Cells(Row, col + 2).Value = Trim(tsR(i).tTime)
                i = i + 1
            Loop Until i > 6
            .Cells(Row, 25).Value = Trim(Jymd)

            ' Unless Bs is "1", columns 7 to 25 become plain text cells, and only columns 7 to 14
            ' are centred.
            If Trim(ojyR.Bs) <> "1" Then
                .Cells(Row, 7, Row, 25).CellType = New TextCellType()
                .Cells(Row, 7, Row, 14).VerticalAlignment = CellVerticalAlignment.Center
                .Cells(Row, 7, Row, 14).HorizontalAlignment = CellHorizontalAlignment.Center

            End If
        End With
    End Sub
End Class
