' Builds a month's claim detail grid in sprList and feeds its subtotals to an optional chart. The
' search handler reads chasulist rows for the month in deR. For each row, gtStructureSetting looks
' up that row's totals in a per-row gi table, and the handler writes a detail line. It adds the
' amounts into five nested running totals with gtStructureJoin and emits subtotal lines on control
' breaks. spreadDisplay writes every line; for Gubun-level and Yh-level subtotals it also records
' Hyeonhwang entries in HList and YhListAll, which TongGraphValue later sorts and hands to the
' SpreadGraphController. The TongGraph1 event handlers decide when TongGraphValue runs, and s1Name
' holds the chosen value series between those events.
Imports cspModCommon
Imports cspModComSpread
Imports cspModels
Imports cspModComRecord
Imports System.Linq
Imports FarPoint.Win.Spread
Imports cspChungGu.modCheck
Imports cspControls

Public Class frmChungHyunHyangDetail
    Inherits Form
    ''' <summary>
    ''' Parent form set in the constructor; its Jogun is called with deR before each search, and its
    ''' month picker and combo texts go into the print header.
    ''' </summary>
    Private _frmChungGu As frmChungGu
    ''' <summary>
    ''' Passed to the parent's Jogun at the start of every search; its dbYm is then used as the
    ''' month filter on chasulist.
    ''' </summary>
    Public deR As DBEntri
    ''' <summary>
    ''' One entry per Gubun-level subtotal line, refilled on every search; TongGraphValue filters it
    ''' when a choice other than "전체" is selected.
    ''' </summary>
    Private HList As New List(Of Hyeonhwang)
    ''' <summary>
    ''' One entry per Yh-level subtotal line, refilled on every search; TongGraphValue charts it
    ''' when "전체" is selected.
    ''' </summary>
    Private YhListAll As New List(Of Hyeonhwang)
    ''' <summary>
    ''' Created in TongGraph1_Load over sprList_Sheet1; the other chart handlers call it and rely on
    ''' Load having run first.
    ''' </summary>
    Private Graph As SpreadGraphController
    ''' <summary>
    ''' Series names checked in the value checklist; Nothing means no series is chosen yet, so no
    ''' points are added. It is reset whenever the graph is unchecked or a new Gubun choice is made.
    ''' </summary>
    Private s1Name() As String = Nothing
    ''' <summary>
    ''' Serves both as one detail line (filled by gtStructureSetting) and as each level's running
    ''' total (filled by gtStructureJoin); subtotal lines only use the key fields that
    ''' gtStructureJoin copies in.
    ''' </summary>
    Friend Structure gtTotalRecord
        Dim Yh As String
        Dim Saup As String
        Dim Ym As String
        Dim Weibgu As String
        Dim Yuhyung As String
        Dim Gubun As String
        Dim Chasu As String
        Dim Week As String
        Dim chungGu As String
        Dim chungGuIndex As String
        Dim Jupsuno As String
        Dim Cnt As Double
        Dim Chong As Double
        Dim Chung As Double
        Dim Bon As Double
        Dim Kikum As Double
        Dim Jiwon As Double
        Dim Sang As Double
        Dim chongKumak As Double
        Dim bChung As Double
        Dim aChong As Double
        Dim bChong As Double
        Dim aChongKumak As Double
        Dim bhBonKumak As Double
        Dim pChongKumak As Double
        Dim pBonKumak As Double
        Dim pChungKumak As Double
        Dim pBChungKumak As Double
        ''' <summary>
        ''' A new structure holds Nothing in its string fields; this sets every string to empty and
        ''' every amount to zero, so an accumulator can be reused after each break.
        ''' </summary>
        Overloads Sub Initialize()
            Yh = ""
            Saup = ""
            Ym = ""
            Weibgu = ""
            Yuhyung = ""
            Gubun = ""
            Chasu = ""
            Week = ""
            chungGu = ""
            chungGuIndex = ""
            Jupsuno = ""
            Cnt = 0
            Chong = 0
            Chung = 0
            Bon = 0
            Kikum = 0
            Jiwon = 0
            Sang = 0
            chongKumak = 0
            bChung = 0
            aChong = 0
            bChong = 0
            aChongKumak = 0
            bhBonKumak = 0
            pChongKumak = 0
            pBonKumak = 0
            pChungKumak = 0
            pBChungKumak = 0
        End Sub
    End Structure
    ''' <summary>
    ''' One chart source row: two labels used for filtering (Gubun and ibGubun), the category name
    ''' Yoohyung, and the two plottable amounts taken from a subtotal's Chong (YoyangM) and Chung
    ''' (ChunghuM).
    ''' </summary>
    Public Structure Hyeonhwang
        Public Gubun As String
        Public ibGubun As String
        Public Yoohyung As String
        Public YoyangM As Double
        Public ChunghuM As Double
        Public Sub New(Gubun As String, ibGubun As String, Yoohyung As String, YoyangM As Double, ChunghuM As Double)
            Me.Gubun = Gubun
            Me.ibGubun = ibGubun
            Me.Yoohyung = Yoohyung
            Me.YoyangM = YoyangM
            Me.ChunghuM = ChunghuM
        End Sub
    End Structure
    ''' <summary>
    ''' SpreadSetCursor runs after InitializeComponent so that the form's controls already exist
    ''' when it is given the form.
    ''' </summary>
    Sub New(frmChungGu As frmChungGu)
        InitializeComponent()
        _frmChungGu = frmChungGu
        Call SpreadSetCursor(Me)
    End Sub
    ''' <summary>
    ''' Control-break report: rows arrive sorted by Yh, Saup, Weibgu and Gubun. When a key changes,
    ''' the open totals for that level and all inner levels are written innermost first and then
    ''' reset. After that, the current record is written as a detail line and added to every level.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim q As String
        Dim clR As New chasuListRecord
        Dim rsChasu As DataTable = Nothing
        Dim searchTxt As String = ""
        Dim totalChasuR As New gtTotalRecord
        Dim yhTotalR As New gtTotalRecord
        Dim saupTotalR As New gtTotalRecord
        Dim grandTotalR As New gtTotalRecord
        Dim weibguTotalR As New gtTotalRecord
        Dim gubunTotalR As New gtTotalRecord
        Dim oYBefore As String = ""
        Dim oSBefore As String = ""
        Dim oCBefore As String = ""
        Dim oWBefore As String = ""
        ' Starts at -1 because every write is preceded by an increment, so the first line lands on
        ' row 0.
        Dim SheetRow As Integer = -1
        HList.Clear()
        YhListAll.Clear()
        ' The graph stays disabled until the grid is complete; an empty result exits before it is
        ' enabled again.
        Call GraphEnabled(False)
        Call _frmChungGu.Jogun(deR)
        With sprList.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With
        With totalChasuR
            Call .Initialize()
        End With
        With yhTotalR
            Call .Initialize()
        End With
        With saupTotalR
            Call .Initialize()
        End With
        With grandTotalR
            Call .Initialize()
        End With
        With weibguTotalR
            Call .Initialize()
        End With
        With gubunTotalR
            Call .Initialize()
        End With
        q = " SELECT * FROM chasulist "
        ' The "" & prefix turns a Nothing month into an empty string before EscapeString quotes it
        ' into the SQL text.
        q += vbLf & " WHERE cl_ym = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString("" & deR.dbYm) & "' "
        ' When the box is checked, rows of yuhyung '08' are always kept, and other rows only if
        ' they carry a non-empty jupsuno.
        If chkNotJupsu.CheckState = CheckState.Checked Then
            q += vbLf & " AND ( cl_yuhyung = '08' OR ( cl_yuhyung <> '08' AND cl_jupsuno <> '' ) ) "
        End If
        q += vbLf & " AND cl_dc <> '1' "
        ' The break logic depends on this order: the first four keys are the break levels, and the
        ' remaining keys only order detail lines inside one Gubun group.
        q += vbLf & " ORDER BY cl_yh, cl_saup, cl_weibgu, cl_gubun, cl_yuhyung, cl_chasu, cl_jabokiho "
        rsChasu = modCommon.My_SELECT(myCon, q, "")
        ' With no rows, the grid stays empty and the graph stays disabled.
        If rsChasu.Rows.Count < 1 Then
            rsChasu.Dispose()
            rsChasu = Nothing
            Exit Sub
        End If
        With sprList.Sheets(0)
            ' Headroom for detail and subtotal lines; spreadDisplay resets RowCount to Row + 1 on
            ' each write, and the final count is trimmed after the loop.
            .RowCount = rsChasu.Rows.Count + 100
            For Each y As DataRow In rsChasu.Rows
                clR = clReadFromDr(y)
                ' The database name comes from one of four WSREC settings chosen by Yh and Weibgu,
                ' with Saup appended; for example Yh "2" with Weibgu "1" gives WSREC.DiskDir
                ' followed by the Saup text.
                If Trim(clR.Yh) = "1" Then
                    searchTxt = If(Trim(clR.Weibgu) = "1", WSREC.Setup39, WSREC.Setup38) & Trim(clR.Saup)
                Else
                    searchTxt = If(Trim(clR.Weibgu) = "1", WSREC.DiskDir, WSREC.GdiskDir) & Trim(clR.Saup)
                End If
                ' A record whose gi table or total is not found is skipped completely: it gets no
                ' detail line, adds to no total and cannot trigger a break.
                If gtStructureSetting(clR, searchTxt, totalChasuR) Then
                    ' The non-empty check on oYBefore keeps the very first record from emitting
                    ' empty subtotals. Codes "1" to "4" pick the label and colour of each subtotal
                    ' line in spreadDisplay.
                    If Trim(oYBefore) <> Trim(clR.Yh) Then
                        If Trim(oYBefore) <> "" Then
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, gubunTotalR, "1", oYBefore, oWBefore)
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, weibguTotalR, "2", oYBefore, oWBefore)
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, saupTotalR, "3", oYBefore, oWBefore)
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, yhTotalR, "4", oYBefore, oWBefore)
                        End If
                        oYBefore = Trim(clR.Yh)
                        ' Clearing the inner "before" keys makes the Saup, Weibgu and Gubun checks
                        ' below fire for this same record, but only to reset their totals, because
                        ' their emit branch needs a non-empty previous key.
                        oSBefore = ""
                        oWBefore = ""
                        oCBefore = ""
                        With yhTotalR
                            Call .Initialize()
                        End With
                        With saupTotalR
                            Call .Initialize()
                        End With
                        With weibguTotalR
                            Call .Initialize()
                        End With
                        With gubunTotalR
                            Call .Initialize()
                        End With
                    End If
                    ' Only emits for a Saup change inside the same Yh. For example, after (Saup A,
                    ' Weibgu 1, Gubun y), a record with Saup B writes the Gubun y, Weibgu 1 and
                    ' Saup A subtotals, then the checks below just reset.
                    If Trim(oSBefore) <> Trim(clR.Saup) Then
                        If Trim(oSBefore) <> "" Then
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, gubunTotalR, "1", oYBefore, oWBefore)
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, weibguTotalR, "2", oYBefore, oWBefore)
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, saupTotalR, "3", oYBefore, oWBefore)
                        End If
                        oSBefore = Trim(clR.Saup)
                        oWBefore = ""
                        oCBefore = ""
                        With saupTotalR
                            Call .Initialize()
                        End With
                        With weibguTotalR
                            Call .Initialize()
                        End With
                        With gubunTotalR
                            Call .Initialize()
                        End With
                    End If
                    ' A Weibgu change closes the open Gubun and Weibgu groups; the outer Saup and
                    ' Yh totals keep accumulating.
                    If Trim(oWBefore) <> Trim(clR.Weibgu) Then
                        If Trim(oWBefore) <> "" Then
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, gubunTotalR, "1", oYBefore, oWBefore)
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, weibguTotalR, "2", oYBefore, oWBefore)
                        End If
                        oWBefore = Trim(clR.Weibgu)
                        oCBefore = ""
                        With weibguTotalR
                            Call .Initialize()
                        End With
                        With gubunTotalR
                            Call .Initialize()
                        End With
                    End If
                    ' The innermost break writes only the Gubun subtotal before starting a new
                    ' group.
                    If Trim(oCBefore) <> Trim(clR.Gubun) Then
                        If Trim(oCBefore) <> "" Then
                            SheetRow += 1
                            Call spreadDisplay(SheetRow, gubunTotalR, "1", oYBefore, oWBefore)
                        End If
                        oCBefore = Trim(clR.Gubun)
                        With gubunTotalR
                            Call .Initialize()
                        End With
                    End If
                    ' A detail line uses the default dispIndex "0", which fills the key columns
                    ' and adds nothing to the chart lists.
                    SheetRow += 1
                    Call spreadDisplay(SheetRow, totalChasuR)
                    ' gtStructureJoin returns an updated copy, so each total must be assigned
                    ' back; the level code decides which label fields the total captures.
                    grandTotalR = gtStructureJoin(grandTotalR, totalChasuR, clR, "5")
                    yhTotalR = gtStructureJoin(yhTotalR, totalChasuR, clR, "4")
                    saupTotalR = gtStructureJoin(saupTotalR, totalChasuR, clR, "3")
                    weibguTotalR = gtStructureJoin(weibguTotalR, totalChasuR, clR, "2")
                    gubunTotalR = gtStructureJoin(gubunTotalR, totalChasuR, clR, "1")
                End If
            Next
            ' After the last record, the still-open groups are flushed innermost first, followed
            ' by the grand total, which is never reset during the loop.
            SheetRow += 1
            Call spreadDisplay(SheetRow, gubunTotalR, "1", oYBefore, oWBefore)
            SheetRow += 1
            Call spreadDisplay(SheetRow, weibguTotalR, "2", oYBefore, oWBefore)
            SheetRow += 1
            Call spreadDisplay(SheetRow, saupTotalR, "3", oYBefore, oWBefore)
            SheetRow += 1
            Call spreadDisplay(SheetRow, yhTotalR, "4", oYBefore, oWBefore)
            SheetRow += 1
            Call spreadDisplay(SheetRow, grandTotalR, "5", oYBefore, oWBefore)
            Call GraphEnabled(True)
            ' Drops any rows past the last one holding data.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
        rsChasu = Nothing
    End Sub
    ''' <summary>
    ''' dgttR is a structure passed by value, so only the returned copy carries the sums. Level "4"
    ''' keeps the first Yh. Level "3" keeps the first Saup. Level "2" keeps the first Weibgu and
    ''' refreshes Yh every time. Level "1" keeps the first Gubun and Yuhyung and refreshes Yh. Level
    ''' "5" records no labels.
    ''' </summary>
    Private Function gtStructureJoin(dgttR As gtTotalRecord, sgttR As gtTotalRecord, oclR As chasuListRecord, dispIndex As String) As gtTotalRecord
        Select Case Trim(dispIndex)
            Case "4"
                If Trim(dgttR.Yh) = "" Then
                    dgttR.Yh = oclR.Yh
                End If
            Case "3"
                If Trim(dgttR.Saup) = "" Then
                    dgttR.Saup = oclR.Saup
                End If
            Case "2"
                If Trim(dgttR.Weibgu) = "" Then dgttR.Weibgu = oclR.Weibgu
                dgttR.Yh = oclR.Yh
            Case "1"
                If Trim(dgttR.Gubun) = "" Then
                    dgttR.Yuhyung = oclR.Yuhyung
                    dgttR.Gubun = oclR.Gubun
                End If
                dgttR.Yh = oclR.Yh
        End Select

        ' Every amount, including the count, is summed; Ym, Chasu, Week and the other key fields
        ' are never copied into a total.
        dgttR.Cnt += sgttR.Cnt
        dgttR.Chong += sgttR.Chong
        dgttR.Chung += sgttR.Chung
        dgttR.Bon += sgttR.Bon
        dgttR.Kikum += sgttR.Kikum
        dgttR.Jiwon += sgttR.Jiwon
        dgttR.Sang += sgttR.Sang
        dgttR.aChongKumak += sgttR.aChongKumak
        dgttR.chongKumak += sgttR.chongKumak
        dgttR.bChung += sgttR.bChung
        dgttR.aChong += sgttR.aChong
        dgttR.bChong += sgttR.bChong
        dgttR.bhBonKumak += sgttR.bhBonKumak
        dgttR.pChongKumak += sgttR.pChongKumak
        dgttR.pBonKumak += sgttR.pBonKumak
        dgttR.pChungKumak += sgttR.pChungKumak
        dgttR.pBChungKumak += sgttR.pBChungKumak
        Return dgttR
    End Function
    ''' <summary>
    ''' The gi table name is a plain concatenation, for example Sde "a", Gubun "b", Chasu "c" and Ym
    ''' "d" give "giabcd". gttR is ByRef and is overwritten only when both lookups succeed; a False
    ''' return tells the caller to skip the record.
    ''' </summary>
    Private Function gtStructureSetting(oclR As chasuListRecord, dbName As String, ByRef gttR As gtTotalRecord) As Boolean
        Dim giR As giTotalRecord
        Dim giTbl As String = "gi" & oclR.Sde & oclR.Gubun & oclR.Chasu & oclR.Ym
        ' A missing table and a missing total row (looked up by Week, Saup, Weibgu and Yuhyung)
        ' both end in False.
        If TableExist(myCon, "gumsaek", dbName, giTbl, False) = False Then Return False
        If giTotalSeek(giR, oclR.Week, oclR.Saup, oclR.Weibgu, oclR.Yuhyung, giTbl, dbName) = False Then Return False
        With gttR
            ' Resets first so nothing from the previous record survives in fields that are not set
            ' below.
            Call .Initialize()
            .Yh = oclR.Yh
            .Saup = oclR.Saup
            .Ym = oclR.Ym
            .Weibgu = oclR.Weibgu
            .Yuhyung = oclR.Yuhyung
            .Gubun = oclR.Gubun
            .Chasu = oclR.Chasu
            .Week = oclR.Week
            .chungGu = oclR.Chunggu
            .chungGuIndex = oclR.Etc3
            .Jupsuno = oclR.jupsuNO
            ' Field names do not match one to one: Kikum comes from jangKumak, chongKumak from
            ' allChongKumak, and the p amounts from their lower-case-p counterparts.
            .Cnt = giR.Count
            .Chong = giR.chongKumak
            .Chung = giR.chungKumak
            .Bon = giR.bonKumak
            .Kikum = giR.jangKumak
            .Jiwon = giR.jiwonKumak
            .Sang = giR.sangKumak
            .aChongKumak = giR.aChongKumak
            .chongKumak = giR.allChongKumak
            .bChung = giR.bChungKumak
            .bChong = giR.bChong
            .aChong = giR.aChong
            .bhBonKumak = giR.bhBonKumak
            .pChongKumak = giR.pChongKumak
            .pBonKumak = giR.pbonKumak
            .pChungKumak = giR.pChungKumak
            .pBChungKumak = giR.pbChungKumak
        End With
        Return True
    End Function
    ''' <summary>
    ''' Setting RowCount to Row + 1 on every call keeps the sheet exactly as long as the lines
    ''' written so far, because rows are written in increasing order. For subtotal calls, Gubun and
    ''' IwonGubun receive the current Yh and Weibgu codes.
    ''' </summary>
    Private Sub spreadDisplay(Row As Integer, gttR As gtTotalRecord, Optional dispIndex As String = "0", Optional Gubun As String = "", Optional IwonGubun As String = "")
        sprList.Sheets(0).RowCount = Row + 1
        With sprList.Sheets(0)
            ' "0" fills the key columns of a detail line by header label; "1" to "5" write a
            ' right-aligned spanned label and a row colour for each subtotal level.
            Select Case Trim(dispIndex)
                Case "0"
                    .Cells(Row, .Columns("사업").Index).Value = gttR.Saup
                    ' Val followed by the "0000-00" mask turns a six-digit Ym such as "123456"
                    ' into "1234-56".
                    .Cells(Row, .Columns("해당월").Index).Value = Format(Val(gttR.Ym), "0000-00")
                    .Cells(Row, .Columns("외/입").Index).Value = If(Trim(gttR.Weibgu) = "1", "입원", "외래")
                    IwonGubun = If(Trim(gttR.Weibgu) = "1", "입원", "외래")
                    .Cells(Row, .Columns("유형").Index).Value = chungGubunNameSeek(gttR.Gubun, gttR.Yuhyung, gttR.Yh)
                    .Cells(Row, .Columns("차수").Index).Value = gttR.Chasu
                    .Cells(Row, .Columns("청구단위").Index).Value = weekNameSeek(gttR.Week)
                    .Cells(Row, .Columns("청구유형").Index).Value = chungguNameSeek(gttR.chungGu, gttR.chungGuIndex)
                    .Cells(Row, .Columns("접수증").Index).Value = gttR.Jupsuno
                Case "1"
                    ' The Gubun label starts at column 3, one column to the right of the Weibgu
                    ' label, so deeper levels are indented less.
                    Call AddSpanSet(sprList.Sheets(0), Row, 3, 1, 4, chungGubunNameSeek(gttR.Gubun, "", gttR.Yh) & " =======> ", Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    .Cells(Row, 3, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.Beige

                    ' Converts the incoming Yh and Weibgu codes into the same label text the combo
                    ' boxes offer, so that TongGraphValue can match entries by string equality.
                    Gubun = If(Trim(Gubun) = "1", "한방", "양방")
                    IwonGubun = If(Trim(IwonGubun) = "1", "입원", "외래")
                    ' The category name is looked up with empty Yuhyung and Yh, so it depends on
                    ' the Gubun code alone; Chong and Chung become the two plottable amounts.
                    HList.Add(New Hyeonhwang(Gubun, IwonGubun, chungGubunNameSeek(gttR.Gubun, "", ""), gttR.Chong, gttR.Chung))
                Case "2"
                    ' A Yh of "1" prefixes "한방 " to the inpatient/outpatient label; other Yh
                    ' values add no prefix.
                    Call AddSpanSet(sprList.Sheets(0), Row, 2, 1, 5, If(Trim(gttR.Yh) = "1", "한방 ", "") & If(Trim(gttR.Weibgu) = "1", "입원", "외래") & " =======> ", Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    .Cells(Row, 2, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.LightCyan
                Case "3"
                    ' Saup and Yh subtotals, as well as the grand total, span from column 0.
                    Call AddSpanSet(sprList.Sheets(0), Row, 0, 1, 7, gttR.Saup & " 사업자 =======> ", Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.Khaki
                Case "4"
                    Call AddSpanSet(sprList.Sheets(0), Row, 0, 1, 7, If(Trim(gttR.Yh) = "1", "한방", "양방") & " =======> ", Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.LightGreen
                    ' For the "전체" chart, TongGraphValue reads only Gubun and the two amounts of
                    ' these entries.
                    Gubun = If(Trim(gttR.Yh) = "1", "한방", "양방")
                    YhListAll.Add(New Hyeonhwang(Gubun, IwonGubun, chungGubunNameSeek(gttR.Gubun, "", ""), gttR.Chong, gttR.Chung))
                Case "5"
                    Call AddSpanSet(sprList.Sheets(0), Row, 0, 1, 7, "합계 =======> ", Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.LightSkyBlue
            End Select
            ' Amount columns are written for detail and subtotal lines alike; a zero amount is
            ' left blank instead of being shown as a number, for example 1234567 shows as
            ' "1,234,567".
            .Cells(Row, .Columns("건수").Index).Value = Format(gttR.Cnt, "#,###")
            .Cells(Row, .Columns("요양급여비용총액").Index).Value = If(gttR.Chong = 0, "", Format(gttR.Chong, "#,###"))
            .Cells(Row, .Columns("청구액").Index).Value = If(gttR.Chung = 0, "", Format(gttR.Chung, "#,###"))
            .Cells(Row, .Columns("본인일부부담금").Index).Value = If(gttR.Bon = 0, "", Format(gttR.Bon, "#,###"))
            .Cells(Row, .Columns("장애인의료비").Index).Value = If(gttR.Kikum = 0, "", Format(gttR.Kikum, "#,###"))
            .Cells(Row, .Columns("지원금").Index).Value = If(gttR.Jiwon = 0, "", Format(gttR.Jiwon, "#,###"))
            .Cells(Row, .Columns("상한초과금").Index).Value = If(gttR.Sang = 0, "", Format(gttR.Sang, "#,###"))
            .Cells(Row, .Columns("건강보험100/100총액").Index).Value = If(gttR.aChongKumak = 0, "", Format(gttR.aChongKumak, "#,###"))
            .Cells(Row, .Columns("진료비총액").Index).Value = If(gttR.chongKumak = 0, "", Format(gttR.chongKumak, "#,###"))
            .Cells(Row, .Columns("보훈청구액").Index).Value = If(gttR.bChung = 0, "", Format(gttR.bChung, "#,###"))
            .Cells(Row, .Columns("보훈100/100총액").Index).Value = If(gttR.aChong = 0, "", Format(gttR.aChong, "#,###"))
            .Cells(Row, .Columns("보훈비급여총액").Index).Value = If(gttR.bChong = 0, "", Format(gttR.bChong, "#,###"))
            .Cells(Row, .Columns("보훈본인일부부담금").Index).Value = If(gttR.bhBonKumak = 0, "", Format(gttR.bhBonKumak, "#,###"))
            .Cells(Row, .Columns("100/100미만총액").Index).Value = If(gttR.pChongKumak = 0, "", Format(gttR.pChongKumak, "#,###"))
            .Cells(Row, .Columns("100/100미만본인부담금").Index).Value = If(gttR.pBonKumak = 0, "", Format(gttR.pBonKumak, "#,###"))
            .Cells(Row, .Columns("100/100미만청구액").Index).Value = If(gttR.pChungKumak = 0, "", Format(gttR.pChungKumak, "#,###"))
            .Cells(Row, .Columns("100/100미만보훈청구액").Index).Value = If(gttR.pBChungKumak = 0, "", Format(gttR.pBChungKumak, "#,###"))
        End With
    End Sub
    ''' <summary>
    ''' Prints the current sheet through a separate FpSpread. The header uses Spread print codes: /c
    ''' centres, /fn and /fz set font and size, /fb1 turns bold on, and /n starts a new line.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim nowDate As String = Format(Date.Today, "yyyy-MM-dd")
        ' Year and month are joined without zero padding, so a single-digit month appears as one
        ' digit.
        Dim sYM As String = _frmChungGu.dtpMonth.Value.Year & "-" & _frmChungGu.dtpMonth.Value.Month
        Dim Title As String = " 청 구 세 부 현 황"
        Dim strSaup As String = Trim(_frmChungGu.cmbSaup.Text)
        Dim strYuhyung As String = Trim(_frmChungGu.cmbYuhyung.Text)
        Dim strWeek As String = Trim(_frmChungGu.cmbWeek.Text)
        Dim new_spr As New FarPoint.Win.Spread.FpSpread
        Dim new_sheet As New FarPoint.Win.Spread.SheetView
        new_sheet = sprList.ActiveSheet
        new_spr.Sheets.Add(new_sheet)
        With new_spr.Sheets(0).PrintInfo
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = True
            .Margin.Top = 50
            .PrintType = PrintType.All
            .Orientation = PrintOrientation.Landscape
            ' Columns are best-fitted first, then scaled between 1.0 and 0.3 in 0.01 steps. With
            ' one page wide and up to 1000 tall, the width fits one page and the rows flow onto as
            ' many pages as needed.
            Dim smartRules As New SmartPrintRulesCollection
            smartRules.Add(New BestFitColumnRule(ResetOption.All))
            smartRules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = smartRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True 'true = 표를 한페이지로 출력한다
            .Centering = Centering.Horizontal
            .Header = "/c/fn""돋움""/fz""16""/fb1" & Title & "/n /n/fn""돋움""/fz""10""출력일자 :" & nowDate & Space(20) & "/fn""돋움""/fz""10""사업자 :" & strSaup & Space(10) & "/fn""돋움""/fz""10""청구월 :" & sYM & Space(10) & "/n /n"
        End With
        new_spr.SafePrint(new_spr, 0)
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Exports sprList as it stands, so it reflects the last search.
        Call SaveExcel("청구세부현황", sprList, True)
    End Sub
    ''' <summary>
    ''' Hides every chart design part, keeps the graph disabled and creates the controller before
    ''' any chart event can use it, then fills the series type list.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        Call TongGraphSize(False, False, False, False, False)
        Call GraphEnabled(False)
        Graph = New SpreadGraphController(sprList_Sheet1)
        Call SetCmbOptionItemAdd()
    End Sub
    ''' <summary>
    ''' "전체" charts YhListAll; the other two entries filter HList by the label written in
    ''' spreadDisplay level "1".
    ''' </summary>
    Private Sub SetCmbGubunItem()
        TongGraph1.SetCmbGubunTxt("양방/한방 선택")
        TongGraph1.cmbGubunItemAdd({"전체", "한방", "양방"})
    End Sub
    ''' <summary>
    ''' These strings must match the Case labels in TongGraph1_cmbOptionSeries, or the series type
    ''' will not change.
    ''' </summary>
    Private Sub SetCmbOptionItemAdd()
        TongGraph1.cmbOptionItemAdd({"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    Private Sub GraphEnabled(ByVal _bool As Boolean)
        TongGraph1.chkGraphVisible(_bool)
    End Sub

    Private Sub TongGraphSize(ByVal txtbool As Boolean, ByVal Myungbool As Boolean, ByVal Valuebool As Boolean, ByVal LineOption As Boolean, ByVal Gubunbool As Boolean)
        TongGraph1.SetDesignVisible(TongGraph1, txtbool, Myungbool, Valuebool, LineOption, Gubunbool)
    End Sub

    ''' <summary>
    ''' sender carries the checkbox state. Checking shows only the Gubun selector and fills it.
    ''' Unchecking clears the chosen series, hides all parts and the sheet headers, and restores the
    ''' short title panel.
    ''' </summary>
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        If CBool(sender) = True Then


            Call TongGraphSize(False, False, False, False, True)
            Call SetCmbGubunItem()
            TongGraph1.SetCmbTxt("외래/입원 선택")

        Else
            s1Name = Nothing
            Call TongGraphSize(False, False, False, False, False)
            Graph.SetSheetHeaderVisible(False)
            pnlTitle.Size = New System.Drawing.Size(1150, 57)
        End If
    End Sub

    ''' <summary>
    ''' A new Gubun choice enlarges the panel, refills the second selector and the value checklist,
    ''' and clears s1Name, so no chart is drawn until values are picked again.
    ''' </summary>
    Private Sub TongGraph1_cmbGubunSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGubunSelect
        pnlTitle.Size = New System.Drawing.Size(1150, 91)
        Call TongCmbMyungItem()
        Call SetTongGraph_VisibleLocationChange(CStr(sender))
        Call CheckListItem()
        s1Name = Nothing
    End Sub
    ''' <summary>
    ''' "전체" hides the second selector (second argument False) because its data is not split by that
    ''' label; other choices show it and shift the value list and row-count box to the right.
    ''' </summary>
    Private Sub SetTongGraph_VisibleLocationChange(ByVal GubunTxt As String)
        Select Case GubunTxt
            Case "전체"
                Call TongGraphSize(True, False, True, True, True)
                TongGraph1.SetCmkLocation(3, 29)
                TongGraph1.SetpnlTxt(129, 27)
            Case Else
                Call TongGraphSize(False, True, False, False, True)
                TongGraph1.SetCmkLocation(129, 29)
                TongGraph1.SetpnlTxt(251, 27)
        End Select
    End Sub

    ''' <summary>
    ''' Redraws only once value series have been chosen; before that, this handler just makes all
    ''' parts visible.
    ''' </summary>
    Private Sub TongGraph1_cmbGraphMyungSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        Call TongGraphSize(True, True, True, True, True)
        If s1Name IsNot Nothing Then
            Call TongGraphValue()
        End If


    End Sub

    ''' <summary>
    ''' The checklist sends the checked names as a String array; these names are what
    ''' SetHyunhwangListValue compares.
    ''' </summary>
    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        s1Name = CType(sender, String())
        Call TongGraphValue()
    End Sub

    ''' <summary>
    ''' Redraws as the row-count text changes, so the number of charted items follows the typed
    ''' value.
    ''' </summary>
    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        Call TongGraphValue()
    End Sub

    ''' <summary>
    ''' A string not in the list leaves the current series type as it is; the chart is redrawn only
    ''' if value series are already chosen.
    ''' </summary>
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        Select Case sender
            Case "bar"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Bar)
            Case "line"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.ClusteredBar)
            Case "Point"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Point)
            Case "Area"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Area)
        End Select


        If s1Name IsNot Nothing Then
            Call TongGraphValue()
        End If
    End Sub

    ''' <summary>
    ''' Redraws the chart from the lists built by the last search, taking the largest YoyangM first
    ''' and limiting the number of items to the typed count.
    ''' </summary>
    Private Sub TongGraphValue()
        Dim one As String
        Dim Selectone As String
        Dim rowcount As Integer
        one = TongGraph1.GetCmbGubunTxt()
        If s1Name Is Nothing And one <> "전체" Then Exit Sub
        ' Val yields 0 for empty or non-numeric text, and SetrowCount treats 0 as "all items".
        Dim txt As Integer = CInt(Val(TongGraph1.GetTxt())) '입력된 행
        Selectone = TongGraph1.GetCmbTXT() '입원/외래
        Dim cmkValueTXT As String = TongGraph1.GetCmkTxt()
        ' The placeholder texts mean a selector has not been used yet; "전체" needs neither the
        ' second selector nor a value choice.
        If (one = "양방/한방 선택" Or Selectone = "외래/입원 선택" Or cmkValueTXT = "값 선택" Or cmkValueTXT = "") And one <> "전체" Then Exit Sub

        Dim TempArray As Array = Nothing
        Dim rowCountValue As Integer = -1
        ' Clears the previous points so that each redraw starts from an empty chart.
        Graph.Clear()

        If one = "전체" Then
            ' The anonymous-type array is typed as Array, so yh below is an Object and its members
            ' are resolved by late binding.
            TempArray = YhListAll.OrderByDescending(Function(yh) yh.YoyangM).Select(Function(yh) New With {.Gubun = yh.Gubun, .YoyangM = yh.YoyangM, .ChunghuM = yh.ChunghuM}).ToArray()
            Call SetrowCount(rowcount, txt, TempArray)
            For Each yh In TempArray
                rowCountValue += 1
                Call SetHyunhwangListValue(yh, yh.Gubun)
                ' The loop stops after index rowcount, so rowcount + 1 items are drawn; for
                ' example, a typed 3 gives rowcount 2 and items 0, 1 and 2.
                If rowcount = rowCountValue Then Exit For
            Next
        Else
            ' Keeps only the entries whose Yh label and inpatient/outpatient label equal the two
            ' selector texts, then orders them by YoyangM, largest first.
            TempArray = HList.Where(Function(h) h.Gubun = one And h.ibGubun = Selectone).OrderByDescending(Function(h) h.YoyangM).Select(Function(h) New With {.Yoohyung = h.Yoohyung, .YoyangM = h.YoyangM, .ChunghuM = h.ChunghuM}).ToArray()
            Call SetrowCount(rowcount, txt, TempArray)
            For Each yh In TempArray
                rowCountValue += 1
                Call SetHyunhwangListValue(yh, yh.Yoohyung)
                If rowcount = rowCountValue Then Exit For
            Next
        End If
        ' For "전체" the titles are fixed text plus "전체"; otherwise they are the two selected
        ' labels.
        Dim MainTitle As String = If(one = "전체", "청구 세부현황", one)
        Dim CatalogTitle As String = If(one = "전체", one, Selectone)


        Graph.YPlotAreaAdd(MainTitle, CatalogTitle)

        Graph.ChartAdd()
        Graph.SetSheetHeaderVisible(True)
    End Sub
    ''' <summary>
    ''' A typed 0 selects the last index; otherwise the typed value minus one, capped at the last
    ''' index. With 5 items, 0 gives 4, 2 gives 1, and 10 gives 9, which is capped to 4.
    ''' </summary>
    Private Sub SetrowCount(ByRef row As Integer, GetTxt As Integer, GetListArr As Array)
        row = If(GetTxt = 0, GetListArr.Length - 1, GetTxt - 1)
        If row > GetListArr.Length - 1 Then
            row = (GetListArr.Length - 1)
        End If
    End Sub
    ''' <summary>
    ''' Adds one point per chosen series name: "청구액" takes ChunghuM and any other name takes
    ''' YoyangM, converted to Single; with no series chosen nothing is added.
    ''' </summary>
    Private Sub SetHyunhwangListValue(h As Object, CategoryName As String)
        Dim yhSingle As Single
        If s1Name Is Nothing Then Exit Sub
        For i As Integer = 0 To s1Name.Length - 1
            If s1Name(i) = "청구액" Then
                yhSingle = h.ChunghuM
            Else
                yhSingle = h.YoyangM
            End If
            Graph.YSeriesAdd(CategoryName, yhSingle, s1Name(i))
        Next
    End Sub

    ''' <summary>
    ''' These two labels match the ibGubun values that spreadDisplay stores, which is what the HList
    ''' filter compares against.
    ''' </summary>
    Private Sub TongCmbMyungItem()
        TongGraph1.cmbMyungItemClear()
        TongGraph1.cmbGraphItemsAdd({"입원", "외래"})
    End Sub

    ''' <summary>
    ''' The two checklist names become the entries of s1Name, and "청구액" is the one that selects the
    ''' ChunghuM amount.
    ''' </summary>
    Private Sub CheckListItem() '값목록 체크리스트
        TongGraph1.cmkValueItemClear()
        TongGraph1.cmkGraphItemAdd("요양급여비용총액", {"요양급여비용총액"})
        TongGraph1.cmkGraphItemAdd("청구액", {"청구액"})
    End Sub

End Class
