Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports FarPoint.Win.Spread.CellType

Imports cspModComSpread

Partial Public Class frmSimsa
    Inherits Form

    ''' <summary>
    ''' Builds the claim-round list for the current month from the database catalogue. It finds
    ''' every table in schema deR.dbGDbName whose name starts with "gi" and ends with deR.dbYm, and
    ''' passes each one to giToChasuTable with exExist True.
    ''' </summary>
    Private Sub chasuListMaking()
        Dim Tbl_names As DataTable
        Dim mSql As String
        Dim giTables As String = ""

        mSql = " SELECT DISTINCT TABLE_NAME FROM INFORMATION_SCHEMA.COLUMNS "
        mSql += " WHERE TABLE_SCHEMA = '" & deR.dbGDbName & "' "
        mSql += " And TABLE_NAME Like 'gi%' "
        mSql += " And TABLE_NAME Like '%" & deR.dbYm & "' "

        ' An empty result disposes the table and returns without inserting anything.
        Tbl_names = My_SELECT(cspModCommon.modCommon.myCon, mSql, deR.dbGDbName)
        If Tbl_names.Rows.Count < 1 Then
            Tbl_names.Dispose()
            Tbl_names = Nothing
            Exit Sub
        End If

        For Each Tbl_name As DataRow In Tbl_names.Rows
            giTables = Trim(Tbl_name("TABLE_NAME") & "")

            Call giToChasuTable(giTables, True)
        Next

        Tbl_names.Dispose()
        Tbl_names = Nothing
    End Sub

    ''' <summary>
    ''' Turns one gi table into round-list rows, one per distinct week, type and claim code found
    ''' for the current business and Weibgu.
    ''' </summary>
    Private Sub giToChasuTable(ByVal giTbl As String, Optional ByVal exExist As Boolean = False)
        Dim dTables As DataTable
        Dim mSql As String

        Dim mYuhyung As String = ""
        Dim mYelyung As String = ""
        Dim mWeibgu As String = ""

        Dim mWeek As String = ""
        Dim mHan As String = ""
        Dim mChunggu As String = ""

        Dim mExCheck As Boolean

        Dim mRecord As String = ""
        Dim oRecord As String = ""

        Dim mDongbang As String = ""

        ' The codes are read from fixed positions in the table name. A name whose third, fourth
        ' and fifth characters are 4, 1 and 2 gives mYuhyung "4", mYelyung "1" and mWeibgu "2".
        mYuhyung = Mid(giTbl, 3, 1)
        mYelyung = Mid(giTbl, 4, 1)
        mWeibgu = Mid(giTbl, 5, 1)

        ' Rows are filtered to deR's saup and weibgu. The ORDER BY keeps equal week/type/claim
        ' combinations next to each other, and the duplicate check below relies on that.
        mSql = " SELECT DISTINCT gi_week, gi_yuhyung, gi_chunggu FROM " & giTbl & " "
        mSql += " WHERE gi_saup = '" & SqlText(deR.dbSaup) & "' "
        mSql += " And gi_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        mSql += " ORDER BY gi_week, gi_yuhyung, gi_chunggu"

        dTables = My_SELECT(cspModCommon.modCommon.myCon, mSql, deR.dbGDbName)
        If dTables.Rows.Count < 1 Then
            dTables.Dispose()
            dTables = Nothing
            Exit Sub
        End If

        For Each row As DataRow In dTables.Rows
            mWeek = Trim(row("gi_week") & "")
            mHan = Trim(row("gi_yuhyung") & "")
            mChunggu = Trim(row("gi_chunggu") & "")

            mExCheck = False

            ' Any claim code other than "1" or "2", including an empty one, is stored as "0". Only
            ' "2" sets the ex-check flag that is passed to the insert.
            Select Case Trim(mChunggu)
                Case "1", "2"
                Case Else
                    mChunggu = "0"
            End Select

            If Trim(mChunggu) = "2" Then mExCheck = True

            ' The duplicate-check key joins week, type and the normalized claim code. Codes are
            ' normalized after sorting, so two adjacent rows with codes "3" and "4" in the same
            ' week and type produce the same key, and only the first is inserted.
            mRecord = mWeek & mHan & mChunggu

            ' Each row is compared only with the previous one, so the first row is always
            ' inserted. mDongbang and the three "" arguments are always passed empty from here.
            If Trim(oRecord) <> Trim(mRecord) Then
                Call chasuListTableInsert(deR.dbYh, deR.dbSaup, deR.dbYm, deR.dbWeibgu,
                                          mYuhyung, mYelyung, mWeibgu, mHan, mWeek, mChunggu,
                                          "", "", mDongbang, "", mExCheck, exExist)
                oRecord = mRecord
            End If
        Next

        dTables.Dispose()
        dTables = Nothing
    End Sub

    ''' <summary>
    ''' Refills the round grid sprChasu and returns True only when rows were loaded. The grid is
    ''' cleared first, so on False it is left empty.
    ''' </summary>
    Public Function SimsaChasuListLoad() As Boolean
        Dim dTable As DataTable

        With sprChasu.ActiveSheet
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' Both sides are six-digit yyyymm strings, so the text comparison is chronological.
        ' "201608" and earlier months run chasuListMake before loading; later months load
        ' directly.
        If Trim(deR.dbYm) <= "201608" Then Call chasuListMake()

        ' The argument 3 is passed unchanged to the loader on the claim form. A Nothing or empty
        ' table counts as failure.
        dTable = _frmChungGu.ChasuListLoad(3)
        If dTable Is Nothing Then
            Return False
        End If

        If dTable.Rows.Count < 1 Then
            Return False
        End If

        sprChasu.Sheets(0).DataSource = dTable

        ' Column 0 becomes a checkbox after binding. Each row whose column 0 value is True, up to
        ' the last row holding data, is tinted pink.
        Dim cbo As New CheckBoxCellType
        sprChasu.Sheets(0).Columns(0).CellType = cbo

        With sprChasu.Sheets(0)
            Dim lastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For i As Integer = 0 To lastRow
                If .Cells(i, 0).Value = True Then
                    .Rows(i).BackColor = Color.FromArgb(252, 194, 252)
                End If
            Next
        End With

        Return True
    End Function

    ''' <summary>
    ''' Switches the patient list between two groups of sheets. Idx 0 shows sheets 0 to 2 and hides
    ''' 3 to 9; Idx 1 shows 5 to 7 and hides 0 to 4, 8 and 9. Any other value changes nothing.
    ''' </summary>
    Private Sub sprMyungdanSheetVisible(ByVal Idx As Integer)
        If Idx = 0 Then
            sprMyungdan.Sheets(0).Visible = True
            sprMyungdan.Sheets(1).Visible = True
            sprMyungdan.Sheets(2).Visible = True
            sprMyungdan.ActiveSheetIndex = 0

            sprMyungdan.Sheets(0).Columns(0).Visible = False
            sprMyungdan.Sheets(1).Columns(0).Visible = False

            ' In this mode sheets 2 to 4 carry the plain names 전체, 미점검 and 점검, and sheets 7 to 9
            ' get the suffix 2. Idx 1 swaps this, putting suffix 1 on sheets 2 to 4, so no two
            ' sheets share a name.
            sprMyungdan.Sheets(7).SheetName = "전체2"
            sprMyungdan.Sheets(8).SheetName = "미점검2"
            sprMyungdan.Sheets(9).SheetName = "점검2"

            sprMyungdan.Sheets(2).SheetName = "전체"
            sprMyungdan.Sheets(3).SheetName = "미점검"
            sprMyungdan.Sheets(4).SheetName = "점검"

            sprMyungdan.Sheets(3).Visible = False
            sprMyungdan.Sheets(4).Visible = False
            sprMyungdan.Sheets(5).Visible = False
            sprMyungdan.Sheets(6).Visible = False
            sprMyungdan.Sheets(7).Visible = False
            sprMyungdan.Sheets(8).Visible = False
            sprMyungdan.Sheets(9).Visible = False
        ElseIf Idx = 1 Then
            sprMyungdan.Sheets(5).Visible = True
            sprMyungdan.Sheets(6).Visible = True
            sprMyungdan.Sheets(7).Visible = True
            sprMyungdan.ActiveSheetIndex = 5

            sprMyungdan.Sheets(8).Visible = False
            sprMyungdan.Sheets(9).Visible = False

            sprMyungdan.Sheets(2).SheetName = "전체1"
            sprMyungdan.Sheets(3).SheetName = "미점검1"
            sprMyungdan.Sheets(4).SheetName = "점검1"

            sprMyungdan.Sheets(7).SheetName = "전체"
            sprMyungdan.Sheets(8).SheetName = "미점검"
            sprMyungdan.Sheets(9).SheetName = "점검"

            sprMyungdan.Sheets(0).Visible = False
            sprMyungdan.Sheets(1).Visible = False
            sprMyungdan.Sheets(2).Visible = False
            sprMyungdan.Sheets(3).Visible = False
            sprMyungdan.Sheets(4).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hosts one of the two detail forms in pnlDetail: "Y" in any case selects frmDetail_Yang, and
    ''' anything else selects frmDetail_Han. The other form is removed, closed and disposed first. A
    ''' form of the requested kind that is already hosted is kept rather than recreated.
    ''' </summary>
    Public Sub DetailShow(ByVal Gubun As String)
        If Gubun.ToUpper = "Y" Then
            If pnlDetail.Controls.Contains(frmDetail_H) Then
                pnlDetail.Controls.Remove(frmDetail_H)
                frmDetail_H.Close()
                frmDetail_H.Dispose()
            End If

            If Not pnlDetail.Controls.Contains(frmDetail_Y) Then
                frmDetail_Y = New frmDetail_Yang(Me)
                With frmDetail_Y
                    ' TopLevel must be False before the form is added to the panel's controls,
                    ' because Windows Forms does not accept a top-level form as a child control.
                    .TopLevel = False
                    .FormBorderStyle = FormBorderStyle.None
                    .Dock = DockStyle.Fill
                    .Show()
                End With
                pnlDetail.Controls.Add(frmDetail_Y)
            End If
        Else
            If pnlDetail.Controls.Contains(frmDetail_Y) Then
                pnlDetail.Controls.Remove(frmDetail_Y)
                frmDetail_Y.Close()
                frmDetail_Y.Dispose()
            End If

            If Not pnlDetail.Controls.Contains(frmDetail_H) Then
                frmDetail_H = New frmDetail_Han(Me)
                With frmDetail_H
                    .TopLevel = False
                    .FormBorderStyle = FormBorderStyle.None
                    .Dock = DockStyle.Fill
                    .Show()
                End With
                pnlDetail.Controls.Add(frmDetail_H)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a new frmDetail2 on each call, gives it the shared deR and adds it to sPnl1. Claim
    ''' type "08" opens its second sheet; any other type opens the first.
    ''' </summary>
    Private Sub Detail2Show()
        frmDetail2 = New frmDetail2(Me)
        With frmDetail2
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .deR = deR
            .Show()
            If deR.dbYuhyung = "08" Then
                .sprYs.ActiveSheetIndex = 1
            Else
                .sprYs.ActiveSheetIndex = 0
            End If
        End With

        sPnl1.Controls.Add(frmDetail2)
    End Sub

    ''' <summary>
    ''' Each of these routines embeds an existing form instance into its own panel, sPnl2 through
    ''' sPnl11, in the same way as the detail forms. The lab, X-ray and food-history forms run
    ''' firstSetting before Show; the others do not.
    ''' </summary>
    Private Sub labResultShow()
        With frmLabResultListCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .firstSetting()
            .Show()
        End With
        sPnl2.Controls.Add(frmLabResultListCopy)
    End Sub

    Private Sub xrayResultShow()

        With frmXrayResultListCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .firstSetting()
            .Show()
        End With
        sPnl3.Controls.Add(frmXrayResultListCopy)
    End Sub

    Private Sub pandokResultShow()
        With frmPandokResultListCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .Show()
        End With
        sPnl4.Controls.Add(frmPandokResultListCopy)
    End Sub

    Private Sub ptResultShow()
        With frmPtResultListCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .Show()
        End With
        sPnl5.Controls.Add(frmPtResultListCopy)
    End Sub

    Private Sub wardNsShow()
        With frmWardNsCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .Show()
        End With
        sPnl6.Controls.Add(frmWardNsCopy)
    End Sub

    Private Sub wardVitalShow()
        With frmWardVitalCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .Show()
        End With
        sPnl7.Controls.Add(frmWardVitalCopy)
    End Sub

    Private Sub wardNtpShow()
        With frmWardNtpCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .Show()
        End With
        sPnl8.Controls.Add(frmWardNtpCopy)
    End Sub

    Private Sub wardNtprShow()
        With frmWardNtprCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .Show()
        End With
        sPnl9.Controls.Add(frmWardNtprCopy)
    End Sub

    Private Sub wardActingShow()
        With frmWardActingCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .Show()
        End With
        sPnl10.Controls.Add(frmWardActingCopy)
    End Sub

    Private Sub foodHistoryShow()
        With frmFoodHistoryCopy
            .TopLevel = False
            .FormBorderStyle = FormBorderStyle.None
            .Dock = DockStyle.Fill
            .firstSetting(True)
            .Show()
        End With
        sPnl11.Controls.Add(frmFoodHistoryCopy)
    End Sub

    ''' <summary>
    ''' Resets the colours of labels lbl1 to lbl31 in pnlTopB_we. The new LabelX only holds the name
    ''' being searched for and is never shown.
    ''' </summary>
    Private Sub LblClear()
        Dim lbl As New DevComponents.DotNetBar.LabelX
        For ii As Integer = 1 To 31
            lbl.Name = "lbl" & CStr(ii)
            For Each ctl As Control In pnlTopB_we.Controls
                If TypeOf ctl Is DevComponents.DotNetBar.LabelX Then
                    If ctl.Name = lbl.Name Then
                        ctl.BackColor = Color.LightSteelBlue
                        ctl.ForeColor = Color.Black
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Marks visit days on the day labels. Naewonil is read as one character per day, and a "9" at
    ''' position N marks day N: label lblN gets Tag "1" and white text on pink, and the day is
    ''' appended to NewonYmd as two digits.
    ''' </summary>
    Public Sub NewonQuery(ByVal Naewonil As String)
        Dim sNaewon As String
        Dim sDay As String = ""
        Dim Max_No As Object
        Dim Start_Pos As Long
        Dim Last_char As Object
        Dim Ii As Integer
        Dim DDs As String

        ' NewonYmd starts with 32 slots. When at least one day is found, ReDim Preserve shrinks it
        ' to myCount + 1 slots, and index 0 is never filled.
        Erase NewonYmd
        ReDim NewonYmd(31)

        Dim myCount As Integer = 0

        Max_No = Naewonil
        Last_char = "9"

        Start_Pos = Len(Max_No)
        DDs = ""

        For Ii = 1 To Start_Pos
            ' InStr returns the 1-based position of the next "9" from Ii, and that position is the
            ' day number. A result of 0 (no more "9") or a position past 31 ends the scan.
            sNaewon = InStr(Ii, Max_No, Last_char)
            If Not (sNaewon > 0 And sNaewon < 32) Then Exit For

            Dim lbl As New DevComponents.DotNetBar.LabelX
            lbl.Name = "lbl" & sNaewon

            For Each ctl As Control In pnlTopB_we.Controls
                If TypeOf ctl Is DevComponents.DotNetBar.LabelX Then
                    If ctl.Name = lbl.Name Then
                        ctl.Tag = "1"
                        ctl.ForeColor = Color.White
                        ctl.BackColor = Color.FromArgb(249, 178, 192)
                        ' DDs is set from gData.DD the first time a label matches, and that label
                        ' turns green. Once DDs holds text, later labels stay pink.
                        If DDs <> "" Then
                            Exit For
                        Else
                            DDs = gData.DD
                            ctl.BackColor = Color.LimeGreen
                            Exit For
                        End If
                    End If
                End If
            Next

            If sDay <> sNaewon And sNaewon <> "0" Then
                myCount += 1
                ReDim Preserve NewonYmd(myCount)
                NewonYmd(myCount).Newon = Format(Val(sNaewon), "00")
                ' gData.DD ends up holding the last day found, without padding: "0090009" leaves
                ' it as "7".
                gData.DD = sNaewon
            End If
            sDay = sNaewon

            ' Setting Ii to the found position makes the next search start one character after it.
            ' For "0090009", the first search finds 3; Ii becomes 3, then 4, and the next search
            ' finds 7; Ii then moves to 8, past the length, and the loop ends with NewonYmd(1)
            ' "03" and NewonYmd(2) "07".
            Ii = Val(sNaewon)
        Next Ii

    End Sub

    ''' <summary>
    ''' 자료처리위해 전역변수 gData 에 저장...
    ''' </summary>
    ''' <param name="Myungdan">명단인지 Detail인지 구분</param>
    Public Function GDataSet(ByVal Myungdan As Boolean, Optional onlyUse As Boolean = False, Optional ByRef ogData As GumData = Nothing) As Boolean
        ' Copies the selected patient row into a GumData. With onlyUse the result goes into ogData
        ' and gData is not written; otherwise it goes into gData. The target is initialized before
        ' anything is read, so a False return leaves it in its initialized state rather than
        ' holding the previous patient.
        Dim sData As GumData
        sData = New GumData

        If onlyUse Then
            ogData.Initialize()
        Else
            gData.Initialize()
        End If

        sData.Initialize()
        sData.Week = deR.dbWeek
        sData.Saup = deR.dbSaup
        sData.Weibgu = deR.dbWeibgu

        Try
            ' In NewMoni mode the header labels are always filled from sprMyungdan, whatever
            ' Myungdan is, and the treatment date comes from the detail list sprMdsub.
            If NewMoni Then
                With sprMyungdan.ActiveSheet
                    If .ActiveRowIndex < 0 Then Return False
                    sData.Chart = .Cells(.ActiveRowIndex, .Columns("차트번호").Index).Text
                    If sData.Chart = "" Then Return False

                    sData.Yuhyung = .Cells(.ActiveRowIndex, .Columns("유형코드").Index).Text
                    sData.Suname = .Cells(.ActiveRowIndex, .Columns("수진자").Index).Text

                    lblChart.Text = sData.Chart
                    lblSuname.Text = sData.Suname
                    lblBirth.Text = Trim(.Cells(.ActiveRowIndex, .Columns("생년월일").Index).Text)
                    lblPibo.Text = Trim(.Cells(.ActiveRowIndex, .Columns("피보명").Index).Text)
                    lblJungno.Text = Trim(.Cells(.ActiveRowIndex, .Columns("증번호").Index).Text)
                    lblJumin.Text = Trim(.Cells(.ActiveRowIndex, .Columns("주민번호").Index).Text)
                End With

                With sprMdsub.Sheets(0)
                    ' An empty detail list is not a failure: the patient data is stored without a
                    ' date and True is returned.
                    If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
                        gData = sData
                        Return True
                    End If

                    If .ActiveRowIndex < 0 Then Return False
                    If .Cells(.ActiveRowIndex, .Columns("진료일자").Index).Text = "" Then Return False

                    ' The dashes are removed, so "2020-09-15" becomes "20200915" and DD becomes
                    ' "15". A date that is not eight characters long leaves DD unset.
                    sData.Ymd = Replace(.Cells(.ActiveRowIndex, .Columns("진료일자").Index).Text, "-", "")
                    If sData.Ymd.Length = 8 Then
                        sData.DD = Mid(sData.Ymd, 7, 2)
                    End If

                    sData.Ilyun = Trim(.Cells(.ActiveRowIndex, .Columns("명일련").Index).Text)
                    sData.Jy = Trim(.Cells(.ActiveRowIndex, .Columns("jy").Index).Text)
                    sData.Yulaek = Trim(.Cells(.ActiveRowIndex, .Columns("yulaek").Index).Text)

                    sData.giDup = 0
                    ' CDec before CInt accepts decimal text, so "2.0" gives 2. Non-numeric text
                    ' keeps 0.
                    If IsNumeric(.Cells(.ActiveRowIndex, .Columns("dup").Index).Text) Then
                        sData.giDup = CInt(CDec(.Cells(.ActiveRowIndex, .Columns("dup").Index).Text))
                    End If

                    sData.ackGubun = Trim(.Cells(.ActiveRowIndex, .Columns("ackGubun").Index).Text)
                    sData.checkGubun = Mid(.Cells(.ActiveRowIndex, .Columns("점검구분").Index).Text, 1, 1)
                End With
            Else
                With sprMyungdan.ActiveSheet
                    If .ActiveRowIndex < 0 Then Return False
                    sData.Chart = .Cells(.ActiveRowIndex, .Columns("차트번호").Index).Text
                    If sData.Chart = "" Then Return False

                    sData.Yuhyung = .Cells(.ActiveRowIndex, .Columns("유형코드").Index).Text
                    sData.Suname = .Cells(.ActiveRowIndex, .Columns("수진자").Index).Text
                    sData.Ilyun = Trim(.Cells(.ActiveRowIndex, .Columns("명일련").Index).Text)
                    sData.Jy = Trim(.Cells(.ActiveRowIndex, .Columns("jy").Index).Text)
                    sData.Yulaek = Trim(.Cells(.ActiveRowIndex, .Columns("yulaek").Index).Text)

                    sData.giDup = 0
                    If IsNumeric(.Cells(.ActiveRowIndex, .Columns("dup").Index).Text) Then
                        sData.giDup = CInt(CDec(.Cells(.ActiveRowIndex, .Columns("dup").Index).Text))
                    End If

                    sData.ackGubun = Trim(.Cells(.ActiveRowIndex, .Columns("ackgubun").Index).Text)
                    sData.Naewonil = .Cells(.ActiveRowIndex, .Columns("내원일").Index).Text
                    sData.checkGubun = Mid(.Cells(.ActiveRowIndex, .Columns("okchk").Index).Text, 1, 1)

                    sData.Ibymd = .Cells(.ActiveRowIndex, .Columns("ibymd").Index).Text
                    sData.Chungymd = .Cells(.ActiveRowIndex, .Columns("chymd").Index).Text
                    sData.Teymd = .Cells(.ActiveRowIndex, .Columns("teymd").Index).Text

                    sData.jaboYN = Trim(CellX(sprMyungdan.ActiveSheet, .ActiveRowIndex, "협진").Value)

                    sData.itVcode = Trim(CellX(sprMyungdan.ActiveSheet, .ActiveRowIndex, "특정기호").Value)
                    sData.itSanghae = Trim(CellX(sprMyungdan.ActiveSheet, .ActiveRowIndex, "상해").Value)

                    ' For Weibgu "2" the date comes from wereFirstYmdSeek using the visit-day
                    ' string, unless the week code sorts below "0" as text, in which case it stays
                    ' empty. Other Weibgu values take the claim date from chymd.
                    If Trim(deR.dbWeibgu) = "2" Then
                        If Trim(deR.dbWeek) < "0" Then
                            sData.Ymd = ""
                        Else
                            sData.Ymd = wereFirstYmdSeek(deR.dbYm, sData.Naewonil)
                        End If
                    Else
                        sData.Ymd = sData.Chungymd
                    End If

                    ' Only in this branch do the header labels depend on Myungdan. With False they
                    ' keep their current text.
                    If Myungdan Then
                        lblChart.Text = sData.Chart
                        lblSuname.Text = sData.Suname
                        lblBirth.Text = Trim(.Cells(.ActiveRowIndex, .Columns("생년월일").Index).Text)
                        lblPibo.Text = Trim(.Cells(.ActiveRowIndex, .Columns("피보명").Index).Text)
                        lblJungno.Text = Trim(.Cells(.ActiveRowIndex, .Columns("증번호").Index).Text)
                        lblJumin.Text = Trim(.Cells(.ActiveRowIndex, .Columns("주민번호").Index).Text)
                    End If
                End With
            End If

            If onlyUse Then
                ogData = sData
            Else
                gData = sData
            End If

            Return True
        Catch ex As Exception
            ' Any exception while reading the grids returns False without copying sData into the
            ' target.
            Return False
        End Try
    End Function


End Class
