' Saves one checked claim record to a set of database tables and shows its main figures in the
' status grid. ayAllSave runs the per-table inserts in a fixed order, starting with giTableInsert.
' giTableInsert copies fields from the item record into the gi record, then giInsertTable builds a
' MySQL REPLACE statement from it. spreadInsert appends a summary row to frmCheck.sprStatus, while
' endCount and errCount keep the form's processed and error counters.
Imports FarPoint.Win.Spread

Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspCalculateStructure

Partial Module modCheck


    ''' <summary>
    ''' The gi record goes in first because giTableInsert takes giR ByRef and fills okChk, the Etc
    ''' slots and the mirror fields. Every later insert then receives giR with those values already
    ''' set.
    ''' </summary>
    Private Sub ayAllSave(obR As DBEntri, ccR As checkCaculateRecord, ayR As clsCalculateStructure.ayRecord, giR As clsCalculateStructure.giRecord)
        giTableInsert(obR, giR, ccR.itR)

        gsTableInsert(obR, ayR.dsR, giR, ayR.cgR, ccR.itR, ayR.Sw18)
        gtTableInsert(obR, giR)

        gnTableInsert(obR, ayR.trR, giR, ayR.cgR, ayR.Sw1, ayR, ccR.itR.It10, ayR.wdrgFirstImjongDate)
        geTableInsert(obR, ayR.pcR, giR, ayR.cgR)
        gcTableInsert(obR, ayR.cgR, giR, ayR)
        gyTableInsert(obR, ayR.ylR, giR)

    End Sub


    ''' <summary>
    ''' Appends one row after the last row that holds data. If the last data row is 4, i becomes 5
    ''' and RowCount becomes 6, so exactly one new row is added.
    ''' </summary>
    Private Sub spreadInsert(giR As clsCalculateStructure.giRecord, Sex As String, birhDay As String)
        Dim i As Integer = 0

        With frmCheck.sprStatus.ActiveSheet
            i = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .RowCount = i + 1
            .Cells(i, 0).Text = giR.Chart
            .Cells(i, 1).Text = giR.Yuhyung
            .Cells(i, 2).Text = giR.Suname
            .Cells(i, 3).Text = Sex
            ' A birth value that converts to 19800101 is shown as 1980-01-01.
            .Cells(i, 4).Text = Format(myVal(birhDay), "0000-00-00")
            .Cells(i, 5).Text = giR.Saupkiho
            .Cells(i, 6).Text = giR.Jungno
            ' With the "#,###" pattern, 1234567 shows as 1,234,567, and a zero amount shows as an
            ' empty cell.
            .Cells(i, 7).Text = Format(giR.Chong, "#,###")
            .Cells(i, 8).Text = Format(giR.Bon, "#,###")
            .Cells(i, 9).Text = Format(giR.Chung, "#,###")
            .Cells(i, 10).Text = Format(giR.bChung, "#,###")
            .Cells(i, 11).Text = Format(giR.Jangkikum, "#,###")
            .Cells(i, 12).Text = Format(giR.Jiwon, "#,###")
            .Cells(i, 13).Text = giR.yulAek
            .Cells(i, 14).Text = giR.Weibgu
        End With
    End Sub
    ''' <summary>
    ''' Counts each processed record by adding one to the number currently shown in txtCount.
    ''' </summary>
    Private Sub endCount()
        With frmCheck.txtCount
            .Text = myVal(.Text) + 1
        End With
    End Sub

    ''' <summary>
    ''' Counts records, not errors: the counter goes up by one whenever the record has at least one
    ''' error, however many it has.
    ''' </summary>
    Private Sub errCount(elR As modChunggu.errorListRecord)
        With frmCheck.txtErrorCount
            If elR.errorCount > 0 Then .Text = myVal(.Text) + 1
        End With
    End Sub

    ''' <summary>
    ''' Fills the generic slots of the gi record before it is written. okChk is reset to "0", item
    ''' values are copied into Etc1, Etc13 and Etc15 along with their mirror fields, and the current
    ''' sex, age, jinchal, jinchalName, category and lastRoom values are copied into Etc16 to Etc20
    ''' and Etc22.
    ''' </summary>
    Private Sub giTableInsert(ByRef obR As DBEntri, ByRef giR As clsCalculateStructure.giRecord, itR As clsCalculateStructure.ittRecord)
        giR.okChk = "0"
        giR.Etc1 = itR.Jaboyn
        giR.itJabo = giR.Etc1

        giR.Etc13 = itR.sjTending

        giR.Etc15 = itR.vCode
        giR.itVcode = giR.Etc15

        giR.encType = WSREC.Setup237
        giR.Etc16 = giR.Sex
        giR.Etc17 = giR.Age
        giR.Etc18 = giR.Jinchal
        giR.Etc19 = giR.jinchalName
        giR.Etc20 = giR.Category

        giR.itSanghae = itR.It7
        giR.Etc22 = giR.lastRoom

        giInsertTable(giR, obR.dbGFile, obR.dbGDbName)
    End Sub

    ''' <summary>
    ''' The target table is "gi" plus gFile, and the values list must follow the column list in
    ''' exactly the same order. REPLACE in MySQL deletes any existing row with the same primary or
    ''' unique key and then inserts this one, so saving the same claim again overwrites it.
    ''' </summary>
    Public Sub giInsertTable(giR As clsCalculateStructure.giRecord, gFile As String, gdbName As String)
        Dim SQL As String = " REPLACE INTO gi" & gFile & " ( "
        SQL = SQL & " gi_week, gi_section, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gi_jy, gi_yulaek, gi_sutak, gi_saupkiho, gi_jungno, "
        SQL = SQL & " gi_piboname, gi_suname, gi_jumin, gi_machino, gi_ilsu, gi_kigan, gi_naewonil, gi_1hap, gi_2hap, gi_gasanyul, gi_gasankum, gi_chong, gi_bon, gi_chung, "
        SQL = SQL & " gi_gongsangchk, gi_chohaesu, gi_chosimhaesu, gi_jaehaesu, gi_jaesimhaesu, gi_balhanghaesu, gi_ctchong, gi_mrichong, gi_jongbl, gi_jangkikum, gi_daebulkum, "
        SQL = SQL & " gi_machiname, gi_machijumin, gi_ibymd, gi_chymd, gi_teymd, gi_chojintime, gi_tetime, gi_gongjechk, gi_gongjeno, gi_ilyun, gi_beforeilyun, gi_chunggu, "
        SQL = SQL & " gi_simsachasu, gi_jupsuno, gi_nextilyun, gi_sayu, gi_style, gi_jinchalhaesu, gi_jinchongkum, gi_chachungkum, gi_okchk, gi_username, gi_chongkumak, "
        SQL = SQL & " gi_bchung, gi_bchong, gi_achong, gi_etc1, gi_etc2, gi_etc3, gi_etc4, gi_etc5, gi_etc6, gi_etc7, gi_etc8, gi_etc9, gi_etc10, gi_jiwon, gi_dischosimhaesu, "
        SQL = SQL & " gi_disjaesimhaesu, gi_disjinchalhaesu, gi_disjinchongkum, gi_schong, gi_drugmargin, gi_achongkumak, gi_bhbonkumak, gi_acceptno, gi_vouchno, gi_jabokiho, "
        SQL = SQL & " gi_pchongkumak, gi_pbonkumak, gi_pchungkumak, gi_pbchungkumak, gi_wfibymd, gi_etc11, gi_etc12, gi_etc13, gi_etc14, gi_etc15, gi_enctype, gi_drgkumak, "
        SQL = SQL & " gi_dchongkumak, gi_etc16, gi_etc17, gi_etc18, gi_etc19, gi_etc20, gi_itsanghae, gi_etc21, gi_etc22 ) "
        SQL = SQL & " VALUES ( "
        ' Text values are wrapped in quotes after sqlLiteral escaping. Numeric fields such as Dup,
        ' Ilsu and Chong are placed into the statement directly as their string form.
        SQL = SQL & " '" & sqlLiteral(giR.Week) & "', '" & sqlLiteral(giR.Section) & "', '" & sqlLiteral(giR.Saup) & "', '" & sqlLiteral(giR.Weibgu) & "', '" & sqlLiteral(giR.Chart) & "', '" & sqlLiteral(giR.Yuhyung) & "', '" & sqlLiteral(giR.ackGubun) & "', '" & sqlLiteral(giR.Inymd) & "', "
        SQL = SQL & " " & giR.Dup & ", '" & sqlLiteral(giR.Jy) & "', '" & sqlLiteral(giR.yulAek) & "', '" & sqlLiteral(giR.Sutak) & "', '" & sqlLiteral(giR.Saupkiho) & "', '" & sqlLiteral(giR.Jungno) & "', '" & sqlLiteral(giR.Piboname) & "', '" & sqlLiteral(giR.Suname) & "', "
        ' The output of Encryptsql is placed into the statement without surrounding quotes, so it
        ' supplies the whole value expression for gi_jumin.
        SQL = SQL & " " & Encryptsql(giR.Jumin) & ", '" & sqlLiteral(giR.machiNo) & "', " & giR.Ilsu & ", " & giR.Kigan & ", '" & sqlLiteral(giR.Naewonil) & "', " & giR.Hap1 & ", " & giR.Hap2 & ", " & giR.Gasanyul & ", "
        SQL = SQL & " " & giR.Gasankum & ", " & giR.Chong & ", " & giR.Bon & ", " & giR.Chung & ", '" & sqlLiteral(giR.Gongsangchk) & "', " & giR.choHaesu & ", " & giR.choSimHaesu & ", " & giR.jaeHaesu & ", "
        SQL = SQL & " " & giR.jaeSimHaesu & ", " & giR.balhangHaesu & ", " & giR.ctChong & ", " & giR.mriChong & ", '" & sqlLiteral(giR.Jongbl) & "', " & giR.Jangkikum & ",  " & giR.Daebulkum & ", "
        ' Times are padded to four digits, so a value of 930 is stored as '0930'.
        SQL = SQL & " '" & sqlLiteral(giR.machiName) & "', '" & sqlLiteral(giR.machiJumin) & "', '" & sqlLiteral(giR.Ibymd) & "', '" & sqlLiteral(giR.Chymd) & "', '" & sqlLiteral(giR.Teymd) & "', '" & Format(myVal(giR.chojinTime), "0000") & "', "
        SQL = SQL & " '" & Format(myVal(giR.teTime), "0000") & "', '" & sqlLiteral(giR.Gongjechk) & "', '" & sqlLiteral(giR.Gongjeno) & "', '" & sqlLiteral(giR.Ilyun) & "', '" & sqlLiteral(giR.beforeIlyun) & "', '" & sqlLiteral(giR.Chunggu) & "', "
        SQL = SQL & " '" & sqlLiteral(giR.simsaChasu) & "', '" & sqlLiteral(giR.Jupsuno) & "', '" & sqlLiteral(giR.nextIlyun) & "', '" & sqlLiteral(giR.Sayu) & "', '" & sqlLiteral(giR.Style) & "', " & giR.jinchalHaesu & ", " & giR.jinChongkum & ", "
        SQL = SQL & " " & giR.chaChungkum & ", '" & sqlLiteral(giR.okChk) & "', '" & sqlLiteral(modChunggu.cUsrR.ID) & "', " & giR.chongKumak & ", " & giR.bChung & ", " & giR.bChong & ", " & giR.aChong & ", '" & sqlLiteral(giR.Etc1) & "', "
        ' Columns gi_etc2 to gi_etc10 hold, in order, sjGubun, prevJupsuNO, FIbymd, hChongKumak,
        ' Bohun, bohunNO, bohunKumak, drgCode and drgSebu. hChongKumak and bohunKumak are written
        ' without quotes.
        SQL = SQL & " '" & sqlLiteral(giR.sjGubun) & "', '" & sqlLiteral(giR.prevJupsuNO) & "', '" & sqlLiteral(giR.FIbymd) & "', " & giR.hChongKumak & ", '" & sqlLiteral(giR.Bohun) & "', '" & sqlLiteral(giR.bohunNO) & "', " & giR.bohunKumak & ", "
        SQL = SQL & " '" & sqlLiteral(giR.drgCode) & "', '" & sqlLiteral(giR.drgSebu) & "', " & giR.Jiwon & ", " & giR.disChoSimHaesu & ", " & giR.disJaeSimHaesu & ", " & giR.disJinchalHaesu & ", " & giR.disJinChongkum & ", "
        SQL = SQL & " " & giR.sChong & ", " & giR.drugMargin & ", " & giR.achongKumak & ", " & giR.bhbonKumak & ", '" & sqlLiteral(giR.acceptNO) & "', '" & sqlLiteral(giR.vouchNO) & "', '" & sqlLiteral(giR.jaboKiho) & "', "
        SQL = SQL & " " & giR.pChongKumak & ", " & giR.pBonKumak & ", " & giR.pChungKumak & ", " & giR.pbChungKumak & ", '" & sqlLiteral(giR.wfIbymd) & "', '" & sqlLiteral(giR.Etc11) & "', '" & sqlLiteral(giR.Etc12) & "', "
        SQL = SQL & " '" & sqlLiteral(giR.Etc13) & "', '" & sqlLiteral(giR.Etc14) & "', '" & sqlLiteral(giR.Etc15) & "', '" & sqlLiteral(giR.encType) & "', " & giR.drgKumak & ", " & giR.dchongKumak & ", '" & sqlLiteral(giR.Etc16) & "', '" & sqlLiteral(giR.Etc17) & "', "
        SQL = SQL & " '" & sqlLiteral(giR.Etc18) & "', '" & sqlLiteral(giR.Etc19) & "', '" & sqlLiteral(giR.Etc20) & "', '" & sqlLiteral(giR.itSanghae) & "', '" & sqlLiteral(giR.Etc21) & "', '" & sqlLiteral(giR.lastRoom) & "' ) "
        ' The statement is run on the shared myCon connection against the database named by
        ' gdbName.
        Call My_EXECUTE(myCon, SQL, gdbName)
    End Sub

    ''' <summary>
    ''' A Nothing value becomes an empty string. Anything else is converted with CStr and then
    ''' escaped by MySqlHelper.EscapeString, so quotes and backslashes in the text do not end the
    ''' quoted SQL value.
    ''' </summary>
    Private Function sqlLiteral(value As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value Is Nothing, "", CStr(value)))
    End Function

End Module
