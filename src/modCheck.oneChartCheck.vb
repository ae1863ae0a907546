Option Strict Off
Option Explicit On

Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspCalculateStructure
Imports cspCalculateStructure.clsCalculateStructure

Partial Module modCheck

    ''' <summary>
    ''' Claim check of one patient (cclR): reads the visits (jr) of the claim period by date, calculates each day's
    ''' orders (jy), diagnoses (js) and remarks (jc) into the statement (ayR), then saves it to gi/gs/gn/ge/gc/gy/gt.
    ''' Errors go to odeR.elR and return False. keepPrev (from a patient's second outpatient period on) keeps the
    ''' statements made before.
    ''' </summary>
    Public Function oneChartCheck(ByRef odeR As DBEntri, ByVal cclR As checkSubjectListRecord, ByVal nOnSimsa As Boolean,
                                  ByVal ofrmCheck As frmCheck, ByVal keepPrev As Boolean) As Boolean
        ' ccR holds the whole check (period, basic data, patient, admission) and lives across all
        ' visits; adR and cdR hold one visit's data and are reset at the top of each pass of the
        ' visit loop.
        Dim ccR As New checkCaculateRecord
        Dim adR As New calculateDateRecord
        Dim cdR As New checkDateRecord
        Dim clsCalculate As New cspCalculate.clsCalculate
        Dim jrDt As DataTable
        ' Date of the previous visit handed to ayRecordSetting; it is "" for the first visit and
        ' is set after each successful day.
        Dim Svymd As String = ""

        ' Both are module-level fields, so every later call in this module that reads them sees
        ' this check's values; onSimsa is set before dataDeleteOne, which receives it.
        onSimsa = nOnSimsa
        frmCheck = ofrmCheck
        errorListHeaderSetting(odeR.elR, cclR)

        ccR.Initialize()
        ccR.cclR = cclR
        ccR.Symd = cclR.Symd
        ccR.Eymd = cclR.Eymd
        ' Basic data is read once for the site, start date and claim type, with the Hanbang flag
        ' taken from dbYh, and every visit shares it through adR.kbysR.
        ccR.kbysR = clsCalculate.kibonRead(cclR.Saup, cclR.Symd, cclR.Yuhyung, UCase(odeR.dbYh) = "H")
        ' Runs before the reads below, all of which take their table names from ccR.cclR.
        jinryoTableSetting(odeR, ccR.cclR, odeR.dbYm)

        ' Without keepPrev the patient's earlier statements for this key are removed before
        ' recalculation; a blank Jabo is sent as "0", the same default patientSetting puts in
        ' itR.Jaboyn.
        If Not keepPrev Then
            dataDeleteOne(odeR.dbGDbName, odeR.dbJDbName, odeR.dbGFile, odeR.dbYm, odeR.dbWeek, cclR.Saup, cclR.Weibgu, cclR.Chart, cclR.Yuhyung,
                          cclR.Ymd, cclR.Ibymd, cclR.Startymd, onSimsa, "", 0, False, If(Trim(cclR.Jabo) = "", "0", cclR.Jabo), cclR.itVcode, cclR.itSanghae)
        End If

        ' Decryptsql adds the decrypted resident number as column jrjumin, which jrReadFromDr
        ' reads. Cancelled visits (jr_dc '1') are left out, and ordering by date and then jr_auto
        ' makes the loop below take days oldest first, so Svymd is never later than the current
        ' visit.
        jrDt = My_SELECT(myCon, " SELECT *, " & Decryptsql("jr_jumin", "jrjumin") & " FROM " & ccR.cclR.jrTable &
                                " WHERE jr_saup = @Saup AND jr_weibgu = @Weibgu AND jr_chart = @Chart AND jr_yuhyung = @Yuhyung " &
                                " AND jr_ymd BETWEEN @Symd AND @Eymd AND jr_dc <> '1' ORDER BY jr_ymd ASC, jr_weibgu ASC, jr_auto ASC ",
                         odeR.dbJDbName, New With {cclR.Saup, cclR.Weibgu, cclR.Chart, cclR.Yuhyung, cclR.Symd, cclR.Eymd})
        ' With no visit in the period, error 43 is recorded on the start date and the check mark
        ' is not set, because endCheckUpdate is only reached at the end.
        If jrDt.Rows.Count = 0 Then
            errorRecordInsert(odeR.elR, odeR.eclR, "A", "43", odeR.eclR(43).errorName, cclR.Symd)
            Return False
        End If

        ' Patient (wjR) from the first visit, admission (itR) from the checked stay
        patientSetting(ccR, jrReadFromDr(jrDt.Rows(0)))
        ' Diagnoses are read once for the whole period; each visit picks its own from jsR by date.
        Dim jsR() As jsRecord = jsReadAll(odeR.dbJDbName, ccR.cclR.jsTable, cclR)

        For row As Integer = 0 To jrDt.Rows.Count - 1
            adR.Initialize()
            ' Only the first visit passes True to cdR.Initialize.
            cdR.Initialize(row = 0)
            adR.jrR = jrReadFromDr(jrDt.Rows(row))
            ' The order lines start at index 1; slot 0 of the returned array is an empty record.
            adR.jyR = jyReadAll(odeR.dbJDbName, ccR.cclR.jyTable, adR.jrR)
            adR.swR.Hanbang = (UCase(odeR.dbYh) = "H")
            adR.kbysR = ccR.kbysR
            ' For stays only: Ibwonilsu counts the admission day as day 1, so a visit two days
            ' after admission gives DateDiff 2 plus 1 = 3. A blank or invalid Ibymd fails IsDate
            ' and the count is left as it was.
            If Trim(cclR.Weibgu) = "1" AndAlso IsDate(Format(myVal(ccR.itR.Ibymd), "0000-00-00")) Then
                ccR.itR.Ibwonilsu = DateDiff("d", Format(myVal(ccR.itR.Ibymd), "0000-00-00"), Format(myVal(adR.jrR.Ymd), "0000-00-00")) + 1
            End If

            cdR.Hanbang = adR.swR.Hanbang
            ' cdR keeps its own copy of the table names, since the calls below receive cdR or
            ' cdR.jcTable rather than ccR.
            cdR.jrTable = ccR.cclR.jrTable : cdR.jcTable = ccR.cclR.jcTable : cdR.jsTable = ccR.cclR.jsTable
            cdR.jyTable = ccR.cclR.jyTable : cdR.kbTable = ccR.cclR.kbTable : cdR.jnTable = ccR.cclR.jnTable
            ' cdR.ackGubun is set before any line of the day is added.
            cdR.ackGubun = ackGubunSetting(clsCalculate, ccR, adR, cdR.Jy)

            ' The day's calculation lines, diagnoses, remarks, order list
            For i As Integer = 1 To UBound(adR.trR)
                ' The loop bound is UBound(adR.trR), but each pass also reads adR.jyR(i), so both
                ' arrays must hold the same lines at the same indexes; slot 0 of each is skipped.
                treatmentRecordAdd(odeR, cdR.trR, adR.trR(i), adR.swR.Npyn, adR.jrR.Weibgu, adR.jrR.Yuhyung, adR.jrR.Ymd, ccR.itR, cdR.Hanbang)
                ylRecordInsert(cdR, adR.jyR(i))
                ' Remarks are looked up per order line by its fee code, Dup and Key (the visit
                ' date plus the five-digit Dup from jyReadAll).
                jinryoChamgoRead(odeR, odeR.dbJDbName, cdR.jcTable, adR.jrR, cdR.cgR, adR.jyR(i).ysCode, adR.jyR(i).Dup, adR.jyR(i).Key,
                                 adR.jyR(i).yCode, adR.jyR(i).Myung)
            Next
            ' Picks from jsR the diagnoses for this visit's date and Weibgu into cdR.dsR.
            diseaseRecordSetting(cdR.dsR, jsR, adR.swR, adR.jrR.Weibgu, adR.jrR.Ymd, ccR.itR)
            ' Statement remarks go into the same cdR.cgR, after the per-line remarks of the day.
            myungChamgoRead(odeR, odeR.dbJDbName, cdR.jcTable, adR.jrR, ccR.itR, cdR.cgR)

            ' A failed day ends the whole check with False: later visits are skipped, nothing is
            ' saved by giSettingAndSave and the check mark stays unset.
            If Not ayRecordSetting(odeR, ccR, adR, cdR, clsCalculate, Svymd) Then Return False
            ' Set only after the day succeeds, so the next visit receives this visit's date as the
            ' previous one.
            Svymd = adR.jrR.Ymd
        Next

        ' Saves the statements of the claim period (by ackGubun) at once
        If Not giSettingAndSave(odeR, ccR, clsCalculate) Then Return False
        ' Reached only when every visit and the save succeeded; "1" marks the chart as checked.
        endCheckUpdate(odeR, cclR, "1")
        Return True
    End Function

    ''' <summary>Fills patient (wjR) and admission (itR) data from the checked entry and the first visit.</summary>
    Private Sub patientSetting(ByRef ccR As checkCaculateRecord, ByVal jrR As jrRecord)
        ' Patient data comes from the first visit only; later visits with different values do not
        ' change it.
        With ccR.wjR
            .Suname = jrR.Suname : .Jumin = jrR.Jumin : .Sex = jrR.Sex : .BirthDay = jrR.birthDay : .Jongbl = jrR.Jongbl
            .SaupKiho = jrR.SaupKiho : .Jungno = jrR.Jungno : .Piboname = jrR.Piboname : .SisulKiho = jrR.SisulKiho
        End With
        With ccR.itR
            .Chart = ccR.cclR.Chart : .Yuhyung = ccR.cclR.Yuhyung : .Kwamok = ccR.cclR.Kwamok
            .Jaboyn = If(Trim(ccR.cclR.Jabo) = "", "0", ccR.cclR.Jabo) : .vCode = ccR.cclR.itVcode : .It7 = ccR.cclR.itSanghae
            ' Only stays (Weibgu "1") get the admission date, claim start and end dates and
            ' itAuto; for other types these fields keep what Initialize gave them.
            If Trim(ccR.cclR.Weibgu) = "1" Then
                .Ibymd = ccR.cclR.Ibymd : .Chungymd = ccR.cclR.Startymd : .Teymd = ccR.cclR.Endymd : .It10 = ccR.cclR.Ibymd
                ' The admission record number is looked up by chart and admission date and stored
                ' as text.
                .itAuto = CStr(itAutoSeek(.Chart, .Ibymd))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Text columns get &amp; "" so DBNull becomes "", and, unlike clReadFromDr, they are not
    ''' trimmed here.
    ''' </summary>
    Private Function jrReadFromDr(ByVal dR As DataRow) As jrRecord
        Dim r As New jrRecord
        r.Initialize()
        r.Auto = myVal(dR("jr_auto")) : r.Saup = dR("jr_saup") & "" : r.Weibgu = dR("jr_weibgu") & "" : r.Chart = dR("jr_chart") & ""
        r.Yuhyung = dR("jr_yuhyung") & "" : r.Jinchal = dR("jr_jinchal") & "" : r.Dd = dR("jr_dd") & "" : r.Ymd = dR("jr_ymd") & ""
        r.Chojae = dR("jr_chojae") & "" : r.Yewe = dR("jr_yewe") & "" : r.Time = dR("jr_time") & "" : r.Jy = dR("jr_jy") & ""
        r.Gongje = dR("jr_gongje") & "" : r.Gongsang = dR("jr_gongsang") & "" : r.Toyak = myVal(dR("jr_toyak"))
        r.Chong = myVal(dR("jr_chong")) : r.Bon = myVal(dR("jr_bon")) : r.Chung = myVal(dR("jr_chung")) : r.Gyobu = myVal(dR("jr_gyobu"))
        r.Chongto = myVal(dR("jr_chongto")) : r.Gigan = myVal(dR("jr_gigan")) : r.Suname = dR("jr_suname") & ""
        ' jrjumin is the decrypted alias added by the visit query, so this reader only works on
        ' rows from that query.
        r.Jumin = dR("jrjumin") & "" : r.Sex = dR("jr_sex") & "" : r.Age = CInt(myVal(dR("jr_age"))) : r.SaupKiho = dR("jr_saupkiho") & ""
        r.Jungno = dR("jr_jungno") & "" : r.Piboname = dR("jr_piboname") & "" : r.Jongbl = dR("jr_jongbl") & ""
        r.Kwamok = dR("jr_kwamok") & "" : r.SisulKiho = dR("jr_sisulkiho") & "" : r.sjGubun = dR("jr_sjgubun") & ""
        r.Simsa = dR("jr_simsa") & "" : r.Np = dR("jr_np") & "" : r.Vcode = dR("jr_vcode") & "" : r.birthDay = dR("jr_birthday") & ""
        r.skCode = dR("jr_skcode") & "" : r.skKwamok = dR("jr_skkwamok") & "" : r.herbs = dR("jr_herbs") & ""
        ' A blank day field takes the last two characters of Ymd, so a Ymd ending in 15 gives Dd
        ' "15".
        If Trim(r.Dd) = "" Then r.Dd = Right(r.Ymd, 2)
        ' The license of the day's doctor (statement's main diagnosis and doctor's license number)
        r.docJinchal = r.Jinchal
        ' docJinchal holds the visit's own Jinchal before JinchalCheck2 is handed Jinchal, Ymd and
        ' the fields for doctor kind, license and name.
        JinchalCheck2(r.Jinchal, r.Ymd, r.docKind, r.docMeonheo, r.jinchalName, "")
        Return r
    End Function

    ''' <summary>The order lines of one visit (jr_auto), from index 1.</summary>
    Private Function jyReadAll(ByVal dbName As String, ByVal jyTbl As String, ByVal jrR As jrRecord) As jyRecord()
        ' Slot 0 stays an empty record; with no rows the result has UBound 0 and callers' loops
        ' from 1 do nothing.
        Dim jyR(0) As jyRecord
        ' Only this visit's lines that are not cancelled, in Dup order and then in insertion
        ' order.
        Dim dt As DataTable = My_SELECT(myCon, " SELECT * FROM " & jyTbl & " WHERE jy_jrauto = @Auto AND jy_dc <> '1' ORDER BY jy_dup ASC, jy_auto ASC ",
                                        dbName, New With {.Auto = CLng(jrR.Auto)})
        For Each dR As DataRow In dt.Rows
            Dim r As New jyRecord
            r.Initialize()
            r.Auto = myVal(dR("jy_auto")) : r.jrAuto = jrR.Auto : r.Chart = dR("jy_chart") & "" : r.Jinchal = dR("jy_jinchal") & ""
            ' yCode starts as a copy of ysCode.
            r.Ymd = dR("jy_ymd") & "" : r.Dup = CInt(myVal(dR("jy_dup"))) : r.ysCode = dR("jy_yscode") & "" : r.yCode = r.ysCode
            r.Basis = dR("jy_basis") & "" : r.seCode = dR("jy_secode") & "" : r.Myung = dR("jy_myung") & "" : r.Gu = dR("jy_gu") & ""
            r.Wecode = dR("jy_wecode") & "" : r.hCode = dR("jy_hcode") & "" : r.mCode = dR("jy_mcode") & ""
            ' originIlto keeps Ilto as read from the row.
            r.Danga = myVal(dR("jy_danga")) : r.Jumsu = myVal(dR("jy_jumsu")) : r.Ilto = myVal(dR("jy_ilto")) : r.originIlto = r.Ilto
            r.Haesu = CInt(myVal(dR("jy_haesu"))) : r.Chongto = myVal(dR("jy_chongto")) : r.Htoyak = myVal(dR("jy_htoyak"))
            r.Yongbup = dR("jy_yongbup") & "" : r.Extendcode = dR("jy_extendcode") & "" : r.Gyobu = myVal(dR("jy_gyobu"))
            r.Kumak = myVal(dR("jy_kumak")) : r.Gumsaymd = dR("jy_gumymd") & "" : r.Changeymd = dR("jy_changeymd") & ""
            r.dpGubun = dR("jy_dpgubun") & "" : r.dpCode = dR("jy_dpcode") & "" : r.SutakKiho = dR("jy_sutakkiho") & ""
            r.TewonYak = dR("jy_tewonyak") & "" : r.JGubun = dR("jy_jgubun") & "" : r.Kind = dR("jy_kind") & ""
            ' Key joins the date and Dup padded to five digits, so Dup 7 gives Ymd & "00007"; keys
            ' sort like Dup only while Dup stays below 100000.
            r.Key = r.Ymd & Format(r.Dup, "00000")
            ' The array grows by one per row with ReDim Preserve, so each new line lands at the
            ' next index after slot 0.
            ReDim Preserve jyR(UBound(jyR) + 1)
            jyR(UBound(jyR)) = r
        Next
        Return jyR
    End Function

    ''' <summary>All diagnoses of the patient in the claim period; Symd is the visit they were written on (diseaseRecordSetting picks by date).</summary>
    Private Function jsReadAll(ByVal dbName As String, ByVal jsTbl As String, ByVal cclR As checkSubjectListRecord) As jsRecord()
        ' Same layout as jyReadAll: slot 0 is empty and diagnoses run from 1, sorted by date and
        ' then by Dup.
        Dim jsR(0) As jsRecord
        Dim dt As DataTable = My_SELECT(myCon, " SELECT * FROM " & jsTbl & " WHERE js_saup = @Saup AND js_weibgu = @Weibgu AND js_chart = @Chart " &
                                               " AND js_yuhyung = @Yuhyung AND js_ymd BETWEEN @Symd AND @Eymd ORDER BY js_ymd ASC, js_dup ASC ",
                                        dbName, New With {cclR.Saup, cclR.Weibgu, cclR.Chart, cclR.Yuhyung, cclR.Symd, cclR.Eymd})
        For Each dR As DataRow In dt.Rows
            Dim r As New jsRecord
            r.Initialize()
            r.skCode = dR("js_skcode") & "" : r.Kwamok = dR("js_kwamok") & "" : r.Symd = dR("js_ymd") & ""
            r.Sanghae = dR("js_sanghae") & "" : r.SpecialCode = dR("js_specialcode") & "" : r.Result = dR("js_result") & ""
            r.Part = dR("js_part") & "" : r.Jinchal = dR("js_jinchal") & "" : r.docKind = dR("js_dockind") & ""
            ' The diagnosis name is looked up for its code as of the date the diagnosis was
            ' written.
            r.docMeonheo = dR("js_docmeonheo") & "" : r.skMyung = skMyungSeek(r.skCode, r.Symd)
            ReDim Preserve jsR(UBound(jsR) + 1)
            jsR(UBound(jsR)) = r
        Next
        Return jsR
    End Function

    ''' <summary>
    ''' Save state that writes the rest of a statement (diagnoses, treatment, prescriptions, special items, order list)
    ''' in one transaction each. giSettingAndSaveOne writes gi and gt first (the order of ayAllSave).
    ''' </summary>
    Private Class giVariableStructure
        ''' <summary>
        ''' All four fields must be set before any of the five transaction methods is called; each
        ''' method only forwards them to one insert routine.
        ''' </summary>
        Public ccR As checkCaculateRecord
        Public giR As giRecord
        Public iR As ayRecord
        Public odeR As DBEntri

        Public Sub HospitalMainTransaction()
            gsTableInsert(odeR, iR.dsR, giR, iR.cgR, ccR.itR, iR.Sw18)
        End Sub
        Public Sub KyesanTransaction()
            ' It10 is the admission date for stays, as set by patientSetting.
            gnTableInsert(odeR, iR.trR, giR, iR.cgR, iR.Sw1, iR, ccR.itR.It10, iR.wdrgFirstImjongDate)
        End Sub
        Public Sub IpwonTransaction()
            gcTableInsert(odeR, iR.cgR, giR, iR)
        End Sub
        Public Sub TooyakTransaction()
            gyTableInsert(odeR, iR.ylR, giR)
        End Sub
        Public Sub ChojebangTransaction()
            geTableInsert(odeR, iR.pcR, giR, iR.cgR)
        End Sub
    End Class

    ''' <summary>
    ''' Sums the statement's calculation lines (trR) into its totals (totR) and its total (giR.Chong); lines merged
    ''' over days (more total days) get their amount again from the quantities. bonCalculate splits the total.
    ''' </summary>
    Private Function bonCalculateReady(ByRef odeR As DBEntri, ByRef giR As giRecord, ByRef iR As ayRecord, ByVal wjR As wjtRecord,
                                       ByVal itR As ittRecord, ByVal clsCalculate As Object) As Boolean
        ' Copied before totR is reset and written into totR after the sum, so the totals carry the
        ' statement's drug amount.
        Dim yakKumak As Double = iR.Yakkum
        iR.totR.Initialize()
        For i As Integer = 1 To UBound(iR.trR)
            ' Lines with Danga 0 keep their stored Kumak; only priced lines are recalculated from
            ' their quantities by trKumak.
            If iR.trR(i).Danga <> 0 Then
                iR.trR(i).Kumak = cspCalculate.clsCalculate.trKumak(iR.trR(i))
                ' Gasan "2" puts the amount in Kumak2 and any other value puts it in Kumak1; the
                ' other column keeps its earlier value.
                If Trim(iR.trR(i).Gasan) = "2" Then iR.trR(i).Kumak2 = iR.trR(i).Kumak Else iR.trR(i).Kumak1 = iR.trR(i).Kumak
            End If
            ' Every line counts in the total, priced or not, including negative ones.
            iR.totR.chongKumak += iR.trR(i).Kumak
        Next
        iR.totR.yakKumak = yakKumak
        iR.totR.ackGubun = iR.ackGubun
        ' giR.Chong is set even when the check below fails.
        giR.Chong = iR.totR.chongKumak
        ' A negative sum, such as lines of 1000 and -1500 giving -500, records error 10 on the
        ' statement's start date and returns False; a sum of zero passes.
        If iR.totR.chongKumak < 0 Then
            errorRecordInsert(odeR.elR, odeR.eclR, "A", "10", odeR.eclR(10).errorName, iR.Symd)
            Return False
        End If
        Return True
    End Function

    ''' <summary>DRG statement: error 12 without a DRG number.</summary>
    Private Function bonDrgCalculate(ByRef odeR As DBEntri, ByRef giR As giRecord, ByRef iR As ayRecord, ByVal wjR As wjtRecord, ByVal itR As ittRecord) As Boolean
        ' A code of only spaces counts as missing, and giR is left unchanged when the error is
        ' recorded.
        If Trim(iR.drgCode) = "" Then
            errorRecordInsert(odeR.elR, odeR.eclR, "A", "12", odeR.eclR(12).errorName, iR.Symd)
            Return False
        End If
        giR.drgCode = iR.drgCode
        Return True
    End Function

    ''' <summary>DRG stay: puts the admission's (it) DRG number on the statement (once, on the admission day).</summary>
    Private Sub drgCalculate(ByRef odeR As DBEntri, ByRef ayR As ayRecord, ByVal adR As calculateDateRecord, ByVal itR As ittRecord, ByVal clsCalculate As Object)
        ' drgCodeSeek returns "" when the admission has no row, so ayR.drgCode is then blank
        ' without an error here.
        ayR.drgCode = drgCodeSeek(itR.Chart, itR.Ibymd)
    End Sub

    ''' <summary>DRG stay from 2012.07 (calculated on the discharge day): False with error 12 without a DRG number.</summary>
    Private Function drgCalculate20120701(ByRef odeR As DBEntri, ByRef ayR As ayRecord, ByRef cgR() As chamgoRecord, ByVal adR As calculateDateRecord,
                                          ByVal wjR As wjtRecord, ByVal itR As ittRecord, ByVal clsCalculate As Object, ByVal jcTable As String) As Boolean
        ' Unlike bonDrgCalculate, this records the error on the visit date, not on the statement
        ' start.
        ayR.drgCode = drgCodeSeek(itR.Chart, itR.Ibymd)
        If Trim(ayR.drgCode) = "" Then
            errorRecordInsert(odeR.elR, odeR.eclR, "A", "12", odeR.eclR(12).errorName, adR.jrR.Ymd)
            Return False
        End If
        Return True
    End Function

    Private Function drgCodeSeek(ByVal Chart As String, ByVal Ibymd As String) As String
        ' Looks in the it table of WSREC.DBDir by chart and admission date; when several rows
        ' match, the first one returned is used.
        Dim dt As DataTable = My_SELECT(myCon, " SELECT it_drgcode FROM it WHERE it_chart = @Chart AND it_ibymd = @Ibymd ", WSREC.DBDir, New With {Chart, Ibymd})
        If dt.Rows.Count = 0 Then Return ""
        ' A DBNull code becomes "", and the result is trimmed, so callers can test it against ""
        ' directly.
        Return Trim(dt.Rows(0)("it_drgcode") & "")
    End Function

    ''' <summary>True when the admission (it) holds a DRG number.</summary>
    Private Function drgYesSeek(ByVal Saup As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Ibymd As String,
                                ByVal Chungymd As String, ByVal Teymd As String, ByVal Jumin As String) As Boolean
        Return drgCodeSeek(Chart, Ibymd) <> ""
    End Function

    ''' <summary>True when exerrorlist holds an exclusion (not cancelled) of this patient and error; its number goes to Auto.</summary>
    Public Function eelExist(ByVal Chart As String, ByVal Yuhyung As String, ByVal errorCode As String,
                             Optional ByRef Auto As Double = 0, Optional ByVal ysCode As String = "") As Boolean
        ' Only records that are not cancelled count, and the error code must match exactly.
        Dim sql As String = " SELECT eel_auto FROM exerrorlist WHERE eel_chart = @Chart AND eel_yuhyung = @Yuhyung AND eel_errorcode = @errorCode AND eel_dc <> '1' "
        ' The fee-code condition is added only for a non-blank ysCode; the parameter object always
        ' carries it.
        If Trim(ysCode) <> "" Then sql &= " AND eel_yscode = @ysCode "
        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir, New With {Chart, Yuhyung, errorCode, ysCode})
        ' Auto is written only when a row exists, so on False it keeps the caller's value; with
        ' several rows the first one returned is used.
        If dt.Rows.Count > 0 Then Auto = myVal(dt.Rows(0)("eel_auto"))
        Return dt.Rows.Count > 0
    End Function

    ''' <summary>True when the batch of this claim type is locked.</summary>
    Private Function chasuListLockCheck(ByRef odeR As DBEntri, ByVal Yuhyung As String) As Boolean
        ' Matches the full batch key of the current entry, mapping dbYh "H" to "1" and anything
        ' else to "0", and counts only locked (cl_lock 1) lines that are not cancelled.
        Dim dt As DataTable = My_SELECT(myCon, " SELECT cl_chasu FROM chasulist WHERE cl_yh = @yh AND cl_saup = @Saup AND cl_ym = @Ym " &
                                               " AND cl_weibgu = @Weibgu AND cl_sde = @Sde AND cl_gubun = @Gubun AND cl_chasu = @Chasu " &
                                               " AND cl_yuhyung = @Yuhyung AND cl_week = @Week AND cl_lock = 1 AND cl_dc <> '1' ",
                                        WSREC.DBDir, New With {.yh = If(UCase(odeR.dbYh) = "H", "1", "0"), .Saup = odeR.dbSaup, .Ym = odeR.dbYm,
                                                               .Weibgu = odeR.dbWeibgu, .Sde = odeR.dbSde, .Gubun = odeR.dbGubun, .Chasu = odeR.dbChasu,
                                                               Yuhyung, .Week = odeR.dbWeek})
        Return dt.Rows.Count > 0
    End Function

    ''' <summary>Sets the check mark (jr_etc20, ich.ch_etc10 for stays) to checkEnd; the review mark stays.</summary>
    Public Sub endCheckUpdate(ByRef odeR As DBEntri, ByVal cclR As checkSubjectListRecord, ByVal checkEnd As String)
        ' Stays update the ich row of this admission and claim start and then leave, so visit rows
        ' are not touched.
        If Trim(cclR.Weibgu) = "1" Then
            My_EXECUTE(myCon, " UPDATE ich SET ch_etc10 = @checkEnd WHERE ch_saup = @Saup AND ch_chart = @Chart AND ch_yuhyung = @Yuhyung " &
                              " AND ch_ibymd = @Ibymd AND ch_startymd = @Startymd ", WSREC.DBDir,
                       New With {checkEnd, cclR.Saup, cclR.Chart, cclR.Yuhyung, cclR.Ibymd, cclR.Startymd})
            Exit Sub
        End If
        ' Only the start and end days are updated, each once thanks to Distinct, so a one-day
        ' period updates a single visit day.
        For Each sDay As String In {cclR.Symd, cclR.Eymd}.Distinct()
            If Trim(sDay) = "" Then Continue For
            ' The visit table name is "jr" plus the year-month (first six characters) of the day,
            ' so a period that crosses months updates each month's table; simsaEnd is passed
            ' through unchanged.
            jinryoSimsaUpdate(odeR.dbJDbName, "jr" & Left(sDay, 6), cclR.simsaEnd, checkEnd, cclR.Saup, cclR.Weibgu, cclR.Chart, cclR.Yuhyung, sDay)
        Next
    End Sub

    ''' <summary>The class name of a claim type code (for the batch list and the batch remark).</summary>
    Public Function yuhyungCategorySeek(ByVal Yuhyung As String) As String
        ' Only the first two characters of the trimmed code decide, so "0401" gives the same class
        ' as "04".
        Select Case Left(Trim(Yuhyung), 2)
            Case "04" : Return "건강보험"
            Case "05" : Return "의료급여"
            Case "06" : Return "일반"
            Case "07" : Return "자보"
            Case "08" : Return "산재"
            Case "09" : Return "보험100%"
            ' An unknown code is returned whole and trimmed, so "10" stays "10".
            Case Else : Return Trim(Yuhyung)
        End Select
    End Function

End Module
