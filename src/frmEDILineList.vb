Imports braneTec.modChunggu
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Public Class frmEDILineList

    ''' <summary>
    ''' Supplies the week, workplace, type and table-name parts for every query, so it must be set
    ''' before JulDataQuery runs.
    ''' </summary>
    Public deR As DBEntri
    ''' <summary>
    ''' Serial number of the line to load; JulDataQuery rewrites it in place as a five-digit,
    ''' zero-padded string.
    ''' </summary>
    Public mIlyun As String

    ''' <summary>
    ''' Used by FocusMove only when Ymd is blank; it is matched by value against column 0 of sprYS.
    ''' </summary>
    Public lineNO As String
    ''' <summary>
    ''' When not blank, FocusMove looks for it instead of lineNO by comparing it with the digits of
    ''' a date heading row.
    ''' </summary>
    Public Ymd As String

    Private gdbName As String
    ''' <summary>
    ''' Suffix joined to the "gi", "gs", "ge" and "gn" prefixes to form each table name;
    ''' JulDataQuery sets it before any other query method runs.
    ''' </summary>
    Private gFile As String

    ''' <summary>
    ''' Key fields from the gi header row; GSQuery, GeQuery and YsQuery use them to filter their
    ''' tables, so it must be filled first.
    ''' </summary>
    Private Gdata As GumData
    Public Sub New()
        InitializeComponent()
        SpreadSetCursor(Me)
        ' Both grids start empty because every query method adds rows by growing RowCount from its
        ' current size.
        sprSK.Sheets(0).RowCount = 0
        sprYS.Sheets(0).RowCount = 0
    End Sub
    ''' <summary>
    ''' Loads one line and shows the form; if no gi row matches, it returns early without filling
    ''' the grids or showing the form.
    ''' </summary>
    Public Sub JulDataQuery()
        Dim mRecord As DataTable
        Dim mQuery As String
        Dim i As Integer

        gFile = deR.dbSde & deR.dbGubun & deR.dbChasu & deR.dbYm
        ' A trimmed dbYh of "H" passes "Y" as the third argument to GetDBName, and any other value
        ' passes an empty string.
        gdbName = GetDBName(deR.dbWeibgu, deR.dbSaup, IIf(Trim(deR.dbYh) = "H", "Y", ""))

        ' Padding lets the filter match the serial number in either stored form: "12" becomes
        ' "00012", and the query accepts both "00012" and 12.
        mIlyun = Format(Val(mIlyun), "00000")

        sprSK.Sheets(0).RowCount = 0
        sprYS.Sheets(0).RowCount = 0

        mQuery = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, " &
                 "gi_yulaek, gi_dup, gi_jy, gi_suname, gi_saupkiho" &
                 " FROM gi" & gFile & " "
        mQuery = mQuery & " WHERE gi_week = '" & deR.dbWeek & "' "
        mQuery = mQuery & " AND gi_saup = '" & deR.dbSaup & "' "
        mQuery = mQuery & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        mQuery = mQuery & " AND gi_yuhyung = '" & deR.dbYuhyung & "' "
        mQuery = mQuery & " AND ( gi_ilyun = '" & mIlyun & "' OR gi_ilyun = '" & Val(mIlyun) & "' )  "
        mRecord = My_SELECT(myCon, mQuery, gdbName)
        If mRecord.Rows.Count = 0 Then
            mRecord = Nothing
            Exit Sub
        End If
        ' Only the first matching header row is used, even if more than one row matches.
        Dim mRow As DataRow = mRecord.Rows(0)
        mRecord = Nothing
        With Gdata
            Call .Initialize()
            .Week = Trim(deR.dbWeek)
            .Saup = Trim(mRow.Item("gi_saup") & "")
            .Weibgu = Trim(mRow.Item("gi_weibgu") & "")
            .Chart = Trim(mRow.Item("gi_chart") & "")
            .Yuhyung = Trim(mRow.Item("gi_yuhyung") & "")
            .ackGubun = Trim(mRow.Item("gi_ackgubun") & "")
            .Inymd = Trim(mRow.Item("gi_inymd") & "")
            .Yulaek = Trim(mRow.Item("gi_yulaek") & "")
            ' gi_dup is stored without Trim or string conversion, because the child queries insert
            ' it unquoted as a number.
            .giDup = mRow.Item("gi_dup")
            .Jy = Trim(mRow.Item("gi_jy") & "")

        End With

        ' Order matters: GeQuery fills sprYS first, and each YsQuery call appends its section
        ' after the last non-empty row, so the sections appear in code order below the GeQuery
        ' output.
        GSQuery(gdbName)
        GeQuery(gdbName)
        YsQuery(gdbName, "01")
        YsQuery(gdbName, "02")
        YsQuery(gdbName, "03")
        YsQuery(gdbName, "04")
        YsQuery(gdbName, "05")
        YsQuery(gdbName, "06")
        YsQuery(gdbName, "07")
        YsQuery(gdbName, "08")
        YsQuery(gdbName, "09")
        YsQuery(gdbName, "10")
        YsQuery(gdbName, "11")
        YsQuery(gdbName, "12")
        sprYS.AllowCellOverflow = True

        ' The caption uses one label when Weibgu is "2" and the other label for any other value;
        ' gi_suname and gi_saupkiho are read from the same header row.
        Me.Text = "(" & IIf(Gdata.Weibgu = "2", "외래", "입원") & ")차트번호:" & Gdata.Chart & "  수진자명: " & Trim(mRow.Item("gi_suname")) & "  사업기호: " & mRow.Item("gi_saupkiho")
        Me.Show()

        ' Runs after Show and after all rows exist, so the active cell and scroll position apply
        ' to the finished grid.
        Call FocusMove()
    End Sub

    ''' <summary>
    ''' Fills sprSK with one row per gs record, in gs_dup order, and adds the name looked up for
    ''' each code.
    ''' </summary>
    Private Sub GSQuery(ByVal DBName As String)
        Dim mRecord As DataTable
        Dim mQuery As String
        Dim i As Integer

        mQuery = " SELECT gs_skcode, gs_ymd, gs_susul, gs_kwamok, gs_sanghae, gs_specialcode, gs_ymd, gs_result FROM gs" & gFile & " "
        mQuery = mQuery & " WHERE gs_week = '" & Gdata.Week & "' "
        mQuery = mQuery & " AND gs_saup = '" & Gdata.Saup & "' "
        mQuery = mQuery & " AND gs_weibgu = '" & Gdata.Weibgu & "' "
        mQuery = mQuery & " AND gs_chart = '" & Gdata.Chart & "' "
        mQuery = mQuery & " AND gs_yuhyung = '" & Gdata.Yuhyung & "' "
        mQuery = mQuery & " AND gs_ackgubun = '" & Gdata.ackGubun & "' "
        mQuery = mQuery & " AND gs_inymd = '" & Gdata.Inymd & "' "
        mQuery = mQuery & " AND gs_gidup = " & Gdata.giDup & "  "
        mQuery = mQuery & " ORDER BY gs_dup ASC "
        mRecord = My_SELECT(myCon, mQuery, DBName)
        If mRecord.Rows.Count = 0 Then

            mRecord = Nothing
            Exit Sub
        End If
        For Each mRow As DataRow In mRecord.Rows
            Dim mSkRec As DataTable
            ' The name comes from the "hsk" table when dbYh is "H" in any case, otherwise from
            ' "sk". It is read from the WSREC.DBDir database, not from DBName.
            mQuery = " SELECT sk_kormyung FROM " & IIf(UCase(deR.dbYh) = "H", "hsk", "sk")
            mQuery = mQuery & " WHERE sk_chcode = '" & Trim(mRow.Item("gs_skcode") & "") & "' "
            ' Sorting by sk_ymd descending with sk_ymd on or before the record date makes row 0
            ' the most recent name in effect on that date.
            mQuery = mQuery & " AND sk_ymd <= '" & Trim(mRow.Item("gs_ymd") & "") & "' "
            mQuery = mQuery & " ORDER BY sk_ymd DESC "
            mSkRec = My_SELECT(myCon, mQuery, WSREC.DBDir)
            ' Records whose code has no name are skipped completely. Because i only advances here,
            ' the grid has no gaps: if 3 records arrive and the second has no name, the grid gets
            ' 2 rows at indexes 0 and 1.
            If mSkRec.Rows.Count > 0 Then
                With sprSK.Sheets(0)
                    .RowCount += 1
                    .Cells(i, 0).Value = mSkRec.Rows(0).Item("sk_kormyung") & ""
                    .Cells(i, 1).Value = Trim(mRow.Item("gs_skcode") & "")
                    .Cells(i, 2).Value = mRow.Item("gs_susul")
                    .Cells(i, 3).Value = mRow.Item("gs_kwamok")
                    .Cells(i, 4).Value = mRow.Item("gs_sanghae")
                    .Cells(i, 5).Value = mRow.Item("gs_specialcode")
                    .Cells(i, 6).Value = mRow.Item("gs_ymd")
                    ' Column 7 is always cleared and is never filled from the data.
                    .Cells(i, 7).Value = ""
                    .Cells(i, 8).Value = mRow.Item("gs_result")

                End With
                i = i + 1
                mSkRec = Nothing
            End If

        Next
        mRecord = Nothing
    End Sub
    ''' <summary>
    ''' Writes the issue list and then the item detail into sprYS, grouping consecutive rows that
    ''' share ge_ymd and ge_gyobu. The ORDER BY keeps each group's rows next to each other, so
    ''' comparing with the previous row is enough.
    ''' </summary>
    Private Sub GeQuery(ByVal DBName As String)
        Dim gyobu As Single
        Dim Ge As String
        Dim mRecord As DataTable
        Dim mQuery As String
        Dim i As Integer
        Dim mrow As Integer
        Dim gyYmd As String = ""
        Dim GeGb As String = ""
        ' IFNULL turns null quantities into 0, which the detail loop then leaves blank.
        mQuery = " SELECT ge_ymd, ge_gyobu, ge_ycode, ge_ysmyung, ge_yewe, IFNULL(ge_ilto, 0) ge_ilto, IFNULL(ge_haesu, 0) ge_haesu, IFNULL(ge_chongto, 0) ge_chongto " &
                 " FROM ge" & gFile & " "
        mQuery = mQuery & " WHERE ge_week = '" & Gdata.Week & "' "
        mQuery = mQuery & " AND ge_saup = '" & Gdata.Saup & "' "
        mQuery = mQuery & " AND ge_weibgu = '" & Gdata.Weibgu & "' "
        mQuery = mQuery & " AND ge_chart = '" & Gdata.Chart & "' "
        mQuery = mQuery & " AND ge_yuhyung = '" & Gdata.Yuhyung & "' "
        mQuery = mQuery & " AND ge_ackgubun = '" & Gdata.ackGubun & "' "
        mQuery = mQuery & " AND ge_inymd = '" & Gdata.Inymd & "' "
        mQuery = mQuery & " AND ge_gidup = " & Gdata.giDup & " "
        mQuery = mQuery & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "
        mRecord = My_SELECT(myCon, mQuery, DBName)
        If mRecord.Rows.Count = 0 Then

            mRecord = Nothing
            Exit Sub
        End If
        With sprYS.Sheets(0)
            For Each dRow As DataRow In mRecord.Rows
                ' First pass: one summary row per distinct date and issue-number pair, shown as
                ' the date, " - ", and the issue number padded to five digits (for example 37
                ' becomes "00037").
                If dRow.Item("ge_ymd") <> gyYmd Or GeGb <> dRow.Item("ge_gyobu") Then
                    .RowCount += 1
                    .Cells(mrow, 1).Value = "교부번호:"
                    .Cells(mrow, 2).Value = dRow.Item("ge_ymd") & " - " & Format(myVal(dRow.Item("ge_gyobu")), "00000")
                    ' Blank issue numbers are not added; the others are summed into gyobu. For
                    ' example, groups 12 and 30 give 42, which is written below as "00042".
                    If Trim(dRow.Item("ge_gyobu") & "") <> "" Then
                        gyobu = gyobu + myVal(dRow.Item("ge_gyobu"))
                    End If
                    mrow = mrow + 1
                    gyYmd = dRow.Item("ge_ymd")
                    GeGb = dRow.Item("ge_gyobu")
                End If
            Next dRow
            ' This total row is written even though the loop only adds to gyobu and never resets
            ' it.
            .RowCount += 1
            .Cells(mrow, 1).Value = "점검번호:"
            .Cells(mrow, 2).Value = Format(gyobu, "00000")
            ' Resetting the trackers makes the first detail row always start a new group heading.
            gyYmd = ""
            GeGb = ""
            For Each dRow As DataRow In mRecord.Rows
                ' Each record first moves past the previous row. RowCount is then set to mrow + 1
                ' so that the cell about to be written exists.
                mrow = mrow + 1
                .RowCount = mrow + 1
                If gyYmd <> dRow.Item("ge_ymd") Or GeGb <> dRow.Item("ge_gyobu") Then
                    ' The group heading shows the date digits in brackets with slashes: 12345678
                    ' becomes "(1234/56/78)". FocusMove depends on this exact shape.
                    .Cells(mrow, 1).Value = "(" & Format(myVal(dRow.Item("ge_ymd")), "####/##/##") & ")"
                    .Cells(mrow, 2).Value = "----------------------------------------------------------"
                    mrow = mrow + 1
                    .RowCount = mrow + 1
                End If

                .Cells(mrow, 1).Value = Trim(dRow.Item("ge_ycode") & "")
                .Cells(mrow, 2).Value = Trim(dRow.Item("ge_ysmyung") & "")
                .Cells(mrow, 3).Value = dRow.Item("ge_yewe") & ""
                ' Zero quantities are left blank instead of showing 0.
                If dRow.Item("ge_ilto") <> 0 Then
                    .Cells(mrow, 4).Value = dRow.Item("ge_ilto")
                End If
                If dRow.Item("ge_haesu") <> 0 Then
                    .Cells(mrow, 5).Value = dRow.Item("ge_haesu")
                End If
                If dRow.Item("ge_chongto") <> 0 Then
                    .Cells(mrow, 6).Value = dRow.Item("ge_chongto")
                End If
                gyYmd = dRow.Item("ge_ymd")
                GeGb = dRow.Item("ge_gyobu")
            Next
        End With
        mRecord = Nothing

    End Sub
    ''' <summary>
    ''' Appends one section to sprYS for hCode: a shaded heading, one row per gn item with a nonzero
    ''' gn_yakgu, and a subtotal row marked with the hand image.
    ''' </summary>
    Private Sub YsQuery(ByVal DBName As String, ByVal hCode As String)

        ' Static keeps one image across all calls, so MakingHandImage runs only on the first call
        ' to this method in the process.
        Static sonKey As Image
        If sonKey Is Nothing Then
            sonKey = MakingHandImage()
        End If

        Dim mRecord As DataTable
        Dim mQuery As String
        Dim mRow As Integer
        mQuery = " SELECT gn_hcode, gn_mcode, gn_ycode, gn_yewe, IFNULL(gn_ilto, 0) gn_ilto, IFNULL(gn_haesu, 0) gn_haesu, " &
                 " IFNULL(gn_chongto, 0) gn_chongto, IFNULL(gn_Kumak, 0) gn_Kumak, gn_yscode, IFNULL(gn_danga, 0) gn_danga, " &
                 " gn_myung, gn_wecode, gn_danga, gn_dup " &
                 " FROM gn" & gFile & " "
        mQuery = mQuery & " WHERE gn_week = '" & Gdata.Week & "' "
        mQuery = mQuery & " AND gn_saup = '" & Gdata.Saup & "' "
        mQuery = mQuery & " AND gn_weibgu = '" & Gdata.Weibgu & "' "
        mQuery = mQuery & " AND gn_chart = '" & Gdata.Chart & "' "
        mQuery = mQuery & " AND gn_yuhyung = '" & Gdata.Yuhyung & "' "
        mQuery = mQuery & " AND gn_ackgubun = '" & Gdata.ackGubun & "' "
        mQuery = mQuery & " AND gn_inymd = '" & Gdata.Inymd & "' "
        mQuery = mQuery & " AND gn_gidup = " & Gdata.giDup & " "
        mQuery = mQuery & " AND gn_hcode = '" & hCode & "' "
        mQuery = mQuery & " AND gn_yakgu <> 0 "
        mQuery = mQuery & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "
        mRecord = My_SELECT(myCon, mQuery, DBName)
        If mRecord.Rows.Count = 0 Then
            mRecord = Nothing
            Exit Sub
        End If
        Dim mKumak As Integer
        Dim Mkkumak As Single
        With sprYS.Sheets(0)
            ' The section starts on the row after the last row holding data, directly below
            ' whatever GeQuery and earlier calls wrote.
            mRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            .RowCount = mRow + 1
            ' Codes without a case here get no heading text, but the heading row is still shaded
            ' and the items are still listed.
            Select Case hCode
                Case "01"
                    .Cells(mRow, 1).Value = "      01.   진     찰    료"
                Case "02"
                    .Cells(mRow, 1).Value = "      02.   입     원    료"
                Case "03"
                    .Cells(mRow, 1).Value = "      03.   투 약 및 처 방 전 료"
                Case "04"
                    .Cells(mRow, 1).Value = "      04.   주     사    료"
                Case "05"
                    .Cells(mRow, 1).Value = "      05.   마     취    료"
                Case "06"
                    .Cells(mRow, 1).Value = "      06.   이  학  요  법  료"
                Case "07"
                    .Cells(mRow, 1).Value = "      07.   정  신  요  법  료"
                Case "08"
                    .Cells(mRow, 1).Value = "      08.   처 치 및 수 술  료"
                Case "09"
                    .Cells(mRow, 1).Value = "      09.   검    사    료"
                Case "10"
                    .Cells(mRow, 1).Value = "      10.   방  사  선  료"
                Case "11"
                    .Cells(mRow, 1).Value = "      C .     C T"
                Case "12"
                    .Cells(mRow, 1).Value = "      M.      M R I"

            End Select
            ' Shades columns 0 to 8 of the heading row.
            .Cells(mRow, 0, mRow, 8).BackColor = System.Drawing.Color.FromArgb(210, 211, 234)
            For Each mRowData As DataRow In mRecord.Rows
                mRow = mRow + 1
                .RowCount = mRow + 1
                ' Column 0 holds gn_dup; FocusMove searches this column for lineNO.
                .Cells(mRow, 0).Value = mRowData.Item("gn_dup")
                .Cells(mRow, 1).Value = Trim(mRowData.Item("gn_ycode") & "")
                .Cells(mRow, 2).Value = Trim(mRowData.Item("gn_myung") & "")
                .Cells(mRow, 3).Value = mRowData.Item("gn_wecode") & ""
                If mRowData.Item("gn_ilto") <> 0 Then
                    .Cells(mRow, 4).Value = mRowData.Item("gn_ilto")
                End If
                If mRowData.Item("gn_haesu") <> 0 Then
                    .Cells(mRow, 5).Value = mRowData.Item("gn_haesu")
                End If
                If mRowData.Item("gn_chongto") <> 0 Then
                    .Cells(mRow, 6).Value = mRowData.Item("gn_chongto")
                End If
                If mRowData.Item("gn_danga") <> 0 Then
                    ' The "#,###" format gives "1,234,567" for 1234567. A zero would format as an
                    ' empty string, and the check skips zeros anyway.
                    .Cells(mRow, 7).Value = Format(mRowData.Item("gn_danga"), "#,###")
                End If
                If mRowData.Item("gn_kumak") <> 0 Then
                    .Cells(mRow, 8).Value = Format(mRowData.Item("gn_kumak"), "#,###")
                End If

            Next
        End With
        mRecord = Nothing

        Mkkumak = 0
        ' A second query with the same filter and sort gets the two amount columns used for the
        ' subtotal.
        mQuery = " SELECT gn_Kumak1, gn_kumak2 "
        mQuery = mQuery & " FROM gn" & gFile & " "
        mQuery = mQuery & " WHERE gn_week = '" & Gdata.Week & "' "
        mQuery = mQuery & " AND gn_saup = '" & Gdata.Saup & "' "
        mQuery = mQuery & " AND gn_weibgu = '" & Gdata.Weibgu & "' "
        mQuery = mQuery & " AND gn_chart = '" & Gdata.Chart & "' "
        mQuery = mQuery & " AND gn_yuhyung = '" & Gdata.Yuhyung & "' "
        mQuery = mQuery & " AND gn_ackgubun = '" & Gdata.ackGubun & "' "
        mQuery = mQuery & " AND gn_inymd = '" & Gdata.Inymd & "' "
        mQuery = mQuery & " AND gn_gidup = " & Gdata.giDup & " "
        mQuery = mQuery & " AND gn_hcode = '" & hCode & "' "
        mQuery = mQuery & " AND gn_yakgu <> 0 "
        mQuery = mQuery & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "
        mRecord = My_SELECT(myCon, mQuery, DBName)
        ' If this query returns nothing, the section ends without a subtotal row.
        If mRecord.Rows.Count = 0 Then
            mRecord = Nothing
            Exit Sub
        End If
        For Each mRowData As DataRow In mRecord.Rows
            ' Adds columns 0 and 1 of each row by position. For example, rows (100, 20) and (50,
            ' 0) give 170.
            Mkkumak = Mkkumak + (mRowData(0) + mRowData(1))
        Next
        mRecord = Nothing
        With sprYS.Sheets(0)
            mRow = mRow + 1
            .RowCount = mRow + 1
            ' Column 1 of the subtotal row holds an Image, not text. FocusMove checks for this
            ' before it trims cell values.
            .Cells(mRow, 1).CellType = New FarPoint.Win.Spread.CellType.ImageCellType()
            .Cells(mRow, 1).Value = sonKey
            .Cells(mRow, 2).Value = " 소      계 ========================================================>"

            If Mkkumak <> 0 Then
                ' The subtotal is left blank when zero; otherwise "#,##0" gives "1,234" for 1234.
                .Cells(mRow, 8).Value = Format(Mkkumak, "#,##0")
            End If
        End With

    End Sub

    ''' <summary>
    ''' Chooses the target row in sprYS, makes it active, and scrolls so that it sits about 15 rows
    ''' below the top of the view.
    ''' </summary>
    Private Sub FocusMove()

        Dim mRow As Integer
        Dim RRow As Integer

        With sprYS.Sheets(0)

            ' With Ymd blank, it matches lineNO by value against column 0. If no row matches, the
            ' loop ends with mRow equal to RowCount.
            If Trim(Ymd) = "" Then
                For mRow = 0 To .RowCount - 1
                    If Val(.Cells(mRow, 0).Value) = Val(lineNO) Then
                        Exit For
                    End If
                Next
            Else
                For mRow = 0 To .RowCount - 1
                    ' It takes the 10 characters after the first character, so "(1234/56/78)"
                    ' gives "1234/56/78", then removes the slashes to compare "12345678" with Ymd.
                    ' Image cells are skipped because Trim would fail on them.
                    If Not TypeOf .Cells(mRow, 1).Value Is Image AndAlso Replace(Mid(Trim(.Cells(mRow, 1).Value), 2, 10), "/", "") = Ymd Then
                        Exit For
                    End If
                Next
            End If
        End With
        With sprYS
            .Sheets(0).SetActiveCell(mRow, 0)
            ' Puts the target 15 rows below the top of the viewport so that the rows above it stay
            ' visible.
            .SetViewportTopRow(0, mRow - 15)
        End With

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Disposing on close frees the form and its grids. After this, the instance cannot be shown
    ''' again.
    ''' </summary>
    Private Sub frmEDILineList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the subtotal marker image from a fixed hex byte string, using Hex_To_Bytes and then
    ''' ImgLoad. YsQuery calls it once and caches the result.
    ''' </summary>
    Private Function MakingHandImage() As Drawing.Image
        MakingHandImage = ImgLoad(Hex_To_Bytes("424D2E060000000000003604000028000000210000000E0000000100080000000000F80100000000000000000000000100000001000000000000000080000080000000808000800000008000800080800000FFFFFF00C0DCC000F0C8A400000055000000AA000000D500002B0000002B5500002B8000002BAA00002BD500002BFF000055000000555500005580000055AA000055D5000055FF00008055000080AA000080D5000080FF0000AA000000AA550000AA800000AAAA0000AAD50000AAFF0000D5000000D5550000D5800000D5AA0000D5D50000D5FF0000FF550000FF800000FFAA0000FFD5005500000055005500550080005500AA005500D5005500FF00552B0000552B5500552B8000552BAA00552BD500552BFF005555000055555500555580005555AA005555D5005555FF005580000055805500558080005580AA005580D5005580FF0055AA000055AA550055AA800055AAAA0055AAD50055AAFF0055D5000055D5550055D5800055D5AA0055D5D50055D5FF0055FF000055FF550055FF800055FFAA0055FFD50055FFFF00800055008000AA008000D5008000FF00802B0000802B5500802B8000802BAA00802BD500802BFF008055000080555500805580008055AA008055D5008055FF00808055008080AA008080D5008080FF0080AA000080AA550080AA800080AAAA0080AAD50080AAFF0080D5000080D5550080D5800080D5AA0080D5D50080D5FF0080FF000080FF550080FF800080FFAA0080FFD50080FFFF00AA000000AA005500AA008000AA00AA00AA00D500AA00FF00AA2B0000AA2B5500AA2B8000AA2BAA00AA2BD500AA2BFF00AA550000AA555500AA558000AA55AA00AA55D500AA55FF00AA800000AA805500AA808000AA80AA00AA80D500AA80FF00AAAA0000AAAA5500AAAA8000AAAAAA00AAAAD500AAAAFF00AAD50000AAD55500AAD58000AAD5AA00AAD5D5002080FF00AAFF0000AAFF5500AAFF8000AAFFAA00AAFFD500AAFFFF00D5000000D5005500D5008000D500AA00D500D500D500FF00D52B0000D52B5500D52B8000D52BAA00D52BD500D52BFF00D5550000D5555500D5558000D555AA00D555D500D555FF00D5800000D5805500D5808000D580AA00D580D500D580FF00D5AA0000D5AA5500D5AA8000D5AAAA00D5AAD500D5AAFF00D5D50000D5D55500D5D58000D5D5AA00D5D5D500D5D5FF00D5FF0000D5FF5500D5FF8000D5FFAA00D5FFD500D5FFFF00FF005500FF008000FF00AA00FF00D500FF2B0000FF2B5500FF2B8000FF2BAA00FF2BD500FF2BFF00FF550000FF555500FF558000FF55AA00FF55D500FF55FF00FF800000FF805500FF808000FF80AA00FF80D500FF80FF00FFAA0000FFAA5500FFAA8000FFAAAA00FFAAD500FFAAFF00FFD50000FFD55500FFD58000FFD5AA00FFD5D500FFD5FF00FFFF5500FFFF8000FFFFAA00F0FBFF00A4A0A000808080000000FF0000FF000000FFFF00FF000000FF00FF00FFFF0000FFFFFF00070707070707070707070707070707070707070707070707070707070707070707002D00070000000000000707070707070000000000000000070707070707070707070707023C0207040404040404000707070000F8F8F800000707F8000707070707070707070707005F000704040404040400000000F8F8070000FFFF070000000707070707070707070707004B0007FC04FC04FC0400F8F8F807070700FFFF00000707F8000707070707070707070700E8000704FC04FC04FC00F8F807070707F80000FFFF0700000007070707070707070707028C0207FCFCFCFCFCFC00F80707FFFFFF0700FFFF00000707F800070707070000000707000B0007FCFCFCFCFCFC00F807FFFFFFFFFFF80000FFFFFF000000000000000707070007000B0007FCFCFCFCFCFC00F8FFFFFFFFFFFFFF0700FFFF0007070700F80707FFFF070007022D0207FCFCFCFCFCFC00000000FFFFFFFFFFFFF8000007070700F807FFFF0000000707014901070000000000000007070700FFFFFFFFFFFFFFFFFF0700F807000000070707070701500107070707070707070707070700FFFFFFFFFFFFFF07000000000707070707070707C5E781070707070707070707070707070000000000000000070707070707070707070707000000070707070707070707070707070707070707070707070707070707070707070707000200"))

    End Function
End Class
