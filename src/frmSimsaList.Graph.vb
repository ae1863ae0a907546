' Draws a chart of review results from SimList, driven by events from TongGraph1 and by the
' grouping mode chosen in cmbJogun1 ("0" to "5"). Every redraw goes through GraphDraw. It clears
' Graph, runs the query for the current mode sorted by Siljojeong descending, trims the result to
' the count typed in TongGraph1 with SetRow_Count, and adds points with SetSvGraphDraw. The
' checked value names are kept in the shared field s1Name. While s1Name is Nothing, no points are
' added and a series-type change does not redraw.
Imports FarPoint.Excel
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar
Imports cspModCommon
Imports ComPublic
Imports cspModels
Imports cspModComSpread.SpreadGraphController
Imports cspModComRecord.RecordRangeControler
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports cspCalculate
Imports cspCalculateStructure.StructureCS


Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' One review-result row: the queries group on Myung, Sayoo or YCode and plot JoJeong,
    ''' Siljojeong and SakGam.
    ''' </summary>
    Private Structure Simsa
        Public Myung As String
        Public JoJeong As Single
        Public Siljojeong As Single
        Public SakGam As Single
        Public Sayoo As String
        Public YCode As String
        Public JinryoName As String

        ''' <summary>
        ''' The three text fields default to empty strings, so rows without them can be built with
        ''' four arguments.
        ''' </summary>
        Public Sub New(Myung As String, JoJeong As Single, Siljojeong As Single, SakGam As Single, Optional Sayoo As String = "", Optional YCode As String = "", Optional JinryoName As String = "")
            Me.Myung = Myung
            Me.JoJeong = JoJeong
            Me.Siljojeong = Siljojeong
            Me.SakGam = SakGam
            Me.Sayoo = Sayoo
            Me.YCode = YCode
            Me.JinryoName = JinryoName
        End Sub
    End Structure

    ''' <summary>
    ''' The sender itself is used as the checked state. Checking lays out and shows the design
    ''' controls for the current mode, then refills the value checklist. Unchecking clears s1Name so
    ''' later redraws add no points, and it hides the sheet header.
    ''' </summary>
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        ' Runs before either branch, so the sheet view is set whether the graph is being turned on
        ' or off.
        Graph.SetSheetView(SetSheetViewInt)
        If sender Then
            TongGraphDesignLocation(cmbJogun1.SelectedValue)
            Select Case cmbJogun1.SelectedValue
                Case "0"
                    TongGraph1.SetDesignVisible(TongGraph1, True, False, True, True, False)
                Case "1", "2", "3", "4"
                    TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, False)

                    ' Mode 3 offers 차트번호 or 성명 as the grouping choice, which CmbSujin reads back
                    ' as cmbTxt.
                    If cmbJogun1.SelectedValue = "3" Then
                        TongCmbMyungItemAdd({"차트번호", "성명"})
                    End If

                Case "5" '진료실
                    TongGraph1.SetCmbGubunTxt("진료실 선택")
                    TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, True)
            End Select

            TongCmkItemAdd()
        Else
            s1Name = Nothing
            TongGraph1.SetCmbTxt("명칭 선택")
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
            Graph.SetSheetHeaderVisible(False)
        End If


    End Sub

    ''' <summary>
    ''' Moves the checklist, text panel and series-type combo for each mode. Modes 1 to 4 share one
    ''' layout. Mode 5 moves only the series combo further right, from x 81 to x 208.
    ''' </summary>
    Private Sub TongGraphDesignLocation(Gubun As String)
        Select Case Gubun
            Case "0"
                TongGraph1.SetCmkLocation(3, 29)
                TongGraph1.SetpnlTxt(129, 27)
                TongGraph1.SetCmbOptionSeriesLocation(81, 1)
            Case "1", "2", "3", "4"
                TongGraph1.SetCmkLocation(129, 29)
                TongGraph1.SetpnlTxt(251, 27)
                TongGraph1.SetCmbOptionSeriesLocation(81, 1)
            Case "5" '진료실
                TongGraph1.SetCmkLocation(129, 29)
                TongGraph1.SetpnlTxt(251, 27)
                TongGraph1.SetCmbOptionSeriesLocation(208, 1)
        End Select
    End Sub

    Private Sub TongGraph1_cmbGraphMyungSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        SetGraphDraw()
    End Sub


    Private Sub TongGraph1_cmbGubunSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGubunSelect
        ' Drops the first character of the sender text, the same trim SetGraphDraw applies to
        ' cmbJogun1.Text. Val turns non-numeric text into 0, which SetRow_Count reads as "draw
        ' every item".
        Dim YpaName = Mid(sender, 2, sender.Length)
        Dim GetCmbTXT As String = TongGraph1.GetCmbTXT()
        Dim GetTxt As Integer = Val(TongGraph1.GetTxt())
        GraphDraw(YpaName, GetCmbTXT, GetTxt)

    End Sub

    Private Sub CmbJinryo(ypaName As String, cmbTxt As String, GetTxt As Integer)
        Dim cmbTxtLocal As String = cmbTxt
        Dim JinryoCode As String = TongGraph1.GetCmbGubunTxt

        ' With no room chosen, no points are added. GraphDraw still decides on its own whether to
        ' add the plot area.
        If JinryoCode = "" Or JinryoCode = "진료실 선택" Then Return

        ' Keeps rows whose Sayoo equals the chosen room and whose Myung equals the name combo
        ' text.
        Dim SimListJinryo = From s In SimList Where s.Sayoo = JinryoCode AndAlso s.Myung = cmbTxtLocal Order By s.Siljojeong Descending Select s.Myung, s.JoJeong, s.Siljojeong, s.SakGam, s.YCode, s.JinryoName
        Dim SimListArr = SimListJinryo.ToArray
        Dim Row As Integer = 0
        Dim i As Integer = -1
        SetRow_Count(Row, SimListArr.Length, GetTxt)
        For Each o In SimListArr
            i += 1

            ' Each category label is the room name and YCode on two lines.
            SetSvGraphDraw(o, $"{o.JinryoName}{vbNewLine}{o.YCode}")
            ' Exiting once i reaches Row limits the chart to Row + 1 items.
            If Row = i Then Exit For
        Next
    End Sub
    Private Sub CmbSujin(ypaName As String, cmbTxt As String, GetTxt As Integer)
        Dim SimListArr As Array = Nothing
        ' Choosing 차트번호 groups by Myung. Any other text groups by Sayoo through the shared
        ' Sayoo-label path with Gubun "3".
        If cmbTxt = "차트번호" Then
            Dim SimListDan = From s In SimList Order By s.Siljojeong Descending Select s.Myung, s.JoJeong, s.Siljojeong, s.SakGam
            SimListArr = SimListDan.ToArray
            SetGraphDrawValue(SimListArr, GetTxt)
        Else
            Dim SimListDan = From s In SimList Order By s.Siljojeong Descending Select s.Sayoo, s.JoJeong, s.Siljojeong, s.SakGam
            SimListArr = SimListDan.ToArray
            SetCmbYsValue(SimListArr, GetTxt, "3")
        End If
    End Sub
    Private Sub CmbYs_2(cmbTxt As String, GetTxt As Integer)
        Dim cmbTxtLocal = cmbTxt
        Dim SimListsayoo = From s In SimList Where s.Sayoo = cmbTxtLocal Order By s.Siljojeong Descending Select s.JoJeong, s.Siljojeong, s.SakGam, s.Sayoo
        Dim SimListArr = SimListsayoo.ToArray
        SetCmbYsValue(SimListArr, GetTxt, "2")
    End Sub
    ''' <summary>
    ''' Members are read late-bound from anonymous-type objects, so each query feeding this method
    ''' must select Sayoo. Gubun "4" also needs YCode, which only CmbYs_4 selects.
    ''' </summary>
    Private Sub SetCmbYsValue(SimListArr As Array, GetTxt As Integer, Gubun As String)
        Dim Row As Integer = 0
        Dim i As Integer = -1
        SetRow_Count(Row, SimListArr.Length, GetTxt)
        For Each o In SimListArr
            i += 1
            Select Case Gubun
                Case "4"
                    ' VB late binding ignores case, so o.Ycode resolves to the selected YCode
                    ' member.
                    SetSvGraphDraw(o, o.Sayoo & vbNewLine & "(" & o.Ycode & ")")
                Case Else
                    SetSvGraphDraw(o, o.Sayoo)
            End Select

            If Row = i Then Exit For
        Next
    End Sub
    Private Sub CmbYs_4(cmbTxt As String, GetTxt As Integer)
        Dim cmbTxtLocal = cmbTxt
        Dim SimListsayoo = From s In SimList Where s.YCode = cmbTxtLocal Order By s.Siljojeong Descending Select s.JoJeong, s.Siljojeong, s.SakGam, s.Sayoo, s.YCode
        Dim SimListArr = SimListsayoo.ToArray
        SetCmbYsValue(SimListArr, GetTxt, "4")
    End Sub

    ''' <summary>
    ''' Plots only the rows whose Myung equals the name combo text.
    ''' </summary>
    Private Sub cmbJojeong(cmbTxt As String, GetTxt As Integer)
        Dim cmbTxtLocal = cmbTxt
        Dim SimListJojeong = From s In SimList Where s.Myung = cmbTxtLocal Order By s.Siljojeong Descending Select s.Myung, s.JoJeong, s.Siljojeong, s.SakGam
        Dim SimListArr = SimListJojeong.ToArray
        SetGraphDrawValue(SimListArr, GetTxt)
    End Sub

    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList

        ' The checked list is stored for SetSvGraphDraw and for the series-type handler's redraw
        ' check.
        s1Name = sender

        Dim CmbGubunTxt As String = TongGraph1.GetCmbGubunTxt
        ' Skips the redraw only in mode 5 while no room is selected. Every other case redraws.
        If Not ((CmbGubunTxt = "" Or CmbGubunTxt = "진료실 선택") And cmbJogun1.SelectedValue = "5") Then
            SetGraphDraw()
        End If


    End Sub

    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        SetGraphDraw()
    End Sub

    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        Select Case sender
            Case "bar"
                Graph.SetSeries(KindOfSeries.Bar)
            Case "line"
                Graph.SetSeries(KindOfSeries.Line)
            Case "Clusterbar"
                Graph.SetSeries(KindOfSeries.ClusterBar)
            Case "Point"
                Graph.SetSeries(KindOfSeries.Point)
            Case "Area"
                Graph.SetSeries(KindOfSeries.Area)
        End Select

        ' Redraws only after a value list has been checked at least once since the graph was
        ' turned on.
        If s1Name IsNot Nothing Then
            SetGraphDraw()
        End If
    End Sub


    Private Sub SetGraphDraw()
        ' Same first-character trim as the gubun handler, here applied to the mode combo text.
        Dim YpaName = Mid(cmbJogun1.Text, 2, cmbJogun1.Text.Length)
        Dim GetTxt As Integer = Val(TongGraph1.GetTxt())
        Dim GetCmbTXT As String = TongGraph1.GetCmbTXT
        GraphDraw(YpaName, GetCmbTXT, GetTxt)
    End Sub

    Private Sub GraphDraw(ypaName As String, GetCmbTXT As String, Optional GetTxt As Integer = 0)

        ' Clearing first makes each redraw replace the earlier points instead of adding to them.
        Graph.Clear()
        '검사원콤보선택에 따라 조건 분기
        Select Case cmbJogun1.SelectedValue
            Case "0"
                cmbHang(GetTxt)


            Case "1"
                cmbJojeong(GetCmbTXT, GetTxt)
            Case "2" '요양기관
                CmbYs_2(GetCmbTXT, GetTxt)
            Case "3" '수진자
                CmbSujin(ypaName, GetCmbTXT, GetTxt)
            Case "4" '요양기관
                CmbYs_4(GetCmbTXT, GetTxt)
            Case "5" '진료실
                CmbJinryo(ypaName, GetCmbTXT, GetTxt)
        End Select

        '----plotarea=[Plotarea(0)], chartarea=[chartarea(0)], series=[series(0),series(1)]를 한번에 추가함 
        If (GetCmbTXT = "" Or (TongGraph1.GetCmkTxt = "" Or TongGraph1.GetCmkTxt = "값 선택")) And cmbJogun1.SelectedValue <> "0" Then Return
        ' Reached only when both the name combo and the value checklist hold real selections, or
        ' in mode 0, which needs no name. Otherwise the series added above get no plot or chart
        ' area.
        Graph.YPlotAreaAdd(ypaName, "심사결과 리스트")
        Graph.ChartAdd()

        Graph.SetSheetHeaderVisible(True)
    End Sub
    Private Sub cmbHang(GetTxt As Integer)
        ' Mode 0 plots every row by Myung without any filter.
        Dim SimListHang = From s In SimList Order By s.Siljojeong Descending Select s.Myung, s.JoJeong, s.Siljojeong, s.SakGam
        Dim SimListArr = SimListHang.ToArray
        SetGraphDrawValue(SimListArr, GetTxt)
    End Sub
    Private Sub SetGraphDrawValue(SimListArr As Array, GetTxt As Integer)
        Dim Row As Integer = 0
        Dim i As Integer = -1

        SetRow_Count(Row, SimListArr.Length, GetTxt)

        For Each o In SimListArr
            i += 1
            SetSvGraphDraw(o, o.myung)
            If Row = i Then Exit For
        Next
    End Sub
    Private Sub SetRow_Count(ByRef row As Integer, SimListArrLength As Integer, GetTxt As Integer)
        ' The typed count is converted to a last index. For 10 items, GetTxt 0 gives row 9 (all
        ' items), GetTxt 3 gives row 2 (three items), and GetTxt 20 is capped to 9. An empty list
        ' gives row -1, and the loop never runs.
        row = If(GetTxt = 0, SimListArrLength - 1, GetTxt - 1)
        If row > SimListArrLength - 1 Then row = SimListArrLength - 1
    End Sub

    Private Sub SetSvGraphDraw(s As Object, Category As String)
        If s1Name Is Nothing Then Return
        ' Each checked name adds one point, under this category, to the series named after it. A
        ' name that matches none of the three cases plots 0.
        For j = 0 To s1Name.Length - 1
            Dim tmpVal As Single = 0
            Select Case s1Name(j)
                Case "조정금액"
                    tmpVal = s.JoJeong
                Case "실조정금액"
                    tmpVal = s.Siljojeong
                Case "삭감율"
                    tmpVal = s.SakGam

            End Select

            Graph.YSeriesAdd(Category, tmpVal, s1Name(j))

        Next
    End Sub

    ''' <summary>
    ''' These item names must match the Case labels in SetSvGraphDraw for their values to be
    ''' plotted.
    ''' </summary>
    Private Sub TongCmkItemAdd()
        TongGraph1.cmkGraphItemAdd("조정금액", {"조정금액"})
        TongGraph1.cmkGraphItemAdd("실조정금액", {"실조정금액"})
        TongGraph1.cmkGraphItemAdd("삭감율", {"삭감율"})
    End Sub

    Private Sub TongChkGraphChecked(bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    Private Sub TongCmbMyungItemAdd(Gubun As String())
        ' Clearing first keeps repeated checks of the graph from piling up duplicate items.
        TongGraph1.cmbMyungItemClear()
        TongGraph1.cmbGraphItemsAdd(Gubun)
    End Sub


End Class
