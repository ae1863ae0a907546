' Moves outgoing EDI files between folders with dated backups, runs the readers for each option
' checked on _frmChungGu, and records reasons and receipt numbers against claim data in MySQL.
' SamFileRead calls EDIDirSeek first, then runs the readers of each checked group in a fixed
' order. SayuReSave reads a round row from the chasu table to build the name of the table it
' updates. jupsuUpdate uses isReturnCheck to skip claims that already have a '7ET' row. Queries go
' through My_SELECT and My_EXECUTE on the shared myCon connection.
Imports cspModCommon.modCommon
Imports cspVarSetup.varSetup
Imports cspModComRecord.modCOMRECORD
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports cspControls.clsControls
Imports ComPublic.clsPublic
Imports DevExpress.Spreadsheet
Imports cspCalculate.Calculate
Imports DevExpress.XtraRichEdit.Model
Imports FarPoint.Win.Spread.Design
Imports DevExpress.Utils
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraPrinting
Imports FarPoint.Win.Spread.PrintInfo
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports VB = Microsoft.VisualBasic

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves matching files from srcDIR to dstDIR and keeps a timestamped copy under
    ''' srcDIR\backup\yyyyMM. When onlyBackup is set, only the backup copy is made and the source
    ''' stays in place. Both directories are joined to file names with no separator, so each must
    ''' end with a backslash.
    ''' </summary>
    Private Sub SAMFileCopy(srcDIR As String, dstDIR As String, Optional onlyBackup As Boolean = False)

        '보내는 폴더의 화일 삭제
        If onlyBackup = False Then
            ' Emptying dstDIR first leaves it holding only the files copied in this call.
            Call SamFileDelete(dstDIR)
        End If
        Dim sPATH As String
        Dim DirList$

        Dim BackUpDIR As String
        Dim BackUpSavePath As String
        Dim srcFILE As String
        Dim DstFile As String

        BackUpDIR = srcDIR & "backup"

        If System.IO.Directory.Exists(BackUpDIR) = False Then
            System.IO.Directory.CreateDirectory(BackUpDIR)
        End If

        ' Backups go into one subfolder per month, named by the six-digit year and month under the
        ' backup folder.
        BackUpDIR = srcDIR & "backup\" & VB.Format(System.DateTime.Today, "yyyyMM")

        If System.IO.Directory.Exists(BackUpDIR) = False Then
            System.IO.Directory.CreateDirectory(BackUpDIR)
        End If

        Dim bakTime As String

        ' This is taken once before the loop, so every file backed up in one call gets the same
        ' fourteen-digit prefix placed in front of its own name.
        bakTime = VB.Format(Now, "yyyyMMddHHmmss")
        sPATH = srcDIR
        ' With vbDirectory, Dir also returns subfolders and the "." and ".." entries, which the
        ' next two checks drop. Dir() with no argument then continues the same listing.
        DirList = Dir(sPATH, vbDirectory)
        Do Until DirList = ""
            ' Keeps the form responsive while a large folder is listed.
            Application.DoEvents()
            If Trim(DirList) <> "." And Trim(DirList) <> ".." Then
                If (GetAttr(sPATH + DirList) And vbDirectory) <> vbDirectory Then
                    ' Files are matched first on their last three characters, without regard to
                    ' case, so "a.enc" matches "ENC". Names that fail this test fall through to
                    ' the four-character prefix check below.
                    Select Case UCase(VB.Right(DirList, 3))
                        Case "ENC", "GHP", "CAR"
                            srcFILE = srcDIR & DirList
                            BackUpSavePath = BackUpDIR & "\" & bakTime & DirList
                            DstFile = dstDIR & DirList
                            If onlyBackup = False Then
                                ' The order matters: both the copy to dstDIR and the backup copy
                                ' read srcFILE before Kill removes it.
                                CopyStatus(srcFILE, DstFile, dstDIR)
                            End If
                            CopyStatus(srcFILE, BackUpSavePath, "")
                            If onlyBackup = False Then
                                Kill(srcFILE)
                            End If
                        Case Else
                            Select Case UCase(VB.Left(DirList, 4))
                                ' Only names that start with one of these prefixes are moved. Any
                                ' other file stays in srcDIR untouched.
                                Case "H010", "H040", "D020", "K020", "H060", "H070", "H061", "H080", "M010", "M020", "C060", "C100", "C010", "C110"
                                    srcFILE = srcDIR & DirList
                                    BackUpSavePath = BackUpDIR & "\" & bakTime & DirList
                                    DstFile = dstDIR & DirList
                                    If onlyBackup = False Then
                                        CopyStatus(srcFILE, DstFile, dstDIR)
                                    End If
                                    CopyStatus(srcFILE, BackUpSavePath, "")
                                    If onlyBackup = False Then
                                        Kill(srcFILE)
                                    End If
                            End Select
                    End Select
                End If
            End If
            DirList = Dir()
        Loop

    End Sub
    Public Sub SamFileRead()

        ' Called before any reader, whichever options are checked.
        Call EDIDirSeek()

        ' The three option checks are independent, so any mix of groups can run in one call,
        ' always in this group order.
        If _frmChungGu.optEDIHira.CheckState = CheckState.Checked Then
            Call F010FileRead()
            Call F020FileRead()
            Call F060FileRead()
            Call F061FileRead()
            Call F110FileRead()

            Call F040FileRead()
            Call F050FileRead()
            Call F070FileRead()
            Call F080FileRead()
            Call F090FileRead()
            Call F130FileRead()
        End If
        If _frmChungGu.OptEDIJabo.CheckState = CheckState.Checked Then
            Call N010FileRead()
            Call N020FileRead()
            Call N110FileRead()
            ' The same reader handles both formats, which it tells apart by the code passed in.
            Call N130FileRead("N130")
            Call N130FileRead("N150")

        End If
        If _frmChungGu.OptEDISanjae.CheckState = CheckState.Checked Then
            Call I010FileRead()
            Call I020FileRead()
            Call I0201FileRead()
            Call I030FileRead()
            Call I040FileRead()
            Call I060FileRead()
        End If

    End Sub

    ''' <summary>
    ''' Returns the trimmed f0102_chnum of the first row whose f0102_jupnum equals JupsuNO, or ""
    ''' when no row matches. Concatenating "" turns a Nothing argument into an empty string.
    ''' </summary>
    Private Function ChungguNORead(JupsuNO As String) As String
        Dim SQL As String
        Dim AdoChasu As DataTable
        '차수
        ''청구
        SQL = " SELECT f0102_chnum FROM f0102 "
        SQL = SQL & ControlChars.CrLf & " WHERE f0102_jupnum = '" & MySqlHelper.EscapeString(JupsuNO & "") & "' "
        AdoChasu = My_SELECT(myCon, SQL, "")
        If AdoChasu.Rows.Count = 0 Then
            ChungguNORead = ""
        Else
            ChungguNORead = Trim(AdoChasu.Select()(0)!f0102_chnum & "")
        End If
        AdoChasu = Nothing

    End Function

    ''' <summary>
    ''' Writes the previous line number, the receipt number and the reason onto rows of a per-round
    ''' table, whose name is built from the chasu row for the claim number. Nothing happens when
    ''' Sayu is blank, when the round part is not numeric, or when no chasu row matches.
    ''' </summary>
    Public Sub SayuReSave(edSite As String, ChungguNO As String, JupsuNO As String, Ilyun As String, Sayu As String, Yuhyung As String)

        If Trim(Sayu) = "" Then
            Exit Sub
        End If

        '청구번호가 null이면 ""이고 string 값입니다. !!!!!!!!!!!!
        If Trim(ChungguNO) = "" Then
            ' A blank claim number is first looked up from the receipt number, before it is
            ' parsed.
            ChungguNO = ChungguNOSeek(JupsuNO, "")
        End If


        '==> 차수 찾기

        Dim TempChasuNo As String   '청구차수
        Dim YM As String
        YM = VB.Left(ChungguNO, 6)
        ' The first six characters are the year and month. If the seventh character is a digit,
        ' the round number starts there; otherwise one marker character is skipped. For example,
        ' six digits followed by "12" give round "12", and six digits followed by "A3" give round
        ' "3".
        If IsNumeric(Mid(ChungguNO, 7, 1)) Then    '1/2차
            TempChasuNo = Mid(ChungguNO, 7)
        Else     '부차
            TempChasuNo = Mid(ChungguNO, 8)
        End If


        If IsNumeric(TempChasuNo) Then
            Dim SQL As String
            Dim AdoChasu As DataTable
            SQL = " SELECT * FROM chasu "
            SQL = SQL & ControlChars.CrLf & " WHERE chasu_ym = '" & MySqlHelper.EscapeString(YM & "") & "' "
            ' The round is compared as an integer, so "03" and "3" find the same row.
            SQL = SQL & ControlChars.CrLf & " AND chasu_chungno = " & CInt(TempChasuNo) & " "

            AdoChasu = My_SELECT(myCon, SQL, "")
            If AdoChasu.Rows.Count = 0 Then
                AdoChasu = Nothing
                Exit Sub
            End If
            Dim AdoCHArr() As DataRow = AdoChasu.[Select]()
            Dim chasuSaup As String
            Dim chasuWeibGu As String
            Dim ChasuChasu As String
            Dim chasuSDe As String
            Dim ChasuGubun As String
            Dim ChasuWeek As String
            Dim chasuHan As String
            Dim DriveName As String
            chasuSaup = Trim(AdoCHArr(0)!chasu_saup & "")
            chasuWeibGu = Trim(AdoCHArr(0)!chasu_weibgu & "")
            ChasuChasu = Trim(AdoCHArr(0)!chasu_chasu & "")
            chasuSDe = Trim(AdoCHArr(0)!chasu_sde & "")
            ChasuGubun = Trim(AdoCHArr(0)!chasu_gubun & "")
            ChasuWeek = Trim(AdoCHArr(0)!chasu_week & "")
            chasuHan = Trim(AdoCHArr(0)!chasu_han & "")
            AdoChasu.Dispose()
            AdoChasu = Nothing

            ' The schema prefix comes from one of four setup values. If chasu_han is "Y", Setup39
            ' or Setup38 is used; otherwise DiskDir or GdiskDir is used. In both cases
            ' chasu_weibgu "1" takes the first of the pair. chasu_saup is always appended.
            If UCase(chasuHan) = "Y" Then
                If Trim(chasuWeibGu) = "1" Then     '본인부담금
                    DriveName = LCase(Trim(WSREC.Setup39)) & chasuSaup
                Else '일반 청구금액
                    DriveName = LCase(Trim(WSREC.Setup38)) & chasuSaup
                End If
            Else
                If Trim(chasuWeibGu) = "1" Then     '본인부담금
                    DriveName = LCase(Trim(WSREC.DiskDir)) & chasuSaup
                Else '일반 청구금액
                    DriveName = LCase(Trim(WSREC.GdiskDir)) & chasuSaup
                End If
            End If

            Dim DBNAME As String
            Try
                ' The table name joins the prefix, ".gi", sde, gubun, chasu and the year-month, so
                ' each round writes to its own table.
                DBNAME = DriveName & ".gi" & chasuSDe & ChasuGubun & ChasuChasu & YM

                Dim SQL1 As String
                SQL1 = " UPDATE " & DBNAME & " SET "
                SQL1 = SQL1 & " gi_beforeilyun = '" & MySqlHelper.EscapeString(Ilyun & "") & "', "
                SQL1 = SQL1 & " gi_jupsuno = '" & MySqlHelper.EscapeString(JupsuNO & "") & "', "
                SQL1 = SQL1 & " gi_sayu = '" & MySqlHelper.EscapeString(Sayu & "") & "' "

                SQL1 = SQL1 & " WHERE gi_week = '" & ChasuWeek & "' "
                SQL1 = SQL1 & " AND gi_saup = '" & chasuSaup & "' "
                SQL1 = SQL1 & " AND gi_weibgu = '" & chasuWeibGu & "' "
                SQL1 = SQL1 & " AND gi_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung & "") & "' "
                SQL1 = SQL1 & " AND gi_ilyun = '" & MySqlHelper.EscapeString(Ilyun & "") & "' "
                ' Any exception raised while building or running the update is caught and
                ' discarded, so the caller is not told whether a row changed.
                My_EXECUTE(myCon, SQL1, WSREC.DBDir)

            Catch ex As Exception

            End Try
        End If


    End Sub
    ''' <summary>
    ''' Inserts a decimal point SosuP digits from the right of a digit string, padding with zeros
    ''' when the string is too short. For example, "12345" with SosuP 2 gives "123.45", and "5" with
    ''' SosuP 2 gives "0.05".
    ''' </summary>
    Private Function SosuGaesan(tData As String, IntP As Integer, SosuP As Integer) As String
        Dim LenData As String

        LenData = Len(tData)
        If LenData <= SosuP Then
            SosuGaesan = CStr(0) & "." & VB.Right(New String("0"c, SosuP) & tData, SosuP)
        Else
            SosuGaesan = VB.Left(tData, LenData - SosuP) & "." & VB.Right(tData, SosuP)
        End If
    End Function
    ''' <summary>
    ''' Returns True when at least one '7ET' row already exists for the claim number and type.
    ''' Seosik "N010" checks n0102, and every other Seosik checks f0102; Seosik is compared in
    ''' uppercase.
    ''' </summary>
    Private Function isReturnCheck(Seosik As String, ChungguNO As String, boGubun As String) As Boolean
        Dim SQL As String
        Dim AdoReturnCheck As DataTable
        Select Case UCase(Seosik)
            Case "N010"
                SQL = " SELECT * FROM n0102 "
                SQL = SQL & " WHERE n0102_chungguno = '" & MySqlHelper.EscapeString(ChungguNO & "") & "' "
                SQL = SQL & " AND n0102_bogubun = '" & MySqlHelper.EscapeString(boGubun & "") & "' "
                SQL = SQL & " AND n0102_acgubun = '7ET' "

            Case Else
                SQL = " SELECT * FROM f0102 "
                SQL = SQL & " WHERE f0102_chnum = '" & MySqlHelper.EscapeString(ChungguNO & "") & "' "
                SQL = SQL & " AND f0102_bojonggubun = '" & MySqlHelper.EscapeString(boGubun & "") & "' "
                SQL = SQL & " AND f0102_gubun = '7ET' "

        End Select

        AdoReturnCheck = My_SELECT(myCon, SQL, WSREC.DBDir)
        If AdoReturnCheck.Rows.Count < 1 Then
            isReturnCheck = False
        Else
            isReturnCheck = True
        End If
    End Function
    ''' <summary>
    ''' Saves receipt data for each acpR entry from index 1 upward, skipping entries whose acGubun
    ''' is '7ET' and claims that isReturnCheck finds already marked '7ET'.
    ''' </summary>
    Private Sub jupsuUpdate()
        Dim i As Integer
        Dim UB As Integer

        UB = UBound(acpR)
        ' A UB below 1 means there is no entry past index 0, which is never read.
        If UB < 1 Then Exit Sub
        For i = 1 To UB
            With acpR(i)
                If Trim(.acGubun) = "7ET" Then Continue For
                If isReturnCheck(.Seosik, .ChungguNO, .boGubun) = True Then Continue For
                Call JupsuSave(.ChungguNO, .JupsuNO, .boGubun, .Yoyangkiho, .jupsuDate)
            End With
        Next

    End Sub
End Class
