' Lays out several families of flat records, each named by a prefix such as M0201, D0201, H0401,
' AV or CV and a numeric suffix; neighbouring suffixes mostly repeat one another's fields and add
' a few, at the end or in the middle. Apart from two Initialize methods, every member is a field.
' Parent records reach child rows through array fields: M0101V070 holds M0101SUB elements,
' M0102V070 holds M0102Sub elements, and several D0202 shapes hold String arrays. No conversion or
' operator links the types, so data moves between them one field at a time. Assignment and ByVal
' passing copy a record, but an array inside it stays shared.
Option Strict Off
Option Explicit On


''' <summary>
''' Types declared in a standard Module can also be reached directly from the braneTec namespace, so
''' braneTec.SangV086 works without naming the module. If another type with the same name sits
''' directly in braneTec, it takes that short form instead. This module holds no state and only
''' declares record shapes. Every String member below starts as Nothing, not an empty string. VB's
''' &amp; operator and Len treat Nothing as empty, but .Length, .Trim or .Substring on it throw
''' NullReferenceException.
''' </summary>
Module modEDIStructure
    ''' <summary>
    ''' Declared Public, but the module carries no access modifier and is therefore Friend, so this
    ''' and every other nested type here is reachable only from the same assembly. The PIC comments
    ''' in this structure add up to 7+1+3+3+1+2+6+24+1+1 = 49 characters. A String enforces no
    ''' width, though, so nothing here pads a short value or cuts a long one to match.
    ''' </summary>
    Public Structure SangV086
        '    01  SANGBYUNGCODE.
        '        05  SKCODE       PIC X(7).    '상병코드
        Dim skCode As String
        '        05  SPECIALCODE  PIC X.
        Dim Specialcode As String
        '        05  SANGHAE      PIC X(03).
        Dim Sanghae As String
        '        05  SKGUBUN      PIC X(03).
        Dim skGubun As String
        '        05  SUSUL        PIC X.
        Dim Susul As String
        '        05  KWAMOK       PIC X(02).
        Dim Kwamok As String
        '        05  SKYMD        PIC X(6).
        Dim Skymd As String '상병일자
        '        05  FILLER       PIC X(24).
        Dim Fill As String
        '        05  GYUNGRO      PIC X.      '경로
        Dim Gyungro As String
        '        05  RESULT       PIC X.      '결과
        Dim Result As String
        ''' <summary>
        ''' From skMyung down, no PIC comment gives a width, so skMyung, docType, docMeonheo and
        ''' drgGubun lie outside the 49 characters counted above.
        ''' </summary>
        Dim skMyung As String
        ''' <summary>
        ''' docType and docMeonheo appear as a pair, in this order, here and in BV086, CV086,
        ''' D0202V086, D0205V086, H0402V086, H0403V086, K0202V086 and K0203V086.
        ''' </summary>
        Dim docType As String
        Dim docMeonheo As String
        ''' <summary>
        ''' drgGubun occurs in only one other type, D0202V092, where it follows skCode instead of
        ''' closing the record.
        ''' </summary>
        Dim drgGubun As String
    End Structure

    ''' <summary>
    ''' Same field names, in the same order, as SangV081. Writing Public instead of Dim changes
    ''' nothing, because a Dim member inside a Structure is already Public. The two are still
    ''' distinct types, so a Sangbyung value cannot be assigned to a SangV081 variable without
    ''' copying all eleven fields.
    ''' </summary>
    Public Structure Sangbyung
        'M0101SANGBYUNGCODE.
        '    05  SKCODE       PIC X(7).    '상병코드
        Public skCode As String
        '    05  SPECIALCODE  PIC X.       '
        Public Specialcode As String      '1=특정기호,F=법정건강,R=산재
        '    05  SANGHAE      PIC X(03).   '상해외인
        Public Sanghae As String
        '    05  SKGUBUN      PIC X(03).   '상병분류기호
        Public skGubun As String
        '    05  SUSUL        PIC X.       '주,부
        Public Susul As String
        '    05  KWAMOK       PIC X(02).   
        Public Kwamok As String
        '    05  SKYMD        PIC X(6).    '상병일자
        Public Skymd As String '상병일자
        '    05  FILLER       PIC X(24).
        Public Fill As String
        '    05  GYUNGRO      PIC X.      '경로
        '    05  RESULT       PIC X.      '결과
        Public Gyungro As String
        ''' <summary>
        ''' The two PIC lines above Gyungro describe one character each, one for Gyungro and one for
        ''' this field; Result has no comment line of its own.
        ''' </summary>
        Public Result As String
        Public skMyung As String
    End Structure

    ''' <summary>
    ''' Has the first eleven fields of SangV086, in the same order, and stops at skMyung. A SangV086
    ''' value cannot be assigned here directly, so conversion means assigning skCode through skMyung
    ''' one by one.
    ''' </summary>
    Public Structure SangV081
        '    01  SANGBYUNGCODE.
        '        05  SKCODE       PIC X(7).    '상병코드
        Dim skCode As String
        '        05  SPECIALCODE  PIC X.
        Dim Specialcode As String
        '        05  SANGHAE      PIC X(03).
        Dim Sanghae As String
        '        05  SKGUBUN      PIC X(03).
        Dim skGubun As String
        '        05  SUSUL        PIC X.
        Dim Susul As String
        '        05  KWAMOK       PIC X(02).
        Dim Kwamok As String
        '        05  SKYMD        PIC X(6).
        Dim Skymd As String '상병일자
        '        05  FILLER       PIC X(24).
        Dim Fill As String
        '        05  GYUNGRO      PIC X.      '경로
        Dim Gyungro As String
        '        05  RESULT       PIC X.      '결과
        Dim Result As String
        Dim skMyung As String
    End Structure

    ''' <summary>
    ''' The M0101SF array sits between Chungymd and Gensu. Like any array field, it starts as
    ''' Nothing, so UBound(M0101SF) throws ArgumentNullException and For Each over it throws
    ''' NullReferenceException until a ReDim gives it elements.
    ''' </summary>
    Public Structure M0101V070
        Dim Version As String
        Dim MVersion As String
        ''' <summary>
        ''' Testing an unset field with ChungguNO = "" yields True, because VB's = operator treats
        ''' Nothing as an empty string. ChungguNO.Equals("") throws, however, and
        ''' String.Equals(ChungguNO, "") returns False, so the choice of comparison matters for
        ''' fresh records.
        ''' </summary>
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim sjGubun As String
        Dim Chunggu As String
        Dim Jinym As String
        Dim Chungymd As String
        ''' <summary>
        ''' M0101SUB elements are stored inline in the array, so M0101SF(i).Gensu = x changes that
        ''' row in place. A For Each variable, or a row read into a local, is a copy, and changes
        ''' made to it are lost. ReDim Preserve M0101SF(n) keeps rows 0 through the old upper bound
        ''' and adds rows whose Strings are Nothing.
        ''' </summary>
        Dim M0101SF() As M0101SUB
        ''' <summary>
        ''' Gensu and Chung exist both here and in each M0101SUB row. Nothing in these types keeps
        ''' the outer pair in step with the rows.
        ''' </summary>
        Dim Gensu As String
        Dim Chung As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Row type used in this module only by M0101V070.M0101SF. Because it is a Structure, ReDim
    ''' M0101SF(2) creates three rows at once, each with HyungTae, Gensu and Chung set to Nothing;
    ''' no row needs to be constructed separately.
    ''' </summary>
    Public Structure M0101SUB
        Dim HyungTae As String
        Dim Gensu As String
        Dim Chung As String
    End Structure

    ''' <summary>
    ''' Row type for M0102V070.M0102SF. A freshly allocated row has all five fields Nothing, and
    ''' only Initialize gives them string values.
    ''' </summary>
    Public Structure M0102Sub
        Dim gTerm As String
        Dim gGrade As String
        Dim gRate As String
        Dim gBeds As String
        Dim gPersons As String
        ''' <summary>
        ''' Sets gTerm, gGrade and gRate to empty and gBeds and gPersons to "0000". After the call,
        ''' .Length is 0 for the first three and 4 for the last two. It must run on the stored row
        ''' itself: M0102SF(0).Initialize() changes the array element, while calling it on a For
        ''' Each variable or a local copy leaves the element as it was.
        ''' </summary>
        Public Sub Initialize()
            gTerm = ""
            gGrade = ""
            gRate = ""
            ' The two count fields default to zero-filled text instead of empty. Joining an
            ' initialised row in field order, "" & "" & "" & "0000" & "0000", gives the
            ' 8-character "00000000".
            gBeds = "0000"
            gPersons = "0000"
        End Sub
    End Structure

    ''' <summary>
    ''' Pairs ChungguNO with a growable array of M0102Sub rows. Initialize below resets both
    ''' together.
    ''' </summary>
    Public Structure M0102V070
        Dim ChungguNO As String
        Dim M0102SF() As M0102Sub
        ''' <summary>
        ''' Clearing the array first leaves ReDim Preserve nothing to keep, so the result is a fresh
        ''' one-element array (index 0) whatever M0102SF held before; five rows become one. The new
        ''' row's fields are all Nothing, because M0102Sub.Initialize is not called here. A row that
        ''' needs "0000" in gBeds must get M0102SF(0).Initialize() afterwards.
        ''' </summary>
        Public Sub Initialize()
            ChungguNO = ""
            ' Replacing the reference instead of clearing elements means an earlier copy of this
            ' record still points at the old array with its old rows. Only this instance sees the
            ' new one.
            M0102SF = Nothing
            ' ReDim Preserve accepts an array that is Nothing and allocates one with upper bound
            ' 0, so Length becomes 1. Preserve copies nothing here because the array was just
            ' cleared.
            ReDim Preserve M0102SF(0)
        End Sub
    End Structure


    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Structure M010
        ''' <summary>
        ''' M010 keeps three related sets side by side: Gensu with IbGensu and WeGensu, and Chung
        ''' with IbChung and WeChung. No member here derives the first of a set from the other two,
        ''' so whoever fills the record must keep them consistent.
        ''' </summary>
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim Jinym As String
        Dim Chungymd As String
        Dim Chunggu As String
        Dim Gensu As String
        Dim IbGensu As String
        Dim WeGensu As String
        Dim Chung As String
        Dim IbChung As String
        Dim WeChung As String
        Dim Chungname As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Same 28 fields, name for name and in the same order, as M0201V071, M0211V070 and M0211V071.
    ''' They remain four separate types, so none can be assigned to another. Code that handles all
    ''' four must name each type or copy field by field. Passing a record ByVal hands the callee a
    ''' copy, so its changes come back only through ByRef.
    ''' </summary>
    Public Structure M0201V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim sjGubun As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim Suname As String
        Dim Jumin As String
        Dim Sagoymd As String
        Dim Upchemyung As String
        Dim Kwamok As String
        Dim Gaesiil As String
        Dim JinryoGigan As String
        Dim Ilsu As String
        Dim ToyakIlsu As String
        Dim Naewonil As String
        Dim ICUGigan As String
        Dim ICUIlsu As String
        Dim JinryoGu As String
        Dim Kyulkwa As String
        Dim gRange As String
        Dim Hap1 As String
        Dim Hap2 As String
        Dim Chung As String
        Dim gasanYul As String
    End Structure

    ''' <summary>
    ''' Same 28 fields in the same order as M0201V070; see there for copying between the four
    ''' matching types.
    ''' </summary>
    Public Structure M0201V071
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim sjGubun As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim Suname As String
        Dim Jumin As String
        Dim Sagoymd As String
        Dim Upchemyung As String
        Dim Kwamok As String
        Dim Gaesiil As String
        Dim JinryoGigan As String
        Dim Ilsu As String
        Dim ToyakIlsu As String
        Dim Naewonil As String
        Dim ICUGigan As String
        Dim ICUIlsu As String
        Dim JinryoGu As String
        Dim Kyulkwa As String
        Dim gRange As String
        Dim Hap1 As String
        Dim Hap2 As String
        Dim Chung As String
        Dim gasanYul As String
    End Structure

    ''' <summary>
    ''' Four fields, with skGubun before skCode. M0212V070 and H0402V065 have the same list, while
    ''' M0202 carries skCode with skMyung and no skGubun.
    ''' </summary>
    Public Structure M0202V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skGubun As String
        Dim skCode As String
    End Structure

    ''' <summary>
    ''' Fields ChungguNO through Kumak match M0213V070 in name and order. This type then adds DRT,
    ''' DLT, DRB and DLB after Kumak, so converting from it to M0213V070 drops those four.
    ''' </summary>
    Public Structure M0203V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim yCode As String
        Dim Myung As String
        Dim Gigan As String
        Dim Gasan As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim Kumak As String
        '    재료재정보상단가
        Dim DRT As String
        ''' <summary>
        ''' DRT, DLT, DRB and DLB are four separate Strings under the one comment above. The same
        ''' four, in this order, also close BV060, BV065, BV081, BV086, CV060, CV065, CV080, CV082,
        ''' CV086, C1102V010 and C1103V010.
        ''' </summary>
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
        '    10  FILLER           PIC X.
    End Structure

    ''' <summary>
    ''' Gyobu and Ilsu come before LineNO. C1104V010 is close to this list but puts Naeyokgu after
    ''' Ilyun, declares Code where this has yCode, and has no Myung.
    ''' </summary>
    Public Structure M0204V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim yCode As String
        Dim Myung As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
    End Structure

    ''' <summary>
    ''' Matches M0214V070 with Gyobu inserted between spGubun and LineNO. K0204V561 and H0405V068
    ''' have this exact seven-field list.
    ''' </summary>
    Public Structure M0205V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim spGubun As String
        Dim Gyobu As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Third copy of the 28-field list of M0201V070, in the same order.
    ''' </summary>
    Public Structure M0211V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim sjGubun As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim Suname As String
        Dim Jumin As String
        Dim Sagoymd As String
        Dim Upchemyung As String
        Dim Kwamok As String
        Dim Gaesiil As String
        Dim JinryoGigan As String
        Dim Ilsu As String
        Dim ToyakIlsu As String
        Dim Naewonil As String
        Dim ICUGigan As String
        Dim ICUIlsu As String
        Dim JinryoGu As String
        Dim Kyulkwa As String
        Dim gRange As String
        Dim Hap1 As String
        Dim Hap2 As String
        Dim Chung As String
        Dim gasanYul As String
    End Structure
    ''' <summary>
    ''' Fourth copy of the same 28-field list; only the type name differs from M0211V070.
    ''' </summary>
    Public Structure M0211V071
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim sjGubun As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim Suname As String
        Dim Jumin As String
        Dim Sagoymd As String
        Dim Upchemyung As String
        Dim Kwamok As String
        Dim Gaesiil As String
        Dim JinryoGigan As String
        Dim Ilsu As String
        Dim ToyakIlsu As String
        Dim Naewonil As String
        Dim ICUGigan As String
        Dim ICUIlsu As String
        Dim JinryoGu As String
        Dim Kyulkwa As String
        Dim gRange As String
        Dim Hap1 As String
        Dim Hap2 As String
        Dim Chung As String
        Dim gasanYul As String
    End Structure

    ''' <summary>
    ''' Same four fields, in the same order, as M0202V070 and H0402V065.
    ''' </summary>
    Public Structure M0212V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skGubun As String
        Dim skCode As String
    End Structure

    ''' <summary>
    ''' Fourteen fields ending at Kumak. M0203V070 repeats them and appends the DRT, DLT, DRB and
    ''' DLB group.
    ''' </summary>
    Public Structure M0213V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim yCode As String
        Dim Myung As String
        Dim Gigan As String
        Dim Gasan As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim Kumak As String
    End Structure

    ''' <summary>
    ''' Same six fields as D0204V060, K0204V064 and C1104V010_Han. EV060 adds Naeyokgu after Ilyun,
    ''' and H0404V060 has these without LineNO.
    ''' </summary>
    Public Structure M0214V070
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim spGubun As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Four fields; skMyung follows skCode here, whereas M0202V070 has skGubun before skCode.
    ''' </summary>
    Public Structure M0202
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skCode As String
        Dim skMyung As String
    End Structure

    ''' <summary>
    ''' Has two amount fields, Kumak1 and Kumak2, where M0203V070 has one Kumak and a longer field
    ''' list.
    ''' </summary>
    Public Structure M0203
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        ''' <summary>
        ''' With both operands typed String, Kumak1 + Kumak2 concatenates, so "10" + "20" gives
        ''' "1020". A numeric sum needs CDbl or CLng first. CDbl of a field left as Nothing gives 0,
        ''' but CDbl("") throws InvalidCastException.
        ''' </summary>
        Dim Kumak1 As String
        Dim Kumak2 As String
    End Structure

    ''' <summary>
    ''' Order differs from M0203V070: Gasan comes right after Yakgu, Extend follows Myung, Chongto
    ''' precedes Ilto, and Danga comes last after Kumak. Code that writes fields in declaration
    ''' order therefore produces a different sequence for the two types.
    ''' </summary>
    Public Structure M0204
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Gasan As String
        Dim yCode As String
        Dim Myung As String
        Dim Extend As String
        Dim Gigan As String
        Dim Chongto As String
        Dim Ilto As String
        Dim Kumak As String
        Dim Danga As String
    End Structure

    ''' <summary>
    ''' Compared with M0201V070, it lacks sjGubun, Chunggu, Sayu, Kwamok, Naewonil, ICUGigan,
    ''' ICUIlsu and gRange. It adds SungKiho, saupKiho, Chohaesu, Jaehaesu, Balhanghaesu, Gasankum
    ''' and Chamgo.
    ''' </summary>
    Public Structure M0201
        '    01  HEADER.
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Seosikno As String '=Cu(11~19)
        Dim Yoyangkiho As String
        Dim JinryoGu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Suname As String
        Dim SungKiho As String
        Dim Upchemyung As String
        Dim saupKiho As String
        Dim Jumin As String
        Dim Kyulkwa As String
        Dim Sagoymd As String
        Dim Gaesiil As String
        '    04  JINRYOGIGAN        PIC X(03).   '진료기간
        Dim JinryoGigan As String
        '    04  ILSU               PIC X(03).   '실제작성일수
        Dim Ilsu As String
        '    04  TOYAKILSU          PIC X(03).   '투약(탕전)일수
        Dim ToyakIlsu As String
        ''' <summary>
        ''' The three PIC X(03) lines above come to 9 characters for JinryoGigan, Ilsu and
        ''' ToyakIlsu. From Chohaesu on, no field has a width comment.
        ''' </summary>
        Dim Chohaesu As String
        Dim Jaehaesu As String
        Dim Balhanghaesu As String '2013.10.17 추가
        Dim Hap1 As String
        Dim Hap2 As String
        Dim Gasankum As String
        Dim Chung As String
        Dim gasanYul As String
        Dim Chamgo As String
    End Structure

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Friend Structure F0102
        ''' <summary>
        ''' F0102 and F0202 are declared Friend, which gives the same reach as the Public types here
        ''' because the enclosing module is itself Friend. Writing Public on these fields matches
        ''' what Dim gives inside a Structure.
        ''' </summary>
        Public SinGubun As String
        Public Jupymd As String
        Public Version As String
        Public Gubun As String
        Public Gubun7AT As String
        Public Gubun7ET As String
        Public jupNum As String
        Public BoJongGubun As String
        Public ChNum As String
        Public SutakKiho As String
        Public Jupgubun As String
        Public Gensu As String
        Public chungKumak As String
        Public Ym As String
        Public Chunggu As String
    End Structure

    ''' <summary>
    ''' Wide record with a c-prefixed group of amounts before Gubun and an s-prefixed group after
    ''' it. Both groups start with a matching name (cChongKumak, sChongKumak), but each also has
    ''' names the other lacks, as shown at sChongKumak below.
    ''' </summary>
    Friend Structure F0202
        Dim jupNum As String
        Dim mcNum As String 'cNum
        Dim chIlyun As String
        Dim cNum As String 'mcNum
        Dim mIlyun As String
        Dim Suname As String
        Dim SaupKiho As String

        ''' <summary>
        ''' Two groups of four follow in parallel order, a lead field then bh, p and s variants:
        ''' BonHwanKumak, bhBonMinus, pBonMinus, sbonMinus, and then BonAddKumak, bhBonAdd, pBonAdd,
        ''' sbonAdd.
        ''' </summary>
        Dim BonHwanKumak As String
        Dim bhBonMinus As String
        Dim pBonMinus As String
        Dim sbonMinus As String
        Dim BonAddKumak As String
        Dim bhBonAdd As String
        Dim pBonAdd As String
        Dim sbonAdd As String
        Dim JinYuhyung As String
        Dim Gongsang As String
        Dim Jungno As String
        Dim Chojin As String
        Dim Jaejin As String
        Dim cChongKumak As String
        Dim cBoninKumak As String
        Dim cCtKumak As String
        Dim MriKumak As String
        Dim cJaeryoKumak As String '직접조제
        Dim cJangKumak As String
        Dim cChungKumak As String
        Dim cJiwon As String
        Dim cSangKumak As String
        Dim cChong As String
        Dim cAChong As String
        Dim cBChong As String
        Dim cBChung As String
        Dim cDrugMargin As String
        Dim cSChong As String
        Dim cAChongKumak As String
        Dim cbhBonKumak As String
        Dim cpChongKumak As String
        Dim cpBonKumak As String
        Dim cpChungKumak As String
        Dim cpBChungKumak As String
        'chech char(01)          -- 목록추가 구분
        Dim Gubun As String
        ''' <summary>
        ''' The s group is not a positional copy of the c group, so pairing the two must go by name.
        ''' cJiwon is the 8th c field while sJiwon is the 10th s field, because sBoKumak,
        ''' sSutakKumak, sSimsaKumak, Jo1Kumak and Jo2Kumak have no c counterparts. Likewise,
        ''' cCtKumak, MriKumak, cChungKumak, cAChong and cBChong have no s counterparts.
        ''' </summary>
        Dim sChongKumak As String
        Dim sBoninKumak As String
        Dim sBoKumak As String
        Dim sSutakKumak As String
        Dim sSimsaKumak As String
        Dim sJaeryoKumak As String '직접조제
        Dim sJangKumak As String
        Dim Jo1Kumak As String '직접운영비
        Dim Jo2Kumak As String '전자
        Dim sJiwon As String
        Dim sSangKumak As String
        Dim sChong As String
        Dim sBChung As String
        Dim ssBChung As String
        Dim sDrugMargin As String
        Dim sSChong As String
        Dim sAChongKumak As String
        Dim sbhBonKumak As String
        Dim spChongKumak As String
        Dim spBonKumak As String
        Dim spChungKumak As String
        Dim spBChungKumak As String
        ''' <summary>
        ''' Counts such as ChojinHaesu, NewonIlsu and ToyakIlsu are Strings like the amounts. A text
        ''' comparison ranks "10" before "9", so ordering them needs numeric conversion or
        ''' equal-width zero-padded values.
        ''' </summary>
        Dim ChojinHaesu As String
        Dim ChoGasanHaesu As String
        Dim JaejinHaesu As String
        Dim JaeGasanHaesu As String
        Dim NewonIlsu As String
        Dim ToyakIlsu As String
        Dim CherHaesu As String
        Dim Gaesiil As String
        Dim DamdangJo As String
        Dim SpecialKiho As String
        Dim JuSkCode As String
        Dim Bigo As String
    End Structure


    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Structure C010V010_Han
        'HEADER
        Dim Version As String
        ''' <summary>
        ''' C010V010_Han has the same 24 fields as C010V010, name for name and in order. The two are
        ''' still separate types, so a value of one cannot be assigned to a variable of the other.
        ''' </summary>
        Dim MVersion As String
        Dim saupKiho As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim BohumGubun As String
        Dim Chunggu As String
        Dim WeekDanwi As String
        'DETAIL
        Dim JinryoGu As String
        Dim Jinryobunya As String
        Dim HyungTae As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim Daehang As String
        Dim Chamgo As String
    End Structure 'HanC010 '010

    ''' <summary>
    ''' The HEADER and DETAIL comments split the 24 fields into 10 and 14. That split exists only in
    ''' comments; the structure is one flat record with no nested parts.
    ''' </summary>
    Public Structure C010V010
        'HEADER
        Dim Version As String
        Dim MVersion As String
        Dim saupKiho As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim BohumGubun As String
        Dim Chunggu As String
        Dim WeekDanwi As String
        'DETAIL
        Dim JinryoGu As String
        Dim Jinryobunya As String
        Dim HyungTae As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim Daehang As String
        Dim Chamgo As String
    End Structure 'C010 '010

    ''' <summary>
    ''' C1101V020 is this list plus jaboKiho at the end. C1101V010_Han has the same order without
    ''' Naeyokgu, Jy, Gyungro and drugMargin, 19 fields against 23 here.
    ''' </summary>
    Public Structure C1101V010
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim acceptNO As String
        Dim vouchNO As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Gyungro As String
        Dim Result As String
        Dim drugMargin As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
    End Structure

    ''' <summary>
    ''' The 19 fields follow C1101V010's order with Naeyokgu, Jy, Gyungro and drugMargin left out.
    ''' </summary>
    Public Structure C1101V010_Han
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim acceptNO As String
        Dim vouchNO As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
    End Structure

    ''' <summary>
    ''' The 23 fields of C1101V010, then jaboKiho as the 24th.
    ''' </summary>
    Public Structure C1101V020
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim acceptNO As String
        Dim vouchNO As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Gyungro As String
        Dim Result As String
        Dim drugMargin As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
        ''' <summary>
        ''' VB identifiers ignore case, so source code may write this field as jaboKiho or JaboKiho,
        ''' matching the spelling in C1101V020_Han. A case-sensitive lookup by name string would
        ''' still see the two spellings as different.
        ''' </summary>
        Dim jaboKiho As String
    End Structure

    ''' <summary>
    ''' The 19 fields of C1101V010_Han plus JaboKiho at the end.
    ''' </summary>
    Public Structure C1101V020_Han
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim acceptNO As String
        Dim vouchNO As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
        Dim JaboKiho As String
    End Structure

    ''' <summary>
    ''' BV065 and BV081 have exactly this 12-field list. BV086 inserts docType and docMeonheo
    ''' between Ymd and DRT.
    ''' </summary>
    Public Structure C1102V010
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
        Dim sebuKwamok As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' Keeps C1102V010's order but has no Naeyokgu, sebuKwamok or DRT group; six fields in all.
    ''' </summary>
    Public Structure C1102V010_Han
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
        Dim Ymd As String
    End Structure

    ''' <summary>
    ''' Same 20 fields, in the same order, as CV080 and CV082.
    ''' </summary>
    Public Structure C1103V010
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim mDanga As String
        Dim drugMargin As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' seCode follows Kumak. K0203V086 has this 13-field list followed by docType and docMeonheo.
    ''' </summary>
    Public Structure C1103V010_Han
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim Kumak As String
        Dim seCode As String
        Dim Ymd As String
    End Structure

    ''' <summary>
    ''' Naeyokgu follows Ilyun. The rest is Gyobu, Ilsu and a LineNO group with Code, hToyak, Haesu
    ''' and Chongto.
    ''' </summary>
    Public Structure C1104V010
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
    End Structure

    ''' <summary>
    ''' Its fields are those of M0214V070 and D0204V060, not of C1104V010. C1105V010 differs from it
    ''' by Naeyokgu after Ilyun and Gyobu after spGubun.
    ''' </summary>
    Public Structure C1104V010_Han
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim spGubun As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Same eight fields, in the same order, as EV065 and D0205V092.
    ''' </summary>
    Public Structure C1105V010
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim spGubun As String
        Dim Gyobu As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Structure AV060
        ''' <summary>
        ''' AV060 heads a series that grows by steps. AV062 and AV065 append chongKumak and BChung
        ''' after Daebul, and AV066 inserts Jiwon between Chung and Kikum. AV080, AV083, AV085 and
        ''' AV087 then keep appending at the end. Here the count is 29 fields, from ChungguNO to
        ''' Daebul.
        ''' </summary>
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Kikum As String
        Dim Daebul As String
    End Structure

    ''' <summary>
    ''' 31 fields: AV060's 29 followed by chongKumak and BChung.
    ''' </summary>
    Public Structure AV062
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Kikum As String
        Dim Daebul As String
        Dim chongKumak As String
        Dim BChung As String
    End Structure

    ''' <summary>
    ''' Same 31 fields, in the same order, as AV062.
    ''' </summary>
    Public Structure AV065
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Kikum As String
        Dim Daebul As String
        Dim chongKumak As String
        Dim BChung As String
    End Structure

    ''' <summary>
    ''' Inserting Jiwon between Chung and Kikum moves Kikum and every field after it one place later
    ''' than in AV065, so position-based code must not share offsets between the two; 32 fields.
    ''' </summary>
    Public Structure AV066
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String
        Dim Kikum As String
        Dim Daebul As String
        Dim chongKumak As String
        Dim BChung As String
    End Structure

    ''' <summary>
    ''' AV066's 32 fields plus drugMargin and sChong at the end, 34 in all.
    ''' </summary>
    Public Structure AV080
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String
        Dim Kikum As String
        Dim Daebul As String
        Dim chongKumak As String
        Dim BChung As String
        Dim drugMargin As String
        Dim sChong As String
    End Structure

    ''' <summary>
    ''' AV080's list plus aChongKumak, 35 fields.
    ''' </summary>
    Public Structure AV083
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String
        Dim Kikum As String
        Dim Daebul As String
        Dim chongKumak As String
        Dim BChung As String
        Dim drugMargin As String
        Dim sChong As String
        Dim aChongKumak As String
    End Structure

    ''' <summary>
    ''' AV083's list plus bhBonKumak, 36 fields.
    ''' </summary>
    Public Structure AV085
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String
        Dim Kikum As String
        Dim Daebul As String
        Dim chongKumak As String
        Dim BChung As String
        Dim drugMargin As String
        Dim sChong As String
        Dim aChongKumak As String
        Dim bhBonKumak As String
    End Structure

    ''' <summary>
    ''' AV085's list plus pChongKumak, pBonKumak, pChungKumak and pBChungKumak, 40 fields. The same
    ''' four, in this order, also appear in D0201V087, D0201V092, H010V087 and K0201V087.
    ''' </summary>
    Public Structure AV087
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String
        Dim Kikum As String
        Dim Daebul As String
        Dim chongKumak As String
        Dim BChung As String
        Dim drugMargin As String
        Dim sChong As String
        Dim aChongKumak As String
        Dim bhBonKumak As String
        Dim pChongKumak As String
        Dim pBonKumak As String
        Dim pChungKumak As String
        Dim pBChungKumak As String
    End Structure

    ''' <summary>
    ''' Ten fields. Unlike BV065 onward, there is no skGubun before skCode and no sebuKwamok after
    ''' Kwamok.
    ''' </summary>
    Public Structure BV060
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim skCode As String
        Dim Kwamok As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' Same 12 fields as C1102V010 and BV081.
    ''' </summary>
    Public Structure BV065
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
        Dim sebuKwamok As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' Same 12 fields, in the same order, as BV065.
    ''' </summary>
    Public Structure BV081
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
        Dim sebuKwamok As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' BV081's list with docType and docMeonheo placed between Ymd and the DRT group, 14 fields.
    ''' </summary>
    Public Structure BV086
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
        Dim sebuKwamok As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' CV065 inserts hToyak between Chongto and Kumak, and CV080 further adds mDanga and drugMargin
    ''' after Kumak. Ymd and the DRT group close all three.
    ''' </summary>
    Public Structure CV060
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim Kumak As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' CV060 with hToyak between Chongto and Kumak.
    ''' </summary>
    Public Structure CV065
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' CV065 with mDanga and drugMargin after Kumak; same list as C1103V010.
    ''' </summary>
    Public Structure CV080
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim mDanga As String
        Dim drugMargin As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' Same 20 fields, in the same order, as CV080.
    ''' </summary>
    Public Structure CV082
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim mDanga As String
        Dim drugMargin As String
        Dim Ymd As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' CV082's list with docType and docMeonheo between Ymd and the DRT group, 22 fields.
    ''' </summary>
    Public Structure CV086
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim mDanga As String
        Dim drugMargin As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
        Dim DRT As String
        Dim DLT As String
        Dim DRB As String
        Dim DLB As String
    End Structure

    ''' <summary>
    ''' Twelve fields. DV082 matches exactly, and DV090 appends bonGubun. H0404V068 is this list
    ''' without Naeyokgu.
    ''' </summary>
    Public Structure DV060
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim Jojehaesu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
    End Structure

    ''' <summary>
    ''' Same twelve fields as DV060.
    ''' </summary>
    Public Structure DV082
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim Jojehaesu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
    End Structure

    ''' <summary>
    ''' DV060 plus bonGubun at the end. D0204V092 has this same 13-field list.
    ''' </summary>
    Public Structure DV090
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim Jojehaesu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
        Dim bonGubun As String
    End Structure

    ''' <summary>
    ''' M0214V070's six fields with Naeyokgu after Ilyun.
    ''' </summary>
    Public Structure EV060
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim spGubun As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Same eight fields as C1105V010; Gyobu sits between spGubun and LineNO.
    ''' </summary>
    Public Structure EV065
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim spGubun As String
        Dim Gyobu As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Holds both the plain amounts Gensu, Chong, Bon, Chung and Kikum and a second set,
    ''' Chonggensu, ChongHap, BonHap, ChungHap and KikumHap. No member computes one set from the
    ''' other, and both are text, so any totalling must be done and formatted by whoever fills the
    ''' record.
    ''' </summary>
    Public Structure D010
        'HEADER
        Dim Version As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Jongbl As String
        'DETAIL
        Dim HyungTae As String
        Dim Chunggu As String '020
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim JinryoGu As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
        Dim Kikum As String
        Dim Chonggensu As String
        Dim ChongHap As String
        Dim BonHap As String
        Dim ChungHap As String
        Dim KikumHap As String
        Dim Sililsu As String '030
        Dim Doctorcnt As String
        Dim Chajisu As String
        Dim Chachung As String
        Dim SeunginNo As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim Jinryobunya As String
        Dim Daehang As String '040
        Dim Chamgo As String
    End Structure 'D010 '040

    ''' <summary>
    ''' Chunggu, Jupsuno, Myungilyun and Sayu sit near the end here, whereas D0201V060 has them
    ''' right after Gongsang. This type also has SeunginNo, Kyulkwa, DaebulKum and Chamgo and lacks
    ''' Sang, Result and Daebul.
    ''' </summary>
    Public Structure D0201
        '        05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim Soesikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Piboname As String
        Dim Suname As String
        Dim Jumin As String
        Dim Jungno As String
        Dim SeunginNo As String
        Dim Kyulkwa As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
        Dim hChong As String
        Dim DaebulKum As String
        Dim Kikum As String
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' 29 fields, from ChungguNO to Daebul. D0201V062 and D0201V065 keep these 29 in order and
    ''' append AChong, BChong, chongKumak and BChung. From D0201V066 on, Jiwon is inserted between
    ''' Chung and hChong.
    ''' </summary>
    Public Structure D0201V060
        '        05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Result As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim hChong As String '00003790
        Dim Kikum As String
        Dim Daebul As String
    End Structure
    ''' <summary>
    ''' D0201V060's 29 fields plus AChong, BChong, chongKumak and BChung, 33 in all.
    ''' </summary>
    Public Structure D0201V062
        '    05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호(N6)
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Result As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim hChong As String '00003790
        Dim Kikum As String
        Dim Daebul As String
        Dim AChong As String
        Dim BChong As String
        Dim chongKumak As String
        Dim BChung As String
    End Structure


    ''' <summary>
    ''' Same 33 fields, in the same order, as D0201V062.
    ''' </summary>
    Public Structure D0201V065

        Dim ChungguNO As String '09 고유번호(N6)
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Result As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim hChong As String '00003790
        Dim Kikum As String
        Dim Daebul As String
        Dim AChong As String ' 항암약제차감
        Dim BChong As String
        '        05  FILLER        PIC X(03).
        Dim chongKumak As String
        Dim BChung As String
    End Structure

    ''' <summary>
    ''' Jiwon between Chung and hChong shifts hChong, Kikum, Daebul and the four appended fields
    ''' down one place relative to D0201V065; 34 fields.
    ''' </summary>
    Public Structure D0201V066
        '    05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호(N6)
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Result As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String
        Dim hChong As String '00003790
        Dim Kikum As String
        Dim Daebul As String
        Dim AChong As String ' 항암약제차감
        Dim BChong As String
        '        05  FILLER        PIC X(03).
        Dim chongKumak As String
        Dim BChung As String
    End Structure

    ''' <summary>
    ''' Same 34 fields, in the same order, as D0201V066.
    ''' </summary>
    Public Structure D0201V080
        '    05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호(N6)
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Result As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String
        Dim hChong As String '00003790
        Dim Kikum As String
        Dim Daebul As String
        Dim AChong As String ' 항암약제차감
        Dim BChong As String
        '        05  FILLER        PIC X(03).
        Dim chongKumak As String
        Dim BChung As String
    End Structure


    ''' <summary>
    ''' D0201V080's list plus aChongKumak at the end, 35 fields. AChong and aChongKumak are
    ''' different identifiers, since their names differ beyond letter case.
    ''' </summary>
    Public Structure D0201V083
        Dim ChungguNO As String '09 고유번호(N6)
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Result As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String '추가
        Dim hChong As String '00003790
        Dim Kikum As String
        Dim Daebul As String
        Dim AChong As String ' 항암약제차감
        Dim BChong As String
        Dim chongKumak As String
        Dim BChung As String
        Dim aChongKumak As String
        '        05  FILLER        PIC X(03).
    End Structure

    ''' <summary>
    ''' D0201V083's list plus bhBonKumak, 36 fields.
    ''' </summary>
    Public Structure D0201V085
        Dim ChungguNO As String '09 고유번호(N6)
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Result As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String '추가
        Dim hChong As String '00003790
        Dim Kikum As String
        Dim Daebul As String
        Dim AChong As String ' 항암약제차감
        Dim BChong As String
        Dim chongKumak As String
        Dim BChung As String
        Dim aChongKumak As String
        Dim bhBonKumak As String
        '        05  FILLER        PIC X(03).
    End Structure

    ''' <summary>
    ''' D0201V085's list plus the four p-prefixed fields, 40 in all.
    ''' </summary>
    Public Structure D0201V087
        Dim ChungguNO As String '09 고유번호(N6)
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Result As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim doLoad As String
        Dim IbLoad As String
        Dim drgCode As String
        Dim Sebu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String '추가
        Dim hChong As String '00003790
        Dim Kikum As String
        Dim Daebul As String
        Dim AChong As String ' 항암약제차감
        Dim BChong As String
        Dim chongKumak As String
        Dim BChung As String
        Dim aChongKumak As String
        Dim bhBonKumak As String
        Dim pChongKumak As String
        Dim pBonKumak As String
        Dim pChungKumak As String
        Dim pBChungKumak As String
        '        05  FILLER        PIC X(03).
    End Structure

    ''' <summary>
    ''' A separate layout, not an extension of D0201V087: 47 fields, with Naeyokgu, FirstIbymd,
    ''' drgKumak, dchongKumak and nine FillerN fields added. saupKiho, Jongbl, Sebu, Daebul, AChong
    ''' and BChong are absent. A conversion from D0201V087 therefore has to map fields by name and
    ''' leave the new ones for separate filling.
    ''' </summary>
    Public Structure D0201V092
        '    05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호(N6)
        Dim Ilyun As String '01(1회차)
        Dim Naeyokgu As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        ''' <summary>
        ''' The nine FillerN fields come in pairs or singly: Filler1 and Filler2 after Yoyangkiho,
        ''' Filler3 and Filler4 after Gongsang, Filler5 after Jumin, Filler6 after Ilsu, Filler7
        ''' after Kikum, and Filler8 and Filler9 after BChung. No member of this type assigns them.
        ''' </summary>
        Dim Filler1 As String
        Dim Filler2 As String
        Dim Gongsang As String
        Dim Filler3 As String
        Dim Filler4 As String
        Dim drgCode As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Filler5 As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim Filler6 As String
        Dim doLoad As String
        Dim IbLoad As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String
        Dim Kikum As String
        Dim Filler7 As String
        Dim chongKumak As String
        Dim BChung As String
        Dim Filler8 As String
        Dim Filler9 As String
        Dim aChongKumak As String
        Dim bhBonKumak As String
        Dim pChongKumak As String
        Dim pBonKumak As String
        Dim pChungKumak As String
        Dim pBChungKumak As String
        Dim drgKumak As String
        ''' <summary>
        ''' hChong is the second-to-last field here, after drgKumak, whereas the other D0201 shapes
        ''' put it straight after Chung or Jiwon.
        ''' </summary>
        Dim hChong As String '00003790
        Dim dchongKumak As String
        '        05  FILLER        PIC X(03).
    End Structure

    ''' <summary>
    ''' tSkCode is a String array that starts as Nothing. Copying the record copies only the array
    ''' reference: after b = a, setting a.tSkCode(0) = "X" shows through b.tSkCode(0), while ReDim
    ''' a.tSkCode(3) gives only a a new array and leaves b on the old one.
    ''' </summary>
    Public Structure D0202V060
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skCode As String
        Dim Ymd As String
        Dim Kwamok As String
        Dim tSkCode() As String
    End Structure

    ''' <summary>
    ''' Same six fields, including the tSkCode array, as D0202V060.
    ''' </summary>
    Public Structure D0202V081
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skCode As String
        Dim Ymd As String
        Dim Kwamok As String
        Dim tSkCode() As String
    End Structure

    ''' <summary>
    ''' D0202V060's fields with docType and docMeonheo between Kwamok and tSkCode.
    ''' </summary>
    Public Structure D0202V086
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skCode As String
        Dim Ymd As String
        Dim Kwamok As String
        Dim docType As String
        Dim docMeonheo As String
        Dim tSkCode() As String
    End Structure


    ''' <summary>
    ''' Unlike the other D0202 shapes, it has no tSkCode array. It adds Naeyokgu, skGubun, drgGubun
    ''' and sebuKwamok around skCode and Kwamok.
    ''' </summary>
    Public Structure D0202V092
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim skGubun As String
        Dim skCode As String
        Dim drgGubun As String
        Dim Kwamok As String
        Dim sebuKwamok As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure

    ''' <summary>
    ''' Has Susul, Stymd, Sanghae and Specialcode alongside skCode and Kwamok, no Ymd, and tSkCode
    ''' last. Equals on two of these records compares tSkCode by reference, so two copies holding
    ''' equal codes in separate arrays are not equal.
    ''' </summary>
    Public Structure D0202
        '        05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim skCode As String

        Dim Susul As String
        Dim Stymd As String
        Dim Kwamok As String
        Dim Sanghae As String

        Dim Specialcode As String
        Dim tSkCode() As String
    End Structure

    ''' <summary>
    ''' Five fields. D0203 has the same count and order, with No where this type has LineNO.
    ''' </summary>
    Public Structure D0203V060
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim LineNO As String
        Dim Code As String
    End Structure

    ''' <summary>
    ''' From ChungguNO to Kumak, and again from Ymd to docMeonheo, it follows CV086's order. Between
    ''' Kumak and Ymd it has Filler1, Filler2 and drgPer where CV086 has mDanga and drugMargin, and
    ''' it has no DRT group.
    ''' </summary>
    Public Structure D0203V092
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim Filler1 As String
        Dim Filler2 As String
        Dim drgPer As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure
    ''' <summary>
    ''' The PIC X(09) line above describes ChungguNO's slot as 9 characters; no other field in this
    ''' record has a width comment.
    ''' </summary>
    Public Structure D0203
        '        05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim hCode As String
        Dim No As String
        Dim Code As String
    End Structure

    ''' <summary>
    ''' Same six fields as M0214V070 and K0204V064.
    ''' </summary>
    Public Structure D0204V060
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim spGubun As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Same 13 fields, in the same order, as DV090.
    ''' </summary>
    Public Structure D0204V092
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim Jojehaesu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
        Dim bonGubun As String
    End Structure

    ''' <summary>
    ''' Same 13 fields as H0403V068. D0205V086 adds docType and docMeonheo after Ymd.
    ''' </summary>
    Public Structure D0205V084
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim Ymd As String
    End Structure
    ''' <summary>
    ''' D0205V084's fields plus docType and docMeonheo, 15 in all; D0206V092 is this list with
    ''' Naeyokgu after Ilyun.
    ''' </summary>
    Public Structure D0205V086
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure

    ''' <summary>
    ''' Same eight fields as C1105V010 and EV065.
    ''' </summary>
    Public Structure D0205V092
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim spGubun As String
        Dim Gyobu As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' D0205V086's 15 fields with Naeyokgu inserted after Ilyun.
    ''' </summary>
    Public Structure D0206V092
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Naeyokgu As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Structure H010
        ' HEADER
        Dim Version As String
        ''' <summary>
        ''' Compared with D010, Jongbl sits after JinryoGu instead of in the header block, BohoJingu
        ''' is added, and Jinryobunya moves ahead of Jinym. Sililsu, Doctorcnt, Chajisu, Chachung,
        ''' SeunginNo and Daehang are absent.
        ''' </summary>
        Dim ChungguNO As String
        Dim Seosikno As String
        'DETAIL
        Dim HyungTae As String
        Dim Chunggu As String '020
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim JinryoGu As String
        Dim Jongbl As String
        Dim BohoJingu As String
        Dim Jinryobunya As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
        Dim Kikum As String
        Dim Chonggensu As String
        Dim ChongHap As String
        Dim BonHap As String
        Dim ChungHap As String
        Dim KikumHap As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim Chamgo As String
    End Structure 'H010 '025

    ''' <summary>
    ''' Its 9 header fields are C010V010's header without saupKiho. Its 21 detail fields add Sang,
    ''' Kikum, Sililsu, Doctorcnt, Chajisu, Chachung and SeunginNo to C010V010's detail list, 30 in
    ''' all.
    ''' </summary>
    Public Structure H010V060
        'HEADER
        Dim Version As String
        Dim MVersion As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim BohumGubun As String
        Dim Chunggu As String
        Dim WeekDanwi As String

        'DETAIL
        Dim JinryoGu As String
        Dim Jinryobunya As String
        Dim HyungTae As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Kikum As String
        Dim Sililsu As String
        Dim Doctorcnt As String
        Dim Chajisu As String
        Dim Chachung As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim SeunginNo As String
        Dim Daehang As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' chongKumak and BChung go between Kikum and Sililsu, not at the end, so Sililsu and
    ''' everything after it move two places down from H010V060; 32 fields.
    ''' </summary>
    Public Structure H010V062
        'HEADER
        Dim Version As String
        Dim MVersion As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim BohumGubun As String
        Dim Chunggu As String
        Dim WeekDanwi As String

        'DETAIL
        Dim JinryoGu As String
        Dim Jinryobunya As String
        Dim HyungTae As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Kikum As String
        Dim chongKumak As String
        Dim BChung As String
        Dim Sililsu As String
        Dim Doctorcnt As String
        Dim Chajisu As String
        Dim Chachung As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim SeunginNo As String
        Dim Daehang As String
        Dim Chamgo As String
    End Structure


    ''' <summary>
    ''' H010V062 with Jiwon between Chung and Kikum, 33 fields.
    ''' </summary>
    Public Structure H010V066
        'HEADER
        Dim Version As String
        Dim MVersion As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim BohumGubun As String
        Dim Chunggu As String
        Dim WeekDanwi As String

        'DETAIL
        Dim JinryoGu As String
        Dim Jinryobunya As String
        Dim HyungTae As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String '추가
        Dim Kikum As String
        Dim chongKumak As String
        Dim BChung As String
        Dim Sililsu As String
        Dim Doctorcnt As String
        Dim Chajisu As String
        Dim Chachung As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim SeunginNo As String
        Dim Daehang As String
        Dim Chamgo As String

    End Structure


    ''' <summary>
    ''' H010V066 with aChongKumak after BChung, 34 fields.
    ''' </summary>
    Public Structure H010V083
        'HEADER
        Dim Version As String
        Dim MVersion As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim BohumGubun As String
        Dim Chunggu As String
        Dim WeekDanwi As String

        'DETAIL
        Dim JinryoGu As String
        Dim Jinryobunya As String
        Dim HyungTae As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String '추가
        Dim Kikum As String
        Dim chongKumak As String
        Dim BChung As String
        Dim aChongKumak As String
        Dim Sililsu As String
        Dim Doctorcnt As String
        Dim Chajisu As String
        Dim Chachung As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim SeunginNo As String
        Dim Daehang As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' H010V083 with bhBonKumak after aChongKumak, 35 fields.
    ''' </summary>
    Public Structure H010V085
        'HEADER
        Dim Version As String
        Dim MVersion As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim BohumGubun As String
        Dim Chunggu As String
        Dim WeekDanwi As String

        'DETAIL
        Dim JinryoGu As String
        Dim Jinryobunya As String
        Dim HyungTae As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String '추가
        Dim Kikum As String
        Dim chongKumak As String
        Dim BChung As String
        Dim aChongKumak As String
        Dim bhBonKumak As String
        Dim Sililsu As String
        Dim Doctorcnt As String
        Dim Chajisu As String
        Dim Chachung As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim SeunginNo As String
        Dim Daehang As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' H010V085 with pChongKumak, pBonKumak, pChungKumak and pBChungKumak inserted before Sililsu,
    ''' 39 fields.
    ''' </summary>
    Public Structure H010V087
        'HEADER
        Dim Version As String
        Dim MVersion As String
        Dim ChungguNO As String
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim SusinSite As String
        Dim BohumGubun As String
        Dim Chunggu As String
        Dim WeekDanwi As String

        'DETAIL
        Dim JinryoGu As String
        Dim Jinryobunya As String
        Dim HyungTae As String
        Dim Jinym As String
        Dim Gensu As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String '추가
        Dim Kikum As String
        Dim chongKumak As String
        Dim BChung As String
        Dim aChongKumak As String
        Dim bhBonKumak As String
        Dim pChongKumak As String
        Dim pBonKumak As String
        Dim pChungKumak As String
        Dim pBChungKumak As String
        Dim Sililsu As String
        Dim Doctorcnt As String
        Dim Chajisu As String
        Dim Chachung As String
        Dim Chungymd As String
        Dim Chungname As String
        Dim Damdang As String
        Dim Damdangjumin As String
        Dim SeunginNo As String
        Dim Daehang As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Its PIC comments give ChungguNO 9 characters. Compared with H0401V060 it has SeunginNo,
    ''' Yewe, GyobuHaesu, DaebulKum and Chamgo, lacks FirstIbymd, Jungno and Daebul, and keeps
    ''' Chunggu, Jupsuno, Myungilyun and Sayu near the end.
    ''' </summary>
    Public Structure H0401
        '    01  HEADER.
        '        05  JUPNO           PIC X(09).
        Dim ChungguNO As String ' 09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim Soesikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gaesiil As String
        Dim Piboname As String
        Dim Suname As String
        Dim Jumin As String
        Dim SeunginNo As String
        Dim Kigan As String
        Dim Ilsu As String
        Dim Sugagubun As String
        Dim Bohoja As String
        Dim ToyakIlsu As String
        Dim Yewe As String
        Dim GyobuHaesu As String
        Dim Chogto As String
        Dim Chong As String
        Dim Bon As String
        Dim Chung As String
        Dim DaebulKum As String
        Dim Kikum As String
        Dim Chunggu As String
        Dim Jupsuno As String
        Dim Myungilyun As String
        Dim Sayu As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' 27 fields, with Chunggu through Sayu directly after Jongbl and Kikum then Daebul at the end.
    ''' Later H0401 shapes grow from this list.
    ''' </summary>
    Public Structure H0401V060
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim Soesikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Chunggu As String
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim FirstIbymd As String
        Dim Gaesiil As String '062007
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String '032006
        Dim Ilsu As String '00
        Dim Sugagubun As String
        Dim Bohoja As String
        Dim ToyakIlsu As String
        Dim Chogto As String
        Dim Chong As String '00000000
        Dim Bon As String '00000000
        Dim Chung As String '00000000
        Dim Kikum As String '00000000
        Dim Daebul As String '00000000
    End Structure

    ''' <summary>
    ''' H0401V060 with Gongsang after Jongbl and with BChong, chongKumak and BChung appended, 31
    ''' fields.
    ''' </summary>
    Public Structure H0401V062
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim Soesikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim FirstIbymd As String
        Dim Gaesiil As String '062007
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String '032006
        Dim Ilsu As String '00
        Dim Sugagubun As String
        Dim Bohoja As String
        Dim ToyakIlsu As String
        Dim Chogto As String
        Dim Chong As String '00000000
        Dim Bon As String '00000000
        Dim Chung As String '00000000
        Dim Kikum As String '00000000
        Dim Daebul As String '00000000
        Dim BChong As String ' 보훈약제차감
        Dim chongKumak As String
        Dim BChung As String
    End Structure
    ''' <summary>
    ''' H0401V062 with Nawonil, Gyungro and Result after Ilsu and hChongKumak at the end, 35 fields.
    ''' </summary>
    Public Structure H0401V068
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim Soesikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim FirstIbymd As String
        Dim Gaesiil As String '062007
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String '032006
        Dim Ilsu As String '00
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Sugagubun As String
        Dim Bohoja As String
        Dim ToyakIlsu As String
        Dim Chogto As String
        Dim Chong As String '00000000
        Dim Bon As String '00000000
        Dim Chung As String '00000000
        Dim Kikum As String '00000000
        Dim Daebul As String '00000000
        Dim BChong As String ' 보훈약제차감
        Dim chongKumak As String
        Dim BChung As String
        Dim hChongKumak As String
    End Structure
    ''' <summary>
    ''' H0401V068's list plus drugMargin, 36 fields.
    ''' </summary>
    Public Structure H0401V080
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim Soesikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim FirstIbymd As String
        Dim Gaesiil As String '062007
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String '032006
        Dim Ilsu As String '00
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Sugagubun As String
        Dim Bohoja As String
        Dim ToyakIlsu As String
        Dim Chogto As String
        Dim Chong As String '00000000
        Dim Bon As String '00000000
        Dim Chung As String '00000000
        Dim Kikum As String '00000000
        Dim Daebul As String '00000000
        Dim BChong As String ' 보훈약제차감
        Dim chongKumak As String
        Dim BChung As String
        Dim hChongKumak As String
        Dim drugMargin As String
    End Structure
    ''' <summary>
    ''' H0401V080's list plus bhBonKumak and uchongKumak, 38 fields.
    ''' </summary>
    Public Structure H0401V085
        Dim ChungguNO As String '09 고유번호
        Dim Ilyun As String '01(1회차)
        Dim Soesikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Chunggu As String
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim FirstIbymd As String
        Dim Gaesiil As String '062007
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String '032006
        Dim Ilsu As String '00
        Dim Nawonil As String
        Dim Gyungro As String
        Dim Result As String
        Dim Sugagubun As String
        Dim Bohoja As String
        Dim ToyakIlsu As String
        Dim Chogto As String
        Dim Chong As String '00000000
        Dim Bon As String '00000000
        Dim Chung As String '00000000
        Dim Kikum As String '00000000
        Dim Daebul As String '00000000
        Dim BChong As String ' 보훈약제차감
        Dim chongKumak As String
        Dim BChung As String
        Dim hChongKumak As String
        Dim drugMargin As String
        Dim bhBonKumak As String
        Dim uchongKumak As String
    End Structure
    ''' <summary>
    ''' Three fields, the same names as H0402. H0402V065 adds skGubun before skCode, H0402V068 and
    ''' H0402V081 then add Kwamok after skCode, and H0402V086 adds docType and docMeonheo after
    ''' that.
    ''' </summary>
    Public Structure H0402V060
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skCode As String
    End Structure

    ''' <summary>
    ''' Same four fields as M0202V070 and M0212V070.
    ''' </summary>
    Public Structure H0402V065
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skGubun As String
        Dim skCode As String
    End Structure
    ''' <summary>
    ''' H0402V065 plus Kwamok, five fields; H0402V081 is identical.
    ''' </summary>
    Public Structure H0402V068
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
    End Structure

    ''' <summary>
    ''' Same five fields, in the same order, as H0402V068.
    ''' </summary>
    Public Structure H0402V081
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
    End Structure

    ''' <summary>
    ''' H0402V081 plus docType and docMeonheo, seven fields.
    ''' </summary>
    Public Structure H0402V086
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure

    ''' <summary>
    ''' The three PIC lines in this record add up to 9 + 1 + 7 = 17 characters, for ChungguNO, Ilyun
    ''' and skCode in that order.
    ''' </summary>
    Public Structure H0402
        '    01  HEADER.
        '        05  JUPNO           PIC X(09).   '고유번호
        Dim ChungguNO As String
        '        05  ILYUN           PIC X(01).   '1회차
        Dim Ilyun As String
        '        05  SKCODE      PIC X(07).
        Dim skCode As String
    End Structure

    ''' <summary>
    ''' The PIC lines total 9 + 1 + 1 + 64 = 75 characters. The 64-character FILLER has no field, so
    ''' a fixed-width line built from this record must add that padding itself.
    ''' </summary>
    Public Structure H0403
        '    01  HEADER.
        '        05  JUPNO           PIC X(09).   '고유번호
        Dim ChungguNO As String
        '        05  ILYUN           PIC X(01).   '1회차
        Dim Ilyun As String

        '        05  GYOBU        PIC X(01).   '교부여부
        Dim Gyobu As String
        '        05  FILLER      PIC X(64).
    End Structure

    ''' <summary>
    ''' Same three fields as H0403; only the type name differs.
    ''' </summary>
    Public Structure H0403V060
        Dim ChungguNO As String
        Dim Ilyun As String

        Dim Gyobu As String
    End Structure


    ''' <summary>
    ''' Same 13 fields as D0205V084. H0403V080 adds mDanga and drugMargin after Kumak.
    ''' </summary>
    Public Structure H0403V068
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim Ymd As String
    End Structure


    ''' <summary>
    ''' H0403V068 plus mDanga and drugMargin between Kumak and Ymd, 15 fields.
    ''' </summary>
    Public Structure H0403V080
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim mDanga As String
        Dim drugMargin As String
        Dim Ymd As String
    End Structure

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Structure H0403V082
        ''' <summary>
        ''' H0403V082 has the same 15 fields, in the same order, as H0403V080.
        ''' </summary>
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim mDanga As String
        Dim drugMargin As String
        Dim Ymd As String
    End Structure

    ''' <summary>
    ''' H0403V082's list plus docType and docMeonheo, 17 fields.
    ''' </summary>
    Public Structure H0403V086
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim hToyak As String
        Dim Kumak As String
        Dim mDanga As String
        Dim drugMargin As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure

    '+++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Structure H0404V060
        ''' <summary>
        ''' H0404V060 matches M0214V070 except that it has no LineNO, so spCode follows spGubun
        ''' directly.
        ''' </summary>
        Dim ChungguNO As String
        Dim Ilyun As String

        Dim spGubun As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' DV060's fields without Naeyokgu, eleven in all; H0404V082 is identical.
    ''' </summary>
    Public Structure H0404V068
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim Jojehaesu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
    End Structure


    ''' <summary>
    ''' Same eleven fields, in the same order, as H0404V068.
    ''' </summary>
    Public Structure H0404V082
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim Jojehaesu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
    End Structure

    ''' <summary>
    ''' H0404V068 plus bonGubun, twelve fields.
    ''' </summary>
    Public Structure H0404V090
        Dim ChungguNO As String
        Dim Ilyun As String

        Dim Gyobu As String
        Dim Ilsu As String
        Dim Jojehaesu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
        Dim bonGubun As String
    End Structure

    ''' <summary>
    ''' Same seven fields as M0205V070 and K0204V561.
    ''' </summary>
    Public Structure H0405V068
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim spGubun As String
        Dim Gyobu As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Structure K0201V087
        '    05  JUPNO           PIC X(09).
        Dim ChungguNO As String '09 고유번호(N6)
        ''' <summary>
        ''' K0201V087 has 36 fields. Compared with AV087 it lacks Naeyokgu, Gyungro, drugMargin and
        ''' sChong. Its ChongKumak and AChongKumak differ from AV087's chongKumak and aChongKumak
        ''' only in case, which VB source treats as the same names.
        ''' </summary>
        Dim Ilyun As String '01(1회차)
        Dim Seosikno As String
        Dim Yoyangkiho As String
        Dim saupKiho As String
        Dim Jongbl As String
        Dim Gongsang As String
        Dim Jy As String
        Dim Chunggu As String '156404500
        Dim Jupsuno As String '20061009005
        Dim Myungilyun As String '20060103003
        Dim Sayu As String '01(1차 미청구 급여 거부)
        Dim FirstIbymd As String
        Dim Piboname As String
        Dim Jungno As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kigan As String
        Dim Ilsu As String '08
        Dim Nawonil As String
        Dim Result As String
        Dim Chong As String
        Dim Bon As String
        Dim Sang As String
        Dim Chung As String
        Dim Jiwon As String '추가
        Dim Kikum As String
        Dim Daebul As String
        Dim ChongKumak As String
        Dim BChung As String
        Dim AChongKumak As String
        Dim bhBonKumak As String
        Dim pChongKumak As String
        Dim pBonKumak As String
        Dim pChungKumak As String
        Dim pBChungKumak As String
        '        05  FILLER        PIC X(03).
    End Structure
    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Structure K0202V086
        ''' <summary>
        ''' K0202V086 is BV086 without Naeyokgu, sebuKwamok and the DRT group: skGubun, skCode,
        ''' Kwamok and Ymd, then docType and docMeonheo.
        ''' </summary>
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim skGubun As String
        Dim skCode As String
        Dim Kwamok As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure


    ''' <summary>
    ''' Same 15 fields as C1103V010_Han followed by docType and docMeonheo; K0203V561 differs by
    ''' adding hToyak.
    ''' </summary>
    Public Structure K0203V086
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim Ilto As String
        Dim Chongto As String
        Dim Kumak As String
        Dim seCode As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure

    ''' <summary>
    ''' K0203V086 with hToyak between Danga and Ilto. CV065 puts hToyak after Chongto instead, so
    ''' code that relies on field position cannot be shared between the two.
    ''' </summary>
    Public Structure K0203V561
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim hCode As String
        Dim mCode As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim Danga As String
        Dim hToyak As String
        Dim Ilto As String
        Dim Chongto As String
        Dim Kumak As String
        Dim seCode As String
        Dim Ymd As String
        Dim docType As String
        Dim docMeonheo As String
    End Structure

    ''' <summary>
    ''' Same six fields as M0214V070 and D0204V060.
    ''' </summary>
    Public Structure K0204V064
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim spGubun As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' Same seven fields as M0205V070 and H0405V068.
    ''' </summary>
    Public Structure K0204V561
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim spGubun As String
        Dim Gyobu As String
        Dim LineNO As String
        Dim spCode As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' DV090's list without Naeyokgu and Jojehaesu, plus seCode after bonGubun, twelve fields.
    ''' </summary>
    Public Structure K0205V092
        Dim ChungguNO As String
        Dim Ilyun As String
        Dim Gyobu As String
        Dim Ilsu As String
        Dim LineNO As String
        Dim Yakgu As String
        Dim Code As String
        Dim hToyak As String
        Dim Haesu As String
        Dim Chongto As String
        Dim bonGubun As String
        Dim seCode As String
    End Structure
End Module
