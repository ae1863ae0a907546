' Shared record structures and lookup helpers for a claims workflow that reads and writes MySQL
' through My_SELECT and My_EXECUTE, mostly on the shared connection myCon. Most lookups build SQL
' by quoting caller values through SqlText, run the query, read only the first row, and fall back
' to 0, an empty string, False or a fixed text when nothing matches. Several code-to-name
' functions turn single-letter or numeric codes into display labels. Module fields hold state
' shared across the program: EDISendDir and edR for EDI folders, the Skgo, SkDel and NewonYmd
' arrays, the current user cUsrR (which diTableInsert reads), and a care object created by
' reflection. EDIDirSeek must run before code that reads EDISendDir, because it is the only code
' here that sets it.
Option Explicit On
Option Strict Off

Imports System.IO
Imports cspModCommon.modCommon
Imports cspCalculateStructure.clsCalculateStructure

Public Module modChunggu
    ''' <summary>
    ''' Holds a string array indexed by position. Initialize gives it eight slots, 0 through 7, so
    ''' callers may use a 1-based index up to 7 as well as index 0.
    ''' </summary>
    Public Structure DayMatrix
        Dim Yoil() As String
        Sub Initialize()
            ' Erase followed by ReDim Preserve yields a fresh array of eight Nothing entries, so
            ' nothing from an earlier use survives a call to Initialize.
            Erase Me.Yoil
            ReDim Preserve Me.Yoil(7)
        End Sub
    End Structure
    ''' <summary>
    ''' Groups the string fields of one record, plus a free text field and an array. It is embedded
    ''' twice in chungRecord, as scrR and ecrR.
    ''' </summary>
    Public Structure careRecord
        Dim Yuhyung As String
        Dim Jongbl As String
        Dim Saupkiho As String
        Dim Gongsang As String
        Dim Chymd As String
        Dim Symd As String
        Dim Eymd As String
        Dim Resymd As String
        Dim resGubun As String
        Dim disRegPrsonText As String
        Dim disRegPrson() As String
        Public Sub Initialize()
            Me.Yuhyung = ""
            Me.Jongbl = ""
            Me.Saupkiho = ""
            Me.Gongsang = ""
            Me.Chymd = ""
            Me.Symd = ""
            Me.Eymd = ""
            Me.Resymd = ""
            Me.resGubun = ""
            Me.disRegPrsonText = ""
            ' The array is cleared and re-created with one element, index 0, so code that indexes
            ' or extends disRegPrson finds a non-Nothing array after Initialize.
            Erase Me.disRegPrson
            ReDim Preserve Me.disRegPrson(0)
        End Sub
    End Structure

    ''' <summary>
    ''' Resets only the first seven string fields of the record it receives by reference. Unlike
    ''' careRecord.Initialize, it leaves Resymd, resGubun, disRegPrsonText and disRegPrson
    ''' unchanged, so a caller needing a full reset must call Initialize instead.
    ''' </summary>
    Public Sub CareRecordInitialize(ByRef crR As careRecord)
        crR.Yuhyung = ""
        crR.Jongbl = ""
        crR.Saupkiho = ""
        crR.Gongsang = ""
        crR.Chymd = ""
        crR.Symd = ""
        crR.Eymd = ""
    End Sub
    ''' <summary>
    ''' Flat record of strings, counts and Double amounts. It has no Initialize method, so a new
    ''' instance has Nothing strings and zero numbers until its fields are assigned.
    ''' </summary>
    Public Structure giRec
        Dim Week As String
        Dim Saup As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim ackGubun As String
        Dim Inymd As String
        Dim Dup As Integer
        Dim Jy As String
        Dim Yulaek As String
        Dim Sutak As String
        Dim saupKiho As String
        Dim Jungno As String
        Dim Piboname As String
        Dim Suname As String
        Dim Jumin As String
        Dim Machino As String
        Dim Ilsu As Integer
        Dim Kigan As Integer
        Dim Naewonil As String
        Dim Hap1 As Double
        Dim Hap2 As Double
        Dim gasanYul As Integer
        Dim Gasankum As Long
        Dim Chong As Double
        Dim Bon As Double
        Dim Chung As Double
        Dim Gongsangchk As String
        Dim Chohaesu As Integer
        Dim choSimHaesu As Integer
        Dim Jaehaesu As Integer
        Dim jaeSimHaesu As Integer
        Dim Balhanghaesu As Integer
        Dim ctChong As Double
        Dim mriChong As Double
        Dim Jongbl As String
        Dim jangKiKum As Double
        Dim machiName As String
        Dim machiJumin As String
        Dim FIbymd As String
        Dim Ibymd As String
        Dim Chymd As String
        Dim Teymd As String
        Dim chojinTime As String
        Dim teTime As String
        Dim gongjeChk As String
        Dim gongjeNo As String
        Dim Ilyun As String
        Dim beforeIlyun As String
        Dim prevJupsuno As String
        Dim Chunggu As String
        Dim simsaChasu As String
        Dim Jupsuno As String
        Dim nextIlyun As String
        Dim Sayu As String
        Dim Style As String
        Dim jinchalHaesu As Integer
        Dim jinChongKum As Double
        Dim chaChungKum As Double
        Dim okChk As String
        Dim username As String
        Dim DabulKum As Double
        Dim ChongKumak As Double
        Dim BChung As Double
        Dim BChong As Double
        Dim AChong As Double
        Dim sjGubun As String
        Dim Jiwon As Double
        Dim BohunKumak As Double
        Dim Bohun As String
        Dim BohunNO As String
        Dim disChoSimHaesu As Integer
        Dim disJaeSimHaesu As Integer
        Dim disJinchalHaesu As Integer
        Dim disJinChongKum As Double
        Dim drgCode As String
        Dim drgSebu As String
        Dim sChong As Double
        Dim drugMargin As Double
        Dim JaboYn As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim Etc6 As String
        Dim Etc7 As String
        Dim Etc8 As String
        Dim Etc9 As String
        Dim Etc10 As String
        Dim AChongKumak As Double
        Dim bhBonKumak As Double
        Dim jaboKiho As String
        Dim acceptNO As String
        Dim vouchNO As String
        Dim pChongKumak As Double
        Dim pBonKumak As Double
        Dim pChungKumak As Double
        Dim pBChungKumak As Double
        Dim Age As Integer
        Dim Etc11 As String
        Dim Etc12 As String
        Dim Etc13 As String
        Dim Etc14 As String
        Dim Etc15 As String
    End Structure

    ''' <summary>
    ''' Holds the selection and filter values for a run (ranges such as StartJy/EndJy,
    ''' StartChart/EndChart and StartSaupkiho/EndSaupkiho) next to per-row fields. Initialize sets
    ''' every string to empty, giDup to 0 and Sutak to False.
    ''' </summary>
    Public Structure GumData
        Dim Week As String
        Dim Section As String
        Dim Saup As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim ackGubun As String
        Dim Inymd As String
        Dim Yulaek As String
        Dim giDup As Integer

        Dim Jy As String
        Dim StartJy As String
        Dim EndJy As String
        Dim Ilyun As String
        Dim DD As String
        Dim Firstymd As String
        Dim Lastymd As String
        Dim StartSaupkiho As String
        Dim EndSaupkiho As String
        Dim StartChart As String
        Dim EndChart As String

        Dim Ymd As String
        Dim FIbymd As String
        Dim Ibymd As String
        Dim Chungymd As String
        Dim Teymd As String
        Dim Sutak As Boolean
        Dim SutakGu As String
        Dim Naewonil As String
        Dim Suname As String
        Dim saupKiho As String
        Dim checkGubun As String
        Dim jaboYN As String
        Dim checkIlyun As String
        Dim itVcode As String
        Dim Jumin As String
        Dim itSanghae As String
        Dim jupsuNO As String
        Dim Gongsang As String

        Sub Initialize()
            Me.Week = ""
            Me.Section = ""
            Me.Saup = ""
            Me.Weibgu = ""
            Me.Chart = ""
            Me.Yuhyung = ""
            Me.ackGubun = ""
            Me.Inymd = ""
            Me.Yulaek = ""
            Me.giDup = 0

            Me.Jy = ""
            Me.StartJy = ""
            Me.EndJy = ""
            Me.Ilyun = ""
            Me.DD = ""
            Me.Firstymd = ""
            Me.Lastymd = ""
            Me.StartSaupkiho = ""
            Me.EndSaupkiho = ""
            Me.StartChart = ""
            Me.EndChart = ""

            Me.Ymd = ""
            Me.FIbymd = ""
            Me.Ibymd = ""
            Me.Chungymd = ""
            Me.Teymd = ""
            Me.Sutak = False
            Me.SutakGu = ""
            Me.Naewonil = ""
            Me.Suname = ""
            Me.saupKiho = ""

            Me.checkGubun = ""
            Me.jaboYN = ""
            Me.checkIlyun = ""
            Me.itVcode = ""
            Me.Jumin = ""
            Me.itSanghae = ""
            Me.jupsuNO = ""
            Me.Gongsang = ""
        End Sub
    End Structure

    Public Structure Newonilsu
        Dim Newon As String
    End Structure

    ''' <summary>
    ''' Record of string fields with an Initialize that blanks every one of them. It carries the
    ''' same descriptive fields as errorListRecord together with the per-error fields of
    ''' errorRecord.
    ''' </summary>
    Public Structure errorTableRecord
        Dim Index As String
        Dim Saup As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Ymd As String
        Dim Suname As String
        Dim Ibymd As String
        Dim Startymd As String
        Dim Endymd As String
        Dim Jabo As String
        Dim Kwamok As String
        Dim Jy As String
        Dim errorCode As String
        Dim errorName As String
        Dim ysCode As String
        Dim yCode As String
        Dim ysMyung As String
        Dim Extend As String
        Dim itVcode As String
        Dim itSanghae As String
        Dim Key As String

        Sub Initialize()
            Me.Index = ""
            Me.Saup = ""
            Me.Weibgu = ""
            Me.Chart = ""
            Me.Yuhyung = ""
            Me.Ymd = ""
            Me.Suname = ""
            Me.Ibymd = ""
            Me.Startymd = ""
            Me.Endymd = ""
            Me.Jabo = ""
            Me.Kwamok = ""
            Me.Jy = ""
            Me.errorCode = ""
            Me.errorName = ""
            Me.ysCode = ""
            Me.yCode = ""
            Me.ysMyung = ""
            Me.Extend = ""
            Me.itVcode = ""
            Me.itSanghae = ""
            Me.Key = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Pairs an errorSubject with an errorName. DBEntri holds an array of these in eclR.
    ''' </summary>
    Public Structure errorCodeListRecord
        Dim errorSubject As String
        Dim errorName As String
        Sub Initialize()
            Me.errorSubject = ""
            Me.errorName = ""
        End Sub
    End Structure
    ''' <summary>
    ''' One error entry. errorListRecord collects these in its erR array, with a counter beside the
    ''' array.
    ''' </summary>
    Public Structure errorRecord
        Dim Index As String
        Dim Jy As String
        Dim errorCode As String
        Dim errorName As String
        Dim Ymd As String
        Dim ysCode As String
        Dim yCode As String
        Dim ysMyung As String
        Dim Extend As String
        Sub Initialize()
            Me.Index = ""
            Me.Jy = ""
            Me.errorCode = ""
            Me.errorName = ""
            Me.Ymd = ""
            Me.ysCode = ""
            Me.yCode = ""
            Me.ysMyung = ""
            Me.Extend = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Describes one row and the errors found on it. Initialize zeroes the four counters and leaves
    ''' erR with a single element at index 0.
    ''' </summary>
    Public Structure errorListRecord
        Dim Saup As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Ymd As String
        Dim Suname As String
        Dim Ibymd As String
        Dim Startymd As String
        Dim Endymd As String
        Dim Jabo As String
        Dim Kwamok As String
        Dim itVcode As String
        Dim itSanghae As String
        Dim errorCount As Integer
        Dim jaeryoCount As Integer
        Dim extendCount As Integer
        Dim junyongCount As Integer
        Dim erR() As errorRecord

        Sub Initialize()
            Me.Saup = ""
            Me.Weibgu = ""
            Me.Chart = ""
            Me.Yuhyung = ""
            Me.Ymd = ""
            Me.Suname = ""
            Me.Ibymd = ""
            Me.Startymd = ""
            Me.Endymd = ""
            Me.Jabo = ""
            Me.Kwamok = ""
            Me.itVcode = ""
            Me.itSanghae = ""
            Me.errorCount = 0
            Me.jaeryoCount = 0
            Me.extendCount = 0
            Me.junyongCount = 0
            ' Erase then ReDim Preserve to index 0 leaves one empty errorRecord slot, so code that
            ' appends by resizing erR always starts from a non-Nothing array.
            Erase Me.erR
            ReDim Preserve Me.erR(0)
        End Sub
    End Structure

    ''' <summary>
    ''' Plain record with no Initialize, so its strings start as Nothing. The module-level array
    ''' SkDel holds values of this type.
    ''' </summary>
    Public Structure SkDelRecord
        Dim Code As String
        Dim Myung As String
        Dim Kwamok As String
        Dim Gymd As String
        Dim Gyul As String
        Dim Sang As String
        Dim Tki As String
        Dim skGubun As String
    End Structure

    ''' <summary>
    ''' Same code fields as SkDelRecord plus Jinchal and extra fields. Initialize blanks them all
    ''' except reIn, which it sets to the text "0" rather than an empty string. The module array
    ''' Skgo holds values of this type.
    ''' </summary>
    Public Structure Skgogo
        Dim Jinchal As String
        Dim Code As String
        Dim Myung As String
        Dim Kwamok As String
        Dim Gymd As String
        Dim Gyul As String
        Dim Sang As String
        Dim Tki As String
        Dim skGubun As String
        Dim docKind As String
        Dim docMeonheo As String
        Dim Part As String
        Dim reIn As String

        Sub Initialize()
            Me.Jinchal = ""
            Me.Code = ""
            Me.Myung = ""
            Me.Kwamok = ""
            Me.Gymd = ""
            Me.Gyul = ""
            Me.Sang = ""
            Me.Tki = ""
            Me.skGubun = ""
            Me.docKind = ""
            Me.docMeonheo = ""
            Me.Part = ""
            Me.reIn = "0"
        End Sub
    End Structure

    ''' <summary>
    ''' Bundles the settings for one run: many flag and code strings, Boolean check switches, an
    ''' embedded errorListRecord, an errorCodeListRecord array and a calculateDataSetRecord from
    ''' clsCalculateStructure.
    ''' </summary>
    Public Structure DBEntri
        Dim dbYh As String
        Dim dbWeek As String
        Dim dbOldWeek As String
        Dim dbSaup As String
        Dim dbSde As String
        Dim dbGubun As String
        Dim dbChasu As String
        Dim dbOldChasu As String
        Dim dbYuh As String
        Dim dbYuhyung As String
        Dim dbYm As String
        Dim dbWeibgu As String
        Dim dbSutak As String
        Dim dbGongjae As Boolean
        Dim dbAllChart As Boolean
        Dim dbStartChart As String
        Dim dbEndChart As String
        Dim dbYuhyungMyung As String
        Dim dbChGubun As String
        Dim dbName As String
        Dim dbJDbName As String
        Dim dbGDbName As String
        Dim dbGDir As String
        Dim dbSymd As String
        Dim dbEymd As String
        Dim dbGcnt As Integer
        Dim dbsjSymd As String
        Dim dbsjEymd As String
        Dim dbGFile As String
        Dim dbOFile As String
        Dim dbJr As String
        Dim dbJn As String
        Dim dbJc As String
        Dim dbJs As String
        Dim dbJy As String
        Dim dbKb As String
        Dim dbDAebul As Boolean
        Dim dbHcode As String
        Dim dbMcode As String
        Dim dbAdd As String
        Dim dbJaboKiho As String
        Dim dbIbwonAdd As String
        Dim dbAChasu As String
        Dim dbAFile As String
        Dim dbVersion As String
        Dim dbChunggu As Short
        Dim dbSiteID As String
        Dim dbBuseoID As String
        Dim dbTitle As String
        Dim dbChungguNO As String
        Dim dbChamgo As String
        Dim dbCymd As String
        Dim dbPGubun As String
        Dim dbPVersion As String
        Dim dbSYuhyung As String
        Dim dbEYuhyung As String
        Dim dbPrevCheck As Integer
        Dim dbDivision As String
        Dim dbWDRGLicense As String
        Dim dbNotCareAdmissionCheck As Boolean
        Dim dbNotEndCheck As Boolean
        Dim dbNotJuminCheck As Boolean
        Dim dbNotDuplicateCheck As Boolean
        Dim dbNotSkCheck As Boolean
        Dim dbDeleteCheck As Boolean
        Dim dbBowanCheck As Boolean
        Dim dbNurakCheck As Boolean
        Dim dbChunaExist As Boolean
        Dim dbNotLimit As Boolean
        Dim dbDRGNew As Boolean

        ''' <summary>
        ''' Embedded error list. Initialize resets it through its own Initialize, so its erR array
        ''' also comes back with one slot.
        ''' </summary>
        Dim elR As errorListRecord
        Dim eclR() As errorCodeListRecord
        Dim errorTable As String
        Dim dbCategory As String
        Dim dbDRGNotRound As Boolean
        Dim dbSChart As String
        Dim dbEChart As String
        Dim dbScahrtCheck As Boolean
        Dim dbAEndCheck As Boolean
        Dim dbAutoEndOkchk As String

        Dim cdsR As calculateDataSetRecord

        ''' <summary>
        ''' Resets the fields listed here. dbSChart, dbEChart, dbScahrtCheck, dbAEndCheck and
        ''' dbAutoEndOkchk are not touched, so on a reused instance they keep their earlier values.
        ''' </summary>
        Sub Initialize()
            Me.dbYh = ""
            Me.dbWeek = ""
            Me.dbOldWeek = ""
            Me.dbSaup = ""
            Me.dbSde = ""
            Me.dbGubun = ""
            Me.dbChasu = ""
            Me.dbOldChasu = ""
            Me.dbYuh = ""
            Me.dbYuhyung = ""
            Me.dbYm = ""
            Me.dbWeibgu = ""
            Me.dbSutak = ""
            Me.dbGongjae = False
            Me.dbAllChart = False
            Me.dbStartChart = ""
            Me.dbEndChart = ""
            Me.dbYuhyungMyung = ""
            Me.dbChGubun = ""
            Me.dbName = ""
            Me.dbJDbName = ""
            Me.dbGDbName = ""
            Me.dbGDir = ""
            Me.dbSymd = ""
            Me.dbEymd = ""
            Me.dbGcnt = 0
            Me.dbsjSymd = ""
            Me.dbsjEymd = ""
            Me.dbGFile = ""
            Me.dbOFile = ""
            Me.dbJr = ""
            Me.dbJn = ""
            Me.dbJc = ""
            Me.dbJs = ""
            Me.dbJy = ""
            Me.dbKb = ""
            Me.dbDAebul = False
            Me.dbHcode = ""
            Me.dbMcode = ""
            Me.dbAdd = ""
            Me.dbJaboKiho = ""
            Me.dbIbwonAdd = ""
            Me.dbAChasu = ""
            Me.dbAFile = ""
            Me.dbVersion = ""
            Me.dbChunggu = 0
            Me.dbSiteID = ""
            Me.dbBuseoID = ""
            Me.dbTitle = ""
            Me.dbChungguNO = ""
            Me.dbChamgo = ""
            Me.dbCymd = ""
            Me.dbPGubun = ""
            Me.dbPVersion = ""
            Me.dbSYuhyung = ""
            Me.dbEYuhyung = ""
            Me.dbPrevCheck = 0
            Me.dbDivision = ""
            Me.dbWDRGLicense = ""
            Me.dbNotCareAdmissionCheck = False
            Me.dbNotEndCheck = False
            Me.dbNotJuminCheck = False
            Me.dbNotDuplicateCheck = False
            Me.dbNotSkCheck = False
            Me.dbDeleteCheck = False
            Me.dbBowanCheck = False
            Me.dbNurakCheck = False
            Me.dbChunaExist = False
            Me.dbNotLimit = False
            Me.dbDRGNew = False

            Me.elR.Initialize()
            Erase Me.eclR
            ReDim Preserve Me.eclR(0)

            Me.errorTable = ""
            Me.dbCategory = ""
            Me.dbDRGNotRound = False
            ' The order matters only as far as the calls show: cdsR is first reset through its own
            ' Initialize and only then asked to run DSCreate.
            Me.cdsR.Initialize()
            Me.cdsR.DSCreate()
        End Sub
    End Structure

    ''' <summary>
    ''' Accumulator for totals read by giTotalSeek. Counts are Integer, Kigan is Long and every
    ''' amount is Double. Initialize zeroes all of them.
    ''' </summary>
    Public Structure giTotalRecord
        Dim Ilsu As Integer
        Dim Kigan As Long
        Dim Count As Integer
        Dim chongKumak As Double
        Dim bonKumak As Double
        Dim chungKumak As Double
        Dim jangKumak As Double
        Dim sangKumak As Double
        Dim daebulKumak As Double
        Dim chaChungKumak As Double
        Dim allChongKumak As Double
        Dim bChungKumak As Double
        Dim jiwonKumak As Double
        Dim aChongKumak As Double
        Dim bhBonKumak As Double
        Dim pChongKumak As Double
        Dim pbonKumak As Double
        Dim pChungKumak As Double
        Dim pbChungKumak As Double
        Dim aChong As Double
        Dim bChong As Double

        Sub Initialize()
            Me.Ilsu = 0
            Me.Kigan = 0
            Me.Count = 0
            Me.chongKumak = 0
            Me.bonKumak = 0
            Me.chungKumak = 0
            Me.jangKumak = 0
            Me.sangKumak = 0
            Me.daebulKumak = 0
            Me.chaChungKumak = 0
            Me.allChongKumak = 0
            Me.bChungKumak = 0
            Me.jiwonKumak = 0
            Me.aChongKumak = 0
            Me.bhBonKumak = 0
            Me.pChongKumak = 0
            Me.pbonKumak = 0
            Me.pChungKumak = 0
            Me.pbChungKumak = 0
            Me.aChong = 0
            Me.bChong = 0
        End Sub
    End Structure
    ''' <summary>
    ''' External function exported by Wktitcp.DLL. It takes an Integer opcode and returns a Boolean;
    ''' the work behind the call is inside the DLL.
    ''' </summary>
    Public Declare Function WebediOpen Lib "Wktitcp.DLL" (ByVal nOpcode As Integer) As Boolean
    ''' <summary>
    ''' Directory paths for EDI work. The module field edR holds one instance, but nothing in this
    ''' module fills it in.
    ''' </summary>
    Public Structure EDIDirRecord
        Dim KTDir As String
        Dim KTWEBDir As String
        Dim KTDLLPath As String
        Dim HIRADir As String
        Dim HIRAEDIDir As String
        Dim HIRAAcceptDIR As String
        Dim EDIAcceptDIR As String
    End Structure
    ''' <summary>
    ''' Send folder for EDI files, ending in a backslash. It is set only by EDIDirSeek, which
    ''' assigns it before any early return.
    ''' </summary>
    Public EDISendDir As String
    Public edR As EDIDirRecord

    ''' <summary>
    ''' Descriptive fields for one person and stay, plus two careRecord values, scrR and ecrR, and a
    ''' free text Bigo.
    ''' </summary>
    Public Structure chungRecord
        Dim Saup As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Suname As String
        Dim Jumin As String
        Dim Jinchal As String
        Dim Saupkiho As String
        Dim saupkihoName As String
        Dim Gongsang As String
        Dim FIbymd As String
        Dim Ibymd As String
        Dim Startymd As String
        Dim Endymd As String
        Dim Gubun As String
        Dim Jabo As String
        Dim Jongbl As String
        Dim motherJumin As String
        Dim motherName As String
        Dim scrR As careRecord
        Dim ecrR As careRecord
        Dim Bigo As String
    End Structure

    Public NewonYmd() As Newonilsu
    Public Skgo() As Skgogo
    Public SkDel() As SkDelRecord
    Public NewMoni As Boolean = False
    Public cUsrR As cspVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' Module field initializers run when the module is first accessed, so the reflection load of
    ''' cspCareSupply.dll happens then and not when a caller first uses clsCareObject.
    ''' </summary>
    Public clsCareObject As Object = DllReflection("cspCareSupply.dll", "clsCareSupply")
    Public programClosed As Boolean = False

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString so it can sit inside single quotes in a SQL
    ''' literal. A Nothing value becomes an empty string first. Callers still add the surrounding
    ''' quotes themselves.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Looks up the jr_auto key of the row in table jrTbl that matches the given keys, skipping
    ''' rows whose jr_dc is '1'. The result comes from the first row returned; with no match it
    ''' returns 0 and sets Chojae to empty. With chamgoAdd True the Jinchal filter is dropped and
    ''' Jinchal is overwritten with the value from the matched row.
    ''' </summary>
    Public Function jrAutoSeek(ByVal tCon As MySql.Data.MySqlClient.MySqlConnection, ByVal jrTbl As String,
                               ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String,
                               ByVal Yuhyung As String, ByRef Jinchal As String, ByVal Ymd As String,
                               ByVal dBName As String, Optional chamgoAdd As Boolean = False, Optional ByRef Chojae As String = "") As Double
        Dim jrR As DataTable
        Dim SqlStr As String

        ' jrTbl goes straight into the FROM clause without SqlText, so it has to be a table name,
        ' not a value.
        SqlStr = " SELECT jr_auto, jr_jinchal, jr_chojae FROM " & jrTbl & " "
        SqlStr = SqlStr & vbCrLf & " WHERE jr_saup = '" & SqlText(Saup) & "' "
        SqlStr = SqlStr & vbCrLf & " AND jr_weibgu = '" & SqlText(Weibgu) & "' "
        SqlStr = SqlStr & vbCrLf & " AND jr_chart = '" & SqlText(Chart) & "' "
        SqlStr = SqlStr & vbCrLf & " AND jr_yuhyung = '" & SqlText(Yuhyung) & "' "
        ' With chamgoAdd False the passed Jinchal narrows the match. With it True any Jinchal
        ' matches, and the one that was found is handed back through the ByRef parameter.
        If chamgoAdd = False Then
            SqlStr = SqlStr & vbCrLf & " AND jr_jinchal = '" & SqlText(Jinchal) & "' "
        End If
        SqlStr = SqlStr & vbCrLf & " AND jr_ymd = '" & SqlText(Ymd) & "' "
        SqlStr = SqlStr & vbCrLf & " AND jr_dc <> '1' "
        ' The query runs on the caller's connection tCon and database dBName, not on the module's
        ' myCon.
        jrR = My_SELECT(tCon, SqlStr, dBName)

        If jrR.Rows.Count = 0 Then
            Chojae = ""
            jrAutoSeek = 0
        Else
            ' Appending an empty string turns a DBNull column into "" before Trim, so a null
            ' jr_chojae comes back as an empty Chojae.
            Chojae = Trim(jrR.Rows(0).Item("jr_chojae") & "")
            If chamgoAdd = True Then Jinchal = Trim(jrR.Rows(0).Item("jr_jinchal") & "")

            ' jr_auto is returned as Double through implicit conversion, which Option Strict Off
            ' permits.
            jrAutoSeek = jrR.Rows(0).Item("jr_auto")
        End If

        jrR = Nothing
    End Function

    ''' <summary>
    ''' Turns one DataRow into the comma-separated value list of an INSERT, without the enclosing
    ''' parentheses. Numeric columns (Int16/32/64, Decimal, Double, Single) are written bare, or as
    ''' NULL when DBNull. Every other type is passed through GetStr and wrapped in single quotes.
    ''' For example, an Int32 5 followed by the text "ab" gives " 5 " then a CRLF and ", 'ab' ".
    ''' </summary>
    Public Function TableInsert(ByVal dR As DataRow) As String
        Dim I As Integer
        Dim strSql As String

        strSql = ""
        With dR.Table
            For I = 0 To .Columns.Count - 1
                ' The column type is matched on its full type name text. Types outside the listed
                ' numeric names, such as Byte or Boolean, fall into the quoted-text branch.
                Select Case .Columns(I).DataType.ToString()
                    Case "System.Int16", "System.Int32", "System.Int64", "System.Decimal", "System.Double", "System.Single"
                        ' The first column starts the string fresh and the ones after it are
                        ' prefixed with a CRLF and a comma. For a table with no columns the loop
                        ' does not run and the result is an empty string.
                        If I = 0 Then
                            strSql = " " & If(IsDBNull(dR(I)), "NULL", dR(I).ToString()) & " "
                        Else
                            strSql = strSql & vbCrLf & ", " & If(IsDBNull(dR(I)), "NULL", dR(I).ToString()) & " "
                        End If
                    Case Else
                        If I = 0 Then
                            ' Non-numeric DBNull values are not turned into NULL: DBNull & ""
                            ' gives "", so they are written as ''.
                            strSql = " '" & GetStr(Trim(dR(I) & ""), 0) & "' "
                        Else
                            strSql = strSql & vbCrLf & ", '" & GetStr(Trim(dR(I) & ""), 0) & "' "
                        End If
                End Select
            Next
        End With
        TableInsert = strSql
    End Function
    ''' <summary>
    ''' Finds the ndis_gongsang value whose period holds Ymd (ndis_symd &lt;= Ymd &lt; ndis_eymd)
    ''' for the given index and encrypted Jumin, and returns the dates of that period through Symd
    ''' and Eymd. When several periods match, the one with the latest start is used. With no match
    ''' it returns "0" and blanks both dates.
    ''' </summary>
    Public Function nMsgDisSeek(ByVal nInx As String, ByVal Jumin As String, ByVal Ymd As String,
                                Optional ByVal Suname As String = "", Optional ByRef Symd As String = "", Optional ByRef Eymd As String = "") As String

        Dim ndR As DataTable
        Dim bCheck As String
        Dim SqlStr As String

        ' The outcome of BabyCheck decides whether Suname is added to the match. Only when it
        ' returns "1" is ndis_suname filtered, to tell apart records that share the same Jumin.
        bCheck = BabyCheck(Jumin, "")

        SqlStr = " SELECT ndis_gongsang, ndis_symd, ndis_eymd FROM nmsgdis "
        SqlStr = SqlStr & vbCrLf & " WHERE ndis_index = '" & SqlText(nInx) & "' "
        ' Jumin is not quoted here. Encryptsql supplies the whole SQL expression compared against
        ' ndis_jumin.
        SqlStr = SqlStr & vbCrLf & " AND ndis_jumin = " & Encryptsql(Jumin) & " "
        If Trim(bCheck) = "1" Then
            SqlStr = SqlStr & vbCrLf & " AND ndis_suname = '" & SqlText(Suname) & "' "
        End If
        SqlStr = SqlStr & vbCrLf & " AND ndis_symd <= '" & SqlText(Ymd) & "' "
        ' The end date is exclusive: a period whose ndis_eymd equals Ymd does not match.
        SqlStr = SqlStr & vbCrLf & " AND ndis_eymd > '" & SqlText(Ymd) & "' "
        SqlStr = SqlStr & vbCrLf & " ORDER BY ndis_symd DESC "
        ndR = My_SELECT(myCon, SqlStr, "")

        If ndR.Rows.Count = 0 Then
            nMsgDisSeek = "0"
            Symd = ""
            Eymd = ""
        Else
            Dim dR() As DataRow = ndR.Select
            nMsgDisSeek = Trim(dR(0).Item("ndis_gongsang") & "")
            Symd = Trim(dR(0).Item("ndis_symd") & "")
            Eymd = Trim(dR(0).Item("ndis_eymd") & "")
        End If

        ndR = Nothing

    End Function

    ''' <summary>
    ''' Deletes every file directly inside inDIR and leaves subfolders and their contents alone.
    ''' File names are appended straight to inDIR, so inDIR must end with a backslash for the paths
    ''' to resolve.
    ''' </summary>
    Public Sub SamFileDelete(ByVal inDIR As String)
        Dim retSrc As String
        Dim fName As String
        Dim attr As FileAttribute

        fName = inDIR
        ' Asking Dir for the Directory attribute makes it list folders as well as files. The
        ' attribute test below then skips the folders, and the "." and ".." entries are skipped by
        ' name.
        attr = FileAttribute.Directory
        retSrc = Dir(fName, attr)
        Do Until retSrc = ""
            ' DoEvents lets the window keep processing messages while a large folder is emptied.
            Application.DoEvents()
            If Trim(retSrc) <> "." And Trim(retSrc) <> ".." Then
                If (IO.File.GetAttributes(fName & retSrc) And IO.FileAttributes.Directory) <> IO.FileAttributes.Directory Then
                    IO.File.Delete(fName & retSrc)
                End If
            End If
            ' Dir with no arguments continues the listing started above. The loop ends when Dir
            ' returns an empty string.
            retSrc = Dir()
        Loop

    End Sub
    ''' <summary>
    ''' Looks up the license number in programlicense for the given program flags, returning it in
    ''' pLicense and True when found. When not found it shows a message box, clears pLicense and
    ''' returns False. pYH "Y" is matched as pl_yh '0' and any other value as '1'.
    ''' </summary>
    Public Function licenseSeek(ByVal pYH As String, ByVal pLocal As String, ByVal pGubun As String,
                                ByVal pVersion As String, Optional ByRef pLicense As String = "") As Boolean
        Dim licR As DataTable
        Dim SqlStr As String
        Dim Yh As String

        ' Any pLocal other than "M" (compared upper-cased) is replaced with "L". A lowercase "m"
        ' passes this test but keeps its lowercase form in the query.
        If pLocal.ToUpper <> "M" Then pLocal = "L"

        If pYH = "Y" Then
            Yh = "0"
        Else
            Yh = "1"
        End If

        SqlStr = " SELECT * FROM programlicense "
        SqlStr = SqlStr & vbCrLf & " WHERE pl_yh = '" & Yh & "' "
        SqlStr = SqlStr & vbCrLf & " AND pl_local = '" & SqlText(pLocal) & "' "
        SqlStr = SqlStr & vbCrLf & " AND pl_gubun = '" & SqlText(pGubun) & "' "
        SqlStr = SqlStr & vbCrLf & " AND pl_version = '" & SqlText(pVersion) & "' "
        licR = My_SELECT(myCon, SqlStr, "")

        If licR.Rows.Count = 0 Then
            Call Msg("" & pVersion & "버전은 승인번호가 없습니다.!!" & vbCrLf &
                     "A/S담당자와 상의하세요.!!", MessageBoxButtons.OK, 1, "")
            pLicense = ""
            licenseSeek = False
        Else
            Dim dR() As DataRow = licR.Select
            pLicense = Trim(dR(0).Item("pl_license") & "")
            licenseSeek = True
        End If

    End Function
    ''' <summary>
    ''' Writes one setup entry keyed by su_kwamok and su_no. REPLACE INTO replaces any existing row
    ''' that collides on a primary or unique key, and su_image is set to NULL in the new row.
    ''' </summary>
    Public Sub serverSetupAdd(ByVal suKwamok As String, ByVal suNO As String, ByVal suValue As String)
        Dim SqlStr As String

        SqlStr = " REPLACE INTO setup "
        SqlStr = SqlStr & vbCrLf & " ( su_kwamok, su_no, su_value, su_image ) "
        SqlStr = SqlStr & vbCrLf & " VALUES ( "
        SqlStr = SqlStr & vbCrLf & " '" & SqlText(suKwamok) & "', '" & SqlText(suNO) & "', '" & SqlText(suValue) & "', NULL ) "

        Call My_EXECUTE(myCon, SqlStr, WSREC.DBDir)

    End Sub
    ''' <summary>
    ''' Makes sure the local HIRAEDI folder tree exists, sets EDISendDir, and for any type other
    ''' than "08" checks for the external program folder before calling HIRASetup. It returns False
    ''' when that folder is missing or when any step throws; the exception message is logged through
    ''' ErrLog2.
    ''' </summary>
    Public Function EDIDirSeek(ByVal Ym As String, Optional ByVal nYuhyung As String = "") As Boolean
        Try
            ' SEND and RECEIVE are created only together with HIRAEDI. If HIRAEDI already exists,
            ' its subfolders are neither checked nor created here.
            If Directory.Exists(BasePath & "\HIRAEDI") = False Then
                Directory.CreateDirectory(BasePath & "\HIRAEDI")
                Directory.CreateDirectory(BasePath & "\HIRAEDI\SEND")
                Directory.CreateDirectory(BasePath & "\HIRAEDI\RECEIVE")
            End If

            EDISendDir = BasePath & "\HIRAEDI\SEND\"
            ' For nYuhyung "08" the method returns True right after setting EDISendDir. It skips
            ' the external program check and does not update the properties file through
            ' HIRASetup.
            If Trim(nYuhyung) = "08" Then Return True

            If Directory.Exists("c:\hira\ddmd\bin") = False Then
                Call Msg("심평원 청구 프로그램을 설치 하시고 작업하세요.!!",
                         MessageBoxButtons.OK, 1, "")
                Return False
            End If

            Call HIRASetup()
        Catch ex As Exception
            ErrLog2(ex.Message, True)
            Return False
        End Try

        ' Not reached after an exception in the block above, which returns False instead.
        Return True
    End Function

    ''' <summary>
    ''' When the external program's bin folder exists, writes the local SEND and RECEIVE folder
    ''' paths into two keys of its ddmd.properties file through IniFile_Write. Otherwise it changes
    ''' nothing.
    ''' </summary>
    Public Sub HIRASetup()
        If Directory.Exists("c:\hira\ddmd\bin") = True Then
            Call IniFile_Write("c:\hira\ddmd\conf\ddmd.properties", "settings", "compatibility.dmd.dir", BasePath & "\HIRAEDI\SEND")
            Call IniFile_Write("c:\hira\ddmd\conf\ddmd.properties", "settings", "compatibility.ntc.dir", BasePath & "\HIRAEDI\RECEIVE")
        End If
    End Sub
    ''' <summary>
    ''' Returns br_myung for the given br_code, trimmed, from the first matching row. When there is
    ''' no row it returns a fixed Korean placeholder label in place of a name.
    ''' </summary>
    Public Function brNameSeek(ByVal brCode As String) As String
        Dim brR As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT br_myung FROM br "
        SqlStr = SqlStr & vbCrLf & " WHERE br_code = '" & SqlText(brCode) & "' "
        brR = My_SELECT(myCon, SqlStr, "")

        If brR.Rows.Count = 0 Then
            brNameSeek = "미등록"
        Else
            Dim dR() As DataRow = brR.Select
            brNameSeek = Trim(dR(0).Item("br_myung") & "")
        End If

        brR = Nothing
    End Function

    ''' <summary>
    ''' Copies srcFile over dstFile when the source exists, then compares the sizes from the two
    ''' FileInfo objects taken after the copy, pumping window messages while the source size is
    ''' larger. dstDIR is not used. A missing source does nothing and raises no error.
    ''' </summary>
    Public Sub CopyStatus(ByVal srcFile As String, ByVal dstFile As String, Optional ByVal dstDIR As String = "")
        Dim srcInfo As FileInfo
        Dim dstInfo As FileInfo

        If File.Exists(srcFile) = True Then
            File.Copy(srcFile, dstFile, True)

            srcInfo = My.Computer.FileSystem.GetFileInfo(srcFile)
            dstInfo = My.Computer.FileSystem.GetFileInfo(dstFile)

            Do Until srcInfo.Length <= dstInfo.Length
                Application.DoEvents()
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Maps "0" to the monthly label, "1" to "6" to that digit followed by the week suffix, and any
    ''' other value, including empty, to the monthly-combined label. Input is trimmed first.
    ''' </summary>
    Public Function dbWeekSeek(ByVal dbWeek As String) As String
        Select Case Trim(dbWeek)
            Case "0"
                dbWeekSeek = "월단위"
            Case "1", "2", "3", "4", "5", "6"
                dbWeekSeek = Trim(dbWeek) & "주차"
            Case Else
                dbWeekSeek = "월통합"
        End Select
    End Function
    ''' <summary>
    ''' Returns a label for "0", "1", "2" and "9". Any other code returns an empty string, because
    ''' the result is set to "" before the Select.
    ''' </summary>
    Public Function JyMyungSeek(ByVal jyCode As String) As String
        JyMyungSeek = ""
        Select Case Trim(jyCode)
            Case "0"
                JyMyungSeek = "정액"
            Case "1"
                JyMyungSeek = "장기정액"
            Case "2"
                JyMyungSeek = "장기특정"
            Case "9"
                JyMyungSeek = "정율"
        End Select
    End Function
    ''' <summary>
    ''' Loads the it row for the given Chart and Ibymd into titR. Besides all columns it selects the
    ''' expression built by Decryptsql from it_jumin and itjumin. The row is converted by
    ''' itReadFromRs on a cspCalculate object created by reflection. Returns False and leaves titR
    ''' unchanged when nothing matches.
    ''' </summary>
    Public Function itReadFromChart(ByRef titR As itRecord, ByVal Chart As String, ByVal Ibymd As String) As Boolean
        Dim myDR As DataTable = Nothing
        Dim SqlStr As String = ""

        Try
            SqlStr = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
            SqlStr = SqlStr & " WHERE it_chart = '" & SqlText(Chart) & "' "
            SqlStr = SqlStr & " AND it_ibymd = '" & SqlText(Ibymd) & "' "
            myDR = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlStr, True)
            Throw
        End Try

        If myDR.Rows.Count = 0 Then
            myDR = Nothing
            itReadFromChart = False
        Else
            Dim cO = DllReflection("cspCalculate.dll", "clsCalculate")
            ' cO is late-bound (Option Strict Off), so itReadFromRs is resolved at run time. Only
            ' the first row is used when several match.
            titR = cO.itReadFromRs(myDR.Rows(0))
            cO = Nothing
            myDR = Nothing

            itReadFromChart = True
        End If
    End Function
    ''' <summary>
    ''' Same as itReadFromChart but selects the it row by its it_auto key. The Double key is written
    ''' into the SQL as bare text, without quotes.
    ''' </summary>
    Public Function itReadFromAuto(ByRef titR As itRecord, ByVal itAuto As Double) As Boolean
        Dim myDR As DataTable = Nothing
        Dim SqlStr As String = ""

        Try
            SqlStr = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
            SqlStr = SqlStr & " WHERE it_auto = " & itAuto & " "
            myDR = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlStr, True)
            Throw
        End Try

        If myDR.Rows.Count = 0 Then
            myDR = Nothing
            itReadFromAuto = False
        Else
            Dim cO = DllReflection("cspCalculate.dll", "clsCalculate")
            titR = cO.itReadFromRs(myDR.Rows(0))
            cO = Nothing
            myDR = Nothing

            itReadFromAuto = True
        End If
    End Function

    ''' <summary>
    ''' Loads the ich row whose ch_auto equals chAuto into tchR through ichReadFromRs on a reflected
    ''' cspCalculate object. Returns False and leaves tchR unchanged when no row matches.
    ''' </summary>
    Public Function iChReadFromAuto(ByRef tchR As ichRecord, ByVal chAuto As Double) As Boolean
        Dim myDR As DataTable = Nothing
        Dim SqlStr As String = ""

        Try
            SqlStr = " SELECT * FROM ich "
            SqlStr = SqlStr & " WHERE ch_auto = " & chAuto & " "
            myDR = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlStr, True)
            Throw
        End Try

        If myDR.Rows.Count = 0 Then
            myDR = Nothing
            iChReadFromAuto = False
        Else
            Dim cO = DllReflection("cspCalculate.dll", "clsCalculate")
            tchR = cO.ichReadFromRs(myDR.Rows(0))
            cO = Nothing
            myDR = Nothing

            iChReadFromAuto = True
        End If
    End Function

    ''' <summary>
    ''' Returns it_auto of the first it row for Chart and Ibymd, or 0 when there is none. Query
    ''' failures are logged and rethrown.
    ''' </summary>
    Public Function itAutoSeek(ByVal Chart As String, ByVal Ibymd As String) As Double
        Dim myDR As DataTable = Nothing
        Dim SqlStr As String = ""

        Try
            SqlStr = " SELECT it_auto FROM it "
            SqlStr = SqlStr & " WHERE it_chart = '" & SqlText(Chart) & "' "
            SqlStr = SqlStr & " AND it_ibymd = '" & SqlText(Ibymd) & "' "
            myDR = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlStr, True)
            Throw
        End Try

        If myDR.Rows.Count = 0 Then
            itAutoSeek = 0
        Else
            itAutoSeek = myDR.Rows(0).Item("it_auto")
        End If

        myDR = Nothing

    End Function

    ''' <summary>
    ''' Returns the ch_auto key of the ich row for the given it key, Chart and Ibymd, or 0 when none
    ''' matches.
    ''' </summary>
    Public Function ichAutoSeek(ByVal itAuto As Double, ByVal Chart As String, ByVal Ibymd As String) As Double
        Dim myDR As DataTable = Nothing
        Dim SqlStr As String = ""

        Try
            SqlStr = " SELECT ch_auto AS chauto FROM ich "
            SqlStr = SqlStr & " WHERE ch_itauto = " & itAuto & " "
            SqlStr = SqlStr & " AND ch_chart = '" & SqlText(Chart) & "' "
            SqlStr = SqlStr & " AND ch_ibymd = '" & SqlText(Ibymd) & "' "
            myDR = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlStr, True)
            Throw
        End Try
        If myDR.Rows.Count = 0 Then
            ichAutoSeek = 0
        Else
            ' The column is aliased chauto in the SQL but read as "chAuto". DataTable column
            ' lookup falls back to a case-insensitive match, so the aliased column is found. The
            ' trimmed text is then converted to Double implicitly.
            ichAutoSeek = Trim(myDR.Rows(0).Item("chAuto") & "")
        End If

        myDR = Nothing
    End Function

    ''' <summary>
    ''' Returns the ed_gubun of the ed entry with code Sayu for site edSite, considering only
    ''' ed_index '0' and skipping gubun 'A'. When several rows match, the highest ed_gubun wins
    ''' through the descending sort. Returns "" when none match.
    ''' </summary>
    Public Function sayuGubunSeek(ByVal edSite As String, ByVal Sayu As String) As String
        ' This local DataTable named edR hides the module-level EDIDirRecord field edR inside this
        ' function.
        Dim edR As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT ed_gubun, ed_myung FROM ed "
        SqlStr = SqlStr & " WHERE ed_site = '" & SqlText(edSite) & "' "
        SqlStr = SqlStr & " AND ed_gubun <> 'A' "
        SqlStr = SqlStr & " AND ed_index = '0' "
        SqlStr = SqlStr & " AND ed_code = '" & SqlText(Sayu) & "' "
        SqlStr = SqlStr & " ORDER BY ed_gubun DESC "
        edR = My_SELECT(myCon, SqlStr, "")

        If edR.Rows.Count = 0 Then
            sayuGubunSeek = ""
        Else
            sayuGubunSeek = Trim(edR.Rows(0).Item("ed_gubun") & "")
        End If

        edR = Nothing
    End Function

    ''' <summary>
    ''' Reads a rate from table jk for a code built from the site setup and Yuhyung, using the
    ''' newest jk_ymd on or before Ymd. Type "07" takes jk_jbdanga and any other type takes
    ''' jk_bodanga. A missing row or a non-numeric value returns 0.
    ''' </summary>
    Public Function GasanyulRead(ByVal Saup As String, ByVal Ymd As String, ByVal Yuhyung As String) As Double
        Dim jkR As DataTable
        Dim SqlStr As String
        Dim nPart As String
        Dim nCode As String
        Dim gasanYul As Double

        ' The five-character prefix depends on kSetup10 of the site and on WSREC.CityYn. With
        ' kSetup10 "M" and CityYn True the prefix is "ZZZ92", and Yuhyung "05" then appends "007"
        ' for the code "ZZZ92007".
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Then
            If WSREC.CityYn = True Then
                nPart = "ZZZ92"
            Else
                nPart = "ZZZ93"
            End If
        Else
            nPart = "ZZZ91"
        End If

        Select Case Trim(Yuhyung)
            Case "05"
                nCode = nPart & "007"
            Case "08"
                nCode = nPart & "014"
            Case Else
                nCode = nPart & "001"
        End Select

        SqlStr = " SELECT jk_bodanga, jk_jbdanga FROM jk "
        SqlStr = SqlStr & " WHERE jk_ymd <= '" & SqlText(Ymd) & "' "
        ' nCode is built only from fixed literals, so it is placed in the SQL without SqlText.
        SqlStr = SqlStr & " AND jk_code = '" & nCode & "' "
        SqlStr = SqlStr & " ORDER BY jk_ymd DESC "
        jkR = My_SELECT(myCon, SqlStr, "")

        If jkR.Rows.Count = 0 Then
            GasanyulRead = 0
        Else
            If Trim(Yuhyung) = "07" Then
                gasanYul = 0
                ' IsNumeric guards Val, so a blank or text column gives a rate of 0 rather than an
                ' error. Val then reads the trimmed number.
                If IsNumeric(jkR.Rows(0).Item("jk_jbdanga")) = True Then
                    gasanYul = Val(Trim(jkR.Rows(0).Item("jk_jbdanga")))
                End If
            Else
                gasanYul = 0
                If IsNumeric(jkR.Rows(0).Item("jk_bodanga")) = True Then
                    gasanYul = Val(Trim(jkR.Rows(0).Item("jk_bodanga")))
                End If
            End If
            GasanyulRead = gasanYul
        End If

        jkR = Nothing

    End Function

    ''' <summary>
    ''' Writes a three-line text file at encFile: siteID, buseoID, then Title after HLeft with
    ''' HLen(Title) as the length. It uses the ks_c_5601-1987 (Korean) code page. The False argument
    ''' makes the writer overwrite any existing file instead of appending.
    ''' </summary>
    Public Sub ENCFileMaking(ByVal encFile As String, ByVal siteID As String, ByVal buseoID As String, ByVal Title As String)
        Dim sW As New StreamWriter(encFile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        sW.WriteLine(siteID)
        sW.WriteLine(buseoID)
        sW.WriteLine(HLeft(Title, HLen(Title), False))
        sW.Close()

    End Sub
    ''' <summary>
    ''' Maps a single-letter category code, upper-cased first, to its display name. Unknown codes
    ''' return an empty string.
    ''' </summary>
    Public Function gubunNameSeek(ByVal dbGubun As String) As String
        Dim returnString As String

        Select Case UCase(dbGubun)
            Case "B"
                returnString = "보험(건강보험+의료급여)"
            Case "N"
                returnString = "의료급여정신과정액"
            Case "D"
                returnString = "D R G"
            Case "P"
                returnString = "의료급여정신과낮병동"    '2009'03'11 ADD
            Case "S"
                returnString = "산재"
            Case "F"
                returnString = "산재후유증상"
            Case "L"
                returnString = "장기요양정액"
            Case "C"
                returnString = "노숙자,외국인근로자"
            Case "M"
                returnString = "보훈(상이처,무자격자)"
            Case "O"
                returnString = "D R G(보훈무자격)"
            Case "W"
                returnString = "완화의료"
            Case "J"
                returnString = "자동차보험"
            Case "K"
                returnString = "자보(장기요양)"
            Case "T"
                returnString = "혈애투석정액"
            Case "X"
                returnString = "가정형 완화의료"
            Case Else
                returnString = ""
        End Select

        gubunNameSeek = returnString
    End Function
    ''' <summary>
    ''' Builds a database name from a setup prefix plus Saup, all lowercase. Hanbang "Y" selects
    ''' Setup39 for Weibgu "1" and Setup38 otherwise; any other Hanbang selects DiskDir or GdiskDir.
    ''' For example, Setup39 "ABC" with Saup "01" and Weibgu "1" gives "abc01".
    ''' </summary>
    Public Function GetDBName(ByVal Weibgu As String, ByVal Saup As String, ByVal Hanbang As String) As String
        If UCase(Hanbang) = "Y" Then
            GetDBName = If(Trim(Weibgu) = "1", LCase(Trim(WSREC.Setup39)) & Saup, LCase(Trim(WSREC.Setup38)) & Saup)
        Else
            GetDBName = If(Trim(Weibgu) = "1", LCase(Trim(WSREC.DiskDir)) & Saup, LCase(Trim(WSREC.GdiskDir)) & Saup)
        End If
    End Function
    ''' <summary>
    ''' Returns the two table base names through ByRef parameters: the "h"-prefixed pair when the
    ''' site's kSetup11 is "Y" (case-insensitive), and the plain pair otherwise.
    ''' </summary>
    Public Sub HanbangGubun(ByVal Saup As String, ByRef JinGu As String, ByRef ChungGu As String)
        If UCase(WKSREC(Saup).kSetup11) = "Y" Then
            JinGu = "hjinryo"
            ChungGu = "hchung"
        Else
            JinGu = "jinryo"
            ChungGu = "chung"
        End If
    End Sub
    ''' <summary>
    ''' Maps a lowercase chasu code to a short label. For "b", "l" and "w" the label also depends on
    ''' whether Val(boGu) equals 4. Codes not listed return "".
    ''' </summary>
    Public Function ChungCodeMyungSeek(ByVal boGu As String, ByVal chasuGubun As String) As String
        ChungCodeMyungSeek = ""
        Select Case chasuGubun.ToLower
            Case "b"
                ChungCodeMyungSeek = If(Val(boGu) = 4, "보험", "급여")
            Case "l"
                ChungCodeMyungSeek = If(Val(boGu) = 4, "장기(보험)", "장기(급여)")
            Case "d"
                ChungCodeMyungSeek = "DRG"
            Case "o"
                ChungCodeMyungSeek = "DRG(보훈)"
            Case "c"
                ChungCodeMyungSeek = "외국인"
            Case "m"
                ChungCodeMyungSeek = "보훈"
            Case "t"
                ChungCodeMyungSeek = "의급투석정액"
            Case "n"
                ChungCodeMyungSeek = "NP"
            Case "p"
                ChungCodeMyungSeek = "NP낮병동"    ' 2009'03'23 ADD
            Case "w"
                ' As in the "b" and "l" branches, Val returns 0 for an empty or non-numeric boGu
                ' and the second name is used.
                ChungCodeMyungSeek = If(Val(boGu) = 4, "완화(보험)", "완화(급여)")
            Case "j"
                ChungCodeMyungSeek = "자보"
            Case "k"
                ChungCodeMyungSeek = "자보(장기)"
            Case "s"
                ChungCodeMyungSeek = "산재"
            Case "f"
                ChungCodeMyungSeek = "산재후유"
            Case "u"
                ChungCodeMyungSeek = "보훈(장기)"
        End Select
    End Function

    ''' <summary>
    ''' Per-doctor day counts for a site, month, week and Jinchal. diReadFromYm and diReadFromDr
    ''' fill it and diTableInsert saves it.
    ''' </summary>
    Public Structure docIlsuRecord
        Dim Index As String
        Dim Saup As String
        Dim Ym As String
        Dim Weibgu As String
        Dim Week As String
        Dim Jinchal As String
        Dim doctorNO As String
        Dim doctorName As String
        Dim doctorJumin As String
        Dim doctorSu As Integer
        Dim moveSu As Integer
        Dim jinIlsu As Integer
        Dim Username As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Symd As String
        Dim Eymd As String

        Sub Initialize()
            Me.Index = ""
            Me.Saup = ""
            Me.Ym = ""
            Me.Weibgu = ""
            Me.Week = ""
            Me.Jinchal = ""
            Me.doctorNO = ""
            Me.doctorName = ""
            Me.doctorJumin = ""
            Me.doctorSu = 0
            Me.moveSu = 0
            Me.jinIlsu = 0
            Me.Username = ""
            Me.Etc1 = ""
            Me.Etc2 = ""
            Me.Etc3 = ""
            Me.Symd = ""
            Me.Eymd = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Looks up one docilsu row and loads it into diR through diReadFromDr. diR is reset first, so
    ''' on a False return the caller gets a blank record rather than stale data. Weibgu "1" matches
    ''' only '1'; any other value matches '' or '2'.
    ''' </summary>
    Public Function diReadFromYm(ByRef diR As docIlsuRecord, ByVal dIndex As String, ByVal Saup As String, ByVal Ym As String,
                                 ByVal Week As String, ByVal Jinchal As String, Optional ByVal doctorNO As String = "",
                                 Optional Weibgu As String = "2", Optional Symd As String = "", Optional ByVal Eymd As String = "") As Boolean
        Dim drS As DataTable
        Dim SqlStr As String

        diR.Initialize()

        SqlStr = " SELECT * FROM docilsu "
        SqlStr = SqlStr & " WHERE di_index = '" & SqlText(dIndex) & "' "
        SqlStr = SqlStr & " AND di_saup = '" & SqlText(Saup) & "' "
        SqlStr = SqlStr & " AND di_ym = '" & SqlText(Ym) & "' "
        If Trim(Weibgu) = "1" Then
            SqlStr = SqlStr & " AND di_weibgu = '1' "
        Else
            SqlStr = SqlStr & " AND di_weibgu IN ( '', '2' ) "
        End If
        SqlStr = SqlStr & " AND di_week = '" & SqlText(Week) & "' "
        SqlStr = SqlStr & " AND di_jinchal = '" & SqlText(Jinchal) & "' "
        ' The date pair narrows the match only when both Symd and Eymd are non-blank. If only one
        ' is given, both are ignored.
        If Trim(Symd) <> "" AndAlso Trim(Eymd) <> "" Then
            SqlStr = SqlStr & " AND di_symd = '" & SqlText(Symd) & "' "
            SqlStr = SqlStr & " AND di_eymd = '" & SqlText(Eymd) & "' "
        End If
        If Trim(doctorNO) <> "" Then
            SqlStr = SqlStr & " AND di_doctorno = '" & SqlText(doctorNO) & "' "
        End If
        drS = My_SELECT(myCon, SqlStr, "")

        If drS.Rows.Count = 0 Then
            drS = Nothing
            diReadFromYm = False
        Else
            diR = diReadFromDr(drS.Rows(0))
            drS = Nothing
            diReadFromYm = True
        End If

    End Function

    ''' <summary>
    ''' Copies one docilsu row into a new record. Text columns are trimmed, and DBNull becomes ""
    ''' through the &amp; "" step. The three count columns are assigned directly, so they must hold
    ''' numbers.
    ''' </summary>
    Public Function diReadFromDr(ByVal dR As DataRow) As docIlsuRecord
        Dim tdiR As New docIlsuRecord
        tdiR.Initialize()

        tdiR.Index = Trim(dR("di_index") & "")
        tdiR.Saup = Trim(dR("di_saup") & "")
        tdiR.Ym = Trim(dR("di_ym") & "")
        tdiR.Weibgu = Trim(dR("di_weibgu") & "")
        tdiR.Week = Trim(dR("di_week") & "")
        tdiR.Jinchal = Trim(dR("di_jinchal") & "")
        tdiR.Symd = Trim(dR("di_symd") & "")
        tdiR.Eymd = Trim(dR("di_eymd") & "")
        tdiR.doctorNO = Trim(dR("di_doctorno") & "")
        tdiR.doctorName = Trim(dR("di_doctorname") & "")
        tdiR.doctorJumin = Trim(dR("di_doctorjumin") & "")
        tdiR.doctorSu = dR("di_doctorsu")
        tdiR.moveSu = dR("di_movesu")
        tdiR.jinIlsu = dR("di_jinilsu")
        tdiR.Username = Trim(dR("di_username") & "")
        tdiR.Etc1 = Trim(dR("di_etc1") & "")
        tdiR.Etc2 = Trim(dR("di_etc2") & "")
        tdiR.Etc3 = Trim(dR("di_etc3") & "")
        Return tdiR
    End Function

    ''' <summary>
    ''' Saves the record with REPLACE INTO, so a row that collides on a primary or unique key is
    ''' replaced as a whole. di_username is taken from the current user cUsrR.ID, not from
    ''' diR.Username. The three etc columns are written as empty strings whatever diR holds.
    ''' </summary>
    Public Sub diTableInsert(ByVal diR As docIlsuRecord)
        Dim SqlStr As String

        SqlStr = " REPLACE INTO docilsu "
        SqlStr = SqlStr & vbCrLf & " ( di_index,  di_saup, di_ym, di_weibgu, di_week, di_jinchal, di_symd, di_eymd, di_doctorno, di_doctorname, di_doctorjumin, di_doctorsu, "
        SqlStr = SqlStr & vbCrLf & " di_movesu, di_jinilsu, di_username, di_etc1, di_etc2, di_etc3 )  "
        SqlStr = SqlStr & vbCrLf & " VALUES (  "
        SqlStr = SqlStr & vbCrLf & " '" & SqlText(diR.Index) & "', '" & SqlText(diR.Saup) & "', '" & SqlText(diR.Ym) & "', '" & SqlText(diR.Weibgu) & "', '" & SqlText(diR.Week) & "', '" & SqlText(diR.Jinchal) & "', '" & SqlText(diR.Symd) & "', '" & SqlText(diR.Eymd) & "', "
        ' The three counts are Integer fields concatenated without quotes, so they go into the SQL
        ' as bare numbers.
        SqlStr = SqlStr & vbCrLf & " '" & SqlText(diR.doctorNO) & "', '" & SqlText(diR.doctorName) & "', '" & SqlText(diR.doctorJumin) & "', " & diR.doctorSu & ", " & diR.moveSu & ", " & diR.jinIlsu & ", '" & SqlText(cUsrR.ID) & "', "
        SqlStr = SqlStr & vbCrLf & " '', '', '' ) "

        My_EXECUTE(myCon, SqlStr, "")

    End Sub

    ''' <summary>
    ''' Returns the label for "S" or "D" (case-insensitive). Every other value, including empty,
    ''' falls to the EDI label.
    ''' </summary>
    Public Function sdeNameSeek(ByVal Sde As String) As String

        Select Case UCase(Sde)
            Case "S"
                sdeNameSeek = "서면"
            Case "D"
                sdeNameSeek = "DISK"
            Case Else
                sdeNameSeek = "EDI"
        End Select

    End Function
    ''' <summary>
    ''' Maps a claim kind code to its label. "2" gives one of two labels depending on whether
    ''' exIndex is "1". Any value not listed, such as "" or "0", gives the default label.
    ''' </summary>
    Public Function chungguNameSeek(ByVal Chunggu As String, Optional ByVal exIndex As String = "") As String
        Select Case UCase(Chunggu)
            Case "1"
                chungguNameSeek = "보완청구"
            Case "2"
                If Trim(exIndex) = "1" Then
                    chungguNameSeek = "추가청구"
                Else
                    chungguNameSeek = "누락청구"
                End If
            Case "3"
                chungguNameSeek = "분리청구"
            Case "4"
                chungguNameSeek = "누락청구"
            Case Else
                chungguNameSeek = "원청구"
        End Select
    End Function

    ''' <summary>
    ''' Maps a category code, upper-cased first, to a label. For "B", "L", "W" and "X" the label
    ''' depends on whether Yuhyung is blank and, if not, on whether it is "05". When Yh is "1" a
    ''' prefix is added in front. An unknown code with Yh "1" returns just the prefix.
    ''' </summary>
    Public Function chungGubunNameSeek(ByVal Gubun As String, Optional ByVal Yuhyung As String = "", Optional ByVal Yh As String = "") As String
        Dim returnString As String = ""

        Select Case UCase(Gubun)
            Case "B"
                If Trim(Yuhyung) <> "" Then
                    returnString = If(Trim(Yuhyung) = "05", "의료급여", "건강보험")
                Else
                    returnString = "보험+의급"
                End If
            Case "L"
                If Trim(Yuhyung) <> "" Then
                    returnString = If(Trim(Yuhyung) = "05", "장기(의급)", "장기(보험)")
                Else
                    returnString = "장기요양"
                End If
            Case "D"
                returnString = "DRG"
            ' This matches the digit zero and the letter "O" used by gubunNameSeek and
            ' ChungCodeMyungSeek.
            Case "0", "O"    '2009'06'26 ADD
                returnString = "DRG(보훈)"
            Case "C"
                returnString = "외국인/노숙자"
            Case "M"
                returnString = "보훈무자격자"
            Case "U"    '2009'06'26 ADD
                returnString = "보훈무자격(장기)"
            Case "T"
                returnString = "의급투석정액"
            Case "N"
                returnString = "정신과정액"
            Case "P"    '2009'03'23 ADD
                returnString = "NP낮병동"
            Case "W"
                If Trim(Yuhyung) <> "" Then
                    returnString = If(Trim(Yuhyung) = "05", "완화(의급)", "완화(보험)")
                Else
                    returnString = "호스피스"
                End If
            Case "X"    '2014'06'11 ADD
                If Trim(Yuhyung) <> "" Then
                    returnString = If(Trim(Yuhyung) = "05", "가정형(의급)", "가정형(보험)")
                Else
                    returnString = "가정형호스피스"
                End If
            Case "J"
                returnString = "자동차보험"
            Case "K"
                returnString = "자보(장기요양)"
            Case "S"
                returnString = "산재"
            Case "F"
                returnString = "산재후유"
            Case "I"
                returnString = "일반"
            Case "H"
                returnString = "보험100%"
        End Select

        chungGubunNameSeek = If(Trim(Yh) = "1", "한방 ", "") & returnString
    End Function
    ''' <summary>
    ''' Returns wj_etc3 of the first wj row for Chart and sets motherName from wj_etc6. When no row
    ''' exists it returns "" and leaves motherName unchanged, so the caller's earlier value stays.
    ''' </summary>
    Public Function motherJuminSeek(ByVal Chart As String, Optional ByRef motherName As String = "") As String
        Dim wjR As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT wj_etc3, wj_etc6 FROM wj "
        SqlStr = SqlStr & vbCrLf & " WHERE wj_chart = '" & SqlText(Chart) & "' "
        wjR = My_SELECT(myCon, SqlStr, "")

        If wjR.Rows.Count = 0 Then
            motherJuminSeek = ""
        Else
            motherName = Trim(wjR.Rows(0).Item("wj_etc6") & "")
            motherJuminSeek = Trim(wjR.Rows(0).Item("wj_etc3") & "")
        End If

        wjR = Nothing
    End Function
    ''' <summary>
    ''' Sums the gi rows in table giTbl for one week, site and Weibgu into gtotR, and returns True
    ''' only when at least one row was counted. The sutak filter is the range from the last digit of
    ''' Yuhyung plus "0" to that digit plus "1": "04" gives '40' through '41'.
    ''' </summary>
    Public Function giTotalSeek(ByRef gtotR As giTotalRecord, ByVal Week As String, ByVal Saup As String,
                                ByVal Weibgu As String, ByVal Yuhyung As String, ByVal giTbl As String,
                                ByVal gdbName As String) As Boolean
        Dim giR As DataTable
        Dim SqlStr As String

        gtotR.Initialize()

        SqlStr = " SELECT COUNT(*) AS gicnt, SUM(gi_ilsu) AS giilsu, SUM(gi_kigan) AS gikigan, SUM(gi_chong) AS gichongkumak, SUM(gi_bon) AS gibonkumak, SUM(gi_chung) AS gichungkumak, SUM(gi_jangkikum) AS gijangkumak, "
        SqlStr = SqlStr & " SUM(gi_daebulkum) AS gisangkumak, SUM(gi_chachungkum) AS gichachungkumak, SUM(gi_chongkumak) AS giallchongkumak, SUM(gi_bchung) AS gibchungkumak, SUM(gi_jiwon) AS gijiwonkumak, "
        SqlStr = SqlStr & " SUM(gi_achongkumak) AS giachongkumak, SUM(gi_bhbonkumak) AS gibhbonkumak, SUM(gi_pchongkumak) AS gipchongkumak, SUM(gi_pbonkumak) AS gipbonkumak, SUM(gi_pchungkumak) AS gipchungkumak, "
        SqlStr = SqlStr & " SUM(gi_pbchungkumak) AS gipbchungkumak, SUM(gi_achong) AS giachong, SUM(gi_bchong) AS gibchong "
        ' giTbl is placed into the FROM clause as is, and the query runs against database gdbName.
        SqlStr = SqlStr & " FROM " & giTbl & " "
        SqlStr = SqlStr & " WHERE gi_week = '" & SqlText(Week) & "' "
        SqlStr = SqlStr & " AND gi_saup = '" & SqlText(Saup) & "' "
        SqlStr = SqlStr & " AND gi_weibgu = '" & SqlText(Weibgu) & "' "
        SqlStr = SqlStr & " AND gi_sutak >= '" & SqlText(Right$(Yuhyung, 1)) & "0' "
        SqlStr = SqlStr & " AND gi_sutak <= '" & SqlText(Right$(Yuhyung, 1)) & "1' "
        giR = My_SELECT(myCon, SqlStr, gdbName)

        ' An aggregate without GROUP BY returns one row even when nothing matches, so in practice
        ' the zero-count case is caught by the count check below.
        If giR.Rows.Count < 1 Then
            giR.Dispose()
            giR = Nothing
            giTotalSeek = False
        Else
            gtotR.Count = giR.Rows(0).Item("gicnt")

            ' With no matching rows, COUNT is 0 but every SUM is NULL. Skipping the assignments
            ' keeps DBNull out of the numeric fields, which stay at zero from Initialize.
            If gtotR.Count >= 1 Then
                gtotR.Ilsu = giR.Rows(0).Item("giilsu")
                gtotR.Kigan = giR.Rows(0).Item("gikigan")
                gtotR.chongKumak = giR.Rows(0).Item("gichongkumak")
                gtotR.bonKumak = giR.Rows(0).Item("gibonkumak")
                gtotR.chungKumak = giR.Rows(0).Item("gichungkumak")
                gtotR.jangKumak = giR.Rows(0).Item("gijangkumak")
                ' The SQL aliases SUM(gi_daebulkum) as gisangkumak. That one total goes to
                ' sangKumak for "04", to daebulKumak for "05", and to neither field for any other
                ' Yuhyung.
                Select Case Trim(Yuhyung)
                    Case "04"
                        gtotR.sangKumak = giR.Rows(0).Item("gisangkumak")
                    Case "05"
                        gtotR.daebulKumak = giR.Rows(0).Item("gisangkumak")
                End Select
                gtotR.chaChungKumak = giR.Rows(0).Item("gichachungkumak")
                gtotR.allChongKumak = giR.Rows(0).Item("giallchongkumak")

                gtotR.bChungKumak = giR.Rows(0).Item("gibchungkumak")
                gtotR.jiwonKumak = giR.Rows(0).Item("gijiwonkumak")
                gtotR.aChongKumak = giR.Rows(0).Item("giachongkumak")
                gtotR.bhBonKumak = giR.Rows(0).Item("gibhbonkumak")
                gtotR.pChongKumak = giR.Rows(0).Item("gipchongkumak")
                gtotR.pbonKumak = giR.Rows(0).Item("gipbonkumak")
                gtotR.pChungKumak = giR.Rows(0).Item("gipchungkumak")
                gtotR.pbChungKumak = giR.Rows(0).Item("gipbchungkumak")
                gtotR.aChong = giR.Rows(0).Item("giachong")
                gtotR.bChong = giR.Rows(0).Item("gibchong")
            End If

            giR.Dispose()
            giR = Nothing

            giTotalSeek = gtotR.Count > 0
        End If

    End Function

    ''' <summary>
    ''' Returns the start and end dates of the chasulist entry matching all the given keys, skipping
    ''' rows with cl_dc '1'. Both dates are cleared first, so they stay empty when no row matches.
    ''' </summary>
    Public Sub chasuListTermSeek(ByVal Yh As String, ByVal Saup As String, ByVal Ym As String,
                                 ByVal Weibgu As String, ByVal Sde As String, ByVal Gubun As String,
                                 ByVal Chasu As String, ByVal Week As String, ByRef Symd As String,
                                 ByRef Eymd As String)
        Dim clR As DataTable
        Dim SqlStr As String

        Symd = ""
        Eymd = ""

        SqlStr = " SELECT cl_symd, cl_eymd FROM chasulist 
                WHERE cl_yh = '" & SqlText(Yh) & "'
                AND cl_saup = '" & SqlText(Saup) & "' 
                AND cl_ym = '" & SqlText(Ym) & "'
                AND cl_weibgu = '" & SqlText(Weibgu) & "'
                AND cl_sde = '" & SqlText(Sde) & "'
                AND cl_gubun = '" & SqlText(Gubun) & "'
                AND cl_chasu = '" & SqlText(Chasu) & "'
                AND cl_week = '" & SqlText(Week) & "'
                AND cl_dc <> '1' "
        clR = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If clR.Rows.Count < 1 Then
            clR.Dispose()
            clR = Nothing
            Exit Sub
        Else
            Symd = Trim(clR.Rows(0).Item("cl_symd") & "")
            ' A blank start date defaults to the first day of month Ym, that is Ym followed by
            ' "01".
            If Trim(Symd) = "" Then
                Symd = Ym & "01"
            End If
            Eymd = Trim(clR.Rows(0).Item("cl_eymd") & "")
            If Trim(Eymd) = "" Then
                ' A blank end date becomes Ym followed by the value NalsuGaesan2 returns for the
                ' year in the first four characters of Ym and the month in characters five and
                ' six.
                Eymd = Ym & NalsuGaesan2(CInt(Val(Left(Ym, 4))), CInt(Val(Mid(Ym, 5, 2))))
            End If
        End If
        clR.Dispose()
        clR = Nothing
    End Sub

    ''' <summary>
    ''' A row of the error list with audit user and date fields. Initialize blanks every field
    ''' except Dc, which it sets to "0", and Auto, which it sets to 0.
    ''' </summary>
    Public Structure exErrorListRecord
        Dim Auto As Double
        Dim Chart As String
        Dim Yuhyung As String
        Dim Suname As String
        Dim errorCode As String
        Dim errorName As String
        Dim ysCode As String
        Dim ysName As String
        Dim Dc As String
        Dim inUser As String
        Dim upUser As String
        Dim dcUser As String
        Dim inDate As String
        Dim upDate As String
        Dim dcDate As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String

        Sub Initialize()
            Me.Auto = 0
            Me.Chart = ""
            Me.Yuhyung = ""
            Me.Suname = ""
            Me.errorCode = ""
            Me.errorName = ""
            Me.ysCode = ""
            Me.ysName = ""
            Me.Dc = "0"
            Me.inUser = ""
            Me.upUser = ""
            Me.dcUser = ""
            Me.inDate = ""
            Me.upDate = ""
            Me.dcDate = ""
            Me.Etc1 = ""
            Me.Etc2 = ""
            Me.Etc3 = ""
            Me.Etc4 = ""
            Me.Etc5 = ""
        End Sub
    End Structure

End Module
