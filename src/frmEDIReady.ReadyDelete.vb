' Deletes one searched entry, the row selected in the sprMyungdan grid, after a Yes/No prompt. The
' handler reads the row's key fields from the grid and loads the matching info record from the
' MySQL tables whose names are built from dbGFile. It subtracts that record's amounts, and a count
' of one, from the toyak summary row for the record's sutak and saupkiho. It then deletes the
' entry's rows from the info, code, ba, nejure and sutak tables, and from gumsaek when AuthNo
' allows it. Every statement is keyed by the shared dbWeek, dbSaup and dbWeibgu plus the grid
' values, and the grid row is removed last. The info record must be read before its DELETE because
' its values drive the summary update.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Newtonsoft
Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon
Imports cspDrawPrint.modPrint

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything runs in sequence on the UI thread and this method has no Try block. If a helper
    ''' call throws, the exception leaves the method, statements that already ran stay executed, and
    ''' the grid row is not removed.
    ''' </summary>
    Private Sub btnReadyDel_Click(sender As Object, e As EventArgs) Handles btnReadyDel.Click
        Dim vRowIndex As Long,
            Chart As String,
            Chk As String,
            Yuhyung As String,
            Suname As String,
            AckGubun As String,
            InYmd As String,
            i As Long,
            DupGunsu As Integer,
            SqlErr As Boolean,
            SQL As String

        ' AuthNo is given its starting value here and is not reassigned anywhere in this method.
        ' The two AuthNo tests below therefore always agree: either the gumsaek table is passed to
        ' TableCreate and later cleared, or neither step happens.
        Dim DupStr As String,
            UseYul As String,
            Sex As String,
            Jusin As String,
            Sutak As String,
            YoyangGubun As String,
            AuthNo As String = ""

        Dim vGubun As String,
            vJusin As String,
            vSaupkiho As String,
            nIlsu As Long,
            nKigan As Long,
            nChong As Double,
            nChung As Double,
            nBon As Double,
            nJangKikum As Double,
            nJinhaesu As Long,
            nJinChongkum As Double,
            nChachung As Double,
            nPower As Double,
            DisJinhaesu As Long,
            DisJinChongkum As Double

        Dim strGidup As String,
                strJinyul As String

        Dim xChong As Double,        '진료비총액
            xKumchak As Double,      '현금영수증
            xBchung As Double,       '본부부담금(보훈처부담)
            xBchong As Double,       '본부부담금(보훈결재부담금)
            xAchong As Double,       '중증환자부담금(보훈)
            xAchongkumak As Double,   '중증환자부담금(국고)
            xBhbonKumak As Double,    '본인부담금(국고)
            xPchongKumak As Double,
            xPbonKumak As Double,
            xPchungKumak As Double,
            xPbchungKumak As Double,
            xJiwon As Double,
            xSangkum As Double,
            xMiyul As Double,
            xDaebul As Double,
            xAchong_Yul As Double,
            xBchong_Yul As Double,
            xBchung_Yul As Double,
            xPchungKumak_Yul As Double,
            xPbonKumak_Yul As Double,
            xPchongKumak_Yul As Double,
            xPbchungKumak_Yul As Double,
            xJiwon_Yul As Double

        Dim mCnt As Long,
            mAuth As String,
            mUserID As String,
            ci As Long,
            CntJusin As Integer,
            strAck As String


        ' All key values come from the active row of sheet 0. Columns are found by their string
        ' key rather than by position, so column order may change but these keys must stay as
        ' written.
        With sprMyungdan.Sheets(0)
            ' vRowIndex is reused at the very end to remove this same row, so it must not be
            ' changed in between.
            vRowIndex = .ActiveRowIndex
            ' Values are trimmed so stray spaces in a grid cell do not spoil the exact-match WHERE
            ' clauses below.
            Chart = Trim(.Cells(vRowIndex, .Columns("차트번호").Index).Value)     '차트
            Yuhyung = Trim(.Cells(vRowIndex, .Columns("유형").Index).Value)     '유형구분
            Suname = Trim(.Cells(vRowIndex, .Columns("성명").Index).Value)     '성명
            ' Dup separates entries that share chart, type, ack and date. A numeric cell such as
            ' "2" gives 2, and a non-numeric cell falls back to 1, so such an entry matches rows
            ' whose dup column is 1.
            If IsNumeric(.Cells(vRowIndex, .Columns("Dup").Index).Value) Then
                DupGunsu = .Cells(vRowIndex, .Columns("Dup").Index).Value     '더블차트
            Else
                DupGunsu = 1
            End If
            ' Ack is read with .Text, the displayed string, rather than .Value. It later chooses
            ' which group of summary columns is reduced.
            AckGubun = Trim(.Cells(vRowIndex, .Columns("Ack").Index).Text)     '승인구분
            ' Dashes are stripped, so a displayed YYYY-MM-DD value is compared as YYYYMMDD against
            ' the inymd columns of every table.
            InYmd = Replace(.Cells(vRowIndex, .Columns("진료일자").Index).Text, "-", "")     '입력일자
        End With


        ' Chart, type and ack appear in every WHERE clause, so a blank one ends the method before
        ' any prompt or query. InYmd and Suname are not checked here.
        If Trim(Chart) = "" Or Trim(Yuhyung) = "" Or Trim(AckGubun) = "" Then
            Exit Sub
        End If

        ' Only an explicit No cancels.
        If Msg(Chart & "번 " & Suname & "님의  검색자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, WSREC.HosName) = DialogResult.No Then
            Exit Sub
        End If

        ' Each table name is a fixed two-letter prefix plus dbGFile, so all seven tables belong to
        ' one file set. For example, with dbGFile set to X, the info table is giX and the summary
        ' table is gtX.
        Dim G_InfoTxtName As String = "gi" & dbGFile
        Dim G_SutakTxtName As String = "gs" & dbGFile
        Dim G_BaTxtName As String = "ge" & dbGFile
        Dim G_CodeTxtName As String = "gc" & dbGFile
        Dim G_NejureName As String = "gn" & dbGFile
        Dim G_ToyakTxtName As String = "gt" & dbGFile
        Dim G_GumsaekTxtName As String = "gy" & dbGFile

        ' These four grid values are escaped with MySqlHelper.EscapeString because they are pasted
        ' inside single-quoted SQL literals. The same escaped values feed the SELECT and every
        ' DELETE, so all of them target identical keys.
        Dim qChart As String = MySqlHelper.EscapeString(Chart)
        Dim qYuhyung As String = MySqlHelper.EscapeString(Yuhyung)
        Dim qAck As String = MySqlHelper.EscapeString(AckGubun)
        Dim qInYmd As String = MySqlHelper.EscapeString(InYmd)

        ' When AuthNo is not "2", TableCreate is called for the gumsaek table before anything is
        ' read. The gumsaek DELETE near the end runs under the same condition.
        If Trim(AuthNo) <> "2" Then
            TableCreate(myCon, "gumsaek", dbGDbName, G_GumsaekTxtName)
        End If


        ' Loads the info record with the same eight-part key that the info DELETE uses later. The
        ' amounts read here are therefore those of the row being removed.
        SQL = " SELECT * FROM " & G_InfoTxtName & " "
        SQL = SQL & vbCrLf & " WHERE gi_week = '" & dbWeek & "' "
        SQL = SQL & vbCrLf & " AND gi_saup = '" & dbSaup & "' "
        SQL = SQL & vbCrLf & " AND gi_weibgu = '" & dbWeibgu & "' "
        SQL = SQL & vbCrLf & " AND gi_chart = '" & qChart & "' "
        SQL = SQL & vbCrLf & " AND gi_yuhyung = '" & qYuhyung & "' "
        SQL = SQL & vbCrLf & " AND gi_ackgubun = '" & qAck & "' "
        SQL = SQL & vbCrLf & " AND gi_inymd = '" & qInYmd & "' "
        ' The dup column is compared as a number, so the integer is concatenated without quotes.
        SQL = SQL & vbCrLf & " AND gi_dup = " & DupGunsu & " "
        Dim MyTable As DataTable = My_SELECT(myCon, SQL, dbGDbName)

        ' With no info record there are no amounts to subtract. The method stops before touching
        ' any table, and the grid row stays.
        If MyTable.Rows.Count = 0 Then
            Call Msg(Chart & "번 " & Suname & "님의  검색자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            MyTable = Nothing
            Exit Sub
        End If

        ' Select() with no filter returns every row as an array, but only element 0 is read. If
        ' the key matched several rows, the first row's amounts are subtracted once, while the
        ' info DELETE removes all matching rows.
        Dim strQuery As DataRow() = MyTable.Select()

        ' Sutak is escaped because it is embedded in the summary UPDATE's WHERE clause. Appending
        ' "" turns a DBNull cell into an empty string before Trim.
        Sutak = MySqlHelper.EscapeString(Trim(strQuery(0).Item("gi_sutak") & ""))

        '-[2.2]---------------------------------------------------------

        If Trim(Yuhyung) < "05" Then
            ' This is a string comparison, not a numeric one. "04" sorts before "05" and gets
            ' saupkiho "0". "05", "10" and "1" do not sort before "05" ('1' sorts after '0'), so
            ' they take gi_saupkiho from the record.
            vSaupkiho = "0"
        Else
            ' Together with Sutak, this value chooses which summary row the UPDATE reduces.
            vSaupkiho = MySqlHelper.EscapeString(Trim(strQuery(0).Item("gi_saupkiho") & ""))
        End If

        ' Each amount below defaults to 0 when its column is DBNull, so a null column subtracts
        ' nothing. For example, a null gi_bon leaves nBon at 0 and that SET clause becomes ..._bon
        ' - 0. Option Strict Off lets the object values convert implicitly to Long or Double.
        nIlsu = 0
        If Not IsDBNull(strQuery(0).Item("gi_ilsu")) Then
            nIlsu = strQuery(0).Item("gi_ilsu")
        End If

        nKigan = 0
        If Not IsDBNull(strQuery(0).Item("gi_kigan")) Then
            nKigan = strQuery(0).Item("gi_kigan")
        End If

        nChong = 0
        If Not IsDBNull(strQuery(0).Item("gi_chong")) Then
            nChong = strQuery(0).Item("gi_chong")
        End If

        nChung = 0
        If Not IsDBNull(strQuery(0).Item("gi_chung")) Then
            nChung = strQuery(0).Item("gi_chung")
        End If

        nBon = 0
        If Not IsDBNull(strQuery(0).Item("gi_bon")) Then
            nBon = strQuery(0).Item("gi_bon")
        End If

        nJangKikum = 0
        If Not IsDBNull(strQuery(0).Item("gi_jangkikum")) Then
            nJangKikum = strQuery(0).Item("gi_jangkikum")
        End If

        ' gi_jinchalhaesu is held in nJinhaesu and later reduces gt_jinhaesu. The column and
        ' summary names differ, so match them by this pairing when editing.
        nJinhaesu = 0
        If Not IsDBNull(strQuery(0).Item("gi_jinchalhaesu")) Then
            nJinhaesu = strQuery(0).Item("gi_jinchalhaesu")
        End If

        nJinChongkum = 0
        If Not IsDBNull(strQuery(0).Item("gi_jinchongkum")) Then
            nJinChongkum = strQuery(0).Item("gi_jinchongkum")
        End If

        nChachung = 0
        If Not IsDBNull(strQuery(0).Item("gi_chachungkum")) Then
            nChachung = strQuery(0).Item("gi_chachungkum")
        End If

        DisJinhaesu = 0
        If Not IsDBNull(strQuery(0).Item("gi_disjinchalhaesu")) Then
            DisJinhaesu = strQuery(0).Item("gi_disjinchalhaesu")
        End If

        DisJinChongkum = 0
        If Not IsDBNull(strQuery(0).Item("gi_disjinchongkum")) Then
            DisJinChongkum = strQuery(0).Item("gi_disjinchongkum")
        End If

        ' gi_jiwon is read into nPower and later subtracted from gt_jiwon.
        nPower = 0
        If Not IsDBNull(strQuery(0).Item("gi_jiwon")) Then
            nPower = strQuery(0).Item("gi_jiwon")
        End If

        ' gi_daebulkum is subtracted from gt_sang, and gi_chongkumak (xSangkum) from
        ' gt_chongkumak. Several local names do not match the summary column they reduce.
        xDaebul = 0
        If Not IsDBNull(strQuery(0).Item("gi_daebulkum")) Then
            xDaebul = strQuery(0).Item("gi_daebulkum")
        End If

        xSangkum = 0
        If Not IsDBNull(strQuery(0).Item("gi_chongkumak")) Then
            xSangkum = strQuery(0).Item("gi_chongkumak")
        End If

        xBchung = 0
        If Not IsDBNull(strQuery(0).Item("gi_bchung")) Then
            xBchung = strQuery(0).Item("gi_bchung")
        End If

        xBchong = 0
        If Not IsDBNull(strQuery(0).Item("gi_bchong")) Then
            xBchong = strQuery(0).Item("gi_bchong")
        End If

        xAchong = 0
        If Not IsDBNull(strQuery(0).Item("gi_achong")) Then
            xAchong = strQuery(0).Item("gi_achong")
        End If

        xAchongkumak = 0
        If Not IsDBNull(strQuery(0).Item("gi_achongkumak")) Then
            xAchongkumak = strQuery(0).Item("gi_achongkumak")
        End If

        xBhbonKumak = 0
        If Not IsDBNull(strQuery(0).Item("gi_bhbonkumak")) Then
            xBhbonKumak = strQuery(0).Item("gi_bhbonkumak")
        End If

        xPchongKumak = 0
        If Not IsDBNull(strQuery(0).Item("gi_pchongkumak")) Then
            xPchongKumak = strQuery(0).Item("gi_pchongkumak")
        End If

        xPbonKumak = 0
        If Not IsDBNull(strQuery(0).Item("gi_pbonkumak")) Then
            xPbonKumak = strQuery(0).Item("gi_pbonkumak")
        End If

        xPchungKumak = 0
        If Not IsDBNull(strQuery(0).Item("gi_pchungkumak")) Then
            xPchungKumak = strQuery(0).Item("gi_pchungkumak")
        End If

        xPbchungKumak = 0
        If Not IsDBNull(strQuery(0).Item("gi_pbchungkumak")) Then
            xPbchungKumak = strQuery(0).Item("gi_pbchungkumak")
        End If

        ' Only "1" through "5" match a Case below. Any other Ack value skips the summary update
        ' entirely, while the deletes that follow still run.
        strAck = Trim(AckGubun)

        ' The five cases build the same UPDATE and differ only in their first seven SET columns.
        ' The prefix of those columns (noon, yul, aek, old, san) picks the per-category totals,
        ' and the columns from gt_jinhaesu onward are shared totals reduced in every case. A
        ' change to one case usually needs the same change in all five.
        Select Case strAck
            '-[2.4.] 자료처리를 완료했으면 자료 SET--------------------------------
            '-[2.7.]-------------------------------------------

            Case "1" '외래

                ' Reverses this entry's contribution. The category totals drop by the record's
                ' values and the category count drops by exactly 1. Example: kigan 3 and chong
                ' 10000 turn gt_noontoyak 30, gt_nooncnt 5 and gt_noonchong 150000 into 27, 4 and
                ' 140000.
                SQL = " UPDATE " & G_ToyakTxtName & " SET "
                SQL = SQL & vbCrLf & " gt_noontoyak = gt_noontoyak - " & nKigan & ", "
                SQL = SQL & vbCrLf & " gt_noonilsu  = gt_noonilsu - " & nIlsu & ", "
                SQL = SQL & vbCrLf & " gt_nooncnt   = gt_nooncnt - 1, "
                SQL = SQL & vbCrLf & " gt_noonchong = gt_noonchong - " & nChong & ", "
                SQL = SQL & vbCrLf & " gt_noonbon   = gt_noonbon - " & nBon & ", "
                SQL = SQL & vbCrLf & " gt_noonchung = gt_noonchung - " & nChung & ", "
                SQL = SQL & vbCrLf & " gt_noonkikum = gt_noonkikum - " & nJangKikum & ", "
                SQL = SQL & vbCrLf & " gt_jinhaesu = gt_jinhaesu - " & nJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_jinchong = gt_jinchong - " & nJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_chachung = gt_chachung - " & nChachung & ", "
                SQL = SQL & vbCrLf & " gt_sang = gt_sang - " & xDaebul & ", "
                SQL = SQL & vbCrLf & " gt_chongkumak = gt_chongkumak - " & xSangkum & ", "
                SQL = SQL & vbCrLf & " gt_bchung = gt_bchung - " & xBchung & ", "
                SQL = SQL & vbCrLf & " gt_bchong = gt_bchong - " & xBchong & ", "
                SQL = SQL & vbCrLf & " gt_achong = gt_achong - " & xAchong & ", "
                SQL = SQL & vbCrLf & " gt_jiwon = gt_jiwon - " & nPower & ", "
                SQL = SQL & vbCrLf & " gt_disjinhaesu = gt_disjinhaesu - " & DisJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_disjinchong = gt_disjinchong - " & DisJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_achongkumak = gt_achongkumak - " & xAchongkumak & ", "
                SQL = SQL & vbCrLf & " gt_bhbonkumak = gt_bhbonkumak - " & xBhbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchongkumak = gt_pchongkumak - " & xPchongKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbonkumak = gt_pbonkumak - " & xPbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchungkumak = gt_pchungkumak - " & xPchungKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbchungkumak = gt_pbchungkumak - " & xPbchungKumak & " "
                ' The summary row is keyed by week, saup, weibgu, sutak and saupkiho, not by
                ' chart, so it aggregates many entries. If no summary row matches, the UPDATE
                ' changes nothing.
                SQL = SQL & vbCrLf & " WHERE gt_week = '" & dbWeek & "' "
                SQL = SQL & vbCrLf & " AND gt_saup = '" & dbSaup & "' "
                SQL = SQL & vbCrLf & " AND gt_weibgu = '" & dbWeibgu & "' "
                SQL = SQL & vbCrLf & " AND gt_sutak = '" & Sutak & "' "
                SQL = SQL & vbCrLf & " AND gt_saupkiho = '" & vSaupkiho & "' "

                ' The result of My_EXECUTE is not examined, so a zero-row update does not stop the
                ' deletes that follow.
                My_EXECUTE(myCon, SQL, dbGDbName)


            ' Same statement as case "1", but the first seven SET columns are the yul totals.
            Case "2" '입원

                SQL = " UPDATE " & G_ToyakTxtName & " SET"
                SQL = SQL & vbCrLf & " gt_yultoyak = gt_yultoyak - " & nKigan & ", "
                SQL = SQL & vbCrLf & " gt_yulilsu  = gt_yulilsu - " & nIlsu & ", "
                SQL = SQL & vbCrLf & " gt_yulcnt   = gt_yulcnt - 1 , "
                SQL = SQL & vbCrLf & " gt_yulchong = gt_yulchong - " & nChong & ", "
                SQL = SQL & vbCrLf & " gt_yulbon   = gt_yulbon - " & nBon & ", "
                SQL = SQL & vbCrLf & " gt_yulchung = gt_yulchung - " & nChung & ", "
                SQL = SQL & vbCrLf & " gt_yulkikum = gt_yulkikum - " & nJangKikum & ", "
                SQL = SQL & vbCrLf & " gt_jinhaesu = gt_jinhaesu - " & nJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_jinchong = gt_jinchong - " & nJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_chachung = gt_chachung - " & nChachung & ", "
                SQL = SQL & vbCrLf & " gt_sang = gt_sang - " & xDaebul & ", "
                SQL = SQL & vbCrLf & " gt_chongkumak = gt_chongkumak - " & xSangkum & ", "
                SQL = SQL & vbCrLf & " gt_bchung = gt_bchung - " & xBchung & ", "
                SQL = SQL & vbCrLf & " gt_bchong = gt_bchong - " & xBchong & ", "
                SQL = SQL & vbCrLf & " gt_achong = gt_achong - " & xAchong & ", "
                SQL = SQL & vbCrLf & " gt_jiwon = gt_jiwon - " & nPower & ", "
                SQL = SQL & vbCrLf & " gt_disjinhaesu = gt_disjinhaesu - " & DisJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_disjinchong = gt_disjinchong - " & DisJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_achongkumak = gt_achongkumak - " & xAchongkumak & ", "
                SQL = SQL & vbCrLf & " gt_bhbonkumak = gt_bhbonkumak - " & xBhbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchongkumak = gt_pchongkumak - " & xPchongKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbonkumak = gt_pbonkumak - " & xPbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchungkumak = gt_pchungkumak - " & xPchungKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbchungkumak = gt_pbchungkumak - " & xPbchungKumak
                SQL = SQL & vbCrLf & " WHERE gt_week = '" & dbWeek & "' "
                SQL = SQL & vbCrLf & " AND gt_saup = '" & dbSaup & "' "
                SQL = SQL & vbCrLf & " AND gt_weibgu = '" & dbWeibgu & "' "
                SQL = SQL & vbCrLf & " AND gt_sutak = '" & Sutak & "' "
                SQL = SQL & vbCrLf & " AND gt_saupkiho = '" & vSaupkiho & "' "

                My_EXECUTE(myCon, SQL, dbGDbName)

            ' Same pattern, reducing the aek category totals plus the shared columns.
            Case "3" '약국

                SQL = " UPDATE " & G_ToyakTxtName & " SET "
                SQL = SQL & vbCrLf & " gt_aektoyak = gt_aektoyak - " & nKigan & ", "
                SQL = SQL & vbCrLf & " gt_aekilsu  = gt_aekilsu - " & nIlsu & ", "
                SQL = SQL & vbCrLf & " gt_aekcnt   = gt_aekcnt - 1, "
                SQL = SQL & vbCrLf & " gt_aekchong = gt_aekchong - " & nChong & ", "
                SQL = SQL & vbCrLf & " gt_aekbon   = gt_aekbon - " & nBon & ", "
                SQL = SQL & vbCrLf & " gt_aekchung = gt_aekchung - " & nChung & ", "
                SQL = SQL & vbCrLf & " gt_aekkikum = gt_aekkikum - " & nJangKikum & ", "
                SQL = SQL & vbCrLf & " gt_jinhaesu = gt_jinhaesu - " & nJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_jinchong = gt_jinchong - " & nJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_chachung = gt_chachung - " & nChachung & ", "
                SQL = SQL & vbCrLf & " gt_sang = gt_sang - " & xDaebul & ", "
                SQL = SQL & vbCrLf & " gt_chongkumak = gt_chongkumak - " & xSangkum & ", "
                SQL = SQL & vbCrLf & " gt_bchung = gt_bchung - " & xBchung & ", "
                SQL = SQL & vbCrLf & " gt_bchong = gt_bchong - " & xBchong & ", "
                SQL = SQL & vbCrLf & " gt_achong = gt_achong - " & xAchong & ", "
                SQL = SQL & vbCrLf & " gt_jiwon = gt_jiwon - " & nPower & ", "
                SQL = SQL & vbCrLf & " gt_disjinhaesu = gt_disjinhaesu - " & DisJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_disjinchong = gt_disjinchong - " & DisJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_achongkumak = gt_achongkumak - " & xAchongkumak & ", "
                SQL = SQL & vbCrLf & " gt_bhbonkumak = gt_bhbonkumak - " & xBhbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchongkumak = gt_pchongkumak - " & xPchongKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbonkumak = gt_pbonkumak - " & xPbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchungkumak = gt_pchungkumak - " & xPchungKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbchungkumak = gt_pbchungkumak - " & xPbchungKumak
                SQL = SQL & vbCrLf & " WHERE gt_week = '" & dbWeek & "' "
                SQL = SQL & vbCrLf & " AND gt_saup = '" & dbSaup & "' "
                SQL = SQL & vbCrLf & " AND gt_weibgu = '" & dbWeibgu & "' "
                SQL = SQL & vbCrLf & " AND gt_sutak = '" & Sutak & "' "
                SQL = SQL & vbCrLf & " AND gt_saupkiho = '" & vSaupkiho & "' "

                My_EXECUTE(myCon, SQL, dbGDbName)

            ' Same pattern, reducing the old category totals plus the shared columns.
            Case "4"  '요양원

                SQL = " UPDATE " & G_ToyakTxtName & " SET"
                SQL = SQL & vbCrLf & " gt_oldtoyak = gt_oldtoyak - " & nKigan & ", "
                SQL = SQL & vbCrLf & " gt_oldilsu  = gt_oldilsu - " & nIlsu & ", "
                SQL = SQL & vbCrLf & " gt_oldcnt   = gt_oldcnt - 1, "
                SQL = SQL & vbCrLf & " gt_oldchong = gt_oldchong - " & nChong & ", "
                SQL = SQL & vbCrLf & " gt_oldbon   = gt_oldbon - " & nBon & ", "
                SQL = SQL & vbCrLf & " gt_oldchung = gt_oldchung - " & nChung & ", "
                SQL = SQL & vbCrLf & " gt_oldkikum = gt_oldkikum - " & nJangKikum & ", "
                SQL = SQL & vbCrLf & " gt_jinhaesu = gt_jinhaesu - " & nJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_jinchong = gt_jinchong - " & nJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_chachung = gt_chachung - " & nChachung & ", "
                SQL = SQL & vbCrLf & " gt_sang = gt_sang - " & xDaebul & ", "
                SQL = SQL & vbCrLf & " gt_chongkumak = gt_chongkumak - " & xSangkum & ", "
                SQL = SQL & vbCrLf & " gt_bchung = gt_bchung - " & xBchung & ", "
                SQL = SQL & vbCrLf & " gt_bchong = gt_bchong - " & xBchong & ", "
                SQL = SQL & vbCrLf & " gt_achong = gt_achong - " & xAchong & ", "
                SQL = SQL & vbCrLf & " gt_jiwon = gt_jiwon - " & nPower & ", "
                SQL = SQL & vbCrLf & " gt_disjinhaesu = gt_disjinhaesu - " & DisJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_disjinchong = gt_disjinchong - " & DisJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_achongkumak = gt_achongkumak - " & xAchongkumak & ", "
                SQL = SQL & vbCrLf & " gt_bhbonkumak = gt_bhbonkumak - " & xBhbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchongkumak = gt_pchongkumak - " & xPchongKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbonkumak = gt_pbonkumak - " & xPbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchungkumak = gt_pchungkumak - " & xPchungKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbchungkumak = gt_pbchungkumak - " & xPbchungKumak
                SQL = SQL & vbCrLf & " WHERE gt_week = '" & dbWeek & "' "
                SQL = SQL & vbCrLf & " AND gt_saup = '" & dbSaup & "' "
                SQL = SQL & vbCrLf & " AND gt_weibgu = '" & dbWeibgu & "' "
                SQL = SQL & vbCrLf & " AND gt_sutak = '" & Sutak & "' "
                SQL = SQL & vbCrLf & " AND gt_saupkiho = '" & vSaupkiho & "' "

                My_EXECUTE(myCon, SQL, dbGDbName)


            ' Same pattern, reducing the san category totals plus the shared columns.
            Case "5"  '산소

                SQL = " UPDATE " & G_ToyakTxtName & " SET"
                SQL = SQL & vbCrLf & " gt_santoyak = gt_santoyak - " & nKigan & ", "
                SQL = SQL & vbCrLf & " gt_sanilsu  = gt_sanilsu - " & nIlsu & ", "
                SQL = SQL & vbCrLf & " gt_sancnt   = gt_sancnt - 1, "
                SQL = SQL & vbCrLf & " gt_sanchong = gt_sanchong - " & nChong & ", "
                SQL = SQL & vbCrLf & " gt_sanbon   = gt_sanbon - " & nBon & ", "
                SQL = SQL & vbCrLf & " gt_sanchung = gt_sanchung - " & nChung & ", "
                SQL = SQL & vbCrLf & " gt_sankikum = gt_sankikum - " & nJangKikum & ", "
                SQL = SQL & vbCrLf & " gt_jinhaesu = gt_jinhaesu - " & nJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_jinchong = gt_jinchong - " & nJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_chachung = gt_chachung - " & nChachung & ", "
                SQL = SQL & vbCrLf & " gt_sang = gt_sang - " & xDaebul & ", "
                SQL = SQL & vbCrLf & " gt_chongkumak = gt_chongkumak - " & xSangkum & ", "
                SQL = SQL & vbCrLf & " gt_bchung = gt_bchung - " & xBchung & ", "
                SQL = SQL & vbCrLf & " gt_bchong = gt_bchong - " & xBchong & ", "
                SQL = SQL & vbCrLf & " gt_achong = gt_achong - " & xAchong & ", "
                SQL = SQL & vbCrLf & " gt_jiwon = gt_jiwon - " & nPower & ", "
                SQL = SQL & vbCrLf & " gt_disjinhaesu = gt_disjinhaesu - " & DisJinhaesu & ", "
                SQL = SQL & vbCrLf & " gt_disjinchong = gt_disjinchong - " & DisJinChongkum & ", "
                SQL = SQL & vbCrLf & " gt_achongkumak = gt_achongkumak - " & xAchongkumak & ", "
                SQL = SQL & vbCrLf & " gt_bhbonkumak = gt_bhbonkumak - " & xBhbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchongkumak = gt_pchongkumak - " & xPchongKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbonkumak = gt_pbonkumak - " & xPbonKumak & ", "
                SQL = SQL & vbCrLf & " gt_pchungkumak = gt_pchungkumak - " & xPchungKumak & ", "
                SQL = SQL & vbCrLf & " gt_pbchungkumak = gt_pbchungkumak - " & xPbchungKumak
                SQL = SQL & vbCrLf & " WHERE gt_week = '" & dbWeek & "' "
                SQL = SQL & vbCrLf & " AND gt_saup = '" & dbSaup & "' "
                SQL = SQL & vbCrLf & " AND gt_weibgu = '" & dbWeibgu & "' "
                SQL = SQL & vbCrLf & " AND gt_sutak = '" & Sutak & "' "
                SQL = SQL & vbCrLf & " AND gt_saupkiho = '" & vSaupkiho & "' "

                My_EXECUTE(myCon, SQL, dbGDbName)

        End Select

        '-[2.7.1]-----INFO의 해당하는 레코드를 DELETE------------------------------------

        MyTable = Nothing
        ' Uses the same escaped key values and unquoted dup as the SELECT. It deletes the row
        ' whose amounts were just subtracted, and any other row sharing that key.
        SQL = " DELETE FROM " & G_InfoTxtName & " "
        SQL = SQL & vbCrLf & " WHERE gi_week = '" & dbWeek & "' "
        SQL = SQL & vbCrLf & " AND gi_saup = '" & dbSaup & "' "
        SQL = SQL & vbCrLf & " AND gi_weibgu = '" & dbWeibgu & "' "
        SQL = SQL & vbCrLf & " AND gi_chart = '" & qChart & "' "
        SQL = SQL & vbCrLf & " AND gi_yuhyung = '" & qYuhyung & "' "
        SQL = SQL & vbCrLf & " AND gi_ackgubun = '" & qAck & "' "
        SQL = SQL & vbCrLf & " AND gi_inymd = '" & qInYmd & "' "
        SQL = SQL & vbCrLf & " AND gi_dup = " & DupGunsu & " "
        My_EXECUTE(myCon, SQL, dbGDbName)

        '-[2.7.2]-----CODE의 해당하는 레코드를 DELETE------------------------------------
        SQL = " DELETE FROM " & G_CodeTxtName & " "
        ' The code table matches the duplicate number with gc_gidup rather than a dup column. The
        ' ba, nejure, sutak and gumsaek deletes follow the same pattern with their own prefixes.
        SQL = SQL & vbCrLf & " WHERE gc_week = '" & dbWeek & "' "
        SQL = SQL & vbCrLf & " AND gc_saup = '" & dbSaup & "' "
        SQL = SQL & vbCrLf & " AND gc_weibgu = '" & dbWeibgu & "' "
        SQL = SQL & vbCrLf & " AND gc_chart = '" & qChart & "' "
        SQL = SQL & vbCrLf & " AND gc_yuhyung = '" & qYuhyung & "' "
        SQL = SQL & vbCrLf & " AND gc_ackgubun = '" & qAck & "' "
        SQL = SQL & vbCrLf & " AND gc_inymd = '" & qInYmd & "' "
        SQL = SQL & vbCrLf & " AND gc_gidup = " & DupGunsu & " "
        My_EXECUTE(myCon, SQL, dbGDbName)

        '-[2.7.3]-----BA의 해당하는 레코드를 DELETE------------------------------------
        SQL = " DELETE FROM " & G_BaTxtName & " "
        ' An entry with no ba rows is not an error here; the DELETE simply affects zero rows.
        SQL = SQL & vbCrLf & " WHERE ge_week = '" & dbWeek & "' "
        SQL = SQL & vbCrLf & " AND ge_saup = '" & dbSaup & "' "
        SQL = SQL & vbCrLf & " AND ge_weibgu = '" & dbWeibgu & "' "
        SQL = SQL & vbCrLf & " AND ge_chart = '" & qChart & "' "
        SQL = SQL & vbCrLf & " AND ge_yuhyung = '" & qYuhyung & "' "
        SQL = SQL & vbCrLf & " AND ge_ackgubun = '" & qAck & "' "
        SQL = SQL & vbCrLf & " AND ge_inymd = '" & qInYmd & "' "
        SQL = SQL & vbCrLf & " AND ge_gidup = " & DupGunsu & " "
        My_EXECUTE(myCon, SQL, dbGDbName)

        '-[2.7.4]-----NEJURE의 해당하는 레코드를 DELETE------------------------------------
        SQL = " DELETE FROM " & G_NejureName & " "
        ' Detail rows in the nejure table use the same eight-part key, so all of the entry's rows
        ' there are removed.
        SQL = SQL & vbCrLf & " WHERE gn_week = '" & dbWeek & "' "
        SQL = SQL & vbCrLf & " AND gn_saup = '" & dbSaup & "' "
        SQL = SQL & vbCrLf & " AND gn_weibgu = '" & dbWeibgu & "' "
        SQL = SQL & vbCrLf & " AND gn_chart = '" & qChart & "' "
        SQL = SQL & vbCrLf & " AND gn_yuhyung = '" & qYuhyung & "' "
        SQL = SQL & vbCrLf & " AND gn_ackgubun = '" & qAck & "' "
        SQL = SQL & vbCrLf & " AND gn_inymd = '" & qInYmd & "' "
        SQL = SQL & vbCrLf & " AND gn_gidup = " & DupGunsu & " "
        My_EXECUTE(myCon, SQL, dbGDbName)

        '-[2.7.5]-----SUTAK의 해당하는 레코드를 DELETE------------------------------------
        SQL = " DELETE FROM " & G_SutakTxtName & " "
        ' Deletes the entry's rows from the gs table. This is separate from Sutak, the gi_sutak
        ' value used above to choose the summary row.
        SQL = SQL & vbCrLf & " WHERE gs_week = '" & dbWeek & "' "
        SQL = SQL & vbCrLf & " AND gs_saup = '" & dbSaup & "' "
        SQL = SQL & vbCrLf & " AND gs_weibgu = '" & dbWeibgu & "' "
        SQL = SQL & vbCrLf & " AND gs_chart = '" & qChart & "' "
        SQL = SQL & vbCrLf & " AND gs_yuhyung = '" & qYuhyung & "' "
        SQL = SQL & vbCrLf & " AND gs_ackgubun = '" & qAck & "' "
        SQL = SQL & vbCrLf & " AND gs_inymd = '" & qInYmd & "' "
        SQL = SQL & vbCrLf & " AND gs_gidup = " & DupGunsu & " "
        My_EXECUTE(myCon, SQL, dbGDbName)

        ' Repeats the AuthNo test from the start, so gumsaek rows are deleted only when
        ' TableCreate was called for that table.
        If Trim(AuthNo) <> "2" Then

            '-[2.7.6]-----GUMSAEK의 해당하는 레코드를 DELETE------------------------------------
            SQL = " DELETE FROM " & G_GumsaekTxtName & " "
            SQL = SQL & vbCrLf & " WHERE gy_week = '" & dbWeek & "' "
            SQL = SQL & vbCrLf & " AND gy_saup = '" & dbSaup & "' "
            SQL = SQL & vbCrLf & " AND gy_weibgu = '" & dbWeibgu & "' "
            SQL = SQL & vbCrLf & " AND gy_chart = '" & qChart & "' "
            SQL = SQL & vbCrLf & " AND gy_yuhyung = '" & qYuhyung & "' "
            SQL = SQL & vbCrLf & " AND gy_ackgubun = '" & qAck & "' "
            SQL = SQL & vbCrLf & " AND gy_inymd = '" & qInYmd & "' "
            SQL = SQL & vbCrLf & " AND gy_gidup = " & DupGunsu & " "
            My_EXECUTE(myCon, SQL, dbGDbName)

        End If


        ' The grid row is removed last and only if every statement above ran without throwing, so
        ' the display keeps matching the tables. Rows after vRowIndex shift up by one.
        sprMyungdan.Sheets(0).RemoveRows(vRowIndex, 1)


    End Sub

End Class
