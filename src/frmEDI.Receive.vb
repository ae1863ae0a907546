Option Strict Off
Option Explicit On

Imports cspModCommon

Partial Public Class frmEDI

#Region "F010 receipt (F010.1 header, F010.2 receipt/return, F010.3 return reasons)"
    ''' <summary>
    ''' Same order as N010FileRead: the rest is read only once the header (F010.1) is, and the receipt numbers then go into the batch and its statements.
    ''' </summary>
    Private Sub F010FileRead()
        acpR = Nothing
        ReDim acpR(0)
        If samFileLoad(Trim(edR.EDIAcceptDIR) & "F010.1", "F0101") = False Then Exit Sub
        samFileLoad(Trim(edR.EDIAcceptDIR) & "F010.2", "F0102")
        samFileLoad(Trim(edR.EDIAcceptDIR) & "F010.3", "F0103")
        Call jupsuUpdate()
    End Sub

    ''' <summary>
    ''' Header: version(3) request type(1) receipt date(8) form number(4) institution code(8) note(3500).
    ''' (The places of the car-insurance N0101 version 010 without the insurer code.)
    ''' </summary>
    Private Sub F0101Save(ByVal LineRec As String)
        If Trim(LineRec) = "" Then Exit Sub
        My_EXECUTE(myCon, " REPLACE INTO f0101 ( f0101_version, f0101_singubun, f0101_jupymd, f0101_seosik, f0101_yoyangnum, f0101_chamgo ) " &
                   " VALUES ( @Version, @SinGubun, @Jupymd, @Seosik, @Yoyangnum, @Chamgo ) ", WSREC.DBDir,
                   New With {.Version = Trim(HLeft(LineRec, 3)), .SinGubun = Trim(HMid(LineRec, 4, 1)), .Jupymd = Trim(HMid(LineRec, 5, 8)),
                             .Seosik = Trim(HMid(LineRec, 13, 4)), .Yoyangnum = Trim(HMid(LineRec, 17, 8)), .Chamgo = GetStr(HMid(LineRec, 25, 3500))})
    End Sub

    ''' <summary>
    ''' Receipt (7AT) or return (7ET) of one claim: ReadToF0102Record cuts the places by version.
    ''' The institution code comes from the header; receipt numbers gather in acpR for jupsuUpdate.
    ''' </summary>
    Private Sub F0102Save(ByVal LineRec As String)
        If Trim(LineRec) = "" Then Exit Sub
        Dim ks = System.Text.Encoding.GetEncoding("ks_c_5601-1987")
        Dim r As F0102 = ReadToF0102Record(New IO.StreamReader(New IO.MemoryStream(ks.GetBytes(LineRec)), ks))(0)
        Dim Yoyangnum As String = ""
        If Trim(F010VersionCheck(r.Jupymd, r.SinGubun, Yoyangnum)) = "" Then Exit Sub

        Call acpRecordSetting("F010", r.Gubun, r.ChNum, r.jupNum, r.BoJongGubun, Yoyangnum, r.Jupymd)

        My_EXECUTE(myCon, " REPLACE INTO f0102 ( f0102_singubun, f0102_jupymd, f0102_gubun, f0102_jupnum, f0102_bojonggubun, f0102_chnum, f0102_sutakkiho, " &
                   " f0102_jupgubun, f0102_gunsu, f0102_chungkumak, f0102_ym, f0102_chunggu, f0102_yoyangnum ) " &
                   " VALUES ( @SinGubun, @Jupymd, @Gubun, @jupNum, @BoJongGubun, @ChNum, @SutakKiho, @Jupgubun, @Gunsu, @chungKumak, @Ym, @Chunggu, @Yoyangnum ) ", WSREC.DBDir,
                   New With {r.SinGubun, r.Jupymd, r.Gubun, r.jupNum, r.BoJongGubun, r.ChNum, r.SutakKiho, r.Jupgubun, .Gunsu = myVal(r.Gensu),
                             .chungKumak = myVal(r.chungKumak), r.Ym, r.Chunggu, Yoyangnum})
    End Sub

    ''' <summary>
    ''' Return reason: request type(1) receipt date(8) claim number(12) serial(5) reason(70) remark(35) (as N0103 version 010).
    ''' </summary>
    Private Sub F0103Save(ByVal LineRec As String)
        If Trim(LineRec) = "" Then Exit Sub
        Dim Ilyun As String = Trim(HMid(LineRec, 22, 5))
        If IsNumeric(Ilyun) Then Ilyun = Format(Val(Ilyun), "00000")
        My_EXECUTE(myCon, " REPLACE INTO f0103 ( f0103_singubun, f0103_jupymd, f0103_chnum, f0103_ilyun, f0103_bsayu, f0103_bigo ) " &
                   " VALUES ( @SinGubun, @Jupymd, @ChNum, @Ilyun, @BSayu, @Bigo ) ", WSREC.DBDir,
                   New With {.SinGubun = Trim(HLeft(LineRec, 1)), .Jupymd = Trim(HMid(LineRec, 2, 8)), .ChNum = Trim(HMid(LineRec, 10, 12)), Ilyun,
                             .BSayu = Trim(HMid(LineRec, 27, 70)), .Bigo = GetStr(HMid(LineRec, 97, 35))})
    End Sub

    ''' <summary>
    ''' Version written in the header (f0101) of that receipt date and request type: "" when none (Yoyangnum "" too), else Yoyangnum gets the institution code.
    ''' </summary>
    Private Function F010VersionCheck(ByVal Jupymd As String, ByVal SinGubun As String, Optional ByRef Yoyangnum As String = "") As String
        Dim dt As DataTable = My_SELECT(myCon, " SELECT f0101_version, f0101_yoyangnum FROM f0101 WHERE f0101_jupymd = @Jupymd AND f0101_singubun = @SinGubun ",
                                        "", New With {Jupymd, SinGubun})
        Yoyangnum = ""
        If dt.Rows.Count = 0 Then Return ""
        Yoyangnum = Trim(dt.Rows(0)("f0101_yoyangnum") & "")
        Return Trim(dt.Rows(0)("f0101_version") & "")
    End Function

    ''' <summary>Appends one receipt to acpR (acpR(0) stays empty).</summary>
    Private Sub acpRecordSetting(ByVal Seosik As String, ByVal acGubun As String, ByVal ChungguNO As String, ByVal JupsuNO As String,
                                 ByVal boGubun As String, ByVal Yoyangkiho As String, ByVal jupsuDate As String)
        Dim n As Integer = UBound(acpR) + 1
        ReDim Preserve acpR(n)
        acpR(n).Initialize()
        acpR(n).Seosik = Seosik : acpR(n).acGubun = acGubun : acpR(n).ChungguNO = ChungguNO : acpR(n).JupsuNO = JupsuNO
        acpR(n).boGubun = boGubun : acpR(n).Yoyangkiho = Yoyangkiho : acpR(n).jupsuDate = jupsuDate
    End Sub

    ''' <summary>
    ''' Puts a received claim's receipt number and date into the batch (chasu) of its claim number and the receipt
    ''' number into that claim's statements (gi). A claim number with no batch is passed over.
    ''' </summary>
    Private Sub JupsuSave(ByVal ChungguNO As String, ByVal JupsuNO As String, ByVal boGubun As String, ByVal Yoyangkiho As String, ByVal jupsuDate As String)
        Dim TbName, Saup, Weibgu, dbGubun, dbWeek, Hanbang, Ym, Sde, Chasu As String
        If ChasuChk(ChungguNO, TbName, Saup, Weibgu, dbGubun, dbWeek, Hanbang, Ym, Sde, Chasu) = False Then Exit Sub
        Dim ChungNo As Integer = CInt(Mid(ChungguNO, If(IsNumeric(Mid(ChungguNO, 7)), 7, 8)))

        My_EXECUTE(myCon, " UPDATE chasu SET chasu_acnumber = @JupsuNO, chasu_acddate = @jupsuDate WHERE chasu_ym = @Ym AND chasu_chungno = @ChungNo ",
                   WSREC.DBDir, New With {JupsuNO, jupsuDate, Ym, ChungNo})
        ' One run's table holds every claim of the run (04 and 05): only the statements whose type
        ' is the one this claim number was made for (chasu_chamgo) get its receipt number.
        Dim Chamgo As String = Trim(My_SELECT(myCon, " SELECT chasu_chamgo FROM chasu WHERE chasu_ym = @Ym AND chasu_chungno = @ChungNo ",
                                              WSREC.DBDir, New With {Ym, ChungNo}).Rows(0)(0) & "")
        Dim giTable As String = EDIResultDBNmsetting(Weibgu, Saup, Hanbang) & "." & TbName
        For Each r As DataRow In My_SELECT(myCon, " SELECT DISTINCT gi_yuhyung FROM " & giTable & " WHERE gi_week = @dbWeek AND gi_saup = @Saup AND gi_weibgu = @Weibgu ",
                                           WSREC.DBDir, New With {dbWeek, Saup, Weibgu}).Rows
            Dim Yuhyung As String = r(0) & ""
            If yuhyungCategorySeek(Yuhyung) <> Chamgo Then Continue For
            My_EXECUTE(myCon, " UPDATE " & giTable & " SET gi_jupsuno = @JupsuNO " &
                       " WHERE gi_week = @dbWeek AND gi_saup = @Saup AND gi_weibgu = @Weibgu AND gi_yuhyung = @Yuhyung ", WSREC.DBDir,
                       New With {JupsuNO, dbWeek, Saup, Weibgu, Yuhyung})
        Next
    End Sub
