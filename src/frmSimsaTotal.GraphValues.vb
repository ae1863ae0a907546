' Builds a chart on the Graph controller from the rows collected in simList, driven by selections
' on the TongGraph1 panel. GetSimsaListValue appends SimsaResult rows. SetGraphValue filters and
' sorts those rows by the cmbJogun mode, the chosen item and the grouping, then projects them to
' anonymous objects. It passes them to SetSvValue, which adds one point per row for each name in
' s1Name, labelled by GetGraphCategoryName. The other handlers fill the panel's combo boxes and
' switch the series type, with simList and s1Name held as form state.
Imports cspModCommon.Dec

Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' One row of review figures, with amounts stored as Single; KtMyung defaults to an empty
    ''' string, so rows added without it never match the KtMyung filters in SetGraphValue.
    ''' </summary>
    Private Structure SimsaResult
        Dim Gubun As String
        Dim Ibwon As String
        Dim ChungGu As Single
        Dim SimsaM As Single
        Dim JojeongM As Single
        Dim JojeongB As Single
        Dim SimsaB As Single
        Dim BoninRe As Single
        Dim BoninAdd As Single
        Dim KtMyung As String

        Public Sub New(Gubun As String, Ibwon As String, ChungGu As Single, SimsaM As Single,
                       JojeongM As Single, JojeongB As Single, SimsaB As Single, BoninRe As Single,
                       BoninAdd As Single, Optional ByVal KtMyung As String = "")
            Me.Gubun = Gubun
            Me.Ibwon = Ibwon
            Me.ChungGu = ChungGu
            Me.SimsaM = SimsaM
            Me.JojeongM = JojeongM
            Me.JojeongB = JojeongB
            Me.SimsaB = SimsaB
            Me.BoninRe = BoninRe
            Me.BoninAdd = BoninAdd
            Me.KtMyung = KtMyung
        End Sub


    End Structure
    Private Sub SetGraphValue(GetCmbTXT As String)
        Dim chkItemTXT = GetCmbTXT
        Dim chkGraph = TongGraph1.GetCmbGubunTxt
        ' Both the item text and the panel's value selection must be set and not the "값 선택"
        ' placeholder; this exit comes before Graph.Clear, so the previous chart stays visible.
        If chkItemTXT = "" Or TongGraph1.GetCmkTxt = "" Or TongGraph1.GetCmkTxt = "값 선택" Then Exit Sub

        Dim data As Array = Nothing
        ' Val returns 0 for non-numeric text, which SetSvValue treats as "plot every row".
        Dim CountNumber As Double = Val(TongGraph1.GetTxt)
        Dim ypaName As String = Me.ypaName

        ' The grouping checks further down (the "진료실 선택" and "월년도 선택" exits) run after this clear,
        ' so an unset grouping there leaves an empty chart rather than the old one.
        Graph.Clear()
        Select Case cmbJogun.SelectedValue
            Case "0" '입원
                ' Rows are sorted by SimsaM descending, so a row limit in SetSvValue keeps the
                ' largest decided amounts.
                Dim tempList As IOrderedEnumerable(Of SimsaResult) = simList.Where(Function(s) s.Ibwon = chkItemTXT).OrderByDescending(Function(s) s.SimsaM)
                data = tempList.Select(Function(s) New With {s.Gubun, s.ChungGu, s.SimsaM, s.JojeongM, s.JojeongB, s.SimsaB, s.BoninRe, s.BoninAdd}).ToArray
            Case "1" '외래
                If chkItemTXT = "합 계" Then
                    ' Appending "합 계" makes the name match a case in GetGraphCategoryName that
                    ' labels by KtMyung, which is the only label field this projection carries,
                    ' since it has no Gubun.
                    ypaName &= "합 계"
                    Dim tempList As IOrderedEnumerable(Of SimsaResult) = simList.Where(Function(s) s.Ibwon = chkItemTXT).OrderByDescending(Function(s) s.SimsaM)
                    data = tempList.Select(Function(s) New With {s.ChungGu, s.SimsaM, s.JojeongM, s.JojeongB,
                                                           s.SimsaB, s.BoninRe, s.BoninAdd, s.KtMyung}).ToArray
                Else
                    If chkGraph = "" Or chkGraph = "진료실 선택" Then Exit Sub
                    Dim tempList As IOrderedEnumerable(Of SimsaResult) = simList.Where(Function(s) s.KtMyung = chkGraph And s.Ibwon = chkItemTXT).OrderByDescending(Function(s) s.SimsaM)
                    data = tempList.Select(Function(s) New With {s.Gubun, s.ChungGu, s.SimsaM, s.JojeongM, s.JojeongB, s.SimsaB, s.BoninRe, s.BoninAdd}).ToArray
                End If
            Case "2" '월별
                ' The grouping text is passed through CmbKtChangeYmd before it is compared with
                ' KtMyung, and the placeholder check below is made on the converted value.
                chkGraph = CmbKtChangeYmd(chkGraph)

                If chkItemTXT = "(월)합 계" Then
                    ypaName &= "합 계"
                    ' Stripping "(월)" lets the item match rows whose Ibwon is "합 계", and the
                    ' stripped text is also what YPlotAreaAdd receives.
                    chkItemTXT = chkItemTXT.Replace("(월)", "")
                    ' Sorted by KtMyung as a string, descending, instead of by amount.
                    Dim tempList As IOrderedEnumerable(Of SimsaResult) = simList.Where(Function(s) s.Ibwon = chkItemTXT).OrderByDescending(Function(s) s.KtMyung)
                    data = tempList.Select(Function(s) New With {s.ChungGu, s.SimsaM, s.JojeongM, s.JojeongB,
                                                           s.SimsaB, s.BoninRe, s.BoninAdd, s.KtMyung}).ToArray

                Else
                    If chkGraph = "" Or chkGraph = "월년도 선택" Then Exit Sub
                    Dim tempList As IOrderedEnumerable(Of SimsaResult) = simList.Where(Function(s) s.KtMyung = chkGraph And s.Ibwon = chkItemTXT).OrderByDescending(Function(s) s.SimsaM)
                    data = tempList.Select(Function(s) New With {s.Gubun, s.ChungGu, s.SimsaM, s.JojeongM, s.JojeongB, s.SimsaB, s.BoninRe, s.BoninAdd}).ToArray
                End If
        End Select

        ' Series points are added before the plot area and chart are built.
        SetSvValue(data, ypaName, CountNumber)

        Graph.YPlotAreaAdd(ypaName, chkItemTXT)
        Graph.ChartAdd()
    End Sub

    Private Sub SetSvValue(GetListValue As Array, YpaName As String, GetTxt As Integer)
        Dim CountNum As Integer
        ' CountNum is the last zero-based row index to plot: GetTxt 3 with 10 rows gives 2, so
        ' rows 0 to 2 are plotted; GetTxt arrives as Integer, so the Double from SetGraphValue is
        ' converted on the call.
        If GetTxt = 0 Then '전체
            CountNum = GetListValue.Length - 1
        Else
            CountNum = GetTxt - 1
        End If

        ' Caps the index at the last row, so a count of 50 with 10 rows plots all 10. An empty
        ' array gives -1 and the loop never runs. A negative GetTxt gives a negative index that
        ' never equals ListCount, so every row is plotted.
        If CountNum > GetListValue.Length - 1 Then CountNum = GetListValue.Length - 1

        Dim ListCount As Integer = -1
        ' Items are typed Object and read by late binding, so members of the anonymous types are
        ' found by name; VB ignores case here, so item.chungGu reads ChungGu.
        For Each item In GetListValue
            Dim GetYpaName As String = GetGraphCategoryName(item, YpaName) '과목명 가져오기
            ListCount += 1
            For i As Integer = 0 To s1Name.Length - 1
                Dim GetChungGubun As Single = 0
                ' Any s1Name entry that is not one of these seven names is plotted as 0.
                Select Case s1Name(i)
                    Case "청구액" : GetChungGubun = item.chungGu
                    Case "심사결정액" : GetChungGubun = item.SimsaM
                    Case "조정금액" : GetChungGubun = item.JojeongM
                    Case "조정비율" : GetChungGubun = item.JojeongB
                    Case "심사보류액" : GetChungGubun = item.SimsaB
                    Case "본인환급금" : GetChungGubun = item.BoninRe
                    Case "본인추가금" : GetChungGubun = item.BoninAdd
                End Select

                Graph.YSeriesAdd(GetYpaName, GetChungGubun, s1Name(i))
            Next
            ' The check comes after the row's series are added, so the row at index CountNum is
            ' still plotted.
            If CountNum = ListCount Then Exit Sub
        Next

    End Sub

    Private Function GetGraphCategoryName(s As Object, YpaName As String) As String
        Dim Result As String

        Select Case YpaName
            Case "월별합 계"
                ' KtMyung is read as year digits in characters 1–2 and month digits in characters
                ' 3–4, each trimmed, joined as "<yy>년 <mm>월".
                Result = Strings.Left(Trim(s.KtMyung), 2) & "년" & " " & Mid(Trim(s.KtMyung), 3, 2) & "월"
            Case "과목별합 계"
                Result = s.KtMyung
            Case Else
                Result = s.Gubun
        End Select

        Return Result
    End Function

    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        ' sender carries the series-kind text; unrecognised text leaves the series type unchanged,
        ' and the chart is redrawn through SetValue only once s1Name has been set.
        Select Case sender
            Case "bar" : Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.bar)
            Case "line" : Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar" : Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Cluster)
            Case "Point" : Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Point)
            Case "Area" : Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Area)
        End Select
        If s1Name IsNot Nothing Then SetValue()
    End Sub

    ''' <summary>
    ''' Arguments map by position: Jojung to JojeongM, Joyul to JojeongB, Boryu to SimsaB, BonMinus
    ''' to BoninRe, BonAdd to BoninAdd, cmbKtitem to KtMyung.
    ''' </summary>
    Private Sub GetSimsaListValue(Gubun As String, Ibwon As String, Chung As Single, Simsa As Single,
                                  Jojung As Single, Joyul As Single, Boryu As Single, BonMinus As Single,
                                  BonAdd As Single, Optional ByVal cmbKtitem As String = "")
        simList.Add(New SimsaResult(Gubun, Ibwon, Chung, Simsa, Jojung, Joyul, Boryu, BonMinus, BonAdd, cmbKtitem))
    End Sub
    Private Sub TongCmkItemAdd()
        ' These seven texts are the same strings that SetSvValue's Select Case matches against
        ' s1Name, so they must be kept in step with it.
        TongGraph1.cmkGraphItemAdd("청구액", "청구액")
        TongGraph1.cmkGraphItemAdd("심사결정액", "심사결정액")
        TongGraph1.cmkGraphItemAdd("조정금액", "조정금액")
        TongGraph1.cmkGraphItemAdd("조정비율", "조정비율")
        TongGraph1.cmkGraphItemAdd("심사보류액", "심사보류액")
        TongGraph1.cmkGraphItemAdd("본인환급금", "본인환급금")
        TongGraph1.cmkGraphItemAdd("본인추가금", "본인추가금")
    End Sub
    Private Sub TongChkGraphChecked(bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub
    Private Sub TongCmbMyungItemAdd(Gubun() As String)
        ' Existing items are cleared first, so repeated calls replace the list rather than extend
        ' it.
        TongGraph1.cmbMyungItemClear()
        TongGraph1.cmbGraphItemsAdd(Gubun)
    End Sub

    ''' <summary>
    ''' A totals row whose amounts are Double and whose three count fields are Integer, unlike the
    ''' Single figures in SimsaResult.
    ''' </summary>
    Public Structure SimsaTotal
        Dim Saup As String
        Dim Ym As String
        Dim Weibgu As String
        Dim Gubun As String
        Dim Yuhyung As String
        Dim Kwamok As String
        Dim Saupkiho As String
        Dim Gubunmyung As String
        Dim saupMyung As String
        Dim Chong As Double
        Dim Chung As Double
        Dim Bon As Double
        Dim Jang As Double
        Dim Daebul As Double
        Dim CT As Double
        Dim Sogae1 As Double
        Dim Sogae2 As Double
        Dim rSogae1 As Double
        Dim rSogae2 As Double
        Dim rChong As Double
        Dim rChung As Double
        Dim rBon As Double
        Dim rJang As Double
        Dim rDaebul As Double
        Dim rSutak As Double
        Dim rSimsa As Double
        Dim BonAdd As Double
        Dim BonMinus As Double
        Dim Boryu As Double
        Dim Count As Integer
        Dim jCount As Integer
        Dim bCount As Integer
        Dim Simsa As Double
        Dim jSimsa As Double
        Dim jChung As Double
        Dim pChongKumak As Double
        Dim pChungKumak As Double
        Dim pBonKumak As Double
        Dim pbChungKumak As Double
        Dim rpChongKumak As Double
        Dim rpChungKumak As Double
        Dim rpBonKumak As Double
        Dim rpbChungKumak As Double
    End Structure
End Class
