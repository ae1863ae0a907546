' Builds per-key totals in the table named by stTable from source claim rows of one site. tmp04Add
' picks a folder from the Hanbang and Weibgu flags and reads matching rows from the "gi" table for
' gFile. For each row it fills one shared SimsaTotal, adds a reason code from f0203 and result
' amounts from f0202, then passes it to stTableInsert. stTableInsert inserts a new keyed row or
' adds the amounts to the existing one, so repeated calls accumulate. The myCon connection, WSREC
' settings and the Bar progress control are shared by both methods.
Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspModCommon.modCommon
Imports braneTec.modChunggu

Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Member Variables"

#End Region

    ''' <summary>
    ''' Nothing becomes an empty string before MySqlHelper.EscapeString runs, and every string value
    ''' quoted into this file's queries goes through here. Numeric values are concatenated into the
    ''' SQL text directly.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Does nothing when any of the four tables is missing or no source rows match. Hanbang
    ''' defaults to empty, which selects the non-Hanbang folders.
    ''' </summary>
    Private Sub tmp04Add(
        ByVal JupNo As String,
        ByVal Saup As String, ByVal Weibgu As String, ByVal dbGubun As String, ByVal gFile As String, ByVal Ym As String, ByVal dbWeek As String,
        ByVal gasanYul As Double, Optional ByVal Hanbang As String = "")

        Dim fg01 As String
        Dim fs01 As String
        Dim S0 As String
        Dim rs0 As DataTable
        Dim RecCount As Long
        Dim IntCount As Long

        ' One instance serves every row: SimLClear runs on it at the top of each loop pass before
        ' it is refilled.
        Dim tsimL As New SimsaTotal

        Dim tTable As String
        Dim tYul As String
        Dim tDBDir As String

        Dim tilyun As String

        Dim S1 As String
        Dim r1 As DataTable

        Dim tsayu As String

        ' Both f0202 and f0203 are queried for every source row, so both must exist in WSREC.DBDir
        ' before any work starts.
        If modCommon.TableExist(myCon, "", WSREC.DBDir, "f0202", False) = False Then Exit Sub
        If modCommon.TableExist(myCon, "", WSREC.DBDir, "f0203", False) = False Then Exit Sub


        ' UCase and Trim make the test tolerant, so Hanbang "y" with Weibgu " 2 " still takes
        ' Setup38 & Saup. Non-"Y" values use GdiskDir for Weibgu "2" and DiskDir otherwise.
        If UCase(Hanbang) = "Y" Then
            If Trim(Weibgu) = "2" Then
                tDBDir = WSREC.Setup38 & Saup   '지역 한방 검수폴더
            Else
                tDBDir = WSREC.Setup39 & Saup   '기관 한방검수폴더
            End If
        Else
            If Trim(Weibgu) = "2" Then
                tDBDir = WSREC.GdiskDir & Saup
            Else
                tDBDir = WSREC.DiskDir & Saup
            End If
        End If

        ' Table names are gFile with a prefix: gFile "abc" gives "giabc" for the source rows and
        ' "gsabc" for the Kwamok lookup.
        fg01 = "gi" & gFile
        fs01 = "gs" & gFile

        If TableExist(myCon, "gumsaek", tDBDir, fg01, False) = False Then Exit Sub
        If TableExist(myCon, "gumsaek", tDBDir, fs01, False) = False Then Exit Sub

        Bar.Value = 0
        Bar.Text = ""

        ' gi_yuhyung is compared as a string, so "04" passes while "05" and "10" do not. Ordering
        ' by gi_ilyun fixes the order in which rows reach stTableInsert.
        S0 = " SELECT * FROM " & fg01 & " "
        S0 &= vbLf & " WHERE gi_saup = '" & EscapeSql(Saup) & "' "
        S0 &= vbLf & " AND gi_weibgu = '" & EscapeSql(Weibgu) & "' "
        S0 &= vbLf & " AND gi_yuhyung < '05' "

        ' Only Weibgu "2" narrows by week; for other values dbWeek is ignored.
        If Trim(Weibgu) = "2" Then
            S0 &= vbLf & " AND gi_week = '" & EscapeSql(dbWeek) & "' "
        End If

        S0 &= vbLf & " ORDER BY gi_ilyun ASC "

        rs0 = My_SELECT(myCon, S0, tDBDir)
        ' Leaving here skips every bar update, so the bar stays at the 0 set above.
        If rs0.Rows.Count = 0 Then
            rs0 = Nothing
            Exit Sub
        End If

        RecCount = rs0.Rows.Count
        IntCount = 0
        For Each dr As DataRow In rs0.Rows
            ' Lets the form repaint the progress bar, and lets other UI events run, during a long
            ' loop.
            System.Windows.Forms.Application.DoEvents()

            IntCount += 1

            Call SimLClear(tsimL)

            tsimL.Saup = Trim(Saup)
            tsimL.Ym = Trim(Ym)
            tsimL.Weibgu = Trim(Weibgu)

            ' UCase makes the match case-insensitive. Any unlisted or empty dbGubun falls to Gubun
            ' "1". Gubun is part of the stTable key.
            Select Case UCase(dbGubun)
                Case "D"
                    tsimL.Gubun = "9"
                    tsimL.Gubunmyung = "D     R    G"
                Case "O"
                    tsimL.Gubun = "A"
                    tsimL.Gubunmyung = "DRG(보훈무자격)"
                Case "L"
                    tsimL.Gubun = "5"
                    tsimL.Gubunmyung = "장기요양(보험)"
                Case "M"
                    tsimL.Gubun = "4"
                    tsimL.Gubunmyung = "보훈(무자격)"
                Case "W"                    '완화의료
                    tsimL.Gubun = "B"
                    tsimL.Gubunmyung = "완화의료(보험)"
                Case Else
                    tsimL.Gubun = "1"
                    tsimL.Gubunmyung = "보        험"
            End Select

            tsimL.Yuhyung = Trim(dr!gi_yuhyung)

            ' Kwamok comes from the "gs" table, using this row's chart, type, gi_ackgubun and
            ' gi_dup values, and becomes one of the seven key columns in stTable.
            tsimL.Kwamok = gsKwamokSeek(tDBDir, fs01, tsimL.Saup, tsimL.Weibgu, Trim(dr!gi_chart),
                                        tsimL.Yuhyung, Trim(dr!gi_ackgubun), dr!gi_dup)

            tsimL.Chong = dr!gi_chong
            tsimL.Chung = dr!gi_chung
            tsimL.Bon = dr!gi_bon

            tsimL.Jang = dr!gi_jangkikum
            tsimL.Daebul = dr!gi_daebulkum
            tsimL.CT = dr!gi_ctchong

            tsimL.Sogae1 = dr!gi_1hap
            tsimL.Sogae2 = dr!gi_2hap

            tilyun = Trim(dr!gi_ilyun)
            ' Saupkiho is always empty here, so every row written by this method carries '' in
            ' that key column.
            tsimL.Saupkiho = ""

            tsimL.pChongKumak = dr!gi_pchongkumak
            tsimL.pChungKumak = dr!gi_pchungkumak
            tsimL.pBonKumak = dr!gi_pbonkumak
            tsimL.pbChungKumak = dr!gi_pbchungkumak

            ' Stays empty when f0203 has no match, which sends the row down the f0202 branch
            ' below.
            tsayu = ""
            ' Matches rows whose cnum starts with Ym for this JupNo and ilyun with julnum 0. Only
            ' the first returned row is used.
            S1 = " SELECT f0203_sayu FROM f0203 "
            S1 &= " WHERE f0203_cnum LIKE '" & EscapeSql(Ym) & "%' "
            S1 &= " AND f0203_jupnum = '" & EscapeSql(JupNo) & "' "
            S1 &= " AND f0203_milyun = '" & EscapeSql(tilyun) & "' "
            S1 &= " AND f0203_julnum = 0 "

            r1 = My_SELECT(myCon, S1, "")
            If r1.Rows.Count > 0 Then
                tsayu = Trim(r1.Rows(0)!f0203_sayu)
                ' A reason that is not numeric and does not start with "T" is cut to its first
                ' character: "AB1" becomes "A", while "T12" and "123" stay whole. The result is
                ' then passed through sayuGubunSeek with "0".
                If Not IsNumeric(tsayu) And Strings.Left(tsayu, 1) <> "T" Then
                    tsayu = Strings.Left(tsayu, 1)
                End If
                tsayu = sayuGubunSeek("0", tsayu)
            End If
            r1 = Nothing

            '***********************************************************************
            ' 진료(보류)비 
            '***********************************************************************
            If UCase(Trim(tsayu)) = "B" Or UCase(Trim(tsayu)) = "C" Then
                ' Mapped reasons "B" or "C" move the whole Chung into Boryu with bCount 1. f0202
                ' is not read, so the r*, j* and Simsa fields keep whatever SimLClear left in
                ' them.
                tsimL.Boryu = tsimL.Chung
                tsimL.bCount = 1

            Else
                ' Result amounts come from the first f0202 row for the same Ym prefix, JupNo and
                ' ilyun.
                S1 = " SELECT * FROM f0202 "
                S1 &= " WHERE f0202_cnum LIKE '" & EscapeSql(Ym) & "%' "
                S1 &= " AND f0202_jupnum = '" & EscapeSql(JupNo) & "' "
                S1 &= " AND f0202_milyun = '" & EscapeSql(tilyun) & "' "

                r1 = My_SELECT(myCon, S1, "")
                If r1.Rows.Count > 0 Then
                    tsimL.rSogae1 = r1.Rows(0)!f0202_jo1kumak
                    tsimL.rSogae2 = r1.Rows(0)!f0202_jo2kumak
                    tsimL.rChong = r1.Rows(0)!f0202_schongkumak
                    tsimL.rChung = r1.Rows(0)!f0202_sbokumak
                    tsimL.rBon = r1.Rows(0)!f0202_sboninkumak
                    ' rJang and rDaebul are zero in both branches, whatever the source holds.
                    tsimL.rJang = 0
                    tsimL.rDaebul = 0
                    tsimL.rSutak = r1.Rows(0)!f0202_ssutakkumak
                    tsimL.rSimsa = r1.Rows(0)!f0202_ssimsakumak
                    tsimL.BonAdd = r1.Rows(0)!f0202_bonaddkumak
                    tsimL.BonMinus = r1.Rows(0)!f0202_bonhwankumak

                    ' jSimsa repeats rSimsa from the same column. jCount 1 marks a row found in
                    ' f0202, and jChung keeps the submitted Chung for comparison.
                    tsimL.jSimsa = r1.Rows(0)!f0202_ssimsakumak
                    tsimL.jCount = 1

                    tsimL.jChung = tsimL.Chung

                    tsimL.rpChongKumak = r1.Rows(0)!f0202_spchongkumak
                    tsimL.rpChungKumak = r1.Rows(0)!f0202_spchungkumak
                    tsimL.rpBonKumak = r1.Rows(0)!f0202_spbonkumak
                    tsimL.rpbChungKumak = r1.Rows(0)!f0202_spbchungkumak

                Else
                    ' With no f0202 row, the results mirror the submitted amounts, and only this
                    ' branch sets Simsa. rSimsa adds the p amount: Chung 10000 and pChungKumak 500
                    ' give 10500.
                    tsimL.rSogae1 = 0
                    tsimL.rSogae2 = 0
                    tsimL.rChong = tsimL.Chong
                    tsimL.rChung = tsimL.Chung
                    tsimL.rBon = tsimL.Bon
                    tsimL.rJang = 0
                    tsimL.rDaebul = 0
                    tsimL.rSutak = 0

                    tsimL.rSimsa = tsimL.Chung + tsimL.pChungKumak

                    tsimL.BonAdd = 0
                    tsimL.BonMinus = 0

                    tsimL.Simsa = tsimL.Chung

                    tsimL.rpChongKumak = 0
                    tsimL.rpChungKumak = 0
                    tsimL.rpBonKumak = 0
                    tsimL.rpbChungKumak = 0


                End If
                r1 = Nothing

            End If

            ' Every source row contributes 1, so st_count ends as the number of rows folded into
            ' each key.
            tsimL.Count = 1

            ErrLog2(tsimL.Saupkiho, False)

            Call stTableInsert(tsimL)

            ' Row 3 of 8 gives 37.5, which CLng rounds to 38. The last row always reaches 100.
            Bar.Value = CLng(IntCount / RecCount * 100)
            Bar.Text = CStr(Bar.Value) & " %"
        Next
        rs0 = Nothing

    End Sub

    ''' <summary>
    ''' Upserts one record keyed on Saup, Ym, Weibgu, Gubun, Yuhyung, Kwamok and Saupkiho. A SELECT
    ''' on those seven columns decides between inserting and adding.
    ''' </summary>
    Private Sub stTableInsert(tsimL As SimsaTotal)
        Dim S0 As String
        Dim rs0 As DataTable


        S0 = "SELECT * FROM " & stTable
        S0 &= vbLf & " WHERE st_saup = '" & EscapeSql(tsimL.Saup) & "' "
        S0 &= vbLf & " AND st_ym  = '" & EscapeSql(tsimL.Ym) & "' "
        S0 &= vbLf & " AND st_weibgu =  '" & EscapeSql(tsimL.Weibgu) & "' "
        S0 &= vbLf & " AND st_gubun = '" & EscapeSql(tsimL.Gubun) & "' "
        S0 &= vbLf & " AND st_yuhyung = '" & EscapeSql(tsimL.Yuhyung) & "' "
        S0 &= vbLf & " AND st_kwamok = '" & EscapeSql(tsimL.Kwamok) & "' "
        S0 &= vbLf & " AND st_saupkiho = '" & EscapeSql(tsimL.Saupkiho) & "' "
        ErrLog2(S0, False)
        rs0 = My_SELECT(myCon, S0, "test")
        If rs0.Rows.Count = 0 Then
            ' The VALUES list is positional, 43 values, so its order must match the column order
            ' of stTable exactly. Gubunmyung and saupMyung are written only here; later updates
            ' leave them unchanged.
            S0 = " REPLACE INTO " & stTable & " VALUES ( "
            S0 &= vbLf & " '" & EscapeSql(tsimL.Saup) & "', '" & EscapeSql(tsimL.Ym) & "', '" & EscapeSql(tsimL.Weibgu) & "', '" & EscapeSql(tsimL.Gubun) & "', '" & EscapeSql(tsimL.Yuhyung) & "', '" & EscapeSql(tsimL.Kwamok) & "', '" & EscapeSql(tsimL.Saupkiho) & "', "
            S0 &= vbLf & " '" & EscapeSql(tsimL.Gubunmyung) & "', '" & EscapeSql(tsimL.saupMyung) & "', " & tsimL.Chong & ", " & tsimL.Chung & ", " & tsimL.Bon & ", " & tsimL.CT & ", " & tsimL.Jang & ", " & tsimL.Daebul & ", "
            S0 &= vbLf & " " & tsimL.Sogae1 & ", " & tsimL.Sogae2 & ", " & tsimL.rSogae1 & ", " & tsimL.rSogae2 & ", " & tsimL.rChong & ", " & tsimL.rChung & ", " & tsimL.rBon & ", " & tsimL.rJang & ", "
            S0 &= vbLf & " " & tsimL.rDaebul & ", " & tsimL.rSutak & ", " & tsimL.rSimsa & ", " & tsimL.BonAdd & ", " & tsimL.BonMinus & ", " & tsimL.Boryu & ", " & tsimL.Count & ", " & tsimL.bCount & ", "
            S0 &= vbLf & " " & tsimL.jCount & ", " & tsimL.Simsa & ", " & tsimL.jSimsa & ", " & tsimL.jChung & ", " & tsimL.pChongKumak & ", " & tsimL.pChungKumak & ", " & tsimL.pBonKumak & ", "
            S0 &= vbLf & " " & tsimL.pbChungKumak & ", " & tsimL.rpChongKumak & ", " & tsimL.rpChungKumak & ", " & tsimL.rpBonKumak & ", " & tsimL.rpbChungKumak & " ) "
            My_EXECUTE(myCon, S0, "test")
        Else

            ' Every amount and count is added to the stored value. Two rows under one key with
            ' Chung 1000 and 2000 give st_chung 3000 and st_count 2. Running the same data again
            ' adds it a second time.
            S0 = " UPDATE " & stTable & " SET "

            S0 &= vbLf & "  st_chong = st_chong + " & tsimL.Chong & " "
            S0 &= vbLf & "  ,st_chung = st_chung + " & tsimL.Chung & " "
            S0 &= vbLf & "  ,st_bon = st_bon + " & tsimL.Bon & " "
            S0 &= vbLf & "  ,st_ct = st_ct + " & tsimL.CT & " "
            S0 &= vbLf & "  ,st_jang = st_jang + " & tsimL.Jang & " "
            S0 &= vbLf & "  ,st_daebul = st_daebul + " & tsimL.Daebul & " "
            S0 &= vbLf & "  ,st_sogae1= st_sogae1 + " & tsimL.Sogae1 & " "
            S0 &= vbLf & "  ,st_sogae2 = st_sogae2 + " & tsimL.Sogae2 & " "
            S0 &= vbLf & "  ,st_rsogae1 = st_rsogae1 + " & tsimL.rSogae1 & " "
            S0 &= vbLf & "  ,st_rsogae2 = st_rsogae2 + " & tsimL.rSogae2 & " "
            S0 &= vbLf & "  ,st_rchong = st_rchong + " & tsimL.rChong & " "
            S0 &= vbLf & "  ,st_rchung = st_rchung  + " & tsimL.rChung & " "
            S0 &= vbLf & "  ,st_rbon = st_rbon + " & tsimL.rBon & " "
            S0 &= vbLf & "  ,st_rjang = st_rjang + " & tsimL.rJang & " "
            S0 &= vbLf & "  ,st_rdaebul = st_rdaebul + " & tsimL.rDaebul & " "
            S0 &= vbLf & "  ,st_rsutak = st_rsutak + " & tsimL.rSutak & " "
            S0 &= vbLf & "  ,st_rsimsa = st_rsimsa + " & tsimL.rSimsa & " "
            S0 &= vbLf & "  ,st_bonadd= st_bonadd + " & tsimL.BonAdd & " "
            S0 &= vbLf & "  ,st_bonminus = st_bonminus + " & tsimL.BonMinus & " "
            S0 &= vbLf & "  ,st_boryu = st_boryu + " & tsimL.Boryu & " "
            S0 &= vbLf & "  ,st_count = st_count + " & tsimL.Count & " "
            S0 &= vbLf & "  ,st_bcount = st_bcount + " & tsimL.bCount & " "
            S0 &= vbLf & "  ,st_jcount = st_jcount + " & tsimL.jCount & " "
            S0 &= vbLf & "  ,st_simsa = st_simsa + " & tsimL.Simsa & " "
            S0 &= vbLf & "  ,st_jsimsa = st_jsimsa + " & tsimL.jSimsa & " "
            S0 &= vbLf & "  ,st_jchung = st_jchung + " & tsimL.jChung & " "

            S0 &= vbLf & "  ,st_pchongkumak = st_pchongkumak + " & tsimL.pChongKumak & " "
            S0 &= vbLf & "  ,st_pchungkumak = st_pchungkumak + " & tsimL.pChungKumak & " "
            S0 &= vbLf & "  ,st_pbonkumak = st_pbonkumak + " & tsimL.pBonKumak & " "
            S0 &= vbLf & "  ,st_pbchungkumak = st_pbchungkumak + " & tsimL.pbChungKumak & " "

            S0 &= vbLf & "  ,st_r_pchongkumak = st_r_pchongkumak + " & tsimL.rpChongKumak & " "
            S0 &= vbLf & "  ,st_r_pchungkumak = st_r_pchungkumak + " & tsimL.rpChungKumak & " "
            S0 &= vbLf & "  ,st_r_pbonkumak = st_r_pbonkumak + " & tsimL.rpBonKumak & " "
            S0 &= vbLf & "  ,st_r_pbchungkumak = st_r_pbchungkumak + " & tsimL.rpbChungKumak & " "

            ' The same seven-column condition as the SELECT, so the update targets exactly the row
            ' found there.
            S0 &= vbLf & " WHERE st_saup = '" & EscapeSql(tsimL.Saup) & "' "
            S0 &= vbLf & " AND st_ym  = '" & EscapeSql(tsimL.Ym) & "' "
            S0 &= vbLf & " AND st_weibgu =  '" & EscapeSql(tsimL.Weibgu) & "' "
            S0 &= vbLf & " AND st_gubun = '" & EscapeSql(tsimL.Gubun) & "' "
            S0 &= vbLf & " AND st_yuhyung = '" & EscapeSql(tsimL.Yuhyung) & "' "
            S0 &= vbLf & " AND st_kwamok = '" & EscapeSql(tsimL.Kwamok) & "' "
            S0 &= vbLf & " AND st_saupkiho = '" & EscapeSql(tsimL.Saupkiho) & "' "
            My_EXECUTE(myCon, S0, "test")

        End If
        ' Only the lookup table is disposed here; the insert and update paths create no other
        ' DataTable.
        rs0.Dispose()
        rs0 = Nothing
    End Sub

End Class
