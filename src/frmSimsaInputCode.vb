''' <summary>
''' A form for choosing codes in an embedded code-lookup form, gathering them in an embedded spread
''' form, and writing each spread row into the gn table of the current record when Add is pressed.
''' On Load, subFormLoad creates both child forms and then firstSetting sets up the lookup form and
''' date pickers from scR.giR, so the caller must set scR and deR before showing the form.
''' Read_YakCode passes one tab-separated code into the spread. cmdAdd reads the highest gn_dup
''' once, then for each row either inserts a row with the next number or adds its amounts onto a
''' matching row.
''' </summary>
Public Class frmSimsaInputCode
    ''' <summary>
    ''' Must be set by the caller before Load, because firstSetting reads its giR fields and hands
    ''' scR to the spread form.
    ''' </summary>
    Public scR As cspCalculateStructure.clsCalculateStructure.simsaCheckRecord
    Public YakCodeString As String
    Private frmYsCodes As ComPublic.frmYscodes
    Private frmSimsaInputSperad As frmSimsaInputSpread
    ''' <summary>
    ''' Set to True only after cmdAdd has written the rows, so the caller can check it once the form
    ''' has closed.
    ''' </summary>
    Public codeAdded As Boolean
    Public deR As DBEntri

    '처음셋팅
    Public Function firstSetting() As Boolean
        With frmYsCodes
            .mUsrR = cUsrR
            .Hanbang = If(Trim(deR.dbYh) = "H", True, False)
            .Weibgu = scR.giR.Weibgu
            .Jinchal = ""


            '보건코드 사용연월/ 원외코드 기준일자로 해야 한다..(2015-03-20)
            If Trim(.Weibgu) = "1" Then
                .Ymd = scR.giR.Chymd
            Else
                .Ymd = scR.giR.Inymd
            End If

            .PGName = "화면심사"

            .Saup = scR.giR.Saup
        End With
        ' Called only after every property above is assigned, so it runs with these values.
        frmYsCodes.Tab_Click()

        '기준일자
        If Trim(scR.giR.Weibgu) = "1" Then
            ' Val turns the stored date into a number and the format adds the dashes, e.g.
            ' "20150320" becomes 20150320 and then "2015-03-20".
            dtpYmd.Value = Format(Val(scR.giR.Chymd), "0000-00-00")
            dtpSymd.Value = Format(Val(scR.giR.Chymd), "0000-00-00")
            ' The end date comes from Teymd only when Weibgu is "1", and otherwise all three
            ' pickers use Inymd.
            dtpEymd.Value = Format(Val(scR.giR.Teymd), "0000-00-00")
        Else
            dtpYmd.Value = Format(Val(scR.giR.Inymd), "0000-00-00")
            dtpSymd.Value = Format(Val(scR.giR.Inymd), "0000-00-00")
            dtpEymd.Value = Format(Val(scR.giR.Inymd), "0000-00-00")
        End If

        ' The spread form exists here only because subFormLoad ran first.
        frmSimsaInputSperad.scR = scR
        firstSetting = True
    End Function

    Public Sub Read_YakCode()
        ' data splite with ASCII code 009
        Dim splitData As String() = Split(YakCodeString, Chr(9))
        Dim ysCode As String = ""

        ' At least three fields are needed, e.g. "A<tab>B<tab>C" gives UBound 2, but only the
        ' first field is used.
        If UBound(splitData) >= 2 Then
            ysCode = splitData(0) '라운드된 보건코드를 읽는다.


            If Trim(ysCode) <> "" Then
                ' The code goes to row 0 of the spread, and the Hanbang flag is taken from dbYh
                ' without trimming.
                Call ysCodeInsert(frmSimsaInputSperad, 0, ysCode, scR.giR.Yuhyung, (deR.dbYh = "H"), False, False, False, 0, 0, 0, 0)
            End If
        End If
    End Sub

    '폼로드
    Private Sub subFormLoad()
        frmYsCodes = New ComPublic.frmYscodes
        With frmYsCodes
            ' TopLevel must be False before a Form can be added to a panel's Controls.
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .Public_Main = Me
            .Show()
            Call pnlLeft.Controls.Add(frmYsCodes)
        End With

        frmSimsaInputSperad = New frmSimsaInputSpread
        With frmSimsaInputSperad
            .Dock = DockStyle.Fill
            .Public_Main = Me
            Call pnlRightBottom.Controls.Add(frmSimsaInputSperad)
        End With
    End Sub

    Private Sub frmSimsaInputCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call subFormLoad()
        ' The order matters, because firstSetting uses both child forms that subFormLoad creates.
        Call firstSetting()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub


    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Dim strGnRecord As cspCalculateStructure.clsCalculateStructure.gnRecord = New cspCalculateStructure.clsCalculateStructure.gnRecord
        Dim i As Integer = 0
        Dim gnDup As Integer = 0

        With frmSimsaInputSperad
            With .sprCode.ActiveSheet
                ' With an empty spread the form stays open and codeAdded stays False.
                If .NonEmptyRowCount < 1 Then
                    MsgBox("추가된 코드가 없습니다.!!", vbInformation + vbOKOnly, "예 시 회 사 (주)")
                    Exit Sub
                End If

                ' Read once before the loop and passed ByRef, so new rows get consecutive numbers:
                ' with a maximum of 3, two inserts get 4 and 5.
                gnDup = maxGnDupSeek(Me.scR.giR)

                For i = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                    ' The same record is refilled for each row, and rows where spreadToStructureGn
                    ' returns False are skipped.
                    If frmSimsaInputSperad.spreadToStructureGn(i, strGnRecord) Then
                        Call codeInputGn(strGnRecord, gnDup)
                    End If
                Next
            End With
        End With

        Me.codeAdded = True

        Me.Close()
    End Sub

    Private Function maxGnDupSeek(ByVal giR As cspCalculateStructure.clsCalculateStructure.giRecord) As Integer
        Dim myDt As DataTable
        Dim strSql As String

        ' IFNULL gives 0 when nothing matches, and the table name is "gn" followed by deR.dbGFile.
        strSql = " SELECT IFNULL(MAX(gn_dup), 0) AS gndup FROM gn" & deR.dbGFile & " "
        strSql = strSql & " WHERE gn_week = '" & EscapeSql(giR.Week) & "' "
        strSql = strSql & " AND gn_saup = '" & EscapeSql(giR.Saup) & "' "
        strSql = strSql & " AND gn_weibgu = '" & EscapeSql(giR.Weibgu) & "' "
        strSql = strSql & " AND gn_chart = '" & EscapeSql(giR.Chart) & "' "
        strSql = strSql & " AND gn_yuhyung = '" & EscapeSql(giR.Yuhyung) & "' "
        strSql = strSql & " AND gn_ackgubun = '" & EscapeSql(giR.ackGubun) & "' "
        strSql = strSql & " AND gn_inymd = '" & EscapeSql(giR.Inymd) & "' "
        ' Dup is numeric, so it is added without quotes or escaping.
        strSql = strSql & " AND gn_gidup = " & giR.Dup & " "

        myDt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, strSql, deR.dbGDbName)

        ' An empty or null result is also treated as 0.
        If myDt.Rows.Count < 1 Then
            Return 0
        End If

        If IsDBNull(myDt.Rows(0)("gndup")) Then
            Return 0
        End If

        Return CInt(myDt.Rows(0)("gndup"))

    End Function

    Private Function codeInputGn(ByVal gnR As cspCalculateStructure.clsCalculateStructure.gnRecord, ByRef gnDup As Integer)
        Dim myDt As DataTable
        Dim strSql As String
        Dim updateSql As String = ""
        Dim usedNo As Integer = 0

        ' A match needs the same record key, the same codes, price, ilto and haesu, and a gn_yakgu
        ' other than '0'.
        strSql = " SELECT * FROM gn" & deR.dbGFile & " "
        strSql = strSql & " WHERE gn_week = '" & EscapeSql(gnR.Week) & "' "
        strSql = strSql & " AND gn_saup = '" & EscapeSql(gnR.Saup) & "' "
        strSql = strSql & " AND gn_weibgu = '" & EscapeSql(gnR.Weibgu) & "' "
        strSql = strSql & " AND gn_chart = '" & EscapeSql(gnR.Chart) & "' "
        strSql = strSql & " AND gn_yuhyung = '" & EscapeSql(gnR.Yuhyung) & "' "
        strSql = strSql & " AND gn_ackgubun = '" & EscapeSql(gnR.ackGubun) & "' "
        strSql = strSql & " AND gn_inymd = '" & EscapeSql(gnR.Inymd) & "' "
        strSql = strSql & " AND gn_gidup = " & gnR.giDup & " "
        strSql = strSql & " AND gn_yscode = '" & EscapeSql(gnR.ysCode) & "' "
        strSql = strSql & " AND gn_ycode = '" & EscapeSql(gnR.yCode) & "' "
        strSql = strSql & " AND gn_wecode = '" & EscapeSql(gnR.Wecode) & "' "
        strSql = strSql & " AND gn_danga = " & gnR.Danga & " "
        strSql = strSql & " AND gn_ilto = " & gnR.Ilto & " "
        strSql = strSql & " AND gn_haesu = " & gnR.Haesu & " "
        strSql = strSql & " AND gn_yakgu <> '0' "

        myDt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, strSql, deR.dbGDbName)

        If myDt.Rows.Count < 1 Then
            ' With no match, the shared counter is raised and its value becomes the new row's
            ' gn_dup.
            gnDup = gnDup + 1
            gnR.Dup = gnDup
            Call gnInsertTable(gnR, deR.dbGFile, deR.dbGDbName)
        Else
            ' Only the first match's gn_dup is used, and the UPDATE finds the row by the record
            ' key plus that number rather than by the codes.
            usedNo = CInt(myDt.Rows(0)("gn_dup"))
            updateSql = " UPDATE gn" & deR.dbGFile & " SET "
            ' The amounts are added to the stored totals instead of replacing them.
            updateSql = updateSql & " gn_chongto = gn_chongto + " & gnR.Chongto & ", "
            updateSql = updateSql & " gn_kumak1 = gn_kumak1 + " & gnR.Kumak1 & ", "
            updateSql = updateSql & " gn_kumak2 = gn_kumak2 + " & gnR.Kumak2 & ", "
            updateSql = updateSql & " gn_kumak = gn_kumak + " & gnR.Kumak & " "
            updateSql = updateSql & " WHERE gn_week = '" & EscapeSql(gnR.Week) & "' "
            updateSql = updateSql & " AND gn_saup = '" & EscapeSql(gnR.Saup) & "' "
            updateSql = updateSql & " AND gn_weibgu = '" & EscapeSql(gnR.Weibgu) & "' "
            updateSql = updateSql & " AND gn_chart = '" & EscapeSql(gnR.Chart) & "' "
            updateSql = updateSql & " AND gn_yuhyung = '" & EscapeSql(gnR.Yuhyung) & "' "
            updateSql = updateSql & " AND gn_ackgubun = '" & EscapeSql(gnR.ackGubun) & "' "
            updateSql = updateSql & " AND gn_inymd = '" & EscapeSql(gnR.Inymd) & "' "
            updateSql = updateSql & " AND gn_gidup = " & gnR.giDup & " "
            updateSql = updateSql & " AND gn_dup = " & usedNo & " "

            Call cspModCommon.modCommon.My_EXECUTE(cspModCommon.modCommon.myCon, updateSql, deR.dbGDbName)
        End If

        myDt = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Text values are converted to strings and escaped with MySqlHelper.EscapeString before being
    ''' put inside quotes.
    ''' </summary>
    Private Function EscapeSql(ByVal value As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

End Class
