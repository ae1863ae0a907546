' Builds summary rows for yuhyung '05' from the F0602 and F0603 tables. tmp05Add walks each F0602
' row for one JupNo and chungNO pair and matches it to a record in the per-file gi table. It then
' writes one aggregate row per key through SlTableInsert. For each matching F0603 row it looks up
' the gn line by its dup number and writes a detail row through SrTableInsert, adding a surcharge
' when that line's gasangu is "2". Both writers insert a key the first time they see it and add to
' the stored amounts after that, so repeated calls for one key accumulate; YsTotal runs once at
' the end.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System.Data
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon

Imports cspCalculateStructure.modCalcul
Imports cspCalculateStructure.modCalcul.rHangmok

Partial Public Class frmSimsaList

    Inherits OfficeForm

    ''' <summary>
    ''' Writes or accumulates one slTable row for the key held in tsimL. It checks first with a
    ''' SELECT on the same ten columns the UPDATE uses, so the insert and update branches always
    ''' agree on what counts as the same row.
    ''' </summary>
    Private Sub SlTableInsert(ByVal tsimL As SimsaList)
        Dim SQL As String = ""
        Dim dt As DataTable = Nothing

        SQL = " SELECT * FROM " & slTable
        SQL = SQL & ControlChars.Lf & " WHERE sl_ym = '" & SqlText(tsimL.Ym) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_saup = '" & SqlText(tsimL.Saup) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_weibgu = '" & SqlText(tsimL.Weibgu) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_gubun = '" & SqlText(tsimL.Gubun) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_jupsuno = '" & SqlText(tsimL.JupsuNO) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_chart = '" & SqlText(tsimL.Chart) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_yuhyung = '" & SqlText(tsimL.Yuhyung) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_jinchal = '" & SqlText(tsimL.Jinchal) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_ackgubun = '" & SqlText(tsimL.AckGubun) & "' "
        SQL = SQL & ControlChars.Lf & " AND sl_gidup = '" & tsimL.GiDup & "' "

        ' Only for this one chart value is the lookup SQL sent to ErrLog2 before it runs; every
        ' other chart skips logging on this path.
        If tsimL.Chart = "00012593" Then
            ErrLog2(SQL, False)
        End If

        dt = My_SELECT(myCon, SQL, "test")
        ' No row with this key yet, so one is inserted. The VALUES list is positional, so its
        ' order must match slTable's column order. Because the SELECT found nothing, REPLACE
        ' behaves here as a plain insert.
        If dt.Rows.Count = 0 Then
            SQL = " REPLACE INTO " & slTable & " VALUES ( "
            SQL = SQL & ControlChars.Lf & " '" & SqlText(tsimL.Ym) & "', '" & SqlText(tsimL.Saup) & "', '" & SqlText(tsimL.Weibgu) & "', '" & SqlText(tsimL.Gubun) & "', '" & SqlText(tsimL.JupsuNO) & "', '" & SqlText(tsimL.Chart) & "', "
            SQL = SQL & ControlChars.Lf & " '" & SqlText(tsimL.Yuhyung) & "', '" & SqlText(tsimL.Jinchal) & "', '" & SqlText(tsimL.AckGubun) & "', " & tsimL.GiDup & ", "
            ' Jumin is passed through Encryptsql and placed into the statement without quotes
            ' added here, unlike the text fields around it.
            SQL = SQL & ControlChars.Lf & " '" & SqlText(tsimL.Saupkiho) & "', '" & SqlText(tsimL.Jongbl) & "', '" & SqlText(tsimL.Suname) & "', " & Encryptsql(tsimL.Jumin) & ", "
            SQL = SQL & ControlChars.Lf & " " & tsimL.Chong & ", " & tsimL.Chung & ", " & tsimL.Bon & ", " & tsimL.Jang & ", " & tsimL.BonAdd & ", "
            SQL = SQL & ControlChars.Lf & " " & tsimL.BonMinus & ", " & tsimL.CT & ", " & tsimL.rSogae1 & ", " & tsimL.rSogae2 & ", " & tsimL.rChong & ", "
            SQL = SQL & ControlChars.Lf & " " & tsimL.rChung & ", " & tsimL.rBon & ", " & tsimL.rJang & ", " & tsimL.rDaebul & ", "
            ' The last two values are an empty text column and WSREC.Setup237; both are written
            ' only on first insert.
            SQL = SQL & ControlChars.Lf & " " & tsimL.rSutak & ", " & tsimL.rSimsa & ", '" & SqlText(tsimL.JinchalMyung) & "', '', '" & SqlText(WSREC.Setup237) & "' ) "

            Call My_EXECUTE(myCon, SQL, "test")
        Else
            ' The row already exists, so only the sixteen amount columns are increased. Names,
            ' Jumin and JinchalMyung keep their first-inserted values. Example: a stored sl_chong
            ' of 5000 plus a Chong of 3000 becomes 8000.
            SQL = " UPDATE  " & slTable & "  SET  "
            SQL = SQL & ControlChars.Lf & " sl_chong = sl_chong + " & tsimL.Chong & " "
            SQL = SQL & ControlChars.Lf & " ,sl_chung = sl_chung + " & tsimL.Chung & " "
            SQL = SQL & ControlChars.Lf & " ,sl_bon = sl_bon + " & tsimL.Bon & " "
            SQL = SQL & ControlChars.Lf & " ,sl_jang = sl_jang + " & tsimL.Jang & " "
            SQL = SQL & ControlChars.Lf & " ,sl_bonadd  = sl_bonadd + " & tsimL.BonAdd & " "
            SQL = SQL & ControlChars.Lf & " ,sl_bonminus = sl_bonminus + " & tsimL.BonMinus & " "
            SQL = SQL & ControlChars.Lf & " ,sl_ctkumak = sl_ctkumak + " & tsimL.CT & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rsogae1 = sl_rsogae1 + " & tsimL.rSogae1 & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rsogae2 = sl_rsogae2 + " & tsimL.rSogae2 & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rchong = sl_rchong + " & tsimL.rChong & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rchung = sl_rchung + " & tsimL.rChung & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rbon = sl_rbon + " & tsimL.rBon & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rjang = sl_rjang + " & tsimL.rJang & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rdaebul = sl_rdaebul + " & tsimL.rDaebul & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rsutak = sl_rsutak + " & tsimL.rSutak & " "
            SQL = SQL & ControlChars.Lf & " ,sl_rsimsa = sl_rsimsa + " & tsimL.rSimsa & " "
            SQL = SQL & ControlChars.Lf & " WHERE sl_ym = '" & SqlText(tsimL.Ym) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_saup = '" & SqlText(tsimL.Saup) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_weibgu = '" & SqlText(tsimL.Weibgu) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_gubun = '" & SqlText(tsimL.Gubun) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_jupsuno = '" & SqlText(tsimL.JupsuNO) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_chart = '" & SqlText(tsimL.Chart) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_yuhyung = '" & SqlText(tsimL.Yuhyung) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_jinchal = '" & SqlText(tsimL.Jinchal) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_ackgubun = '" & SqlText(tsimL.AckGubun) & "' "
            SQL = SQL & ControlChars.Lf & " AND sl_gidup = '" & tsimL.GiDup & "' "
            ' Unlike the insert branch, every accumulating UPDATE is logged through ErrLog2 before
            ' it runs.
            ErrLog2(SQL, False)
            Call My_EXECUTE(myCon, SQL, "test")
        End If
    End Sub

    ''' <summary>
    ''' Writes or accumulates one srTable detail row. Its key is the ten slTable key columns plus
    ''' JulNo, Sayu and the gn line's ycode. Jojung and JoGasan come from the caller, while the
    ''' price and code fields come from the first row of dtT.
    ''' </summary>
    Private Sub SrTableInsert(ByVal tsimL As SimsaList, ByVal dtT As DataTable, ByVal JulNo As String, ByVal Jojung As Double, ByVal Sayu As String, ByVal JoGasan As Double, ByVal SayuMyung As String)
        Dim SQL As String = ""
        Dim tDanga As Double = 0
        Dim tKumak As Double = 0
        Dim tYscode As String = ""
        Dim tYcode As String = ""
        Dim tMyung As String = ""
        Dim tHcode As String = ""
        Dim tMcode As String = ""
        Dim tYakgu As String = ""
        Dim tGasan As String = ""

        ' Only row 0 of dtT is read; tmp05Add calls this only after checking that the gn lookup
        ' returned rows.
        tDanga = dtT.Rows(0).Item("gn_danga")
        tKumak = dtT.Rows(0).Item("gn_kumak")
        tYscode = Trim(dtT.Rows(0).Item("gn_yscode"))
        tYcode = Trim(dtT.Rows(0).Item("gn_ycode"))
        tMyung = Trim(dtT.Rows(0).Item("gn_myung"))
        tHcode = Trim(dtT.Rows(0).Item("gn_hcode"))
        tMcode = Trim(dtT.Rows(0).Item("gn_mcode"))
        ' Appending "" turns a DBNull yakgu or gasangu into an empty string before Trim; the other
        ' columns read above lack this guard.
        tYakgu = Trim(dtT.Rows(0).Item("gn_yakgu") & "")
        tGasan = Trim(dtT.Rows(0).Item("gn_gasangu") & "")

        ' The ycode in this key comes from the gn row, so two gn lines with different ycodes under
        ' the same JulNo and Sayu land in separate rows.
        SQL = " SELECT * FROM " & srTable
        SQL = SQL & ControlChars.Lf & " WHERE sr_ym = '" & SqlText(tsimL.Ym) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_saup = '" & SqlText(tsimL.Saup) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_weibgu = '" & SqlText(tsimL.Weibgu) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_gubun = '" & SqlText(tsimL.Gubun) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_jupsuno = '" & SqlText(tsimL.JupsuNO) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_chart = '" & SqlText(tsimL.Chart) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_yuhyung = '" & SqlText(tsimL.Yuhyung) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_jinchal = '" & SqlText(tsimL.Jinchal) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_ackgubun = '" & SqlText(tsimL.AckGubun) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_gidup = '" & tsimL.GiDup & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_julno = '" & SqlText(JulNo) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_sayu = '" & SqlText(Sayu) & "' "
        SQL = SQL & ControlChars.Lf & " AND sr_ycode = '" & SqlText(tYcode) & "' "

        Dim dt As DataTable = My_SELECT(myCon, SQL, "test")

        If dt.Rows.Count = 0 Then
            SQL = " REPLACE INTO " & srTable & " VALUES ( "
            SQL = SQL & ControlChars.Lf & " '" & SqlText(tsimL.Ym) & "', '" & SqlText(tsimL.Saup) & "', '" & SqlText(tsimL.Weibgu) & "', '" & SqlText(tsimL.Gubun) & "', '" & SqlText(tsimL.JupsuNO) & "', "
            SQL = SQL & ControlChars.Lf & " '" & SqlText(tsimL.Chart) & "', '" & SqlText(tsimL.Yuhyung) & "', '" & SqlText(tsimL.Jinchal) & "', '" & SqlText(tsimL.AckGubun) & "', "
            ' GiDup and JulNo are written unquoted as numbers, while the lookup and UPDATE compare
            ' them as quoted text.
            SQL = SQL & ControlChars.Lf & " " & tsimL.GiDup & ", " & JulNo & ", '" & SqlText(Sayu) & "', '" & SqlText(tYscode) & "', "
            SQL = SQL & ControlChars.Lf & " '" & SqlText(tYcode) & "', '" & SqlText(tHcode) & "', '" & SqlText(tMcode) & "', '" & SqlText(tMyung) & "', "
            SQL = SQL & ControlChars.Lf & " '" & SqlText(tYakgu) & "', '" & SqlText(tGasan) & "', "
            ' Danga and kumak are the gn line's own values. Jojung is the raw F0603 amount and
            ' JoGasan is that amount plus any surcharge the caller added.
            SQL = SQL & ControlChars.Lf & " " & tDanga & ", " & tKumak & ", " & Jojung & ", " & JoGasan & ", "
            SQL = SQL & ControlChars.Lf & " '" & SqlText(SayuMyung) & "' ) "

            Call My_EXECUTE(myCon, SQL, "test")
        Else
            ' Only kumak, jojung and jogasan accumulate; danga, codes and the name keep the values
            ' from the first insert.
            SQL = " UPDATE " & srTable & " SET "
            SQL = SQL & ControlChars.Lf & " sr_kumak = sr_kumak + " & tKumak & " "
            SQL = SQL & ControlChars.Lf & " ,sr_jojung = sr_jojung + " & Jojung & " "
            SQL = SQL & ControlChars.Lf & " ,sr_jogasan = sr_jogasan + " & JoGasan & " "
            SQL = SQL & ControlChars.Lf & " WHERE sr_ym = '" & SqlText(tsimL.Ym) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_saup = '" & SqlText(tsimL.Saup) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_weibgu = '" & SqlText(tsimL.Weibgu) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_gubun = '" & SqlText(tsimL.Gubun) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_jupsuno = '" & SqlText(tsimL.JupsuNO) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_chart = '" & SqlText(tsimL.Chart) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_yuhyung = '" & SqlText(tsimL.Yuhyung) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_jinchal = '" & SqlText(tsimL.Jinchal) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_ackgubun = '" & SqlText(tsimL.AckGubun) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_gidup = '" & tsimL.GiDup & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_julno = '" & SqlText(JulNo) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_sayu = '" & SqlText(Sayu) & "' "
            SQL = SQL & ControlChars.Lf & " AND sr_ycode = '" & SqlText(tYcode) & "' "

            Call My_EXECUTE(myCon, SQL, "test")
        End If
    End Sub

    ''' <summary>
    ''' Processes one JupNo and chungNO pair. Each F0602 row becomes an slTable row and each F0603
    ''' row becomes an srTable row, then totals are built with YsTotal. Progress is shown on Bar as
    ''' it goes.
    ''' </summary>
    Private Sub tmp05Add(ByVal JupNo As String, ByVal chungNO As String, ByVal Saup As String, ByVal Weibgu As String,
                         ByVal dbGubun As String, ByVal gFile As String, ByVal Ym As String, ByVal dbWeek As String,
                         ByVal gasanYul As Double, Optional ByVal Hanbang As String = "")
        Dim TbName As String = ""
        Dim jrTbname As String = ""

        Dim SQL As String = ""

        Dim tdtA As DataTable = Nothing
        Dim tdtB As DataTable = Nothing
        Dim tdtC As DataTable = Nothing

        Dim wDir As String = ""

        ' The directory passed to TableExist, My_SELECT and YsTotal is picked from four WSREC
        ' settings by the Hanbang flag ("Y" in any case) and by whether Weibgu trims to "2"; Saup
        ' is appended to it.
        wDir = ""
        If UCase(Hanbang) = "Y" Then
            If Trim(Weibgu) = "2" Then
                wDir = WSREC.Setup38 & Saup
            Else
                wDir = WSREC.Setup39 & Saup
            End If
        Else
            If Trim(Weibgu) = "2" Then
                wDir = WSREC.GdiskDir & Saup
            Else
                wDir = WSREC.DiskDir & Saup
            End If

        End If

        ' Both per-file tables share the gFile suffix: gi holds the records matched by ilyun, and
        ' gn holds the lines matched by dup.
        TbName = "gi" & gFile

        Dim tGn As String = "gn" & gFile

        ' If either table is missing, the method returns before touching Bar or calling YsTotal.
        If Not TableExist(myCon, "gumsaek", wDir, TbName, False) Then
            Exit Sub
        End If

        If Not TableExist(myCon, "gumsaek", wDir, tGn, False) Then
            Exit Sub
        End If

        ' The table name handed to JinchalSeek uses MisDir or JinryoDir following the same Hanbang
        ' flag. It gets the ".cjr" or ".jr" prefix before Ym depending on WSREC.Setup4.
        If UCase(Hanbang) = "Y" Then
            If UCase(WSREC.Setup4) = "Y" Then
                jrTbname = WSREC.MisDir & Saup & ".cjr" & Ym
            Else
                jrTbname = WSREC.MisDir & Saup & ".jr" & Ym
            End If
        Else
            If UCase(WSREC.Setup4) = "Y" Then
                jrTbname = WSREC.JinryoDir & Saup & ".cjr" & Ym
            Else
                jrTbname = WSREC.JinryoDir & Saup & ".jr" & Ym
            End If
        End If


        Bar.Value = 0
        Bar.Text = ""

        ' Rows are read in f0602_milyun order, so progress and inserts follow that order.
        SQL = " SELECT * FROM F0602 "
        SQL = SQL & ControlChars.Lf & " WHERE f0602_jupnum = '" & SqlText(JupNo) & "' "
        SQL = SQL & ControlChars.Lf & " AND f0602_cnum = '" & SqlText(chungNO) & "' "
        SQL = SQL & ControlChars.Lf & " ORDER BY f0602_milyun ASC "

        tdtA = My_SELECT(myCon, SQL, "")

        ' With no F0602 rows nothing is written and YsTotal is not called.
        If tdtA.Rows.Count = 0 Then
            tdtA = Nothing
            Exit Sub
        End If

        Dim TotCnt As Long = tdtA.Rows.Count
        Dim ReadCnt As Long = 0

        ' One SimsaList value is reused for every row; each pass reassigns its key and amount
        ' fields before they are written. CT is always 0 on this path.
        Dim mySimsa As SimsaList
        mySimsa = Nothing
        Dim wMilyun As String
        Dim dupCnt As Integer

        Dim tKumak As Double
        Dim csKumak As Double
        Dim sCode As String
        Dim yoYang As String

        For Each drA As DataRow In tdtA.Rows
            ' DoEvents lets the form repaint Bar and handle input while this long loop runs on the
            ' UI thread.
            Application.DoEvents()

            ReadCnt = ReadCnt + 1
            mySimsa.Ym = Trim(Ym)
            mySimsa.Saup = Trim(Saup)
            mySimsa.Weibgu = Trim(Weibgu)
            mySimsa.Gubun = dbGubun
            mySimsa.JupsuNO = JupNo
            mySimsa.Suname = Trim(drA.Item("f0602_suname"))
            mySimsa.Saupkiho = Trim(drA.Item("f0602_saupkiho"))
            mySimsa.Jongbl = Trim(drA.Item("f0602_bojonggubun"))
            mySimsa.Chong = drA.Item("f0602_cchongkumak")
            mySimsa.Chung = drA.Item("f0602_bohokumak")
            mySimsa.Bon = drA.Item("f0602_cbonkumak")
            mySimsa.Jang = drA.Item("f0602_jangkumak")
            mySimsa.BonAdd = drA.Item("f0602_saddkumak")
            mySimsa.BonMinus = drA.Item("f0602_shbkumak")
            mySimsa.CT = 0
            mySimsa.rSogae1 = drA.Item("f0602_jo1kumak")
            mySimsa.rSogae2 = drA.Item("f0602_jo2kumak")
            mySimsa.rChong = drA.Item("f0602_schongkumak")
            mySimsa.rChung = drA.Item("f0602_sbohokumak")

            mySimsa.rBon = drA.Item("f0602_sbonkumak")
            mySimsa.rJang = drA.Item("f0602_sjangkumak")
            mySimsa.rDaebul = drA.Item("f0602_sdaebulkumak")
            mySimsa.rSutak = drA.Item("f0602_ssutakkumak")
            mySimsa.rSimsa = drA.Item("f0602_ssimsakumak")

            ' wMilyun links this F0602 row both to gi_ilyun in the gi table and to f0603_milyun
            ' below.
            wMilyun = Trim(drA.Item("f0602_milyun"))

            ' The jumin column is selected through Decryptsql and then decoded again with
            ' DecryptValue using the row's gi_enctype.
            SQL = " SELECT gi_chart, gi_yuhyung, gi_ackgubun, gi_dup, " & Decryptsql("gi_jumin", "gi_jumin") & ", gi_naewonil, gi_ibymd, gi_chymd, gi_enctype FROM " & TbName & " "
            SQL = SQL & " WHERE gi_saup = '" & SqlText(Saup) & "' "
            SQL = SQL & " AND gi_weibgu = '" & SqlText(Weibgu) & "' "
            SQL = SQL & " AND gi_yuhyung = '05' "
            SQL = SQL & " AND gi_ilyun = '" & SqlText(wMilyun) & "' "

            tdtB = My_SELECT(myCon, SQL, wDir)

            ' When no gi record matches, the row is skipped entirely, but the jump still lands
            ' before the progress update, so Bar advances.
            If tdtB.Rows.Count = 0 Then
                tdtB = Nothing
                GoTo nxt
            End If

            ' If several gi records match, only the first one returned is used.
            mySimsa.Chart = Trim(tdtB.Rows(0).Item("gi_chart"))
            mySimsa.Yuhyung = Trim(tdtB.Rows(0).Item("gi_yuhyung"))
            mySimsa.AckGubun = Trim(tdtB.Rows(0).Item("gi_ackgubun"))
            mySimsa.GiDup = tdtB.Rows(0).Item("gi_dup")
            mySimsa.Jumin = DecryptValue(Trim(tdtB.Rows(0).Item("gi_jumin")), Trim(tdtB.Rows(0).Item("gi_enctype")))

            Dim gIbYmd As String = Trim(tdtB.Rows(0).Item("gi_ibymd"))
            Dim gChYmd As String = Trim(tdtB.Rows(0).Item("gi_chymd"))
            Dim gNaewonIlja As String = Trim(tdtB.Rows(0).Item("gi_naewonil"))

            tdtB = Nothing

            ' SlTableInsert keys on Jinchal and stores JinchalMyung, so JinchalSeek has to run
            ' first. It gets the gi dates and the table name built above.
            Call JinchalSeek(mySimsa.Jinchal, mySimsa.JinchalMyung, mySimsa.Ym, mySimsa.Saup, mySimsa.Weibgu, mySimsa.Chart, mySimsa.Yuhyung, gIbYmd, gChYmd, gNaewonIlja, jrTbname)

            ' The summary row is written before any F0603 rows are examined, so it exists even if
            ' the F0603 loop stops early or finds nothing.
            Call SlTableInsert(mySimsa)

            Dim wMcnum As String = Trim(drA.Item("f0602_mcnum") & "")
            Dim wChilyun As String = Trim(drA.Item("f0602_chilyun") & "")

            ' The F0603 rows for this F0602 row are matched on JupNo, chilyun, milyun and mcnum,
            ' and processed in julnum order.
            SQL = " SELECT f0603_julnum, f0603_gubun, f0603_sayu, f0603_jokumak FROM f0603 "
            SQL = SQL & " WHERE f0603_jupnum = '" & SqlText(JupNo) & "' "
            SQL = SQL & " AND f0603_chilyun = '" & SqlText(wChilyun) & "' "
            SQL = SQL & " AND f0603_milyun = '" & SqlText(wMilyun) & "' "
            SQL = SQL & " AND f0603_mcnum = '" & SqlText(wMcnum) & "' "
            SQL = SQL & " ORDER BY f0603_julnum ASC "

            tdtB = My_SELECT(myCon, SQL, "")

            If tdtB.Rows.Count <= 0 Then
                GoTo nxt
            End If

            For Each drB As DataRow In tdtB.Rows
                ' The julnum value is used both as gn_dup for the gn lookup and as JulNo in the
                ' srTable key.
                dupCnt = drB.Item("f0603_julnum")
                tKumak = drB.Item("f0603_jokumak")
                yoYang = UCase(Trim(drB.Item("f0603_sayu")))

                ' The reason code is upper-cased, and unless it is numeric or starts with "T" it
                ' is cut to its first character. Example: "ab" becomes "A", while "T12" and "123"
                ' stay whole.
                If Not IsNumeric(yoYang) And Strings.Left(yoYang, 1) <> "T" Then
                    yoYang = Strings.Left(yoYang, 1)
                End If

                Dim sayuExit As Boolean = False
                sCode = sayuNameSeek("0", yoYang, sayuExit)

                ' When sayuNameSeek sets sayuExit, the remaining F0603 rows for this F0602 row are
                ' dropped; the outer loop still continues with the next F0602 row.
                If sayuExit Then
                    Exit For
                End If

                ' The gn line is found by the record's saup, weibgu, chart, yuhyung, ackgubun and
                ' gidup plus this F0603 row's dup number.
                SQL = " SELECT gn_yscode, gn_ycode, gn_myung, gn_yakgu, gn_gasangu, gn_hcode, "
                SQL = SQL & " gn_mcode, gn_danga, gn_kumak "
                SQL = SQL & " FROM " & tGn & " "
                SQL = SQL & " WHERE gn_saup = '" & SqlText(mySimsa.Saup) & "' "
                SQL = SQL & " AND gn_weibgu = '" & SqlText(mySimsa.Weibgu) & "' "
                SQL = SQL & " AND gn_chart = '" & SqlText(mySimsa.Chart) & "' "
                SQL = SQL & " AND gn_yuhyung = '" & SqlText(mySimsa.Yuhyung) & "' "
                SQL = SQL & " AND gn_ackgubun = '" & SqlText(mySimsa.AckGubun) & "' "
                SQL = SQL & " AND gn_gidup = " & mySimsa.GiDup & " "
                SQL = SQL & " AND gn_dup = " & dupCnt & " "
                tdtC = My_SELECT(myCon, SQL, wDir)

                ' An F0603 row with no matching gn line is skipped without writing anything.
                If tdtC.Rows.Count > 0 Then
                    csKumak = tKumak

                    ' The surcharge is the amount times gasanYul percent, passed through RoundD
                    ' with 0 places. Example: 1000 at a gasanYul of 20 adds 200, so csKumak is
                    ' 1200.
                    If Trim(tdtC.Rows(0).Item("gn_gasangu") & "") = "2" Then
                        csKumak = csKumak + RoundD(tKumak * (gasanYul / 100), 0, True, "")
                    End If

                    ' tKumak goes in as Jojung and csKumak as JoGasan. The normalised reason code
                    ' is the key, and sCode is stored as its name.
                    Call SrTableInsert(mySimsa, tdtC, dupCnt, tKumak, yoYang, csKumak, sCode)
                End If
                tdtC = Nothing
            Next
nxt:
            tdtB = Nothing

            ' Progress is the share of F0602 rows handled so far. Example: after 3 of 4 rows
            ' Bar.Value is 75 and the text reads "75 %".
            Bar.Value = ((ReadCnt / TotCnt) * 100)
            Bar.Text = Bar.Value & " %"
        Next
        tdtA = Nothing

        ' Totals are built only after every F0602 row has been written, using the same directory
        ' and gn table, with "05" as the yuhyung.
        Call YsTotal(wDir, tGn, Ym, Saup, Weibgu, dbGubun, "05", JupNo)
    End Sub
End Class
