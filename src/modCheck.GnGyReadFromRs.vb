' Converts DataRows into gnRecord and gyRecord structures, turns a week number within a yyyymm
' month into start and end dates, maps week codes to labels, and runs lookups against the
' chunalist and dp tables. The readers copy gn_ or gy_ prefixed columns field by field. The
' lookups share the connection and database directory held in cspModCommon.modCommon, and return
' secondary results through ByRef parameters.
Imports cspCalculateStructure

Partial Module modCheck
    ''' <summary>
    ''' The row must contain every gn_ column read below. Text columns go through Trim(x &amp; ""),
    ''' so a DBNull becomes an empty string. Numeric columns are assigned as stored.
    ''' </summary>
    Function gnReadFromRs(ByVal dR As System.Data.DataRow) As clsCalculateStructure.gnRecord

        gnReadFromRs = New clsCalculateStructure.gnRecord

        With gnReadFromRs

            ' Runs first so any field not set here keeps the defaults Initialize assigns.
            .Initialize()

            .Week = Trim(dR("gn_week") & "")
            .Section = Trim(dR("gn_section") & "")
            .Saup = Trim(dR("gn_saup") & "")
            .Weibgu = Trim(dR("gn_weibgu") & "")
            .Chart = Trim(dR("gn_chart") & "")
            .Yuhyung = Trim(dR("gn_yuhyung") & "")
            .ackGubun = Trim(dR("gn_ackgubun") & "")
            .Inymd = Trim(dR("gn_inymd") & "")
            .giDup = (dR("gn_gidup"))
            .Dup = (dR("gn_dup"))

            .Saupkiho = Trim(dR("gn_saupkiho") & "")
            .ysCode = Trim(dR("gn_yscode") & "")
            .Myung = Trim(dR("gn_myung") & "")
            .hCode = Trim(dR("gn_hcode") & "")
            .mCode = Trim(dR("gn_mcode") & "")
            .Yakgu = Trim(dR("gn_yakgu") & "")
            .Kumak1 = (dR("gn_kumak1"))
            .Kumak2 = (dR("gn_kumak2"))
            .yCode = Trim(dR("gn_ycode") & "")
            .Gasangu = Trim(dR("gn_gasangu") & "")
            .Danga = (dR("gn_danga"))
            .Ilto = (dR("gn_ilto"))
            .Haesu = (dR("gn_haesu"))
            .Chongto = (dR("gn_chongto"))
            .Toyak = (dR("gn_toyak"))
            .Kumak = (dR("gn_kumak"))

            .Ymd = Trim(dR("gn_ymd") & "")
            .Wecode = Trim(dR("gn_wecode") & "")
            .sutakGu = Trim(dR("gn_sutakgu") & "")
            .Gumymd = Trim(dR("gn_gumymd") & "")
            .Yoyangno = Trim(dR("gn_yoyangno") & "")
            .Yewe = Trim(dR("gn_yewe") & "")
            .whakCode = Trim(dR("gn_whakcode") & "")
            .Junyong = Trim(dR("gn_junyong") & "")
            .yulAek = Trim(dR("gn_yulaek") & "")
            .Sutak = Trim(dR("gn_sutak") & "")
            .Symd = Trim(dR("gn_symd") & "")
            .Eymd = Trim(dR("gn_eymd") & "")
            .shCode = Trim(dR("gn_shcode") & "")
            .smCode = Trim(dR("gn_smcode") & "")
            .ehCode = Trim(dR("gn_ehcode") & "")
            .emCode = Trim(dR("gn_emcode") & "")
            .mDanga = (dR("gn_mdanga"))
            .drugMargin = (dR("gn_drugmargin"))

            .Etc1 = Trim(dR("gn_etc1") & "")
            .Etc2 = Trim(dR("gn_etc2") & "")
            .Etc3 = Trim(dR("gn_etc3") & "")
            .Etc4 = Trim(dR("gn_etc4") & "")
            .Etc5 = Trim(dR("gn_etc5") & "")
            .Etc6 = Trim(dR("gn_etc6") & "")
            .Etc7 = Trim(dR("gn_etc7") & "")
            .Etc8 = Trim(dR("gn_etc8") & "")

            ' Etc1, Etc2, Etc4, Etc5 and Etc6 double as ohCode, omCode, docKind, docMeonheo and
            ' Gu. Etc3, Etc7 and Etc8 stay only in their Etc fields.
            .ohCode = .Etc1
            .omCode = .Etc2
            .docKind = .Etc4
            .docMeonheo = .Etc5
            .Gu = .Etc6

            ' oDup and Seq both start from the row's own Dup value.
            .oDup = .Dup
            .Seq = .Dup

        End With

    End Function
    Function gyReadFromRs(ByVal dR As System.Data.DataRow) As clsCalculateStructure.gyRecord

        gyReadFromRs = New clsCalculateStructure.gyRecord

        With gyReadFromRs

            .Initialize()

            .Week = Trim(dR("gy_week") & "")
            .Section = Trim(dR("gy_section") & "")
            .Saup = Trim(dR("gy_saup") & "")
            .Weibgu = Trim(dR("gy_weibgu") & "")
            .Chart = Trim(dR("gy_chart") & "")
            .Yuhyung = Trim(dR("gy_yuhyung") & "")
            .ackGubun = Trim(dR("gy_ackgubun") & "")
            .Inymd = Trim(dR("gy_inymd") & "")
            .giDup = (dR("gy_gidup"))
            .Ymd = Trim(dR("gy_ymd") & "")
            .Jinchal = Trim(dR("gy_jinchal") & "")
            .Dup = (dR("gy_dup"))
            .ysCode = Trim(dR("gy_yscode") & "")
            .yCode = Trim(dR("gy_ycode") & "")
            .Ilto = (dR("gy_ilto"))
            .Haesu = (dR("gy_haesu"))
            .Chongto = (dR("gy_chongto"))
            .hToyak = (dR("gy_htoyak"))
            .Yewe = Trim(dR("gy_yewe") & "")
            .yulAek = Trim(dR("gy_yulaek") & "")
            .Sutak = Trim(dR("gy_sutak") & "")
            .ysMyung = Trim(dR("gy_ysmyung") & "")
            .Yongbup = Trim(dR("gy_yongbup") & "")
            .Etc1 = Trim(dR("gy_etc1") & "")
            .Etc2 = Trim(dR("gy_etc2") & "")
            .Etc3 = Trim(dR("gy_etc3") & "")
            .Etc4 = Trim(dR("gy_etc4") & "")
            .Etc5 = Trim(dR("gy_etc5") & "")
            .Etc6 = Trim(dR("gy_etc6") & "")
            .Etc7 = Trim(dR("gy_etc7") & "")
            .Etc8 = Trim(dR("gy_etc8") & "")

        End With

    End Function
    ''' <summary>
    ''' Fills Symd and Eymd as yyyymmdd strings for the requested week of month Ym and returns True.
    ''' Weeks run Monday to Sunday, so the first and last weeks may be partial. If the month has
    ''' fewer weeks than requested, it shows a message and returns False.
    ''' </summary>
    Function WeekCheck(ByVal dbWeek As String, ByVal Ym As String, Optional ByRef Symd As String = "", Optional ByRef Eymd As String = "") As Boolean

        Dim Wdd(6) As modChunggu.DayMatrix
        Dim iDate As Date = Format(cspModCommon.modCommon.myVal(Ym & "01"), "0000-00-00")

        Dim i As Integer
        Dim Yoil As Integer
        Dim lastDate As String
        Dim fDay As Integer

        ' With vbMonday, Monday is 1 and Sunday is 7. This gives the weekday of the 1st, which is
        ' the starting slot in the week table.
        Yoil = Weekday(CDate(Format(Val(Ym), "0000-00") & "-01"), vbMonday)

        lastDate = DateTime.DaysInMonth(cspModCommon.modCommon.myVal(Left(Ym, 4)), cspModCommon.modCommon.myVal(Mid(Ym, 5, 2)))

        For i = 0 To 6

            Wdd(i).Initialize()

        Next

        ' This is a string comparison, so "0", a blank week, or text sorting before "0" selects
        ' the whole month.
        If Trim(dbWeek) <= "0" Then
            Symd = Ym & "01"
            Eymd = Ym & lastDate
            WeekCheck = True
            Exit Function
        End If

        fDay = 1

        ' Each date goes into Wdd(week).Yoil(weekday). After a Sunday the week index advances
        ' unless that Sunday is the last day, so fDay ends as the number of weeks. Example for
        ' 202401, whose 1st is a Monday: the weeks are 1-7, 8-14, 15-21, 22-28 and 29-31, giving
        ' fDay 5.
        For i = 1 To lastDate

            Wdd(fDay).Yoil(Yoil) = Format(cspModCommon.modCommon.myVal(Ym), "000000") & Format(cspModCommon.modCommon.myVal(i), "00")

            Yoil = Yoil + 1

            If Yoil > 7 AndAlso i < lastDate Then
                fDay = fDay + 1
                Yoil = 1
            End If

        Next

        If Val(dbWeek) > fDay Then
            cspModCommon.modCommon.Msg(Format(Val(Ym), "0000년 00월") & "에는 " & dbWeek & "주차가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            WeekCheck = False
            Exit Function
        End If

        ' Week 1 starts on the 1st because its earlier slots are empty. The last week ends on the
        ' month's last day. Middle weeks span Monday to Sunday. For 202401, week 3 gives 20240115
        ' to 20240121, and week 5 gives 20240129 to 20240131.
        If Trim(dbWeek) = "1" Then
            Symd = Ym & "01"
            Eymd = Wdd(dbWeek).Yoil(7)
        ElseIf Val(dbWeek) = fDay Then
            Symd = Wdd(dbWeek).Yoil(1)
            Eymd = Ym & Format((Val(lastDate)), "00")
        Else

            Symd = Wdd(dbWeek).Yoil(1)
            Eymd = Wdd(dbWeek).Yoil(7)

        End If

        WeekCheck = True


    End Function
    ''' <summary>
    ''' Week codes "0" through "6" each get a fixed label. Any other value, including an empty
    ''' string, gets the Case Else label.
    ''' </summary>
    Function weekNameSeek(Week As String) As String

        Select Case Trim(Week)
            Case "0"
                weekNameSeek = "월단위청구"
            Case "1"
                weekNameSeek = "1주차청구"
            Case "2"
                weekNameSeek = "2주차청구"
            Case "3"
                weekNameSeek = "3주차청구"
            Case "4"
                weekNameSeek = "4주차청구"
            Case "5"
                weekNameSeek = "5주차청구"
            Case "6"
                weekNameSeek = "6주차청구"
            Case Else
                weekNameSeek = "월통합청구"
        End Select
    End Function
    ''' <summary>
    ''' Returns True when a chunalist row matches all six keys with cl_status '1' and cl_dc not '1'.
    ''' On a match, chunaTerm receives that row's trimmed cl_ymd. With no match, chunaTerm is left
    ''' unchanged.
    ''' </summary>
    Function chunaListSeek(jrAuto As Double, jyAuto As Double, Saup As String, Weibgu As String,
                           Chart As String, Yuhyung As String, Jinchal As String, Ymd As String,
                           ByRef chunaTerm As String, ysCode As String) As Boolean

        Dim rs As System.Data.DataTable
        Dim mySql As String = ""

        mySql = " SELECT * FROM chunalist "
        mySql = mySql & " WHERE cl_saup = '" & SqlLiteralText(Saup) & "' "
        mySql = mySql & " AND cl_weibgu = '" & SqlLiteralText(Weibgu) & "' "
        mySql = mySql & " AND cl_chart = '" & SqlLiteralText(Chart) & "' "
        mySql = mySql & " AND cl_yuhyung = '" & SqlLiteralText(Yuhyung) & "' "
        mySql = mySql & " AND cl_ymd = '" & SqlLiteralText(Ymd) & "' "
        mySql = mySql & " AND cl_yscode = '" & SqlLiteralText(ysCode) & "' "
        mySql = mySql & " AND cl_status = '1' "
        mySql = mySql & " AND cl_dc <> '1' "

        rs = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, mySql, cspModCommon.modCommon.WSREC.DBDir)

        If rs.Rows.Count < 1 Then
            chunaListSeek = False
        Else
            chunaTerm = Trim(rs.Rows(0)("cl_ymd") & "")
            chunaListSeek = True
        End If

        rs = Nothing

    End Function
    ''' <summary>
    ''' Returns a whole number taken from dp_chamgo of the dp row for dpGubun and dpCode, and writes
    ''' dp_yoyangkiho into Yoyangno. With no row it returns 0 and leaves Yoyangno unchanged.
    ''' </summary>
    Function gasanPerSeek(Yuhyung As String, dpGubun As String, dpCode As String, ByRef Yoyangno As String, Gasan As String) As Integer


        Dim rs As System.Data.DataTable
        Dim mySql As String = ""
        Dim chamgo As String

        Dim result As Integer

        mySql = " SELECT dp_chamgo, dp_yoyangkiho FROM dp "
        mySql = mySql & " WHERE dp_gubun = '" & SqlLiteralText(dpGubun) & "' "
        mySql = mySql & " AND dp_code = '" & SqlLiteralText(dpCode) & "' "

        rs = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, mySql, cspModCommon.modCommon.WSREC.DBDir)

        If rs.Rows.Count < 1 Then
            gasanPerSeek = 0
        Else

            Yoyangno = Trim(rs.Rows(0)("dp_yoyangkiho") & "")

            chamgo = Trim(rs.Rows(0)("dp_chamgo") & "")

            ' dp_chamgo holds consecutive two-character slots. Gubun "01" takes the first slot.
            ' Gubuns "04" to "06" pick a slot by Yuhyung and become 0 unless Gasan is "2". Other
            ' gubuns use the whole text. Example: chamgo "1020304050", gubun "04", Yuhyung "06"
            ' and Gasan "2" give "30", so the result is 30.
            If Trim(dpGubun) = "01" Then        '진찰
                chamgo = Left(chamgo, 2)
            ElseIf Trim(dpGubun) = "04" Or Trim(dpGubun) = "05" Or Trim(dpGubun) = "06" Then
                Select Case Trim(Yuhyung)
                    Case "05"
                        chamgo = Mid(chamgo, 3, 2)
                    Case "06"
                        chamgo = Mid(chamgo, 5, 2)
                    Case "07"
                        chamgo = Mid(chamgo, 7, 2)
                    Case "08"
                        chamgo = Mid(chamgo, 9, 2)
                    Case Else
                        chamgo = Left(chamgo, 2)
                End Select

                If Trim(Gasan) <> "2" Then
                    chamgo = "0"
                End If
            End If

            ' Empty or non-numeric text yields 0 instead of failing the implicit conversion to
            ' Integer.
            If Trim(chamgo) = "" Or Not IsNumeric(chamgo) Then
                result = 0
            Else
                result = Trim(chamgo)
            End If

            rs = Nothing

            gasanPerSeek = result

        End If

    End Function
End Module