#End Region

#Region "F020 health insurance / F060 medical aid review results"
    Private Sub F020FileRead()
        Call SimsaFileRead("F020", 9)
    End Sub

    Private Sub F060FileRead()
        Call SimsaFileRead("F060", 8)
    End Sub

    ''' <summary>
    ''' Same order as F040FileRead: .2 to .Last are read only once the header (.1) is (F0201..F0209, F0601..F0608).
    ''' </summary>
    Private Sub SimsaFileRead(ByVal Seosik As String, ByVal Last As Integer)
        Dim Kind As String = Microsoft.VisualBasic.Left(Seosik, 3)
        If samFileLoad(Trim(edR.EDIAcceptDIR) & Seosik & ".1", Kind & "01") = False Then Exit Sub
        For i As Integer = 2 To Last
            samFileLoad(Trim(edR.EDIAcceptDIR) & Seosik & "." & i, Kind & Format(i, "00"))
        Next
    End Sub

    Private Sub F0201Save(ByVal LineRec As String)
        Call SimsaHeadSave("f0201", LineRec)
    End Sub

    Private Sub F0601Save(ByVal LineRec As String)
        Call SimsaHeadSave("f0601", LineRec)
    End Sub

    ''' <summary>
    ''' Review header: version(3) review batch(8) form number(4) notice date(8) institution code(8) support code(2); from 061 on
    ''' also receipt number(7) statement number(5) claim serial(3) claim number(10) period(16) coverage type(1, insurance only)
    ''' team, group and officer(35 each) phone(20), then note(1750). Up to 060 those sit in the continuation record (F0202/F0602), which fills them.
    ''' </summary>
    Private Sub SimsaHeadSave(ByVal Tbl As String, ByVal LineRec As String)
        If Trim(LineRec) = "" Then Exit Sub
        Dim Cols() As String = {"version", "schasu", "snum", "tymd", "yoyangnum", "jiwoncode", "jupnum", "mcnum", "chilyun", "cnum",
                                "gigan", "bojonggubun", "damdangtim", "damdangjo", "damdangname", "tel", "chamgo"}
        Dim Wid() As Integer = {3, 8, 4, 8, 8, 2, 7, 5, 3, 10, 16, 1, 35, 35, 35, 20, 1750}
        ' The medical-aid header (f0601) has no coverage type (its statements F0602 have).
        If Tbl = "f0601" Then Cols(11) = "" : Wid(11) = 0
        Dim Old As Boolean = Trim(HLeft(LineRec, 3)) <= "060"
        Dim prm As New Dictionary(Of String, Object)
        Dim Pos As Integer = 1
        For i As Integer = 0 To Cols.Length - 1
            If Cols(i) = "" Then Continue For
            If Old AndAlso i >= 6 AndAlso i <= 15 Then prm(Cols(i)) = "" : Continue For
            prm(Cols(i)) = Trim(HMid(LineRec, Pos, Wid(i)))
            Pos += Wid(i)
        Next
        prm("chamgo") = GetStr(prm("chamgo"))
        My_EXECUTE(myCon, " REPLACE INTO " & Tbl & " ( " & String.Join(", ", prm.Keys.Select(Function(c) Tbl & "_" & c)) & " ) " &
                   " VALUES ( " & String.Join(", ", prm.Keys.Select(Function(c) "@" & c)) & " ) ", WSREC.DBDir, New Dapper.DynamicParameters(prm))
    End Sub

    Private Function F020VersionCheck(ByVal sChasu As String, ByVal JupNum As String) As String
        Return SimsaVersionCheck("f0201", sChasu, JupNum)
    End Function

    Private Function F060VersionCheck(ByVal sChasu As String, ByVal JupNum As String) As String
        Return SimsaVersionCheck("f0601", sChasu, JupNum)
    End Function

    ''' <summary>
    ''' Version of the header with that receipt number in the review batch, else of one whose receipt number is still empty (up to 060: the continuation record fills it); "" when none.
    ''' </summary>
    Private Function SimsaVersionCheck(ByVal Tbl As String, ByVal sChasu As String, ByVal JupNum As String) As String
        Dim dt As DataTable = My_SELECT(myCon, " SELECT " & Tbl & "_version FROM " & Tbl & " WHERE " & Tbl & "_schasu = @sChasu " &
                                        " AND ( " & Tbl & "_jupnum = @JupNum OR " & Tbl & "_jupnum = '' ) ORDER BY " & Tbl & "_jupnum DESC LIMIT 1 ",
                                        "", New With {sChasu, JupNum})
        If dt.Rows.Count = 0 Then Return ""
        Return Trim(dt.Rows(0)(0) & "")
    End Function

    ''' <summary>
    ''' Adjusted drug lines (same places as F0607Save): unit price 12 wide from 091, 10 in 089. Dup numbers the lines of one key.
    ''' </summary>
    Private Sub F0208Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        Dim sChasu As String = Trim(HLeft(LineRec, 8))
        Dim JupNum As String = Trim(HMid(LineRec, 9, 7))
        Dim W As Integer
        Select Case Trim(F020VersionCheck(sChasu, JupNum))
            Case Is >= "091" : W = 12
            Case "089" : W = 10
            Case Else : Exit Sub
        End Select

        Dim McNum As String = Trim(HMid(LineRec, 16, 5)), Chilyun As String = Trim(HMid(LineRec, 21, 3)), CNum As String = Trim(HMid(LineRec, 24, 10))
        Dim Milyun As String = Trim(HMid(LineRec, 34, 5)), Julnum As String = Trim(HMid(LineRec, 39, 4))
        Dim Sayu As String = Trim(HMid(LineRec, 43, 3)), Ycode As String = Trim(HMid(LineRec, 46, 9))
        Dim Danga As String = Trim(HMid(LineRec, 55, W)), Htoyak As String = Trim(HMid(LineRec, 55 + W, 9)), Ilto As String = Trim(HMid(LineRec, 64 + W, 7))
        Dim Chongto As String = Trim(HMid(LineRec, 71 + W, 3)), Kumak As String = Trim(HMid(LineRec, 74 + W, 10)), Bigo As String = GetStr(HMid(LineRec, 84 + W, 1750))

        If IsNumeric(Danga) Then Danga = SosuGaesan(Danga, W - 2, 2)
        If IsNumeric(Htoyak) Then Htoyak = SosuGaesan(Htoyak, 5, 4)
        If IsNumeric(Ilto) Then Ilto = SosuGaesan(Ilto, 5, 2)
        If IsNumeric(Milyun) Then Milyun = Format(Val(Milyun), "00000")

        Dim SqlKey As String = sChasu & JupNum & McNum & Chilyun & CNum & Milyun & Julnum
        If Trim(svKey) <> Trim(SqlKey) Then Dup = 0 : svKey = SqlKey
        Dup = Dup + 1

        My_EXECUTE(myCon, " REPLACE INTO f0208 ( f0208_schasu, f0208_jupnum, f0208_mcnum, f0208_chilyun, f0208_cnum, f0208_milyun, f0208_julnum, f0208_dup, " &
                   " f0208_sayu, f0208_ycode, f0208_danga, f0208_htoyak, f0208_ilto, f0208_chongto, f0208_kumak, f0208_bigo ) " &
                   " VALUES ( @sChasu, @JupNum, @McNum, @Chilyun, @CNum, @Milyun, @Julnum, @Dup, @Sayu, @Ycode, @Danga, @Htoyak, @Ilto, @Chongto, @Kumak, @Bigo ) ",
                   WSREC.DBDir, New With {sChasu, JupNum, McNum, Chilyun, CNum, Milyun, .Julnum = myVal(Julnum), Dup, Sayu, Ycode, .Danga = myVal(Danga),
                                          .Htoyak = myVal(Htoyak), .Ilto = myVal(Ilto), .Chongto = myVal(Chongto), .Kumak = myVal(Kumak), Bigo})
    End Sub

    ''' <summary>
    ''' Adjustments by prescription number (same places as F0608Save, from 089): prescription number(13) line(4) reason(3) count(9) remark(1750).
    ''' </summary>
    Private Sub F0209Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        Dim sChasu As String = Trim(HLeft(LineRec, 8))
        Dim JupNum As String = Trim(HMid(LineRec, 9, 7))
        If Trim(F020VersionCheck(sChasu, JupNum)) < "089" Then Exit Sub

        Dim McNum As String = Trim(HMid(LineRec, 16, 5)), Chilyun As String = Trim(HMid(LineRec, 21, 3)), CNum As String = Trim(HMid(LineRec, 24, 10))
        Dim Milyun As String = Trim(HMid(LineRec, 34, 5)), Gyobu As String = Trim(HMid(LineRec, 39, 13)), Julnum As String = Trim(HMid(LineRec, 52, 4))
        Dim Sayu As String = Trim(HMid(LineRec, 56, 3)), Haesu As String = Trim(HMid(LineRec, 59, 9)), Bigo As String = GetStr(HMid(LineRec, 68, 1750))

        If IsNumeric(Haesu) Then Haesu = SosuGaesan(Haesu, 5, 4)
        If IsNumeric(Milyun) Then Milyun = Format(Val(Milyun), "00000")

        Dim SqlKey As String = sChasu & JupNum & McNum & Chilyun & CNum & Milyun & Gyobu & Julnum
        If Trim(svKey) <> Trim(SqlKey) Then Dup = 0 : svKey = SqlKey
        Dup = Dup + 1

        My_EXECUTE(myCon, " REPLACE INTO f0209 ( f0209_schasu, f0209_jupnum, f0209_mcnum, f0209_chilyun, f0209_cnum, f0209_milyun, f0209_gyobu, f0209_julnum, " &
                   " f0209_dup, f0209_sayu, f0209_haesu, f0209_bigo ) " &
                   " VALUES ( @sChasu, @JupNum, @McNum, @Chilyun, @CNum, @Milyun, @Gyobu, @Julnum, @Dup, @Sayu, @Haesu, @Bigo ) ",
                   WSREC.DBDir, New With {sChasu, JupNum, McNum, Chilyun, CNum, Milyun, Gyobu, .Julnum = myVal(Julnum), Dup, Sayu, .Haesu = myVal(Haesu), Bigo})
    End Sub
#End Region

End Class
