' Records of the claim (gi/gn/gs/gc/ge/gy/gt) and treatment (jr/jy/js/jc) tables and the calculation structures.
' Each Initialize() sets strings to "", numbers to 0, arrays to (0) and initializes nested structures.
Namespace cspCalculateStructure
    Partial Public Class clsCalculateStructure
        Partial Public Structure accountPatientInfoRecord
            ''' <summary>
            ''' Patient identity and insurance keys for one account. Age is an Integer here and in
            ''' jrRecord, but a String in ayRecord and giRecord, so moving an age between these
            ''' records crosses a type boundary. Saup, Weibgu and Yuhyung are the same kind of keys
            ''' that kibonRead and bonCalculate take as arguments. bonRate compares Yuhyung and
            ''' Weibgu only after Trim, so padded values from a fixed-width column still match.
            ''' </summary>
            Public Age As Integer
            Public birthDay As String
            Public Chart As String
            Public Jinchal As String
            Public Jumin As String
            Public Saup As String
            Public Sex As String
            Public Suname As String
            Public Weibgu As String
            Public Yuhyung As String
            ''' <summary>
            ''' Resets all ten members. A structure made with Dim or New starts with Nothing in its
            ''' String members, and VB treats Nothing as "" only inside its own string functions and
            ''' comparisons. After this call the members hold real "" values, so instance calls such
            ''' as .Length or .Substring on them do not throw.
            ''' </summary>
            Public Sub Initialize()
                Age = 0
                birthDay = ""
                Chart = ""
                Jinchal = ""
                Jumin = ""
                Saup = ""
                Sex = ""
                Suname = ""
                Weibgu = ""
                Yuhyung = ""
            End Sub
        End Structure

        Partial Public Structure ayRecord
            ''' <summary>
            ''' Claim-level working record that gathers patient data, visit and dose counts, flags
            ''' and per-line arrays (cgR, dsR, pcR, trR, ylR) in one place. Assigning an ayRecord to
            ''' another variable copies its value fields, but the arrays and nested kibonRecord.KiYs
            ''' are references, so both copies share them until one side is ReDim'd or
            ''' re-initialized. Numeric-looking data is not typed consistently here: Age is a
            ''' String, while swNai, Ilsu and the count fields are Integers.
            ''' </summary>
            Public ABonKumak As Double
            Public acceptNO As String
            Public ackGubun As String
            Public Age As String
            Public AIlsu As Integer
            Public Bohoja As String
            Public bsType As String
            ''' <summary>
            ''' Note list for the claim, sized to (0) by Initialize. Element 0 is a default-valued
            ''' chamgoRecord whose String members are Nothing, because ReDim does not run Initialize
            ''' on the elements it creates.
            ''' </summary>
            Public cgR() As chamgoRecord
            Public Cherhaesu As Integer
            Public Chocnt As Integer
            Public choronaSupport As String
            Public Chosimcnt As Integer
            Public chronicTestWork As String
            Public coronaConfrontationTherapy As String
            Public coronaHomeTheapyIndex As String
            Public coronaHomeTherapy As String
            Public coronaJangSisulVisit As String
            Public coronaPsySisulVisit As String
            Public coronaSisulTherapy As String
            Public coronaSisulVisit As String
            Public coronaTherapy As String
            Public coronaTherapyCenter As String
            ''' <summary>
            ''' These two Integer counters sit apart from Chosimcnt and Jaesimcnt, so code that
            ''' totals visit counts has to decide on its own whether to include them.
            ''' </summary>
            Public disChosimcnt As Integer
            Public disJaesimcnt As Integer
            Public docJinchal As String
            Public docKind As String
            Public docMeonheo As String
            Public drgCode As String
            Public drgExceptionIndex As String
            Public drgLensExist As Boolean
            Public drgSebu As String
            ''' <summary>
            ''' Disease lines for the claim. Its elements are diseaseRecord, which carries skLDRG,
            ''' while the jsRecord array that LTCDRGSeek reads carries skDRG, so the two arrays
            ''' cannot be passed in place of each other.
            ''' </summary>
            Public dsR() As diseaseRecord
            Public Eymd As String
            Public fastAntigenTest As String
            Public GajungYN As String
            Public Gongsang As String
            Public Hanbang As Boolean
            Public herbsDisease As String
            Public herbsTestWork As String
            Public highRiskPregnant As String
            Public hkR(,) As hangmokRecord ' Counts by item (hCode 01..19) and sub-item (mCode 01..05)
            Public hyupjinYn As String
            Public Ilsu As Integer
            Public InjIlsu As Integer
            Public isInspect As Boolean
            Public isMT014 As Boolean
            Public It9 As String
            Public itSanghae As String
            Public itVCode As String
            Public jaboKiho As String
            Public Jaecnt As Integer
            Public Jaesimcnt As Integer
            Public Jinchal As String
            Public jinchalName As String
            Public jinHaesu As Integer
            Public jinKumak As Double
            ''' <summary>
            ''' Kept as a String. When the same kind of value sits in wjtRecord.Jongbl, bonRate
            ''' compares it after Trim against "2" and "7" for medical aid (Yuhyung "05").
            ''' </summary>
            Public Jongbl As String
            Public jrGubun As String
            ''' <summary>
            ''' A String flag. bonCalculate sets its Jy argument to "1" whenever the day's
            ''' chongKumak is above 0 and leaves it untouched otherwise. A caller that reuses one
            ''' variable across days therefore keeps a previous "1" unless it clears the value
            ''' first.
            ''' </summary>
            Public Jy As String
            ''' <summary>
            ''' Base-rate table for this claim. Its KiYs array exists only after kbysR.Initialize()
            ''' has run, which ayRecord.Initialize does. bonRate indexes KiYs directly, so an
            ''' uninitialized kibonRecord makes a rate lookup fail on a Nothing array.
            ''' </summary>
            Public kbysR As kibonRecord
            Public lastImjongDate As String
            Public Machijumin As String
            Public Machiname As String
            Public Machino As String
            Public mansugAdded As String
            Public MedIlsu As Integer
            Public mediRePrescribe As String
            Public msg4SpecialCode As String
            ''' <summary>
            ''' giRecord keeps the same name as a single String, while this one is an array, so
            ''' transferring visit marks between the two needs a join or split.
            ''' </summary>
            Public Naewonil() As String ' Visit mark by day (1..31)
            Public Nbhaesu As Integer
            Public notAddIlsu As Boolean
            Public NpChongto As Double
            Public NpToyak As Double
            Public Npyn As String
            Public opTestWork As String
            ''' <summary>
            ''' An Integer here, but swRecord.otherIndex is a String and swRecord also carries an
            ''' otherIndexes array, so copying between the two records is not a plain assignment.
            ''' </summary>
            Public otherIndex As Integer
            Public otherStatus As Integer
            Public otherTherapy As String
            Public outConsult As String
            Public pcR() As prescriptionCodeRecord
            Public rDay As Double
            Public resClinic As String
            Public roomException As String
            Public Sanghae As String
            Public Sex As String
            Public sisulOutCheck As String
            Public sjGubun As String
            Public smartTestWork As String
            Public spyGubun As String
            Public Sugagubun As String
            Public Susulyn As String
            ''' <summary>
            ''' The Sw fields here are a subset of swRecord's switches: swRecord also has Sw2, Sw21,
            ''' Sw24 and Sw41, which ayRecord lacks. A field-by-field copy from swRecord to ayRecord
            ''' must therefore leave those four out.
            ''' </summary>
            Public Sw1 As String
            Public Sw12 As String
            Public Sw13 As String
            Public Sw16 As String
            Public Sw18 As String
            Public Sw20 As String
            Public Sw23 As String
            Public Sw25 As String
            Public Sw26 As String
            Public Sw27 As String
            Public Sw28 As String
            Public Sw29 As String
            Public Sw3 As String
            Public Sw30 As String
            Public Sw31 As String
            Public Sw32 As String
            Public Sw33 As String
            Public Sw34 As String
            Public Sw35 As String
            Public Sw36 As String
            Public Sw37 As String
            Public Sw38 As String
            Public Sw39 As String
            Public Sw4 As String
            Public Sw40 As String
            Public Sw44 As String
            Public Sw45 As String
            Public Sw46 As String
            Public Sw47 As String
            Public Sw5 As String
            Public Sw51 As String
            Public Sw52 As String
            Public Sw53 As String
            Public Sw6 As String
            Public Sw7 As String
            Public Sw8 As String
            Public Sw9 As String
            ''' <summary>
            ''' The swRecord counterpart is Nai. bonCalculateReady fills Nai from jrR.Age for each
            ''' calculated day; this field is set by separate assignment.
            ''' </summary>
            Public swNai As Integer
            Public Symd As String
            Public testWorkStatus As String
            ''' <summary>
            ''' Claim totals in the same totalRecord shape that bonCalculateReady and bonCalculate
            ''' fill for a single day. Nothing in the shown calculation adds day totals into this
            ''' field automatically.
            ''' </summary>
            Public totR As totalRecord
            Public ToyakHaesu As Integer
            Public ToyakIlsu As Integer
            ''' <summary>
            ''' Calculation lines for the claim, with index 0 left spare, matching
            ''' calculateDateRecord.trR, where bonCalculateReady writes lines from 1 to UBound.
            ''' </summary>
            Public trR() As treatmentRecord
            Public Tusukyn As String
            Public vCode As String
            Public voucherTestWork As String
            Public vouchNO As String
            Public vsCode As String
            Public wdrgFirstImjongDate As String
            Public wdrgLastImjongDate As String
            Public Wihaesu As Integer
            Public Yakkum As Double
            Public Yewe As String
            ''' <summary>
            ''' List of code lines with price and dose fields (ysCodeListRecord). Its element 0 is
            ''' the spare slot created by Initialize.
            ''' </summary>
            Public ylR() As ysCodeListRecord
            Public Ymd As String
            ''' <summary>
            ''' ayRecord carries sixteen Korean-named String flags. swRecord has fourteen of them
            ''' and lacks 일차의료방문진료타상병 and 코로나19진단검사여부제외, so those two have no swRecord source.
            ''' </summary>
            Public 보훈감면환자 As String
            Public 본인부담차등대상 As String
            Public 비대면진료시범사업 As String
            Public 상종구조전환진료의뢰 As String
            Public 상종구조전환회송관리 As String
            Public 외래산정특례협진여부 As String
            Public 일차의료만성질환 As String
            Public 일차의료만성질환시범사업 As String
            Public 일차의료방문진료시범사업 As String
            Public 일차의료방문진료타상병 As String
            Public 일차의료방문진료특정대상자 As String
            Public 자립준비대상자 As String
            Public 장애인주치의 As String
            Public 장애인주치의검진바우처 As String
            Public 코로나19진단검사여부 As String
            Public 코로나19진단검사여부제외 As String
            ''' <summary>
            ''' Resets the claim record in declaration order. Each array is replaced by a fresh
            ''' (0)-sized array, so any array shared with an earlier copy of the record is left
            ''' alone and no longer reachable from this one. Nested structures get their own
            ''' Initialize so that their strings and arrays exist too.
            ''' </summary>
            Public Sub Initialize()
                ABonKumak = 0
                acceptNO = ""
                ackGubun = ""
                Age = ""
                AIlsu = 0
                Bohoja = ""
                bsType = ""
                ' ReDim without Preserve drops the old note list, so call Initialize only before
                ' the claim is filled, never between filling steps.
                ReDim cgR(0)
                Cherhaesu = 0
                Chocnt = 0
                choronaSupport = ""
                Chosimcnt = 0
                chronicTestWork = ""
                coronaConfrontationTherapy = ""
                coronaHomeTheapyIndex = ""
                coronaHomeTherapy = ""
                coronaJangSisulVisit = ""
                coronaPsySisulVisit = ""
                coronaSisulTherapy = ""
                coronaSisulVisit = ""
                coronaTherapy = ""
                coronaTherapyCenter = ""
                disChosimcnt = 0
                disJaesimcnt = 0
                docJinchal = ""
                docKind = ""
                docMeonheo = ""
                drgCode = ""
                drgExceptionIndex = ""
                drgLensExist = False
                drgSebu = ""
                ReDim dsR(0)
                Eymd = ""
                fastAntigenTest = ""
                GajungYN = ""
                Gongsang = ""
                Hanbang = False
                herbsDisease = ""
                herbsTestWork = ""
                highRiskPregnant = ""
                ' Allocates 20 x 6 = 120 hangmokRecord cells, indexes 0..19 and 0..5. Item codes
                ' 01..19 and sub-item codes 01..05 (see the field comment) map straight to
                ' indexes, so row 0 and column 0 stay unused. The cells are not given an
                ' Initialize of their own; their only member, Haesu, is an Integer and already
                ' starts at 0.
                ReDim hkR(19, 5)
                hyupjinYn = ""
                Ilsu = 0
                InjIlsu = 0
                isInspect = False
                isMT014 = False
                It9 = ""
                itSanghae = ""
                itVCode = ""
                jaboKiho = ""
                Jaecnt = 0
                Jaesimcnt = 0
                Jinchal = ""
                jinchalName = ""
                jinHaesu = 0
                jinKumak = 0
                Jongbl = ""
                jrGubun = ""
                Jy = ""
                ' Allocates KiYs(300). Without this call kibonRead could not store values and
                ' bonRate would read from Nothing.
                kbysR.Initialize()
                lastImjongDate = ""
                Machijumin = ""
                Machiname = ""
                Machino = ""
                mansugAdded = ""
                MedIlsu = 0
                mediRePrescribe = ""
                msg4SpecialCode = ""
                ' Unlike the other arrays, Naewonil is not ReDim'd inline; its sizing is left to
                ' naewonilSetting.
                naewonilSetting()
                Nbhaesu = 0
                notAddIlsu = False
                NpChongto = 0
                NpToyak = 0
                Npyn = ""
                opTestWork = ""
                otherIndex = 0
                otherStatus = 0
                otherTherapy = ""
                outConsult = ""
                ReDim pcR(0)
                rDay = 0
                resClinic = ""
                roomException = ""
                Sanghae = ""
                Sex = ""
                sisulOutCheck = ""
                sjGubun = ""
                smartTestWork = ""
                spyGubun = ""
                Sugagubun = ""
                Susulyn = ""
                Sw1 = ""
                Sw12 = ""
                Sw13 = ""
                Sw16 = ""
                Sw18 = ""
                Sw20 = ""
                Sw23 = ""
                Sw25 = ""
                Sw26 = ""
                Sw27 = ""
                Sw28 = ""
                Sw29 = ""
                Sw3 = ""
                Sw30 = ""
                Sw31 = ""
                Sw32 = ""
                Sw33 = ""
                Sw34 = ""
                Sw35 = ""
                Sw36 = ""
                Sw37 = ""
                Sw38 = ""
                Sw39 = ""
                Sw4 = ""
                Sw40 = ""
                Sw44 = ""
                Sw45 = ""
                Sw46 = ""
                Sw47 = ""
                Sw5 = ""
                Sw51 = ""
                Sw52 = ""
                Sw53 = ""
                Sw6 = ""
                Sw7 = ""
                Sw8 = ""
                Sw9 = ""
                swNai = 0
                Symd = ""
                testWorkStatus = ""
                ' Clears every claim total to 0 or "". A reset ackGubun is blank again, which is
                ' the state in which bonCalculate writes "000" for a day with a positive total.
                totR.Initialize()
                ToyakHaesu = 0
                ToyakIlsu = 0
                ' Leaves one spare element, so loops of the form For i = 1 To UBound(trR) run zero
                ' times on a freshly initialized claim.
                ReDim trR(0)
                Tusukyn = ""
                vCode = ""
                voucherTestWork = ""
                vouchNO = ""
                vsCode = ""
                wdrgFirstImjongDate = ""
                wdrgLastImjongDate = ""
                Wihaesu = 0
                Yakkum = 0
                Yewe = ""
                ReDim ylR(0)
                Ymd = ""
                보훈감면환자 = ""
                본인부담차등대상 = ""
                비대면진료시범사업 = ""
                상종구조전환진료의뢰 = ""
                상종구조전환회송관리 = ""
                외래산정특례협진여부 = ""
                일차의료만성질환 = ""
                일차의료만성질환시범사업 = ""
                일차의료방문진료시범사업 = ""
                일차의료방문진료타상병 = ""
                일차의료방문진료특정대상자 = ""
                자립준비대상자 = ""
                장애인주치의 = ""
                장애인주치의검진바우처 = ""
                코로나19진단검사여부 = ""
                코로나19진단검사여부제외 = ""
            End Sub
        End Structure

        Partial Public Structure bedGubunRecord
            ''' <summary>
            ''' One bed-type span, kept in treatmentRecord.bgR. Symd and Eymd are Strings, so any
            ''' range test on them is a text comparison; this orders dates correctly only when both
            ''' sides use the same fixed-width yyyyMMdd form.
            ''' </summary>
            Public bedGubun As String
            Public Eymd As String
            Public spCode As String
            Public Symd As String
            Public Sub Initialize()
                bedGubun = ""
                Eymd = ""
                spCode = ""
                Symd = ""
            End Sub
        End Structure

        Partial Public Structure calculateDataSetRecord
            ''' <summary>
            ''' Holds a reference only. Initialize sets it to Nothing without disposing the DataSet,
            ''' and copying the enclosing structure shares the same DataSet between both copies.
            ''' </summary>
            Public jinryoDS As DataSet ' Treatment data cache (made by DSCreate)
            Public Sub Initialize()
                jinryoDS = Nothing
            End Sub
        End Structure

        Partial Public Structure calculateDateRecord
            ''' <summary>
            ''' One treatment day as the calculation engine sees it. The caller fills jrR (visit
            ''' header, including Age) and jyR (treatment lines), then passes the record ByRef to
            ''' bonCalculateReady. That method builds trR, resets and fills totR, and sets swR.Nai.
            ''' bonCalculate then takes totR, swR and kbysR to split the total. The ByRef passing is
            ''' what lets the built lines and totals come back to the caller.
            ''' </summary>
            Public chkR As checkDayRecord
            Public hinfoR As hinfoRecord
            Public jrR As jrRecord
            ''' <summary>
            ''' Input lines, used from index 1. bonCalculateReady ReDims this to (0) when it is
            ''' Nothing, so a day with no lines yields an empty trR and zero totals instead of an
            ''' error.
            ''' </summary>
            Public jyR() As jyRecord
            Public kbysR As kibonRecord
            Public msg4R As message4InRecord
            Public swR As swRecord
            ''' <summary>
            ''' Day totals. bonCalculateReady initializes them before summing, so calling it twice
            ''' on the same record does not double the totals. After that call chongKumak is the sum
            ''' of the line amounts and yakKumak the part coming from hCode "03" and "04" lines.
            ''' </summary>
            Public totR As totalRecord
            Public trR() As treatmentRecord
            ''' <summary>
            ''' After this call jyR and trR have only the spare element. bonCalculateReady on such a
            ''' record builds no lines and leaves chongKumak at 0, and bonCalculate then sets
            ''' neither Jy nor ackGubun because its positive-total test fails.
            ''' </summary>
            Public Sub Initialize()
                chkR.Initialize()
                hinfoR.Initialize()
                jrR.Initialize()
                ReDim jyR(0)
                kbysR.Initialize()
                msg4R.Initialize()
                swR.Initialize()
                totR.Initialize()
                ReDim trR(0)
            End Sub
        End Structure

        Partial Public Structure chamgoRecord
            ''' <summary>
            ''' One note line attached to a claim or a calculation line (ayRecord.cgR,
            ''' treatmentRecord.cgR). Seq and GnDup are Integers; every other member is a String.
            ''' </summary>
            Public Chamgo As String
            Public Duplicate As String
            Public GnDup As Integer
            Public Gyobu As String
            Public jKey As String
            Public Seq As Integer
            Public spCode As String
            Public spGubun As String
            Public Ymd As String
            Public Sub Initialize()
                Chamgo = ""
                Duplicate = ""
                GnDup = 0
                Gyobu = ""
                jKey = ""
                Seq = 0
                spCode = ""
                spGubun = ""
                Ymd = ""
            End Sub
        End Structure

        Partial Public Structure chasuRecord
            ''' <summary>
            ''' One submission batch. chungNo is its only Integer; every other scalar member is a
            ''' String.
            ''' </summary>
            Public Chamgo As String
            Public Chasu As String
            Public Chunggu As String
            Public chungNo As Integer
            Public Etc1 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Gubun As String
            Public Han As String
            Public inUser As String
            Public oldChasu As String
            ''' <summary>
            ''' A List is a reference type, so assigning a chasuRecord to another variable shares
            ''' this list between both copies, and adding a file to one copy shows up in the other.
            ''' </summary>
            Public samR As List(Of samFileRecord) ' M010/M020 file names and contents (1..7)
            Public Saup As String
            Public Sde As String
            Public sndDate As String
            Public sndNumber As String
            Public sndUser As String
            Public Week As String
            Public Weibgu As String
            Public Ym As String
            Public Ymd As String
            Public Sub Initialize()
                Chamgo = ""
                Chasu = ""
                Chunggu = ""
                chungNo = 0
                Etc1 = ""
                Etc2 = ""
                Etc3 = ""
                Gubun = ""
                Han = ""
                inUser = ""
                oldChasu = ""
                ' samR is not created inline; Initialize leaves that to samRSetting, which differs
                ' from the ReDim pattern the array members use.
                samRSetting()
                Saup = ""
                Sde = ""
                sndDate = ""
                sndNumber = ""
                sndUser = ""
                Week = ""
                Weibgu = ""
                Ym = ""
                Ymd = ""
            End Sub
        End Structure

        Partial Public Structure checkDayRecord
            ''' <summary>
            ''' Per-day counters. The counts are Integers and the day values are Doubles, so
            ''' fractional day amounts can be stored. weEmMedDay is the only Boolean among them and
            ''' resets to False.
            ''' </summary>
            Public choCnt As Integer
            Public choSimCnt As Integer
            Public choSimDisCnt As Integer
            Public dpMedDay As Double
            Public etcInjDay As Double
            Public herbsDay As Double
            Public ibImMedDay As Double
            Public ibTotDay As Double
            Public ibTotDayH As Double
            Public injTotDay As Double
            Public jaeCnt As Integer
            Public jaeSimCnt As Integer
            Public jaeSimDisCnt As Integer
            Public presHaesu As Integer
            Public teIbMedDay As Double
            Public teIbMedDayH As Double
            Public teMedDay As Double
            Public teMedDay2 As Double
            Public teMedDay2H As Double
            Public teMedDayH As Double
            Public weEmMedDay As Boolean
            Public weImMedDay As Double
            Public weTotDay As Double
            Public weTotDayH As Double
            ''' <summary>
            ''' Resets every counter to 0 and weEmMedDay to False. calculateDateRecord.Initialize
            ''' calls it for chkR, so a fresh day record starts with zero counts.
            ''' </summary>
            Public Sub Initialize()
                choCnt = 0
                choSimCnt = 0
                choSimDisCnt = 0
                dpMedDay = 0
                etcInjDay = 0
                herbsDay = 0
                ibImMedDay = 0
                ibTotDay = 0
                ibTotDayH = 0
                injTotDay = 0
                jaeCnt = 0
                jaeSimCnt = 0
                jaeSimDisCnt = 0
                presHaesu = 0
                teIbMedDay = 0
                teIbMedDayH = 0
                teMedDay = 0
                teMedDay2 = 0
                teMedDay2H = 0
                teMedDayH = 0
                weEmMedDay = False
                weImMedDay = 0
                weTotDay = 0
                weTotDayH = 0
            End Sub
        End Structure

        Partial Public Structure checkSubjectListRecord
            ''' <summary>
            ''' One row of the list of claims to check. All thirty-two members are Strings,
            ''' including the dates and the names kept in the jc/jn/jr/js/jy/kb table fields. Date
            ''' comparisons on these members are therefore text comparisons and depend on a fixed
            ''' yyyyMMdd form.
            ''' </summary>
            Public Chart As String
            Public checkEnd As String
            Public Endymd As String
            Public Eymd As String
            Public Ibymd As String
            Public Ilyun As String
            Public inKey As String
            Public itSanghae As String
            Public itVcode As String
            Public Jabo As String
            Public jcTable As String
            Public jnTable As String
            Public jrTable As String
            Public jsTable As String
            Public jupsuNO As String
            Public jyTable As String
            Public kbTable As String
            Public Kwamok As String
            Public ldrgCode As String
            Public ldrgGubun As String
            Public ldrgIndex As String
            ''' <summary>
            ''' A value of this kind is what LTCDRGSeek takes as ldrgYmd: a diagnosis row qualifies
            ''' only when its Trim(Symd) is at or before the Trim of this value, compared as text.
            ''' </summary>
            Public ldrgYmd As String
            Public Saup As String
            Public Sayu As String
            Public simsaChasu As String
            Public simsaEnd As String
            Public Startymd As String
            Public Suname As String
            Public Symd As String
            Public Weibgu As String
            Public Ymd As String
            Public Yuhyung As String
            Public Sub Initialize()
                Chart = ""
                checkEnd = ""
                Endymd = ""
                Eymd = ""
                Ibymd = ""
                Ilyun = ""
                inKey = ""
                itSanghae = ""
                itVcode = ""
                Jabo = ""
                jcTable = ""
                jnTable = ""
                jrTable = ""
                jsTable = ""
                jupsuNO = ""
                jyTable = ""
                kbTable = ""
                Kwamok = ""
                ldrgCode = ""
                ldrgGubun = ""
                ldrgIndex = ""
                ldrgYmd = ""
                Saup = ""
                Sayu = ""
                simsaChasu = ""
                simsaEnd = ""
                Startymd = ""
                Suname = ""
                Symd = ""
                Weibgu = ""
                Ymd = ""
                Yuhyung = ""
            End Sub
        End Structure

        Partial Public Structure diseaseRecord
            ''' <summary>
            ''' Disease line for a claim (ayRecord.dsR). It matches jsRecord member for member
            ''' except that it has skLDRG and Susul where jsRecord has skDRG and Js10, and it writes
            ''' specialCode where jsRecord writes SpecialCode. A copy between the two records has to
            ''' map those members by hand.
            ''' </summary>
            Public Chakgyungro As String
            Public docKind As String
            Public docMeonheo As String
            Public drgGubun As String
            Public Ibgyungro As String
            Public Jinchal As String
            Public Jungji As String
            Public Kwamok As String
            Public Part As String
            Public Result As String
            Public Sanghae As String
            Public skCode As String
            Public skGubun As String
            Public skLDRG As String
            Public skMyung As String
            Public specialCode As String
            Public Susul As String
            Public Symd As String
            Public Sub Initialize()
                Chakgyungro = ""
                docKind = ""
                docMeonheo = ""
                drgGubun = ""
                Ibgyungro = ""
                Jinchal = ""
                Jungji = ""
                Kwamok = ""
                Part = ""
                Result = ""
                Sanghae = ""
                skCode = ""
                skGubun = ""
                skLDRG = ""
                skMyung = ""
                specialCode = ""
                Susul = ""
                Symd = ""
            End Sub
        End Structure

        Partial Public Structure gcRecord
            ''' <summary>
            ''' Note row of a claim (gc). Gyobu is a String here, while geRecord.Gyobu is an Integer
            ''' and jrRecord.Gyobu and jyRecord.Gyobu are Doubles. Dup, giDup and gnDup are
            ''' Integers.
            ''' </summary>
            Public ackGubun As String
            Public Chamgo As String
            Public Chart As String
            Public Dup As Integer
            Public Etc1 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Etc4 As String
            Public Etc5 As String
            Public giDup As Integer
            Public gnDup As Integer
            Public Gyobu As String
            Public Inymd As String
            Public Saup As String
            Public Section As String
            Public setEnd As String
            Public spCode As String
            Public spGubun As String
            Public Sutak As String
            Public Week As String
            Public Weibgu As String
            Public Ymd As String
            Public Yuhyung As String
            Public yulAek As String
            Public Sub Initialize()
                ackGubun = ""
                Chamgo = ""
                Chart = ""
                Dup = 0
                Etc1 = ""
                Etc2 = ""
                Etc3 = ""
                Etc4 = ""
                Etc5 = ""
                giDup = 0
                gnDup = 0
                Gyobu = ""
                Inymd = ""
                Saup = ""
                Section = ""
                setEnd = ""
                spCode = ""
                spGubun = ""
                Sutak = ""
                Week = ""
                Weibgu = ""
                Ymd = ""
                Yuhyung = ""
                yulAek = ""
            End Sub
        End Structure

        Partial Public Structure geRecord
            ''' <summary>
            ''' Claim row with code, dose and count fields (ge). Chongto and Ilto are Doubles, while
            ''' Haesu, Ilsu and jojeHaesu are Integers, the same split that treatmentRecord and
            ''' jyRecord use for Ilto, Haesu and Chongto.
            ''' </summary>
            Public ackGubun As String
            Public bonGubun As String
            Public Chart As String
            Public Chongto As Double
            Public Dup As Integer
            Public Etc1 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Etc4 As String
            Public Etc5 As String
            Public giDup As Integer
            Public Gu As String
            ''' <summary>
            ''' An Integer here. Copying a fractional Gyobu from jrRecord or jyRecord (Doubles) into
            ''' this member would lose the fraction.
            ''' </summary>
            Public Gyobu As Integer
            Public Haesu As Integer
            Public Ilsu As Integer
            Public Ilto As Double
            Public Inymd As String
            Public Jkymd As String
            Public jojeHaesu As Integer
            Public Saup As String
            Public seCode As String
            Public Section As String
            Public Sutak As String
            Public Week As String
            Public Weibgu As String
            Public Yakgu As String
            Public yCode As String
            Public Yewe As String
            Public Ymd As String
            Public ysCode As String
            Public ysMyung As String
            Public Yuhyung As String
            Public yulAek As String
            Public Sub Initialize()
                ackGubun = ""
                bonGubun = ""
                Chart = ""
                Chongto = 0
                Dup = 0
                Etc1 = ""
                Etc2 = ""
                Etc3 = ""
                Etc4 = ""
                Etc5 = ""
                giDup = 0
                Gu = ""
                Gyobu = 0
                Haesu = 0
                Ilsu = 0
                Ilto = 0
                Inymd = ""
                Jkymd = ""
                jojeHaesu = 0
                Saup = ""
                seCode = ""
                Section = ""
                Sutak = ""
                Week = ""
                Weibgu = ""
                Yakgu = ""
                yCode = ""
                Yewe = ""
                Ymd = ""
                ysCode = ""
                ysMyung = ""
                Yuhyung = ""
                yulAek = ""
            End Sub
        End Structure

        Partial Public Structure giRecord
            ''' <summary>
            ''' Claim header row (gi). Amounts are Doubles and the various Haesu counts are
            ''' Integers, while Age, Naewonil and every date member are Strings. Naewonil is a
            ''' single String here, although ayRecord keeps visit marks as an array. Etc1..Etc30 are
            ''' all Strings and are reset to "".
            ''' </summary>
            Public acceptNO As String
            Public aChong As Double
            Public achongKumak As Double
            Public ackGubun As String
            Public Age As String
            Public balhangHaesu As Integer
            Public bChong As Double
            Public bChung As Double
            Public beforeIlyun As String
            Public bhbonKumak As Double
            Public birthDay As String
            Public Bohun As String
            Public bohunKumak As Double
            Public bohunNO As String
            Public Bon As Double
            Public Category As String
            Public chaChungkum As Double
            Public Chart As String
            Public choHaesu As Integer
            Public chojinTime As String
            Public Chong As Double
            ''' <summary>
            ''' Claim-level total amount. For a single day the matching figure is
            ''' totalRecord.chongKumak, which bonCalculateReady builds as the sum of the line
            ''' amounts.
            ''' </summary>
            Public chongKumak As Double
            Public choSimHaesu As Integer
            Public Chung As Double
            Public Chunggu As String
            Public Chymd As String
            Public ctChong As Double
            Public Daebulkum As Double
            Public dchongKumak As Double
            Public disChoSimHaesu As Integer
            Public disJaeSimHaesu As Integer
            Public disJinchalHaesu As Integer
            Public disJinChongkum As Double
            Public drgCode As String
            Public drgKumak As Double
            Public drgSebu As String
            Public drugMargin As Double
            Public Dup As Integer
            Public encType As String
            Public Etc1 As String
            Public Etc10 As String
            Public Etc11 As String
            Public Etc12 As String
            Public Etc13 As String
            Public Etc14 As String
            Public Etc15 As String
            Public Etc16 As String
            Public Etc17 As String
            Public Etc18 As String
            Public Etc19 As String
            Public Etc2 As String
            Public Etc20 As String
            Public Etc21 As String
            Public Etc22 As String
            Public Etc23 As String
            Public Etc24 As String
            Public Etc25 As String
            Public Etc26 As String
            Public Etc27 As String
            Public Etc28 As String
            Public Etc29 As String
            Public Etc3 As String
            Public Etc30 As String
            Public Etc4 As String
            Public Etc5 As String
            Public Etc6 As String
            Public Etc7 As String
            Public Etc8 As String
            Public Etc9 As String
            Public FIbymd As String
            Public gajungIndex As String
            Public Gasankum As Double
            Public Gasanyul As Double
            Public Gongjechk As String
            Public Gongjeno As String
            Public Gongsangchk As String
            Public Hap1 As Double
            Public Hap2 As Double
            Public hChongKumak As Double
            Public Ibymd As String
            Public Ilsu As Integer
            Public Ilyun As String
            Public Inymd As String
            Public itJabo As String
            Public itSanghae As String
            Public itVcode As String
            Public jaboKiho As String
            Public jaeHaesu As Integer
            Public jaeSimHaesu As Integer
            Public Jangkikum As Double
            Public Jinchal As String
            Public jinchalHaesu As Integer
            Public jinchalName As String
            Public jinChongkum As Double
            Public Jiwon As Double
            Public Jongbl As String
            Public Jumin As String
            Public Jungno As String
            Public Jupsuno As String
            ''' <summary>
            ''' A String flag named like the Jy that bonCalculate sets to "1" for a day with a
            ''' positive total. Nothing shown copies that day value into this member.
            ''' </summary>
            Public Jy As String
            Public Kigan As Double
            Public lastRoom As String
            Public machiJumin As String
            Public machiName As String
            Public machiNo As String
            Public mriChong As Double
            Public Naewonil As String
            Public nextIlyun As String
            Public okChk As String
            Public pbChungKumak As Double
            Public pBonKumak As Double
            Public pChongKumak As Double
            Public pChungKumak As Double
            Public Piboname As String
            Public prevJupsuNO As String
            Public Saup As String
            Public Saupkiho As String
            Public Sayu As String
            Public sChong As Double
            Public Section As String
            Public Sex As String
            Public simsaChasu As String
            Public sjGubun As String
            Public Style As String
            Public Suname As String
            Public Sutak As String
            Public teTime As String
            Public Teymd As String
            Public Username As String
            Public vouchNO As String
            Public Week As String
            Public Weibgu As String
            Public wfIbymd As String
            Public Yuhyung As String
            Public yulAek As String
            Public Sub Initialize()
                acceptNO = ""
                aChong = 0
                achongKumak = 0
                ackGubun = ""
                Age = ""
                balhangHaesu = 0
                bChong = 0
                bChung = 0
                beforeIlyun = ""
                bhbonKumak = 0
                birthDay = ""
                Bohun = ""
                bohunKumak = 0
                bohunNO = ""
                Bon = 0
                Category = ""
                chaChungkum = 0
                Chart = ""
                choHaesu = 0
                chojinTime = ""
                Chong = 0
                chongKumak = 0
                choSimHaesu = 0
                Chung = 0
                Chunggu = ""
                Chymd = ""
                ctChong = 0
                Daebulkum = 0
                dchongKumak = 0
                disChoSimHaesu = 0
                disJaeSimHaesu = 0
                disJinchalHaesu = 0
                disJinChongkum = 0
                drgCode = ""
                drgKumak = 0
                drgSebu = ""
                drugMargin = 0
                Dup = 0
                encType = ""
                Etc1 = ""
                Etc10 = ""
                Etc11 = ""
                Etc12 = ""
                Etc13 = ""
                Etc14 = ""
                Etc15 = ""
                Etc16 = ""
                Etc17 = ""
                Etc18 = ""
                Etc19 = ""
                Etc2 = ""
                Etc20 = ""
                Etc21 = ""
                Etc22 = ""
                Etc23 = ""
                Etc24 = ""
                Etc25 = ""
                Etc26 = ""
                Etc27 = ""
                Etc28 = ""
                Etc29 = ""
                Etc3 = ""
                Etc30 = ""
                Etc4 = ""
                Etc5 = ""
                Etc6 = ""
                Etc7 = ""
                Etc8 = ""
                Etc9 = ""
                FIbymd = ""
                gajungIndex = ""
                Gasankum = 0
                Gasanyul = 0
                Gongjechk = ""
                Gongjeno = ""
                Gongsangchk = ""
                Hap1 = 0
                Hap2 = 0
                hChongKumak = 0
                Ibymd = ""
                Ilsu = 0
                Ilyun = ""
                Inymd = ""
                itJabo = ""
                itSanghae = ""
                itVcode = ""
                jaboKiho = ""
                jaeHaesu = 0
                jaeSimHaesu = 0
                Jangkikum = 0
                Jinchal = ""
                jinchalHaesu = 0
                jinchalName = ""
                jinChongkum = 0
                Jiwon = 0
                Jongbl = ""
                Jumin = ""
                Jungno = ""
                Jupsuno = ""
                Jy = ""
                Kigan = 0
                lastRoom = ""
                machiJumin = ""
                machiName = ""
                machiNo = ""
                mriChong = 0
                Naewonil = ""
                nextIlyun = ""
                okChk = ""
                pbChungKumak = 0
                pBonKumak = 0
                pChongKumak = 0
                pChungKumak = 0
                Piboname = ""
                prevJupsuNO = ""
                Saup = ""
                Saupkiho = ""
                Sayu = ""
                sChong = 0
                Section = ""
                Sex = ""
                simsaChasu = ""
                sjGubun = ""
                Style = ""
                Suname = ""
                Sutak = ""
                teTime = ""
                Teymd = ""
                Username = ""
                vouchNO = ""
                Week = ""
                Weibgu = ""
                wfIbymd = ""
                Yuhyung = ""
                yulAek = ""
            End Sub
        End Structure

        Partial Public Structure gnRecord
            ''' <summary>
            ''' Statement line of a claim (gn). Its Danga, Ilto, Haesu, Chongto, Kumak, Kumak1 and
            ''' Kumak2 have the same types as the treatmentRecord members of those names. That match
            ''' lets a calculation line be written out member for member; bonCalculateReady marks
            ''' such lines with inOut "Z" for the statement.
            ''' </summary>
            Public ackGubun As String
            Public Chart As String
            Public Chongto As Double
            Public Danga As Double
            Public dhCode As String
            Public dmCode As String
            Public docKind As String
            Public docMeonheo As String
            Public drgGubun As String
            Public drgIndex As String
            Public drgNotItem As String
            Public drgPer As Double
            Public drugMargin As Double
            Public Dup As Integer
            Public ehCode As String
            Public emCode As String
            Public Etc1 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Etc4 As String
            Public Etc5 As String
            Public Etc6 As String
            Public Etc7 As String
            Public Etc8 As String
            Public Etc9 As String
            Public Eymd As String
            Public Gasangu As String
            Public giDup As Integer
            Public Gu As String
            Public Gumymd As String
            Public Haesu As Integer
            Public hCode As String
            Public hyCode1 As String
            Public hyCode2 As String
            Public hyCode3 As String
            Public Ilto As Double
            Public Inymd As String
            Public Jkymd As String
            Public Junyong As String
            ''' <summary>
            ''' Line amount. On the calculation side, a jy line whose Kumak is 0 gets a computed
            ''' amount from trKumak. For example Danga 1,500, Ilto 2, Haesu 3 and Chongto 5 give
            ''' 45,000. A zero Ilto, Haesu or Chongto counts as 1, so Danga 1,500 with Ilto 0, Haesu
            ''' 3 and Chongto 0 gives 4,500.
            ''' </summary>
            Public Kumak As Double
            ''' <summary>
            ''' bonCalculateReady sets the treatmentRecord counterpart equal to Kumak and puts Gasan
            ''' "1". No surcharge amount is computed into Kumak2 there, so it stays at 0 for those
            ''' lines.
            ''' </summary>
            Public Kumak1 As Double
            Public Kumak2 As Double
            Public mCode As String
            Public mDanga As Double
            Public Myung As String
            Public oDup As Integer
            Public ohCode As String
            Public omCode As String
            Public overChongto As Double
            Public overNot As String
            Public Saup As String
            Public Saupkiho As String
            Public Section As String
            Public Seq As Integer
            Public shCode As String
            Public smCode As String
            Public Sutak As String
            Public sutakGu As String
            Public Symd As String
            Public Toyak As Double
            Public Wecode As String
            Public Week As String
            Public Weibgu As String
            Public whakCode As String
            Public Yakgu As String
            Public yCode As String
            Public Yewe As String
            Public Ymd As String
            Public Yoyangno As String
            Public ysCode As String
            Public Yuhyung As String
            Public yulAek As String
            Public Sub Initialize()
                ackGubun = ""
                Chart = ""
                Chongto = 0
                Danga = 0
                dhCode = ""
                dmCode = ""
                docKind = ""
                docMeonheo = ""
                drgGubun = ""
                drgIndex = ""
                drgNotItem = ""
                drgPer = 0
                drugMargin = 0
                Dup = 0
                ehCode = ""
                emCode = ""
                Etc1 = ""
                Etc2 = ""
                Etc3 = ""
                Etc4 = ""
                Etc5 = ""
                Etc6 = ""
                Etc7 = ""
                Etc8 = ""
                Etc9 = ""
                Eymd = ""
                Gasangu = ""
                giDup = 0
                Gu = ""
                Gumymd = ""
                Haesu = 0
                hCode = ""
                hyCode1 = ""
                hyCode2 = ""
                hyCode3 = ""
                Ilto = 0
                Inymd = ""
                Jkymd = ""
                Junyong = ""
                Kumak = 0
                Kumak1 = 0
                Kumak2 = 0
                mCode = ""
                mDanga = 0
                Myung = ""
                oDup = 0
                ohCode = ""
                omCode = ""
                overChongto = 0
                overNot = ""
                Saup = ""
                Saupkiho = ""
                Section = ""
                Seq = 0
                shCode = ""
                smCode = ""
                Sutak = ""
                sutakGu = ""
                Symd = ""
                Toyak = 0
                Wecode = ""
                Week = ""
                Weibgu = ""
                whakCode = ""
                Yakgu = ""
                yCode = ""
                Yewe = ""
                Ymd = ""
                Yoyangno = ""
                ysCode = ""
                Yuhyung = ""
                yulAek = ""
            End Sub
        End Structure

        Partial Public Structure gsRecord
            ''' <summary>
            ''' Disease row of a claim (gs). It shares diseaseRecord's members except skLDRG, and
            ''' adds the claim keys (Saup, Section, Sutak, Week, Weibgu, Yuhyung, yulAek) and the
            ''' Dup/giDup Integers.
            ''' </summary>
            Public ackGubun As String
            Public Chakgyungro As String
            Public Chart As String
            Public docKind As String
            Public docMeonheo As String
            Public drgGubun As String
            Public Dup As Integer
            Public Etc1 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Etc4 As String
            Public Etc5 As String
            Public giDup As Integer
            Public Ibgyungro As String
            Public Inymd As String
            Public Kwamok As String
            Public Part As String
            Public Result As String
            Public Sanghae As String
            Public Saup As String
            Public Section As String
            Public skCode As String
            Public skGubun As String
            Public skMyung As String
            Public specialCode As String
            Public Susul As String
            Public Sutak As String
            Public Week As String
            Public Weibgu As String
            Public Ymd As String
            Public Yuhyung As String
            Public yulAek As String
            Public Sub Initialize()
                ackGubun = ""
                Chakgyungro = ""
                Chart = ""
                docKind = ""
                docMeonheo = ""
                drgGubun = ""
                Dup = 0
                Etc1 = ""
                Etc2 = ""
                Etc3 = ""
                Etc4 = ""
                Etc5 = ""
                giDup = 0
                Ibgyungro = ""
                Inymd = ""
                Kwamok = ""
                Part = ""
                Result = ""
                Sanghae = ""
                Saup = ""
                Section = ""
                skCode = ""
                skGubun = ""
                skMyung = ""
                specialCode = ""
                Susul = ""
                Sutak = ""
                Week = ""
                Weibgu = ""
                Ymd = ""
                Yuhyung = ""
                yulAek = ""
            End Sub
        End Structure

        Partial Public Structure gtRecord
            ''' <summary>
            ''' Claim totals row (gt). Each group (aek, noon, old, san, yul) has
            ''' Bon/Chong/Chung/Kikum/Toyak amounts as Doubles and Cnt/Ilsu counts as Integers.
            ''' Initialize sets all of them to 0 and only Chunggu, Saupkiho, Section and Week to "".
            ''' </summary>
            Public aChong As Double
            Public aChongKumak As Double
            Public aekBon As Double
            Public aekChong As Double
            Public aekChung As Double
            Public aekCnt As Integer
            Public aekIlsu As Integer
            Public aekKikum As Double
            Public aekToyak As Double
            Public bChong As Double
            Public bChung As Double
            Public bhBonKumak As Double
            Public chaChung As Double
            Public chaJisu As Double
            Public chongIlsu As Integer
            Public chongKumak As Double
            Public Chunggu As String
            Public dayHaesu As Integer
            Public disJinChong As Double
            Public disJinHaesu As Integer
            Public doctorCnt As Integer
            Public jinChong As Double
            Public jinHaesu As Integer
            Public Jiwon As Double
            Public noonBon As Double
            Public noonChong As Double
            Public noonChung As Double
            Public noonCnt As Integer
            Public noonIlsu As Integer
            Public noonKikum As Double
            Public noonToyak As Double
            Public oldBon As Double
            Public oldChong As Double
            Public oldChung As Double
            Public oldCnt As Integer
            Public oldIlsu As Integer
            Public oldKikum As Double
            Public oldToyak As Double
            Public pbChungKumak As Double
            Public pBonKumak As Double
            Public pChongKumak As Double
            Public pChungKumak As Double
            Public recordCnt As Integer
            Public sanBon As Double
            Public sanChong As Double
            Public sanChung As Double
            Public sanCnt As Integer
            Public Sang As Double
            Public sanIlsu As Integer
            Public sanKikum As Double
            Public sanToyak As Double
            Public Saupkiho As String
            Public Section As String
            Public silIlsu As Integer
            Public Week As String
            Public yulBon As Double
            Public yulChong As Double
            Public yulChung As Double
            Public yulCnt As Integer
            Public yulIlsu As Integer
            Public yulKikum As Double
            Public yulToyak As Double
            Public Sub Initialize()
                aChong = 0
                aChongKumak = 0
                aekBon = 0
                aekChong = 0
                aekChung = 0
                aekCnt = 0
                aekIlsu = 0
                aekKikum = 0
                aekToyak = 0
                bChong = 0
                bChung = 0
                bhBonKumak = 0
                chaChung = 0
                chaJisu = 0
                chongIlsu = 0
                chongKumak = 0
                Chunggu = ""
                dayHaesu = 0
                disJinChong = 0
                disJinHaesu = 0
                doctorCnt = 0
                jinChong = 0
                jinHaesu = 0
                Jiwon = 0
                noonBon = 0
                noonChong = 0
                noonChung = 0
                noonCnt = 0
                noonIlsu = 0
                noonKikum = 0
                noonToyak = 0
                oldBon = 0
                oldChong = 0
                oldChung = 0
                oldCnt = 0
                oldIlsu = 0
                oldKikum = 0
                oldToyak = 0
                pbChungKumak = 0
                pBonKumak = 0
                pChongKumak = 0
                pChungKumak = 0
                recordCnt = 0
                sanBon = 0
                sanChong = 0
                sanChung = 0
                sanCnt = 0
                Sang = 0
                sanIlsu = 0
                sanKikum = 0
                sanToyak = 0
                Saupkiho = ""
                Section = ""
                silIlsu = 0
                Week = ""
                yulBon = 0
                yulChong = 0
                yulChung = 0
                yulCnt = 0
                yulIlsu = 0
                yulKikum = 0
                yulToyak = 0
            End Sub
        End Structure

        Partial Public Structure gyRecord
            ''' <summary>
            ''' Drug/usage row of a claim (gy). Chongto, hToyak and Ilto are Doubles and Haesu is an
            ''' Integer, matching treatmentRecord's types for the same names; Yongbup is a String.
            ''' </summary>
            Public ackGubun As String
            Public Chart As String
            Public Chongto As Double
            Public Dup As Integer
            Public Etc1 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Etc4 As String
            Public Etc5 As String
            Public Etc6 As String
            Public Etc7 As String
            Public Etc8 As String
            Public giDup As Integer
            Public Haesu As Integer
            Public hToyak As Double
            Public Ilto As Double
            Public Inymd As String
            Public Jinchal As String
            Public Saup As String
            Public Section As String
            Public Sutak As String
            Public Week As String
            Public Weibgu As String
            Public yCode As String
            Public Yewe As String
            Public Ymd As String
            Public Yongbup As String
            Public ysCode As String
            Public ysMyung As String
            Public Yuhyung As String
            Public yulAek As String
            Public Sub Initialize()
                ackGubun = ""
                Chart = ""
                Chongto = 0
                Dup = 0
                Etc1 = ""
                Etc2 = ""
                Etc3 = ""
                Etc4 = ""
                Etc5 = ""
                Etc6 = ""
                Etc7 = ""
                Etc8 = ""
                giDup = 0
                Haesu = 0
                hToyak = 0
                Ilto = 0
                Inymd = ""
                Jinchal = ""
                Saup = ""
                Section = ""
                Sutak = ""
                Week = ""
                Weibgu = ""
                yCode = ""
                Yewe = ""
                Ymd = ""
                Yongbup = ""
                ysCode = ""
                ysMyung = ""
                Yuhyung = ""
                yulAek = ""
            End Sub
        End Structure

        Partial Public Structure hangmokRecord
            ''' <summary>
            ''' One cell of ayRecord.hkR. Haesu is its only member and starts at 0 even without
            ''' Initialize, because it is an Integer.
            ''' </summary>
            Public Haesu As Integer
            Public Sub Initialize()
                Haesu = 0
            End Sub
        End Structure

        Partial Public Structure hinfoRecord
            ''' <summary>
            ''' Holds only hinfoResClinic. bonCalculate takes a separate resClinic argument and does
            ''' not read this record.
            ''' </summary>
            Public hinfoResClinic As String
            Public Sub Initialize()
                hinfoResClinic = ""
            End Sub
        End Structure

        Partial Public Structure ichRecord
            ''' <summary>
            ''' Inpatient claim period row (ich). ichReadFromRs fills it from the ch_ columns. Text
            ''' columns are concatenated with "", so a DBNull becomes "". Numbers go through myVal,
            ''' and ToyakIlsu additionally through CInt. After a full read every member holds a
            ''' value, which is why that method starts from Initialize.
            ''' </summary>
            Public Auto As Double
            ''' <summary>
            ''' Read from ch_bonkumak through myVal, so a NULL column ends up as whatever myVal
            ''' returns for it instead of raising an error while the row is read.
            ''' </summary>
            Public bonKumak As Double
            Public Chart As String
            Public Endymd As String
            Public Etc1 As String
            Public Etc10 As String
            Public Etc11 As String
            Public Etc12 As String
            Public Etc13 As String
            Public Etc14 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Etc4 As String
            Public Etc5 As String
            Public Etc6 As String
            Public Etc7 As String
            Public Etc8 As String
            Public Etc9 As String
            Public Gubun As String
            Public Ibymd As String
            ''' <summary>
            ''' itAuto is a Double here, while ittRecord.itAuto is a String. Matching the two needs
            ''' a conversion.
            ''' </summary>
            Public itAuto As Double
            Public Jabo As String
            Public Kwamok As String
            Public Sang As String
            Public Saup As String
            Public simChk As String
            Public Startymd As String
            Public TeTime As String
            Public ToyakIlsu As Integer
            Public Yuhyung As String
            Public Sub Initialize()
                ' Auto is the key that ichReadFromAuto queries with. That method passes
                ' CLng(chAuto), so a fractional key is rounded by VB's CLng, which rounds to even:
                ' 2.5 becomes 2 and 3.5 becomes 4.
                Auto = 0
                bonKumak = 0
                Chart = ""
                Endymd = ""
                Etc1 = ""
                Etc10 = ""
                Etc11 = ""
                Etc12 = ""
                Etc13 = ""
                Etc14 = ""
                Etc2 = ""
                Etc3 = ""
                Etc4 = ""
                Etc5 = ""
                Etc6 = ""
                Etc7 = ""
                Etc8 = ""
                Etc9 = ""
                Gubun = ""
                Ibymd = ""
                itAuto = 0
                Jabo = ""
                Kwamok = ""
                Sang = ""
                Saup = ""
                simChk = ""
                Startymd = ""
                TeTime = ""
                ToyakIlsu = 0
                Yuhyung = ""
            End Sub
        End Structure

        Partial Public Structure itRecord
            Public Sub Initialize()
            End Sub
        End Structure

        Partial Public Structure ittRecord
            ''' <summary>
            ''' Admission/visit context for a claim. bonCalculate accepts one as itR, and
            ''' simsaCheckRecord keeps one. It15 is the only Double among the It fields, chAuto and
            ''' DaebulKumak are Doubles, Ibwonilsu is an Integer, and itAuto is a String.
            ''' </summary>
            Public Chart As String
            Public chAuto As Double
            Public Chungymd As String
            Public DaebulKumak As Double
            Public docJinchal As String
            Public docKind As String
            Public docMeonheo As String
            Public Doload As String
            Public Gubun As String
            Public Ibload As String
            Public Ibwonilsu As Integer
            Public Ibymd As String
            Public IbYuhyung As String
            Public It10 As String
            Public It14 As String
            Public It15 As Double
            Public It17 As String
            Public It20 As String
            Public It21 As String
            Public It4 As String
            Public It5 As String
            Public It6 As String
            Public It7 As String
            Public It9 As String
            Public itAuto As String
            Public itTeymd As String
            Public Jaboyn As String
            Public Kwamok As String
            Public lastRoom As String
            Public reInIndex As String
            Public sjTending As String
            Public spyGubun As String
            Public TeStay As String
            Public Tetime As String
            Public Teymd As String
            Public TeYuhyung As String
            Public vCode As String
            Public wdrgFirstDate As String
            Public Yuhyung As String
            Public Sub Initialize()
                Chart = ""
                chAuto = 0
                Chungymd = ""
                DaebulKumak = 0
                docJinchal = ""
                docKind = ""
                docMeonheo = ""
                Doload = ""
                Gubun = ""
                Ibload = ""
                Ibwonilsu = 0
                Ibymd = ""
                IbYuhyung = ""
                It10 = ""
                It14 = ""
                It15 = 0
                It17 = ""
                It20 = ""
                It21 = ""
                It4 = ""
                It5 = ""
                It6 = ""
                It7 = ""
                It9 = ""
                itAuto = ""
                itTeymd = ""
                Jaboyn = ""
                Kwamok = ""
                lastRoom = ""
                reInIndex = ""
                sjTending = ""
                spyGubun = ""
                TeStay = ""
                Tetime = ""
                Teymd = ""
                TeYuhyung = ""
                vCode = ""
                wdrgFirstDate = ""
                Yuhyung = ""
            End Sub
        End Structure

        Partial Public Structure jcRecord
            ''' <summary>
            ''' Note row of the treatment tables (jc). ymd is spelled in lower case here, unlike Ymd
            ''' elsewhere. VB names are case-insensitive, so code compiles either way, but text
            ''' searches for the field should ignore case.
            ''' </summary>
            Public Chamgo As String
            Public Chart As String
            Public chGubun As String
            Public Dd As String
            Public Dup As Integer
            Public Etc1 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Etc4 As String
            Public Etc5 As String
            Public Jinchal As String
            Public jrAuto As Double
            Public jyDup As Integer
            Public Saup As String
            Public spCode As String
            Public spGubun As String
            Public Username As String
            Public Weibgu As String
            Public ymd As String
            Public ysCode As String
            Public Yuhyung As String
            Public Sub Initialize()
                Chamgo = ""
                Chart = ""
                chGubun = ""
                Dd = ""
                Dup = 0
                Etc1 = ""
                Etc2 = ""
                Etc3 = ""
                Etc4 = ""
                Etc5 = ""
                Jinchal = ""
                jrAuto = 0
                jyDup = 0
                Saup = ""
                spCode = ""
                spGubun = ""
                Username = ""
                Weibgu = ""
                ymd = ""
                ysCode = ""
                Yuhyung = ""
            End Sub
        End Structure

        Partial Public Structure jj006Record
            ''' <summary>
            ''' One bed-reason span kept in treatmentRecord.jj006R. Every member is a String, so
            ''' span tests on Symd and Eymd compare text.
            ''' </summary>
            Public bedReason As String
            Public bedReasonText As String
            Public bedYmd As String
            Public Eymd As String
            Public Symd As String
            Public Sub Initialize()
                bedReason = ""
                bedReasonText = ""
                bedYmd = ""
                Eymd = ""
                Symd = ""
            End Sub
        End Structure

        Partial Public Structure jrRecord
            ''' <summary>
            ''' Visit header of one treatment day (jr), carried in calculateDateRecord.jrR.
            ''' bonCalculateReady copies Age into swR.Nai, so a wrong or zero age here shows up as
            ''' the day's age in the calculation. The record has Etc6..Etc30 and Jr1..Jr5 but no
            ''' Etc1..Etc5.
            ''' </summary>
            Public Age As Integer
            Public Auto As Double
            Public Bigub As Double
            Public birthDay As String
            Public bohunGubun As String
            Public Bon As Double
            Public Caltext As String
            Public Chart As String
            Public ChkTime As String
            Public Chojae As String
            Public Chong As Double
            Public Chongto As Double
            Public Chung As Double
            Public DC As String
            Public dcCert As String
            Public dcDate As String
            Public dcUser As String
            Public Dd As String
            Public disNumber As String
            Public docCert As String
            Public docDate As String
            Public docJinchal As String
            Public docKind As String
            Public docMeonheo As String
            Public docUser As String
            Public encType As String
            Public Etc10 As String
            Public Etc11 As String
            Public Etc12 As String
            Public Etc13 As String
            Public Etc14 As String
            Public Etc15 As String
            Public Etc16 As String
            Public Etc17 As String
            Public Etc18 As String
            Public Etc19 As String
            Public Etc20 As String
            Public Etc21 As String
            Public Etc22 As String
            Public Etc23 As String
            Public Etc24 As String
            Public Etc25 As String
            Public Etc26 As String
            Public Etc27 As String
            Public Etc28 As String
            Public Etc29 As String
            Public Etc30 As String
            Public Etc6 As String
            Public Etc7 As String
            Public Etc8 As String
            Public Etc9 As String
            Public Gigan As Double
            Public Gongdong As String
            Public Gongje As String
            Public Gongsang As String
            Public Gyobu As Double
            Public herbs As String
            Public inCert As String
            Public inDate As String
            Public Jinchal As String
            Public jinchalName As String
            Public Jongbl As String
            Public Jr1 As String
            Public Jr2 As String
            Public Jr3 As String
            Public Jr4 As String
            Public Jr5 As String
            Public Jumin As String
            Public Jungno As String
            Public Jy As String
            Public Kwamok As String
            Public Np As String
            Public Piboname As String
            Public Pulv As String
            Public ReIn As String
            Public Saup As String
            Public SaupKiho As String
            Public Sex As String
            Public Simsa As String
            Public SisulKiho As String
            Public sjGubun As String
            Public sjHuhyu As String
            Public skCode As String
            Public skKwamok As String
            Public Stat As String
            Public Suname As String
            ''' <summary>
            ''' teChongto, Chongto and Toyak are Doubles, so dose totals may be fractional.
            ''' bonCalculateReady does not read them; it uses the per-line jyRecord values.
            ''' </summary>
            Public teChongto As Double
            Public Time As String
            Public Toyak As Double
            Public trustExist As Boolean
            Public upCert As String
            Public upDate As String
            Public upUser As String
            Public Username As String
            Public Vcode As String
            Public Weibgu As String
            Public Yewe As String
            Public Ymd As String
            Public Yuhyung As String
            Public Sub Initialize()
                Age = 0
                Auto = 0
                Bigub = 0
                birthDay = ""
                bohunGubun = ""
                Bon = 0
                Caltext = ""
                Chart = ""
                ChkTime = ""
                Chojae = ""
                Chong = 0
                Chongto = 0
                Chung = 0
                DC = ""
                dcCert = ""
                dcDate = ""
                dcUser = ""
                Dd = ""
                disNumber = ""
                docCert = ""
                docDate = ""
                docJinchal = ""
                docKind = ""
                docMeonheo = ""
                docUser = ""
                encType = ""
                Etc10 = ""
                Etc11 = ""
                Etc12 = ""
                Etc13 = ""
                Etc14 = ""
                Etc15 = ""
                Etc16 = ""
                Etc17 = ""
                Etc18 = ""
                Etc19 = ""
                Etc20 = ""
                Etc21 = ""
                Etc22 = ""
                Etc23 = ""
                Etc24 = ""
                Etc25 = ""
                Etc26 = ""
                Etc27 = ""
                Etc28 = ""
                Etc29 = ""
                Etc30 = ""
                Etc6 = ""
                Etc7 = ""
                Etc8 = ""
                Etc9 = ""
                Gigan = 0
                Gongdong = ""
                Gongje = ""
                Gongsang = ""
                Gyobu = 0
                herbs = ""
                inCert = ""
                inDate = ""
                Jinchal = ""
                jinchalName = ""
                Jongbl = ""
                Jr1 = ""
                Jr2 = ""
                Jr3 = ""
                Jr4 = ""
                Jr5 = ""
                Jumin = ""
                Jungno = ""
                Jy = ""
                Kwamok = ""
                Np = ""
                Piboname = ""
                Pulv = ""
                ReIn = ""
                Saup = ""
                SaupKiho = ""
                Sex = ""
                Simsa = ""
                SisulKiho = ""
                sjGubun = ""
                sjHuhyu = ""
                skCode = ""
                skKwamok = ""
                Stat = ""
                Suname = ""
                teChongto = 0
                Time = ""
                Toyak = 0
                trustExist = False
                upCert = ""
                upDate = ""
                upUser = ""
                Username = ""
                Vcode = ""
                Weibgu = ""
                Yewe = ""
                Ymd = ""
                Yuhyung = ""
            End Sub
        End Structure

        Partial Public Structure jsRecord
            ''' <summary>
            ''' Diagnosis row (js). LTCDRGSeek walks an array of these from index 1 and keeps the
            ''' skDRG and Symd of the last row that has a non-blank skDRG, a Symd not after ldrgYmd,
            ''' and a Symd not before the best Symd so far. Because the test is &gt;=, a later row
            ''' with the same Symd replaces an earlier one. For example, with row 1 at S1 code "A",
            ''' row 2 at S2 &gt; ldrgYmd code "B", and row 3 at S1 with blank skDRG, the result is
            ''' "A" and LndomiYmd is S1.
            ''' </summary>
            Public Chakgyungro As String
            Public docKind As String
            Public docMeonheo As String
            Public drgGubun As String
            Public Ibgyungro As String
            Public Jinchal As String
            Public Js10 As String
            Public Jungji As String
            Public Kwamok As String
            Public Part As String
            Public Result As String
            Public Sanghae As String
            Public skCode As String
            ''' <summary>
            ''' Only non-blank values take part in LTCDRGSeek. All comparisons trim first, so a
            ''' value of spaces counts as blank.
            ''' </summary>
            Public skDRG As String
            Public skGubun As String
            Public skMyung As String
            Public SpecialCode As String
            ''' <summary>
            ''' Compared as text after Trim. A blank Symd is "" and so is never after ldrgYmd, which
            ''' means a row with a code and no start date qualifies while the best start found so
            ''' far is still "".
            ''' </summary>
            Public Symd As String
            Public Sub Initialize()
                Chakgyungro = ""
                docKind = ""
                docMeonheo = ""
                drgGubun = ""
                Ibgyungro = ""
                Jinchal = ""
                Js10 = ""
                Jungji = ""
                Kwamok = ""
                Part = ""
                Result = ""
                Sanghae = ""
                skCode = ""
                skDRG = ""
                skGubun = ""
                skMyung = ""
                SpecialCode = ""
                Symd = ""
            End Sub
        End Structure

        Partial Public Structure jyRecord
            ''' <summary>
            ''' One treatment line (jy), read from calculateDateRecord.jyR. bonCalculateReady copies
            ''' the priced and coded members into a treatmentRecord and renames some on the way:
            ''' Myung to ysMyung, Htoyak to hToyak, JGubun to Junyong, Extendcode to extendCode. Ymd
            ''' goes into the line's Ymd, Symd and Lymd alike. The many o-prefixed, sign and
            ''' certificate members are not read by that method.
            ''' </summary>
            Public actCert As String
            Public actDate As String
            Public actSign As String
            Public actUser As String
            Public Amp As String
            Public Auto As Double
            Public autoSuga As Boolean
            Public Basis As String
            Public bCode As String
            Public bIlto As Double
            Public Bs As String
            Public Chamgo As String
            Public ChangeOrder As String
            Public Changeymd As String
            Public Chart As String
            Public Chim As String
            ''' <summary>
            ''' A value of 0 or below becomes 1 when the line is built, so the copied line never
            ''' carries a zero or negative day count. For example Chongto -2 turns into 1, and the
            ''' computed amount then uses one day.
            ''' </summary>
            Public Chongto As Double
            ''' <summary>
            ''' Price per unit. It enters trKumak only when Kumak is 0; a line with a preset Kumak
            ''' keeps that amount whatever Danga is.
            ''' </summary>
            Public Danga As Double
            Public dayCnt As Integer
            Public DC As String
            Public dcCert As String
            Public dcDate As String
            Public dcSign As String
            Public dcUser As String
            Public dIlto As Double
            Public docCert As String
            Public docDate As String
            Public docKind As String
            Public docMeonheo As String
            Public docSign As String
            Public docUser As String
            Public dpCode As String
            Public dpGubun As String
            Public Dup As Integer
            Public durNumber As String
            Public Etc1 As String
            Public Etc10 As String
            Public Etc11 As String
            Public Etc12 As String
            Public Etc13 As String
            Public Etc14 As String
            Public Etc15 As String
            Public Etc16 As String
            Public Etc17 As String
            Public Etc18 As String
            Public Etc19 As String
            Public Etc2 As String
            Public Etc20 As String
            Public Etc21 As String
            Public Etc22 As String
            Public Etc23 As String
            Public Etc24 As String
            Public Etc25 As String
            Public Etc26 As String
            Public Etc27 As String
            Public Etc28 As String
            Public Etc29 As String
            Public Etc3 As String
            Public Etc30 As String
            Public Etc4 As String
            Public Etc5 As String
            Public Etc6 As String
            Public Etc7 As String
            Public Etc8 As String
            Public Etc9 As String
            Public Extendcode As String
            Public Gasan As String
            Public Giwang As String
            Public gsChk As String
            Public Gu As String
            Public Gumsaymd As String
            Public Gyobu As Double
            Public Haesu As Integer
            ''' <summary>
            ''' Item code. On the built line, "03" and "04" (compared after Trim) also add the
            ''' line's amount to the day's yakKumak; other codes add only to chongKumak.
            ''' </summary>
            Public hCode As String
            Public Htoyak As Double
            Public Hyul1 As String
            Public Hyul2 As String
            Public Hyul3 As String
            ''' <summary>
            ''' Dose. It is copied into both Ilto and originIlto of the built line, so originIlto
            ''' keeps the entered dose even if later steps change Ilto.
            ''' </summary>
            Public Ilto As Double
            Public inCert As String
            Public inSign As String
            Public jCode As String
            ''' <summary>
            ''' Copied to treatmentRecord.Junyong, since the calculation line uses that name for it.
            ''' </summary>
            Public JGubun As String
            Public Jinchal As String
            Public Jkymd As String
            Public jrAuto As Double
            Public Jumsu As Double
            Public Jy1 As String
            Public Jy11 As Double
            Public Jy12 As String
            Public Jy13 As String
            Public Jy2 As String
            Public Jy3 As String
            Public Jy4 As String
            Public Jy5 As String
            Public kbChongto As Double
            Public kbGigan As String
            Public kbGyobu As Double
            Public Key As String
            Public Kind As String
            ''' <summary>
            ''' A preset amount is kept as is. Only 0 triggers trKumak, so a negative Kumak is also
            ''' kept and lowers the day's chongKumak.
            ''' </summary>
            Public Kumak As Double
            Public Kumak1 As Double
            Public lIlto As Double
            Public mcAuto As Double
            Public mCode As String
            Public mIlto As Double
            Public Myung As String
            Public NotPulv As String
            Public oBasis As String
            Public oChamgo As String
            Public oChim As String
            Public oChongto As Double
            Public odpCode As String
            Public odpGubun As String
            Public oExtendcode As String
            Public oGiwang As String
            Public oGonghyu As String
            Public oGsChk As String
            Public oGu As String
            Public oHaesu As Integer
            Public ohCode As String
            Public oHyul1 As String
            Public oHyul2 As String
            Public oHyul3 As String
            Public oIlto As Double
            Public oJinchal As String
            Public OldJy As String
            Public OldJyAuto As Double
            Public omCode As String
            Public oNotPulv As String
            Public OrderChongto As Double
            Public OrderDay As String
            Public orderNumber As String
            Public originIlto As Double
            Public oSeCode As String
            Public oSend As String
            Public oSimya As String
            Public oStat As String
            Public oWecode As String
            Public oYongbup As String
            Public puCert As String
            Public puDate As String
            Public puSign As String
            Public puUser As String
            Public rIlto As Double
            Public seCode As String
            Public Send As String
            Public Simya As String
            Public Sungbun As String
            Public SutakKiho As String
            Public TewonYak As String
            Public upCert As String
            Public upSign As String
            Public upUser As String
            Public Username As String
            Public Wecode As String
            Public Yakgu As String
            Public ybChasu As String
            ''' <summary>
            ''' When this is blank after Trim, the built line takes ysCode as its yCode, so a
            ''' calculation line never has a blank yCode unless ysCode is blank too.
            ''' </summary>
            Public yCode As String
            Public Yewe As String
            Public Ymd As String
            Public Yongbup As String
            Public ysCode As String
            Public Sub Initialize()
                actCert = ""
                actDate = ""
                actSign = ""
                actUser = ""
                Amp = ""
                Auto = 0
                autoSuga = False
                Basis = ""
                bCode = ""
                bIlto = 0
                Bs = ""
                Chamgo = ""
                ChangeOrder = ""
                Changeymd = ""
                Chart = ""
                Chim = ""
                Chongto = 0
                Danga = 0
                dayCnt = 0
                DC = ""
                dcCert = ""
                dcDate = ""
                dcSign = ""
                dcUser = ""
                dIlto = 0
                docCert = ""
                docDate = ""
                docKind = ""
                docMeonheo = ""
                docSign = ""
                docUser = ""
                dpCode = ""
                dpGubun = ""
                Dup = 0
                durNumber = ""
                Etc1 = ""
                Etc10 = ""
                Etc11 = ""
                Etc12 = ""
                Etc13 = ""
                Etc14 = ""
                Etc15 = ""
                Etc16 = ""
                Etc17 = ""
                Etc18 = ""
                Etc19 = ""
                Etc2 = ""
                Etc20 = ""
                Etc21 = ""
                Etc22 = ""
                Etc23 = ""
                Etc24 = ""
                Etc25 = ""
                Etc26 = ""
                Etc27 = ""
                Etc28 = ""
                Etc29 = ""
                Etc3 = ""
                Etc30 = ""
                Etc4 = ""
                Etc5 = ""
                Etc6 = ""
                Etc7 = ""
                Etc8 = ""
                Etc9 = ""
                Extendcode = ""
                Gasan = ""
                Giwang = ""
                gsChk = ""
                Gu = ""
                Gumsaymd = ""
                Gyobu = 0
                Haesu = 0
                hCode = ""
                Htoyak = 0
                Hyul1 = ""
                Hyul2 = ""
                Hyul3 = ""
                Ilto = 0
                inCert = ""
                inSign = ""
                jCode = ""
                JGubun = ""
                Jinchal = ""
                Jkymd = ""
                jrAuto = 0
                Jumsu = 0
                Jy1 = ""
                Jy11 = 0
                Jy12 = ""
                Jy13 = ""
                Jy2 = ""
                Jy3 = ""
                Jy4 = ""
                Jy5 = ""
                kbChongto = 0
                kbGigan = ""
                kbGyobu = 0
                Key = ""
                Kind = ""
                Kumak = 0
                Kumak1 = 0
                lIlto = 0
                mcAuto = 0
                mCode = ""
                mIlto = 0
                Myung = ""
                NotPulv = ""
                oBasis = ""
                oChamgo = ""
                oChim = ""
                oChongto = 0
                odpCode = ""
                odpGubun = ""
                oExtendcode = ""
                oGiwang = ""
                oGonghyu = ""
                oGsChk = ""
                oGu = ""
                oHaesu = 0
                ohCode = ""
                oHyul1 = ""
                oHyul2 = ""
                oHyul3 = ""
                oIlto = 0
                oJinchal = ""
                OldJy = ""
                OldJyAuto = 0
                omCode = ""
                oNotPulv = ""
                OrderChongto = 0
                OrderDay = ""
                orderNumber = ""
                originIlto = 0
                oSeCode = ""
                oSend = ""
                oSimya = ""
                oStat = ""
                oWecode = ""
                oYongbup = ""
                puCert = ""
                puDate = ""
                puSign = ""
                puUser = ""
                rIlto = 0
                seCode = ""
                Send = ""
                Simya = ""
                Sungbun = ""
                SutakKiho = ""
                TewonYak = ""
                upCert = ""
                upSign = ""
                upUser = ""
                Username = ""
                Wecode = ""
                Yakgu = ""
                ybChasu = ""
                yCode = ""
                Yewe = ""
                Ymd = ""
                Yongbup = ""
                ysCode = ""
            End Sub
        End Structure

        Partial Public Structure kibonRecord
            ''' <summary>
            ''' kibonRead stores a ki_value at index ki_no only when 0 &lt;= ki_no &lt;=
            ''' UBound(KiYs). Numbers above 300 or below 0 are skipped silently. Its query orders
            ''' rows by ki_yuhyung then ki_symd and later rows overwrite earlier ones, so a
            ''' type-specific row beats the common '' row, and a later start beats an earlier one.
            ''' For example, a common 30 and a type row 20 for number 8 leave KiYs(8) = 20.
            ''' </summary>
            Public KiYs() As Double ' Base rates (kibon) by number
            Public Sub Initialize()
                ' 301 slots, indexes 0..300. bonRate reads KiYs(8), (9), (10) and (220), all
                ' inside this range, and divides by 100, so a stored 30 gives a rate of 0.30. A
                ' number that kibon never supplies stays 0, which makes the co-payment 0.
                ReDim KiYs(300)
            End Sub
        End Structure

        Partial Public Structure message4InRecord
            ''' <summary>
            ''' Message-4 data for one day, carried in calculateDateRecord.msg4R. Amount members are
            ''' Doubles and Ilsu/admIlsu/toyakIlsu/admToyakIlsu are Integers, while Gyobu and
            ''' admGyobu are Strings.
            ''' </summary>
            Public ackGubun As String
            Public admbonKumak As Double
            Public admchungKumak As Double
            Public admDate As String
            Public admdisNumber As String
            Public admdmdKumak As Double
            Public admdmdRest As Double
            Public admGyobu As String
            Public admGyobuYN As String
            Public admIlsu As Integer
            Public adminGubun As String
            Public admNumber As String
            Public admProgram As String
            Public admskCode As String
            Public admSpecialcode As String
            Public admToyakIlsu As Integer
            Public admType As String
            Public Auto As Double
            Public bonGubun As String
            Public bonKumak As Double
            Public canclientInfo As String
            Public canclientJumin As String
            Public canDate As String
            Public candmdRest As Double
            Public canType As String
            Public Chart As String
            Public chungKumak As Double
            Public Chymd As String
            Public clientInfo As String
            Public clientJumin As String
            Public disNumber As String
            Public dmdKumak As Double
            Public dmdRest As Double
            Public Etc1 As String
            Public Etc2 As String
            Public Etc3 As String
            Public Etc4 As String
            Public Etc5 As String
            Public giDup As Integer
            Public Gubun As String
            Public Gyobu As String
            Public GyobuYN As String
            Public Ibymd As String
            Public Ilsu As Integer
            Public inGubun As String
            Public Inymd As String
            Public Jabo As String
            Public Jongbl As String
            Public Jumin As String
            Public Kwamok As String
            Public outKiho As String
            Public requestYn As String
            Public Saup As String
            Public sendDate As String
            Public skCode As String
            Public SpecialCode As String
            Public Suname As String
            Public Sutak As String
            Public Teymd As String
            Public toyakIlsu As Integer
            Public Week As String
            Public Weibgu As String
            Public Yuhyung As String
            Public Yulaek As String
            Public Sub Initialize()
                ackGubun = ""
                admbonKumak = 0
                admchungKumak = 0
                admDate = ""
                admdisNumber = ""
                admdmdKumak = 0
                admdmdRest = 0
                admGyobu = ""
                admGyobuYN = ""
                admIlsu = 0
                adminGubun = ""
                admNumber = ""
                admProgram = ""
                admskCode = ""
                admSpecialcode = ""
                admToyakIlsu = 0
                admType = ""
                Auto = 0
                bonGubun = ""
                bonKumak = 0
                canclientInfo = ""
                canclientJumin = ""
                canDate = ""
                candmdRest = 0
                canType = ""
                Chart = ""
                chungKumak = 0
                Chymd = ""
                clientInfo = ""
                clientJumin = ""
                disNumber = ""
                dmdKumak = 0
                dmdRest = 0
                Etc1 = ""
                Etc2 = ""
                Etc3 = ""
                Etc4 = ""
                Etc5 = ""
                giDup = 0
                Gubun = ""
                Gyobu = ""
                GyobuYN = ""
                Ibymd = ""
                Ilsu = 0
                inGubun = ""
                Inymd = ""
                Jabo = ""
                Jongbl = ""
                Jumin = ""
                Kwamok = ""
                outKiho = ""
                requestYn = ""
                Saup = ""
                sendDate = ""
                skCode = ""
                SpecialCode = ""
                Suname = ""
                Sutak = ""
                Teymd = ""
                toyakIlsu = 0
                Week = ""
                Weibgu = ""
                Yuhyung = ""
                Yulaek = ""
            End Sub
        End Structure

        Partial Public Structure prescriptionCodeRecord
            ''' <summary>
            ''' Prescription line for a claim (ayRecord.pcR). Haesu, hToyak and Gyobu are Strings
            ''' here although treatmentRecord and jyRecord hold the corresponding values as numbers,
            ''' so moving them between records needs a conversion. Ilsu and Jojehaesu are Integers
            ''' and Chongto is a Double.
            ''' </summary>
            Public bonGubun As String
            Public Chongto As Double
            Public Dup As Integer
            Public Gu As String
            Public Gyobu As String
            Public Haesu As String
            Public hCode As String
            Public hToyak As String
            Public Ilsu As Integer
            Public Jojehaesu As Integer
            Public JT007 As String
            Public JT007Auto As Boolean
            Public JT019 As String
            Public Key As String
            Public mCode As String
            Public Myung As String
            Public seCode As String
            Public Yakgu As String
            Public yCode As String
            Public Yewe As String
            Public Ymd As String
            Public ysCode As String
            Public Sub Initialize()
                bonGubun = ""
                Chongto = 0
                Dup = 0
                Gu = ""
                Gyobu = ""
                Haesu = ""
                hCode = ""
                hToyak = ""
                Ilsu = 0
                Jojehaesu = 0
                JT007 = ""
                JT007Auto = False
                JT019 = ""
                Key = ""
                mCode = ""
                Myung = ""
                seCode = ""
                Yakgu = ""
                yCode = ""
                Yewe = ""
                Ymd = ""
                ysCode = ""
            End Sub
        End Structure

        Partial Public Structure simsaBatchRecord
            ''' <summary>
            ''' Batch flag plus note and statement rows. Exist starts False, and gcsR and gnsR start
            ''' with the spare element 0 only, so a fresh record has no rows to process.
            ''' </summary>
            Public Exist As Boolean
            Public gcsR() As gcRecord
            Public gnsR() As gnRecord
            Public Sub Initialize()
                Exist = False
                ReDim gcsR(0)
                ReDim gnsR(0)
            End Sub
        End Structure

        Partial Public Structure simsaCheckRecord
            ''' <summary>
            ''' The full claim under check: header giR and totals gtR, row arrays gc/ge/gn/gs/gy,
            ''' and the calculation inputs bonCalculate takes (totR, swR, kbysR, wjR, itR). Holding
            ''' them together lets one ByRef-passed value carry a whole claim. Because arrays are
            ''' references, copying this structure shares the row arrays between copies.
            ''' </summary>
            Public gcR() As gcRecord
            Public geR() As geRecord
            Public giR As giRecord
            Public gnR() As gnRecord
            Public gsR() As gsRecord
            Public gtR As gtRecord
            Public gyR() As gyRecord
            Public Hanbang As Boolean
            Public itR As ittRecord
            Public kbysR As kibonRecord
            Public swR As swRecord
            Public Symd As String
            Public totR As totalRecord
            Public toyakIlsu As Integer
            Public wjR As wjtRecord
            ''' <summary>
            ''' Sizes every row array to (0) and initializes each nested record, including kbysR, so
            ''' its KiYs exists before any rate lookup and totR starts from zero.
            ''' </summary>
            Public Sub Initialize()
                ReDim gcR(0)
                ReDim geR(0)
                giR.Initialize()
                ReDim gnR(0)
                ReDim gsR(0)
                gtR.Initialize()
                ReDim gyR(0)
                Hanbang = False
                itR.Initialize()
                kbysR.Initialize()
                swR.Initialize()
                Symd = ""
                totR.Initialize()
                toyakIlsu = 0
                wjR.Initialize()
            End Sub
        End Structure

        Partial Public Structure sjReqListRecord
            ''' <summary>
            ''' One row of a request list. Every member is a String, including the start/end dates
            ''' and sndDate.
            ''' </summary>
            Public birthDay As String
            Public Chart As String
            Public Eymd As String
            Public Jongbl As String
            Public Number As String
            Public Saup As String
            Public Sex As String
            Public sndDate As String
            Public sndUser As String
            Public Suname As String
            Public Symd As String
            Public Weibgu As String
            Public Yuhyung As String
            Public Sub Initialize()
                birthDay = ""
                Chart = ""
                Eymd = ""
                Jongbl = ""
                Number = ""
                Saup = ""
                Sex = ""
                sndDate = ""
                sndUser = ""
                Suname = ""
                Symd = ""
                Weibgu = ""
                Yuhyung = ""
            End Sub
        End Structure

        Partial Public Structure swRecord
            ''' <summary>
            ''' Day switches and flags for the calculation (calculateDateRecord.swR,
            ''' simsaCheckRecord.swR). bonCalculateReady sets Nai from the visit's Age, and
            ''' bonCalculate receives the record ByRef. Besides the Sw fields shared with ayRecord
            ''' it has Sw2, Sw21, Sw24 and Sw41; otherIndex is a String and otherIndexes an array.
            ''' </summary>
            Public bsType As String
            Public Cherbang As String
            Public choronaSupport As String
            Public chronicTestWork As String
            Public coronaConfrontationTherapy As String
            Public coronaHomeTheapyIndex As String
            Public coronaHomeTherapy As String
            Public coronaJangSisulVisit As String
            Public coronaPsySisulVisit As String
            Public coronaSisulTherapy As String
            Public coronaSisulVisit As String
            Public coronaTherapy As String
            Public coronaTherapyCenter As String
            Public fastAntigenTest As String
            Public Gajungyn As String
            Public Hanbang As Boolean
            Public herbsDisease As String
            Public herbsTestWork As String
            Public highRiskPregnant As String
            Public Hyupjinyn As String
            Public isInspect As Boolean
            Public isMT014 As Boolean
            Public MachiJumin As String
            Public MachiName As String
            Public MachiNo As String
            Public mediRePrescribe As String
            ''' <summary>
            ''' Set by bonCalculateReady to jrR.Age on every call. A value assigned here beforehand
            ''' is overwritten when the day is prepared.
            ''' </summary>
            Public Nai As Integer
            Public notAddIlsu As Boolean
            Public Npyn As String
            Public openTime As String
            Public opTestWork As String
            Public otherIndex As String
            ''' <summary>
            ''' Sized to (0) by Initialize, so its only element is the spare one until someone
            ''' ReDims it.
            ''' </summary>
            Public otherIndexes() As String
            Public otherStatus As Integer
            Public otherTherapy As String
            Public outConsult As String
            Public Outyn As String
            Public resClinic As String
            Public roomException As String
            Public sisulOutCheck As String
            Public smartTestWork As String
            Public susulChk As String
            Public Sw1 As String
            Public Sw12 As String
            Public Sw13 As String
            Public Sw16 As String
            Public Sw18 As String
            Public Sw2 As String
            Public Sw20 As String
            Public Sw21 As String
            Public Sw23 As String
            Public Sw24 As String
            Public Sw25 As String
            Public Sw26 As String
            Public Sw27 As String
            Public Sw28 As String
            Public Sw29 As String
            Public Sw3 As String
            Public Sw30 As String
            Public Sw31 As String
            Public Sw32 As String
            Public Sw33 As String
            Public Sw34 As String
            Public Sw35 As String
            Public Sw36 As String
            Public Sw37 As String
            Public Sw38 As String
            Public Sw39 As String
            Public Sw4 As String
            Public Sw40 As String
            Public Sw41 As String
            Public Sw44 As String
            Public Sw45 As String
            Public Sw46 As String
            Public Sw47 As String
            Public Sw5 As String
            Public Sw51 As String
            Public Sw52 As String
            Public Sw53 As String
            Public Sw6 As String
            Public Sw7 As String
            Public Sw8 As String
            Public Sw9 As String
            Public testWorkStatus As String
            Public Tusukyn As String
            Public vCode As String
            Public voucherTestWork As String
            Public vsCode As String
            Public wdrgImjongDate As String
            Public 보훈감면환자 As String
            Public 본인부담차등대상 As String
            Public 비대면진료시범사업 As String
            Public 상종구조전환진료의뢰 As String
            Public 상종구조전환회송관리 As String
            Public 외래산정특례협진여부 As String
            Public 일차의료만성질환 As String
            Public 일차의료만성질환시범사업 As String
            Public 일차의료방문진료시범사업 As String
            Public 일차의료방문진료특정대상자 As String
            Public 자립준비대상자 As String
            Public 장애인주치의 As String
            Public 장애인주치의검진바우처 As String
            Public 코로나19진단검사여부 As String
            ''' <summary>
            ''' Every String goes to "", Hanbang, isInspect, isMT014 and notAddIlsu go to False, Nai
            ''' and otherStatus to 0, and otherIndexes gets a fresh one-element array.
            ''' </summary>
            Public Sub Initialize()
                bsType = ""
                Cherbang = ""
                choronaSupport = ""
                chronicTestWork = ""
                coronaConfrontationTherapy = ""
                coronaHomeTheapyIndex = ""
                coronaHomeTherapy = ""
                coronaJangSisulVisit = ""
                coronaPsySisulVisit = ""
                coronaSisulTherapy = ""
                coronaSisulVisit = ""
                coronaTherapy = ""
                coronaTherapyCenter = ""
                fastAntigenTest = ""
                Gajungyn = ""
                Hanbang = False
                herbsDisease = ""
                herbsTestWork = ""
                highRiskPregnant = ""
                Hyupjinyn = ""
                isInspect = False
                isMT014 = False
                MachiJumin = ""
                MachiName = ""
                MachiNo = ""
                mediRePrescribe = ""
                Nai = 0
                notAddIlsu = False
                Npyn = ""
                openTime = ""
                opTestWork = ""
                otherIndex = ""
                ReDim otherIndexes(0)
                otherStatus = 0
                otherTherapy = ""
                outConsult = ""
                Outyn = ""
                resClinic = ""
                roomException = ""
                sisulOutCheck = ""
                smartTestWork = ""
                susulChk = ""
                Sw1 = ""
                Sw12 = ""
                Sw13 = ""
                Sw16 = ""
                Sw18 = ""
                Sw2 = ""
                Sw20 = ""
                Sw21 = ""
                Sw23 = ""
                Sw24 = ""
                Sw25 = ""
                Sw26 = ""
                Sw27 = ""
                Sw28 = ""
                Sw29 = ""
                Sw3 = ""
                Sw30 = ""
                Sw31 = ""
                Sw32 = ""
                Sw33 = ""
                Sw34 = ""
                Sw35 = ""
                Sw36 = ""
                Sw37 = ""
                Sw38 = ""
                Sw39 = ""
                Sw4 = ""
                Sw40 = ""
                Sw41 = ""
                Sw44 = ""
                Sw45 = ""
                Sw46 = ""
                Sw47 = ""
                Sw5 = ""
                Sw51 = ""
                Sw52 = ""
                Sw53 = ""
                Sw6 = ""
                Sw7 = ""
                Sw8 = ""
                Sw9 = ""
                testWorkStatus = ""
                Tusukyn = ""
                vCode = ""
                voucherTestWork = ""
                vsCode = ""
                wdrgImjongDate = ""
                보훈감면환자 = ""
                본인부담차등대상 = ""
                비대면진료시범사업 = ""
                상종구조전환진료의뢰 = ""
                상종구조전환회송관리 = ""
                외래산정특례협진여부 = ""
                일차의료만성질환 = ""
                일차의료만성질환시범사업 = ""
                일차의료방문진료시범사업 = ""
                일차의료방문진료특정대상자 = ""
                자립준비대상자 = ""
                장애인주치의 = ""
                장애인주치의검진바우처 = ""
                코로나19진단검사여부 = ""
            End Sub
        End Structure

        Partial Public Structure totalRecord
            ''' <summary>
            ''' Money totals of one day or claim. For a day, bonCalculateReady fills chongKumak and
            ''' yakKumak, then bonCalculate sets bonKumak = chongKumak x rate, rounded by RoundD to
            ''' 0 places, and chungKumak = chongKumak - bonKumak. With chongKumak 8,000, Yuhyung
            ''' "04", Weibgu "2" and KiYs(8) = 30, bonKumak is 2,400 and chungKumak 5,600. With
            ''' Yuhyung "06" bonKumak is 8,000; with any unlisted type it is 0.
            ''' </summary>
            Public ackGubun As String
            Public admSpecialCode As String
            Public allChongKumak As Double
            Public bonGubun As String
            Public bonKumak As Double
            Public boSikdae As Double
            Public cdBonKumak As Double
            Public cdChongKumak As Double
            ''' <summary>
            ''' Sum of all calculation line amounts of the day, including negative preset amounts.
            ''' bonCalculate tests it with &gt; 0, so a day whose lines net to 0 or less gets no Jy
            ''' "1" and no default ackGubun.
            ''' </summary>
            Public chongKumak As Double
            Public chunaBonKumak As Double
            Public chunaChongKumak As Double
            Public chunaChungKumak As Double
            ''' <summary>
            ''' Always the remainder chongKumak - bonKumak after bonCalculate, so the two parts add
            ''' back to the total whatever rounding RoundD applied to bonKumak.
            ''' </summary>
            Public chungKumak As Double
            Public coronaKumak As Double
            Public counselKumak As Double
            Public covidBonKumak As Double
            Public covidInjKumak As Double
            Public covMedBonKumak As Double
            Public covMedChongKumak As Double
            Public CTkumak As Double
            Public daebulKumak As Double
            Public diffBonKumak As Double
            Public diffChongKumak As Double
            Public disJinHaesu As Integer
            Public disJinKumak As Double
            Public drgSikdaeBon As Double
            Public drugMargin As Double
            Public exceptionCTKumak1 As Double
            Public exceptionCTKumak2 As Double
            Public exceptionKumak As Double
            Public exemptKumak As Double
            Public gasanSikdae As Double
            Public ghKumak As Double
            Public herbsBonPercent As Double
            Public herbsChongKumak As Double
            Public hideTuberKumak As Double
            Public houseBonKumak As Double
            Public houseChongKumak As Double
            Public hpBonKumak As Double
            Public hpChongKumak As Double
            Public hpvBonKumak As Double
            Public hpvChongKumak As Double
            Public hyBonKumak As Double
            Public ibBonKumak As Double
            Public ibChongKumak As Double
            Public ibChungKumak As Double
            Public ibwonKumak1 As Double
            Public ibwonKumak2 As Double
            Public ibwonRoomBonKumak As Double
            Public ibwonRoomChongKumak As Double
            Public inspectKumak As Double
            Public isolationRoomKumak As Double
            Public jaeryoKumak As Double
            Public jangKumak As Double
            Public jhBonKumak As Double
            Public jinHaesu As Integer
            Public jinKumak As Double
            Public jiwonKumak As Double
            Public laChongKumak As Double
            Public msChongKumak As Double
            Public msChongKumakEx As Double
            Public npInjKumak As Double
            Public opChongKumak As Double
            Public pBChungKumak As Double
            Public pBonKumak As Double
            Public psyChongKumak As Double
            Public requestKumak As Double
            Public resClinicKumak As Double
            Public satJinchal As Double
            Public shChongKumak As Double
            Public Sikdae As Double
            Public tejangKumak As Double
            Public trafficKumak As Double
            ''' <summary>
            ''' Part of chongKumak that comes from lines with hCode "03" or "04". It never includes
            ''' lines with other item codes.
            ''' </summary>
            Public yakKumak As Double
            Public yeweYakKumak As Double
            Public Sub Initialize()
                ackGubun = ""
                admSpecialCode = ""
                allChongKumak = 0
                bonGubun = ""
                bonKumak = 0
                boSikdae = 0
                cdBonKumak = 0
                cdChongKumak = 0
                chongKumak = 0
                chunaBonKumak = 0
                chunaChongKumak = 0
                chunaChungKumak = 0
                chungKumak = 0
                coronaKumak = 0
                counselKumak = 0
                covidBonKumak = 0
                covidInjKumak = 0
                covMedBonKumak = 0
                covMedChongKumak = 0
                CTkumak = 0
                daebulKumak = 0
                diffBonKumak = 0
                diffChongKumak = 0
                disJinHaesu = 0
                disJinKumak = 0
                drgSikdaeBon = 0
                drugMargin = 0
                exceptionCTKumak1 = 0
                exceptionCTKumak2 = 0
                exceptionKumak = 0
                exemptKumak = 0
                gasanSikdae = 0
                ghKumak = 0
                herbsBonPercent = 0
                herbsChongKumak = 0
                hideTuberKumak = 0
                houseBonKumak = 0
                houseChongKumak = 0
                hpBonKumak = 0
                hpChongKumak = 0
                hpvBonKumak = 0
                hpvChongKumak = 0
                hyBonKumak = 0
                ibBonKumak = 0
                ibChongKumak = 0
                ibChungKumak = 0
                ibwonKumak1 = 0
                ibwonKumak2 = 0
                ibwonRoomBonKumak = 0
                ibwonRoomChongKumak = 0
                inspectKumak = 0
                isolationRoomKumak = 0
                jaeryoKumak = 0
                jangKumak = 0
                jhBonKumak = 0
                jinHaesu = 0
                jinKumak = 0
                jiwonKumak = 0
                laChongKumak = 0
                msChongKumak = 0
                msChongKumakEx = 0
                npInjKumak = 0
                opChongKumak = 0
                pBChungKumak = 0
                pBonKumak = 0
                psyChongKumak = 0
                requestKumak = 0
                resClinicKumak = 0
                satJinchal = 0
                shChongKumak = 0
                Sikdae = 0
                tejangKumak = 0
                trafficKumak = 0
                yakKumak = 0
                yeweYakKumak = 0
            End Sub
        End Structure

        Partial Public Structure treatmentRecord
            ''' <summary>
            ''' One calculation line, built by bonCalculateReady from a jyRecord and stored in
            ''' calculateDateRecord.trR. Only a subset of the members is filled there: codes, price
            ''' and quantities, dates, keys and doctor data, plus Kumak, Kumak1, Gasan and inOut.
            ''' The bed, DRG, room and JT/JS members stay at their Initialize values until other
            ''' code sets them. Each new line is made with New and then Initialize, so its arrays
            ''' exist.
            ''' </summary>
            Public Amp As String
            Public autoSuga As Boolean
            Public Basis As String
            Public bedDay As String
            Public bedGubun As String
            Public bedIndex As Integer
            Public bedReason As String
            Public bedReasonText As String
            Public bedYmd As String
            Public bgR() As bedGubunRecord
            Public cDanga As Double
            Public cgR() As chamgoRecord
            Public Changeymd As String
            ''' <summary>
            ''' Always at least 1 on lines built by bonCalculateReady, because a zero or negative jy
            ''' Chongto is replaced by 1 when the line is copied.
            ''' </summary>
            Public Chongto As Double
            Public chunaDoctor As String
            Public chunaTerm As String
            Public covMedType As String
            ''' <summary>
            ''' trKumak multiplies this by Ilto, Haesu and Chongto, treating each zero factor as 1,
            ''' and rounds the product with RoundD to 0 places. Danga 1,000 with Ilto 0.5, Haesu 3
            ''' and Chongto 2 gives 3,000.
            ''' </summary>
            Public Danga As Double
            Public dhCode As String
            Public dmCode As String
            Public docKind As String
            Public docMeonheo As String
            Public dpGubun As String
            Public drgAddIbwonKumak As Double
            Public drgBaseIbwonKumak As Double
            Public drgGubun As String
            Public drgIndex As String
            Public drgNotItem As String
            Public drgPer As Double
            Public drugMargin As Double
            Public drugMarginCode As String
            Public ehCode As String
            Public emCode As String
            Public extendCode As String
            Public Fymd As String
            ''' <summary>
            ''' bonCalculateReady sets this to "1" on every line it builds, together with Kumak1 =
            ''' Kumak.
            ''' </summary>
            Public Gasan As String
            Public Gu As String
            Public Gumsaymd As String
            Public Haesu As Integer
            ''' <summary>
            ''' Compared after Trim against "03" and "04" when day totals are summed; only those two
            ''' add to yakKumak.
            ''' </summary>
            Public hCode As String
            Public hToyak As Double
            Public hyCode As String
            Public hyCodes() As String
            Public ibIndex As String
            Public ibwon2RoomKumak As Double
            Public ibwon2RoomKumak1 As Double
            Public ibwon2RoomKumak2 As Double
            Public ibwon2RoomKumakNP As Double
            Public ibwon3RoomKumak As Double
            Public ibwon3RoomKumak1 As Double
            Public ibwon3RoomKumak2 As Double
            Public ibwon3RoomKumakNP As Double
            Public ibwonKumak1 As Double
            Public ibwonKumak2 As Double
            Public Ilto As Double
            Public infectSupervision As String
            ''' <summary>
            ''' bonCalculateReady sets "Z" on every line it builds, marking it as an in-house line
            ''' written to the statement.
            ''' </summary>
            Public inOut As String
            Public jj006R() As jj006Record
            Public JJ007 As String
            Public JS005 As String
            Public JS006 As String
            Public JS007 As String
            Public JS008 As String
            Public JT001 As String
            Public JT007 As String
            Public JT007Auto As Boolean
            Public JT019 As String
            Public JT020 As String
            Public Junyong As String
            Public Key As String
            ''' <summary>
            ''' Taken from the jy line when that is non-zero, otherwise computed by trKumak. The
            ''' day's chongKumak is then increased by this value.
            ''' </summary>
            Public Kumak As Double
            Public Kumak1 As Double
            Public Kumak2 As Double
            Public Lymd As String
            Public maxIlto As Double
            Public mCode As String
            Public mDanga As Double
            Public notWDRG As String
            Public npAddSuga As String
            Public ohCode As String
            Public omCode As String
            ''' <summary>
            ''' Keeps the dose as it came from the jy line, so it still holds the entered Ilto after
            ''' Ilto itself is changed.
            ''' </summary>
            Public originIlto As Double
            Public restIlto As Double
            Public seCode As String
            Public shCode As String
            Public smCode As String
            Public sutakGu As String
            ''' <summary>
            ''' For a line built by bonCalculateReady, Ymd, Symd and Lymd all receive the same jy
            ''' Ymd, so each line starts out as a one-day span.
            ''' </summary>
            Public Symd As String
            Public tewonMedi As String
            Public tewonYak As String
            Public Wecode As String
            Public wJX999 As String
            Public Yakgu As String
            ''' <summary>
            ''' Never blank when the jy line has a ysCode, because a blank jy yCode falls back to
            ''' ysCode during the copy.
            ''' </summary>
            Public yCode As String
            Public Yewe As String
            Public Ymd As String
            Public Yoyangno As String
            Public ysCode As String
            Public ysMyung As String
            Public 일차의료만성질환 As String
            ''' <summary>
            ''' Gives bgR, cgR, hyCodes and jj006R one spare element each, resets the numbers to 0
            ''' and the Booleans to False. It has to run before the line is used, since a New
            ''' treatmentRecord starts with Nothing arrays and UBound on one of them throws.
            ''' </summary>
            Public Sub Initialize()
                Amp = ""
                autoSuga = False
                Basis = ""
                bedDay = ""
                bedGubun = ""
                bedIndex = 0
                bedReason = ""
                bedReasonText = ""
                bedYmd = ""
                ReDim bgR(0)
                cDanga = 0
                ReDim cgR(0)
                Changeymd = ""
                Chongto = 0
                chunaDoctor = ""
                chunaTerm = ""
                covMedType = ""
                Danga = 0
                dhCode = ""
                dmCode = ""
                docKind = ""
                docMeonheo = ""
                dpGubun = ""
                drgAddIbwonKumak = 0
                drgBaseIbwonKumak = 0
                drgGubun = ""
                drgIndex = ""
                drgNotItem = ""
                drgPer = 0
                drugMargin = 0
                drugMarginCode = ""
                ehCode = ""
                emCode = ""
                extendCode = ""
                Fymd = ""
                Gasan = ""
                Gu = ""
                Gumsaymd = ""
                Haesu = 0
                hCode = ""
                hToyak = 0
                hyCode = ""
                ReDim hyCodes(0)
                ibIndex = ""
                ibwon2RoomKumak = 0
                ibwon2RoomKumak1 = 0
                ibwon2RoomKumak2 = 0
                ibwon2RoomKumakNP = 0
                ibwon3RoomKumak = 0
                ibwon3RoomKumak1 = 0
                ibwon3RoomKumak2 = 0
                ibwon3RoomKumakNP = 0
                ibwonKumak1 = 0
                ibwonKumak2 = 0
                Ilto = 0
                infectSupervision = ""
                inOut = ""
                ReDim jj006R(0)
                JJ007 = ""
                JS005 = ""
                JS006 = ""
                JS007 = ""
                JS008 = ""
                JT001 = ""
                JT007 = ""
                JT007Auto = False
                JT019 = ""
                JT020 = ""
                Junyong = ""
                Key = ""
                Kumak = 0
                Kumak1 = 0
                Kumak2 = 0
                Lymd = ""
                maxIlto = 0
                mCode = ""
                mDanga = 0
                notWDRG = ""
                npAddSuga = ""
                ohCode = ""
                omCode = ""
                originIlto = 0
                restIlto = 0
                seCode = ""
                shCode = ""
                smCode = ""
                sutakGu = ""
                Symd = ""
                tewonMedi = ""
                tewonYak = ""
                Wecode = ""
                wJX999 = ""
                Yakgu = ""
                yCode = ""
                Yewe = ""
                Ymd = ""
                Yoyangno = ""
                ysCode = ""
                ysMyung = ""
                일차의료만성질환 = ""
            End Sub
        End Structure

        Partial Public Structure wjtRecord
            ''' <summary>
            ''' Insured person and workplace data, passed to bonCalculate as wjR. bonRate uses only
            ''' Jongbl from it, comparing the trimmed value with "2" and "7". For Yuhyung "05" those
            ''' two pick KiYs(10) and anything else picks KiYs(9). With KiYs(9) = 10, for example, a
            ''' day total of 5,000 gives a co-payment of 500. All members are Strings.
            ''' </summary>
            Public BirthDay As String
            Public Chymd As String
            Public Jongbl As String
            Public Jumin As String
            Public Jungno As String
            Public Piboname As String
            Public Sagoymd As String
            Public SaupKiho As String
            Public Sex As String
            Public SisulKiho As String
            Public Suname As String
            Public Sungkiho As String
            Public Upchemyung As String
            Public Wj12 As String
            Public Wj13 As String
            Public Wj15 As String
            Public Wj16 As String
            Public Wj17 As String
            Public Wj2 As String
            Public Wj3 As String
            Public Sub Initialize()
                BirthDay = ""
                Chymd = ""
                Jongbl = ""
                Jumin = ""
                Jungno = ""
                Piboname = ""
                Sagoymd = ""
                SaupKiho = ""
                Sex = ""
                SisulKiho = ""
                Suname = ""
                Sungkiho = ""
                Upchemyung = ""
                Wj12 = ""
                Wj13 = ""
                Wj15 = ""
                Wj16 = ""
                Wj17 = ""
                Wj2 = ""
                Wj3 = ""
            End Sub
        End Structure

        Partial Public Structure ysCodeListRecord
            ''' <summary>
            ''' One code line held in ayRecord.ylR. Danga, Ilto, originIlto, hToyak and Chongto are
            ''' Doubles and Haesu is an Integer, the same types treatmentRecord uses, so price and
            ''' dose values move between the two without conversion. Auto is a Double, while Dup and
            ''' Seq are Integers.
            ''' </summary>
            Public Amp As String
            Public Auto As Double
            Public autoSuga As Boolean
            Public Chongto As Double
            Public Danga As Double
            Public Dup As Integer
            Public Gu As String
            Public Haesu As Integer
            Public hToyak As Double
            Public Ilto As Double
            Public Jinchal As String
            Public originIlto As Double
            Public Seq As Integer
            Public yCode As String
            Public Yewe As String
            Public Ymd As String
            Public Yongbup As String
            Public ysCode As String
            Public ysMyung As String
            Public Sub Initialize()
                Amp = ""
                Auto = 0
                autoSuga = False
                Chongto = 0
                Danga = 0
                Dup = 0
                Gu = ""
                Haesu = 0
                hToyak = 0
                Ilto = 0
                Jinchal = ""
                originIlto = 0
                Seq = 0
                yCode = ""
                Yewe = ""
                Ymd = ""
                Yongbup = ""
                ysCode = ""
                ysMyung = ""
            End Sub
        End Structure
    End Class
End Namespace
