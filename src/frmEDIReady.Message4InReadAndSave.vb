Option Strict Off
Option Explicit On
Imports DevComponents.DotNetBar
Imports cspModCommon.modCommon
Imports cspVarSetup.modVariable
Imports cspVarSetup.modFunction
Imports cspCalculateStructure.clsCalculateStructure
Imports ComPublic.clsPublic
Imports System.Math
Imports cspModComSpread.FarPointStyles
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.Remoting

Partial Public Class frmEDIReady
	Inherits System.Windows.Forms.Form
    '    출  력 : ean
    '≡  정의  : 기외내역리스트에서 사용되는 메세지4읽기
    '≡  주의  : 없음
    Function Message4InRead(ByRef CareR As message4InRecord) As Boolean
        ' Fills the ByRef CareR from the first nmessage4in row matching the eight key fields saup,
        ' weibgu, chart, yuhyung, ibymd, chymd, teymd and jabo, with msg4_gubun '0', '1' or '2'. A
        ' stored gubun of '2' is returned as '0', so callers only see '0' or '1'. With no match,
        ' it shows a message, leaves CareR untouched and returns False.
        Dim rtnVal As Boolean


        Dim myDataTable As DataTable
        Dim myDataRow() As DataRow
        Dim sSql As String

        ' The key fields must match those used by Message4InSave and admNumberAdd's callers.
        ' Message4InAdmission reloads the record through this method after saving.
        sSql = " SELECT * FROM nmessage4in "
        sSql = sSql & vbCrLf & " WHERE msg4_saup = '" & CareR.Saup & "' "
        sSql = sSql & vbCrLf & " AND msg4_weibgu = '" & CareR.Weibgu & "' "
        sSql = sSql & vbCrLf & " AND msg4_chart = '" & CareR.Chart & "' "
        sSql = sSql & vbCrLf & " AND msg4_yuhyung = '" & CareR.Yuhyung & "' "
        sSql = sSql & vbCrLf & " AND msg4_ibymd = '" & CareR.Ibymd & "' "
        sSql = sSql & vbCrLf & " AND msg4_chymd = '" & CareR.Chymd & "' "
        sSql = sSql & vbCrLf & " AND msg4_teymd = '" & CareR.Teymd & "' "
        sSql = sSql & vbCrLf & " AND msg4_jabo = '" & CareR.Jabo & "' "
        sSql = sSql & vbCrLf & " AND ( msg4_gubun = '0' OR msg4_gubun = '1' OR msg4_gubun = '2' ) "

        myDataTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        ' This message text is the same one Message4InAdmission shows when Auto is 0.
        If myDataTable.Rows.Count = 0 Then
            Msg(CareR.Suname & "님의 의료급여 진료확인리스트가 없습니다.!!" & vbCrLf & "재 검색해 주세요.!!", MessageBoxButtons.OK, 1, "")
            rtnVal = False
            myDataTable = Nothing
            Message4InRead = rtnVal
            Exit Function
        End If

        ' Select() with no filter returns every row, and only row 0 is read. Without an ORDER BY,
        ' the database's row order decides which record is used when several match.
        myDataRow = myDataTable.Select()

        ' Numeric columns go through CDbl or CInt, which throw on DBNull. Text columns are guarded
        ' by appending "" and trimming.
        CareR.Auto = CDbl(myDataRow(0)("msg4_auto"))
        CareR.Kwamok = Trim((myDataRow(0)("msg4_kwamok") & ""))
        CareR.Gubun = Trim((myDataRow(0)("msg4_gubun") & ""))
        CareR.Jongbl = Trim((myDataRow(0)("msg4_jongbl") & ""))
        CareR.Ilsu = CInt(myDataRow(0)("msg4_ilsu"))
        CareR.toyakIlsu = CInt(myDataRow(0)("msg4_toyakilsu"))
        CareR.bonKumak = CDbl(myDataRow(0)("msg4_bonkumak"))
        CareR.dmdKumak = CDbl(myDataRow(0)("msg4_dmdkumak"))
        CareR.chungKumak = CDbl(myDataRow(0)("msg4_chungkumak"))
        CareR.dmdRest = CDbl(myDataRow(0)("msg4_dmdrest"))
        CareR.skCode = Trim((myDataRow(0)("msg4_skcode") & ""))
        CareR.outKiho = Trim((myDataRow(0)("msg4_outykiho") & ""))
        CareR.inGubun = Trim((myDataRow(0)("msg4_ingubun") & ""))
        CareR.GyobuYN = Trim((myDataRow(0)("msg4_gyobuyn") & ""))
        CareR.Gyobu = Trim((myDataRow(0)("msg4_gyobu") & ""))
        ' disNumber is always cleared instead of being read from the row. Message4InAdmission
        ' therefore passes an empty disNumber to SendMessage3In.
        CareR.disNumber = ""
        CareR.SpecialCode = Trim((myDataRow(0)("msg4_specialcode") & ""))
        CareR.requestYn = Trim((myDataRow(0)("msg4_requestyn") & ""))
        CareR.clientInfo = Trim((myDataRow(0)("msg4_clientinfo") & ""))
        CareR.clientJumin = Trim((myDataRow(0)("msg4_clientjumin") & ""))
        CareR.sendDate = Trim((myDataRow(0)("msg4_senddate") & ""))
        CareR.admType = Trim((myDataRow(0)("msg4_admtype") & ""))
        CareR.admNumber = Trim((myDataRow(0)("msg4_admnumber") & ""))
        ' The adm day counts and admskCode are what Message4InAdmission compares with Ilsu,
        ' toyakIlsu and skCode to decide whether message 5 is needed.
        CareR.admIlsu = CInt(myDataRow(0)("msg4_admilsu"))
        CareR.admToyakIlsu = CInt(myDataRow(0)("msg4_admtoyakilsu"))
        CareR.admbonKumak = CDbl(myDataRow(0)("msg4_admbonkumak"))
        CareR.admdmdKumak = CDbl(myDataRow(0)("msg4_admdmdkumak"))
        CareR.admchungKumak = CDbl(myDataRow(0)("msg4_admchungkumak"))
        CareR.admdmdRest = CDbl(myDataRow(0)("msg4_admdmdrest"))
        CareR.admskCode = Trim((myDataRow(0)("msg4_admskcode") & ""))
        CareR.adminGubun = Trim((myDataRow(0)("msg4_admingubun") & ""))
        CareR.admGyobuYN = Trim((myDataRow(0)("msg4_admgyobuyn") & ""))
        CareR.admGyobu = Trim((myDataRow(0)("msg4_admgyobu") & ""))
        CareR.admdisNumber = Trim((myDataRow(0)("msg4_admdisnumber") & ""))
        CareR.admSpecialcode = Trim((myDataRow(0)("msg4_admspecialcode") & ""))
        CareR.admDate = Trim((myDataRow(0)("msg4_admdate") & ""))
        CareR.admProgram = Trim((myDataRow(0)("msg4_admprogram") & ""))
        CareR.canType = Trim((myDataRow(0)("msg4_cantype") & ""))
        CareR.candmdRest = CDbl(myDataRow(0)("msg4_candmdrest"))
        CareR.canDate = Trim((myDataRow(0)("msg4_candate") & ""))
        CareR.canclientInfo = Trim((myDataRow(0)("msg4_canclientinfo") & ""))
        CareR.canclientJumin = Trim((myDataRow(0)("msg4_canclientjumin") & ""))
        CareR.Etc1 = Trim((myDataRow(0)("msg4_etc1") & ""))
        CareR.Etc2 = Trim((myDataRow(0)("msg4_etc2") & ""))
        CareR.Etc3 = Trim((myDataRow(0)("msg4_etc3") & ""))
        CareR.Etc4 = Trim((myDataRow(0)("msg4_etc4") & ""))
        CareR.Etc5 = Trim((myDataRow(0)("msg4_etc5") & ""))

        '2017.02.09.건청추가
        If Trim(CareR.Gubun) = "2" Then CareR.Gubun = "0"


        ' Reaching here means a row was found, so the result is True.
        myDataTable = Nothing
        rtnVal = True
        Message4InRead = rtnVal

    End Function

    '≡  주의  : 없음
    Sub Message4InSave(ByVal CareR As message4InRecord)


        ' Writes CareR to nmessage4in. It looks for a row with the same eight key fields and
        ' msg4_gubun '1' or '2'. If there is none, a new row is inserted; otherwise that row's
        ' editable columns are updated in place.
        Dim myDataTable As DataTable
        Dim myDataRow() As DataRow
        Dim sSql As String

        sSql = " SELECT * FROM nmessage4in "
        sSql = sSql & vbCrLf & " WHERE msg4_saup = '" & CareR.Saup & "' "
        sSql = sSql & vbCrLf & " AND msg4_weibgu = '" & CareR.Weibgu & "' "
        sSql = sSql & vbCrLf & " AND msg4_chart = '" & CareR.Chart & "' "
        sSql = sSql & vbCrLf & " AND msg4_yuhyung = '" & CareR.Yuhyung & "' "
        sSql = sSql & vbCrLf & " AND msg4_ibymd = '" & CareR.Ibymd & "' "
        sSql = sSql & vbCrLf & " AND msg4_chymd = '" & CareR.Chymd & "' "
        sSql = sSql & vbCrLf & " AND msg4_teymd = '" & CareR.Teymd & "' "
        sSql = sSql & vbCrLf & " AND msg4_jabo = '" & CareR.Jabo & "' "
        ' The lookup matches only gubun '1' or '2', while the insert below writes gubun '0'. A row
        ' inserted here is found by Message4InRead but not by this lookup on a later save.
        sSql = sSql & vbCrLf & " AND ( msg4_gubun = '1' OR msg4_gubun = '2' ) "

        myDataTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        If myDataTable.Rows.Count = 0 Then
            ' msg4_auto is given as NULL, so MySQL assigns the auto-increment value. Jumin goes
            ' through Encryptsql and is placed unquoted, so its result forms the SQL expression
            ' itself. Text fields pass through SqlText.
            sSql = " REPLACE INTO nmessage4in "
            sSql = sSql & vbCrLf & " ( msg4_auto, msg4_saup, msg4_weibgu, msg4_chart, msg4_yuhyung, msg4_ibymd, msg4_chymd, msg4_teymd, msg4_jabo, msg4_kwamok, msg4_gubun, msg4_jumin, msg4_suname, msg4_jongbl, msg4_ilsu, "
            sSql = sSql & vbCrLf & " msg4_toyakilsu, msg4_bonkumak, msg4_dmdkumak, msg4_chungkumak, msg4_dmdrest, msg4_skcode, msg4_outykiho, msg4_ingubun, msg4_gyobuyn, msg4_gyobu, msg4_disnumber, msg4_specialcode, msg4_requestyn, "
            sSql = sSql & vbCrLf & " msg4_clientinfo, msg4_clientjumin, msg4_senddate, msg4_admtype, msg4_admnumber, msg4_admilsu, msg4_admtoyakilsu, msg4_admbonkumak, msg4_admdmdkumak, msg4_admchungkumak, msg4_admdmdrest, "
            sSql = sSql & vbCrLf & " msg4_admskcode, msg4_admingubun, msg4_admgyobuyn, msg4_admgyobu, msg4_admdisnumber, msg4_admspecialcode, msg4_admdate, msg4_admprogram, msg4_cantype, msg4_candmdrest, msg4_candate, "
            sSql = sSql & vbCrLf & " msg4_canclientinfo, msg4_canclientjumin, msg4_etc1, msg4_etc2, msg4_etc3, msg4_etc4, msg4_etc5, msg4_pregyn, msg4_pregkumak, msg4_pregbigup, msg4_pregrest, msg4_admpregyn, msg4_admpregkumak, "
            sSql = sSql & vbCrLf & " msg4_admpregbigup, msg4_admpregrest, msg4_canpregrest, msg4_enctype )"
            sSql = sSql & vbCrLf & " VALUES ( "
            sSql = sSql & vbCrLf & " NULL, '" & SqlText(CareR.Saup) & "', '" & SqlText(CareR.Weibgu) & "', '" & SqlText(CareR.Chart) & "', '" & SqlText(CareR.Yuhyung) & "', '" & SqlText(CareR.Ibymd) & "', '" & SqlText(CareR.Chymd) & "', '" & SqlText(CareR.Teymd) & "', '" & SqlText(CareR.Jabo) & "', '" & SqlText(CareR.Kwamok) & "', '0', "
            sSql = sSql & vbCrLf & " " & Encryptsql(CareR.Jumin) & ", '" & SqlText(CareR.Suname) & "', '" & SqlText(CareR.Jongbl) & "', " & CareR.Ilsu & ", " & CareR.toyakIlsu & ", " & CareR.bonKumak & ", " & CareR.dmdKumak & ", " & CareR.chungKumak & ", " & CareR.dmdRest & ", "
            ' A new row starts with empty or zero adm and cancel fields, with admingubun '1' and
            ' both request and adm gyobu flags 'N'. Only admProgram is taken from CareR.
            sSql = sSql & vbCrLf & " '" & SqlText(CareR.skCode) & "', '', '" & SqlText(CareR.inGubun) & "', '" & SqlText(CareR.GyobuYN) & "', '', '', '', 'N', '', '', '', '', '', 0, 0, 0, 0, 0, 0, '', '1', 'N', '', '', '', '', '" & SqlText(CareR.admProgram) & "', '', 0, '', "
            ' The preg columns start at '0' or 0, and msg4_enctype records WSREC.Setup237, the
            ' same value that the UPDATE writes.
            sSql = sSql & vbCrLf & " '', '', '', '', '', '', '', '0', 0, 0, 0, '0', 0, 0, 0, 0, '" & WSREC.Setup237 & "' ) "
            My_EXECUTE(myCon, sSql, WSREC.DBDir)

        Else
            ' The found row's msg4_auto is added to the WHERE, so only that row is changed.
            myDataRow = myDataTable.Select()

            CareR.Auto = CDbl(myDataRow(0)("msg4_auto"))

            ' The update leaves msg4_gubun and all adm, cancel and etc columns untouched. It
            ' rewrites the identity, day counts, amounts, skcode, ingubun, gyobuyn and admprogram.
            sSql = " UPDATE nmessage4in SET "
            sSql = sSql & vbCrLf & " msg4_enctype = '" & WSREC.Setup237 & "', "
            sSql = sSql & vbCrLf & " msg4_jumin = " & Encryptsql(CareR.Jumin) & ", "
            sSql = sSql & vbCrLf & " msg4_suname = '" & SqlText(Trim(CareR.Suname)) & "', "
            sSql = sSql & vbCrLf & " msg4_kwamok = '" & CareR.Kwamok & "', "
            sSql = sSql & vbCrLf & " msg4_ilsu = " & CareR.Ilsu & ", "
            sSql = sSql & vbCrLf & " msg4_toyakilsu = " & CareR.toyakIlsu & ", "
            sSql = sSql & vbCrLf & " msg4_bonkumak = " & CareR.bonKumak & ", "
            sSql = sSql & vbCrLf & " msg4_dmdkumak = " & CareR.dmdKumak & ", "
            sSql = sSql & vbCrLf & " msg4_chungkumak = " & CareR.chungKumak & ", "
            sSql = sSql & vbCrLf & " msg4_dmdrest = " & CareR.dmdRest & ", "
            sSql = sSql & vbCrLf & " msg4_skcode = '" & CareR.skCode & "', "
            sSql = sSql & vbCrLf & " msg4_ingubun = '" & CareR.inGubun & "', "
            sSql = sSql & vbCrLf & " msg4_gyobuyn = '" & CareR.GyobuYN & "', "
            sSql = sSql & vbCrLf & " msg4_admprogram = '" & CareR.admProgram & "' "
            sSql = sSql & vbCrLf & " WHERE msg4_auto = " & CareR.Auto & " "
            sSql = sSql & vbCrLf & " AND msg4_saup = '" & CareR.Saup & "' "
            sSql = sSql & vbCrLf & " AND msg4_weibgu = '" & CareR.Weibgu & "' "
            sSql = sSql & vbCrLf & " AND msg4_chart = '" & CareR.Chart & "' "
            sSql = sSql & vbCrLf & " AND msg4_yuhyung = '" & CareR.Yuhyung & "' "
            sSql = sSql & vbCrLf & " AND msg4_ibymd = '" & CareR.Ibymd & "' "
            sSql = sSql & vbCrLf & " AND msg4_chymd = '" & CareR.Chymd & "' "
            sSql = sSql & vbCrLf & " AND msg4_teymd = '" & CareR.Teymd & "' "
            sSql = sSql & vbCrLf & " AND msg4_jabo = '" & CareR.Jabo & "' "
            My_EXECUTE(myCon, sSql, WSREC.DBDir)

        End If

        myDataTable = Nothing

    End Sub

    '    출  력 : ean
    '≡  정의  : 입원 진료과정에서 진료차수 변동시에 입원번호를 다음차수로 이관처리
    '≡  주의  : 입원사이에 재방문된 경우 진료과정에서는 데이타가 입력되고
    '          특히나 기외내역을 작성하면 이전작성 사항이 사라지게 되는 경우에 이전차수번호가
    '          자동으로 재 찍혀진다. 이를 방지한다.
    '          전산에서 사라지는 것이 아니라 공단자료로 사라진 것.
    Function admNumberAdd(ByVal CareR As message4InRecord) As Boolean


        ' Writes the admission number into an MT019 gc row. It returns False without writing when
        ' admNumber is blank; otherwise it returns True whatever the helpers do. The stored text
        ' is characters 11 to 23 of admNumber, prefixed with "진료확인번호," when deR.dbSde is "S" in
        ' any case.
        Dim myDataTable As DataTable
        Dim sSql As String

        Dim incDup As Integer

        Dim giRemark As String '기록
        Dim Remark As String

        If Trim(CareR.admNumber) = "" Then
            admNumberAdd = False
            Exit Function
        End If

        admNumberAdd = True

        ' This takes the highest gc_dup across the key without spcode or inymd. IFNULL turns an
        ' empty set into 0, so the first row gets 1. The aggregate always returns one row, so the
        ' count check is only a guard. A maximum of 4 gives incDup 5.
        sSql = " SELECT IFNULL(MAX(gc_dup), 0) AS maxdup FROM gc" & deR.dbGFile & " "
        sSql = sSql & vbCrLf & " WHERE gc_week = '" & CareR.Week & "' "
        sSql = sSql & vbCrLf & " AND gc_saup = '" & CareR.Saup & "' "
        sSql = sSql & vbCrLf & " AND gc_weibgu = '" & CareR.Weibgu & "' "
        sSql = sSql & vbCrLf & " AND gc_chart = '" & CareR.Chart & "' "
        sSql = sSql & vbCrLf & " AND gc_yuhyung = '" & CareR.Yuhyung & "' "
        sSql = sSql & vbCrLf & " AND gc_ackgubun = '" & CareR.ackGubun & "' "
        sSql = sSql & vbCrLf & " AND gc_gidup = " & CareR.giDup & " "
        myDataTable = My_SELECT(myCon, sSql, deR.dbGDbName)

        If myDataTable.Rows.Count = 0 Then
            incDup = 1
        Else
            Dim myDataRow() As DataRow
            myDataRow = myDataTable.Select()
            If IsDBNull(myDataRow(0)("maxdup")) Then
                incDup = 1
            Else
                incDup = myDataRow(0)("maxdup") + 1
            End If
        End If

        ' Mid starts at the 11th character and takes up to 13. A 20-character number yields its
        ' last 10 characters, and one of 10 characters or fewer yields "".
        If UCase(deR.dbSde) = "S" Then giRemark = "진료확인번호," & Mid(CareR.admNumber, 11, 13) Else giRemark = Mid(CareR.admNumber, 11, 13)

        ' The MT019 lookup does not filter on inymd, so an existing row is reused even when
        ' CareR.Inymd differs.
        sSql = " SELECT * FROM gc" & deR.dbGFile & " "
        sSql = sSql & vbCrLf & " WHERE gc_week = '" & CareR.Week & "' "
        sSql = sSql & vbCrLf & " AND gc_saup = '" & CareR.Saup & "' "
        sSql = sSql & vbCrLf & " AND gc_weibgu = '" & CareR.Weibgu & "' "
        sSql = sSql & vbCrLf & " AND gc_chart = '" & CareR.Chart & "' "
        sSql = sSql & vbCrLf & " AND gc_yuhyung = '" & CareR.Yuhyung & "' "
        sSql = sSql & vbCrLf & " AND gc_ackgubun = '" & CareR.ackGubun & "' "
        sSql = sSql & vbCrLf & " AND gc_gidup = " & CareR.giDup & " "
        sSql = sSql & vbCrLf & " AND gc_spcode = 'MT019' "
        myDataTable = My_SELECT(myCon, sSql, deR.dbGDbName)

        If myDataTable.Rows.Count = 0 Then


            ' gc_ymd takes Chymd, or dbYm followed by "01" when Chymd is blank. gc_inymd takes
            ' CareR.Inymd.
            Remark = CareR.Chymd
            If Trim(Remark) = "" Then Remark = deR.dbYm & "01"

            ' With no column list, the 22 values must follow the table's column order. That order
            ' matches the explicit lists in MT008Add and MT050Add.
            sSql = " REPLACE INTO gc" & deR.dbGFile & " VALUES ( "
            sSql = sSql & vbCrLf & " '" & CareR.Week & "', '0', '" & CareR.Saup & "', '" & CareR.Weibgu & "', '" & CareR.Chart & "', '" & CareR.Yuhyung & "', "
            sSql = sSql & vbCrLf & " '" & CareR.ackGubun & "', '" & CareR.Inymd & "', " & CareR.giDup & ", " & incDup & ", '1', 'MT019', 0, '" & Remark & "', "
            sSql = sSql & vbCrLf & " '" & giRemark & "', '" & CareR.Yulaek & "', '" & CareR.Sutak & "', ' ', ' ', ' ', ' ', ' ' ) "
            My_EXECUTE(myCon, sSql, deR.dbGDbName)
        Else
            Dim myDataRow() As DataRow
            myDataRow = myDataTable.Select()
            ' The found row's gc_dup replaces the computed incDup. That value, together with the
            ' row's own gc_inymd, makes the UPDATE hit exactly that row.
            incDup = myDataRow(0)("gc_dup")

            sSql = " UPDATE gc" & deR.dbGFile & " SET "
            ' Only gc_chamgo is refreshed. The row's gc_ymd and amounts stay as stored.
            sSql = sSql & vbCrLf & " gc_chamgo = '" & giRemark & "' "
            sSql = sSql & vbCrLf & " WHERE gc_week = '" & CareR.Week & "' "
            sSql = sSql & vbCrLf & " AND gc_saup = '" & CareR.Saup & "' "
            sSql = sSql & vbCrLf & " AND gc_weibgu = '" & CareR.Weibgu & "' "
            sSql = sSql & vbCrLf & " AND gc_chart = '" & CareR.Chart & "' "
            sSql = sSql & vbCrLf & " AND gc_yuhyung = '" & CareR.Yuhyung & "' "
            sSql = sSql & vbCrLf & " AND gc_ackgubun = '" & CareR.ackGubun & "' "
            sSql = sSql & vbCrLf & " AND gc_inymd = '" & Trim(myDataRow(0)("gc_inymd") & "") & "' "
            sSql = sSql & vbCrLf & " AND gc_gidup = " & CareR.giDup & " "
            sSql = sSql & vbCrLf & " AND gc_dup = " & incDup & " "
            My_EXECUTE(myCon, sSql, deR.dbGDbName)

        End If

        myDataTable = Nothing

    End Function


End Class
