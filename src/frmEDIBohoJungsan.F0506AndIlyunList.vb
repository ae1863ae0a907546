' Shows settlement details for one selected item in FarPoint grids. IlyunListLoad fills sheet 0 of
' sprList from table f0503 and repeats the five lookup keys as columns 6 to 10. Double-clicking a
' row reads those keys back and calls nClear, then F0503Display, F0504Display, F0505Display and
' F0506Display. Each display that returns True turns its tab green. Choosing a tab makes the sheet
' with the same index active in sprF050, which is why F0506Display writes to sheet 1 and colors
' tab 1.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspModComRecord.modComRecord
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmEDIBohoJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " F0506 사용 메서드 "
    ''' <summary>
    ''' Returns True only when f0506 has rows for all seven keys. With no rows, sheet 1 of sprF050
    ''' keeps whatever it showed before. MySQL FORMAT(x, n) returns text rounded to n decimals with
    ''' thousands separators, so the grid gets display strings, not numbers.
    ''' </summary>
    Private Function F0506Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal YeonNO As String, ByVal jIlyun As String, ByVal mIlyun As String) As Boolean
        Dim sSql As String
        Dim dt As DataTable
        sSql = " SELECT f0506_julno,f0506_ssayu,f0506_shcode, f0506_sycode, format(f0506_sdanga, 0), format(f0506_shtoyak, 4), format(f0506_silto, 2), format(f0506_schongto, 0),"
        sSql = sSql & vbCrLf & " format(f0506_skumak, 0),  f0506_jsayu, f0506_jhcode, f0506_jycode, format(f0506_jdanga, 0), format(f0506_jhtoyak, 4), format(f0506_jilto,2),"
        sSql = sSql & vbCrLf & " format( f0506_jchongto,  0),format(f0506_jkumak,0), f0506_bigo FROM f0506 "
        sSql = sSql & vbCrLf & " WHERE f0506_jchasu = '" & SqlText(jChasu) & "' "
        sSql = sSql & vbCrLf & " AND f0506_tymd = '" & SqlText(Tymd) & "' "
        sSql = sSql & vbCrLf & " AND f0506_jupsuno = '" & SqlText(jupsuNO) & "' "
        sSql = sSql & vbCrLf & " AND f0506_chilyun = '" & SqlText(Chilyun) & "' "
        sSql = sSql & vbCrLf & " AND f0506_yeonno = '" & SqlText(YeonNO) & "' "
        sSql = sSql & vbCrLf & " AND f0506_jilyun = '" & SqlText(jIlyun) & "' "
        sSql = sSql & vbCrLf & " AND f0506_milyun = '" & SqlText(mIlyun) & "' "
        sSql = sSql & vbCrLf & " ORDER BY f0506_julno ASC "
        dt = My_SELECT(myCon, sSql, "")
        If dt.Rows.Count = 0 Then
            dt = Nothing
            F0506Display = False
        Else
            Me.sprF050.Sheets(1).DataSource = dt

            ' Each row gets 10% more than its preferred height; for example, a preferred height of
            ' 20 becomes 22.
            For i As Integer = 0 To sprF050.Sheets(1).RowCount - 1
                sprF050.Sheets(1).Rows(i).Height = sprF050.Sheets(1).GetPreferredRowHeight(i) * 1.1
            Next
            dt = Nothing
            F0506Display = True
        End If
        Exit Function

    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. Any other value is passed through MySqlHelper.EscapeString
    ''' so it can sit inside the single-quoted literals that these queries build.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function
#End Region
    ''' <summary>
    ''' The CASE expressions have no ELSE, so any code value not listed shows as NULL.
    ''' </summary>
    Private Sub IlyunListLoad(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal YeonNO As String)
        Dim sSql As String
        Dim dt As DataTable
        sSql = " SELECT CASE WHEN f0503_gubun ='1' then '환급'"
        sSql = sSql & vbCrLf & " WHEN f0503_gubun = '2' then '환수'"
        sSql = sSql & vbCrLf & " WHEN f0503_gubun = '3' then '환수+환급' end gubun,"

        sSql = sSql & vbCrLf & " CASE WHEN f0503_hyungtae = '1' then '입원'"
        sSql = sSql & vbCrLf & " WHEN f0503_hyungtae = '2' then '외래'"
        sSql = sSql & vbCrLf & " WHEN f0503_hyungtae = '3' then '정신과입원'"
        sSql = sSql & vbCrLf & " WHEN f0503_hyungtae = '4' then '정신과외래'"
        sSql = sSql & vbCrLf & " WHEN f0503_hyungtae = '5' then '정신과낮병동'"
        sSql = sSql & vbCrLf & " WHEN f0503_hyungtae = '8' then '한방입원'"
        sSql = sSql & vbCrLf & " WHEN f0503_hyungtae = '9' then '한방외래'"
        sSql = sSql & vbCrLf & " WHEN f0503_hyungtae = 'A' then '장기요양' end hyungtae,"

        sSql = sSql & vbCrLf & "       f0503_jilyun, f0503_milyun, f0503_suname, "

        sSql = sSql & vbCrLf & " CASE WHEN  f0503_jy ='0' then '정액'  "
        sSql = sSql & vbCrLf & " WHEN  f0503_jy ='1' then '장기정액' "
        sSql = sSql & vbCrLf & " WHEN  f0503_jy ='2' then '장기행위' "
        sSql = sSql & vbCrLf & " WHEN  f0503_jy ='9' then '정율' end jy,  "

        ' The key values are selected as constant columns 6 to 10 so that sprList_CellDoubleClick
        ' can read them back by column index. If columns are added to or removed from this list,
        ' the indexes there must change too.
        sSql = sSql & vbCrLf & " '" & SqlText(jChasu) & "', '" & SqlText(Dtrim(Tymd)) & "', '" & SqlText(jupsuNO) & "', '" & SqlText(Chilyun) & "', '" & SqlText(YeonNO) & "' "
        sSql = sSql & vbCrLf & " FROM f0503 "
        sSql = sSql & vbCrLf & " WHERE f0503_jchasu = '" & SqlText(jChasu) & "' "
        sSql = sSql & vbCrLf & " AND f0503_tymd = '" & SqlText(Tymd) & "' "
        sSql = sSql & vbCrLf & " AND f0503_jupsuno = '" & SqlText(jupsuNO) & "' "
        sSql = sSql & vbCrLf & " AND f0503_chilyun = '" & SqlText(Chilyun) & "' "
        sSql = sSql & vbCrLf & " AND f0503_yeonno = '" & SqlText(YeonNO) & "' "
        ' Rows are grouped by gubun, then hyungtae, then jilyun and milyun, all by their stored
        ' codes rather than their labels.
        sSql = sSql & vbCrLf & " ORDER BY f0503_gubun ASC, f0503_hyungtae ASC, f0503_jilyun ASC, f0503_milyun ASC "
        dt = My_SELECT(myCon, sSql, "")
        ' An empty result returns early and leaves sprList showing its previous data.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        Else
            Me.sprList.Sheets(0).DataSource = dt
            dt = Nothing
        End If

    End Sub

    Private Sub sprList_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick

        ' Double-clicks on the column header are ignored; the CellClick handler uses header clicks
        ' for sorting instead.
        If e.ColumnHeader Then Exit Sub

        Dim spr As SheetView = sprList.Sheets(0)
        Dim jChasu, chilyun, yeonno, jIlyun, mIlyun, tymd, jupsuno As String

        jIlyun = Trim(spr.Cells(e.Row, 2).Text)
        mIlyun = Trim(spr.Cells(e.Row, 3).Text)
        jChasu = Trim(spr.Cells(e.Row, 6).Text)
        ' The dashes are removed from column 7 before its text is used as the tymd key.
        tymd = Replace(spr.Cells(e.Row, 7).Text, "-", "")

        jupsuno = Trim(spr.Cells(e.Row, 8).Text)
        ' Rows with no jupsuno stop here, before nClear or any display call runs.
        If Trim(jupsuno) = "" Then Exit Sub

        chilyun = Trim(spr.Cells(e.Row, 9).Text)
        yeonno = Trim(spr.Cells(e.Row, 10).Text)
        spr = Nothing

        nClear()
        F0503Display(jChasu, tymd, jupsuno, chilyun, yeonno, jIlyun, mIlyun)
        ' The tab numbers differ from the call order: F0504 colors tab 0, F0505 colors tab 2 and
        ' F0506 colors tab 1.
        If F0504Display(jChasu, tymd, jupsuno, chilyun, yeonno, jIlyun, mIlyun) Then
            CType(Me.tabF050.Tabs(0), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background =
                New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
        End If
        If F0505Display(jChasu, tymd, jupsuno, chilyun, yeonno, jIlyun, mIlyun) Then
            CType(Me.tabF050.Tabs(2), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background =
                New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
        End If
        If F0506Display(jChasu, tymd, jupsuno, chilyun, yeonno, jIlyun, mIlyun) Then
            CType(Me.tabF050.Tabs(1), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background =
                New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
        End If


    End Sub

    Private Sub tabF050_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) _
        Handles tabF050.SelectedTabChanged

        ' The tab index is used directly as the sheet index, so the tabs and the sheets of sprF050
        ' must stay in the same order.
        sprF050.ActiveSheetIndex = tabF050.SelectedTabIndex

    End Sub

    Private Sub sprJungsanList_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles sprJungsanList.CellClick

    End Sub

    Private Sub dtpYm_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpYm.CloseUp
        ' JupsuListLoad runs only when formLoad is True.
        If formLoad Then
            JupsuListLoad()
        End If
    End Sub


    Private Sub sprList_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        If e.ColumnHeader Then
            ' Clicking a header sorts the list through SpreadSort; clicks on other cells do
            ' nothing here.
            Call SpreadSort(sprList, e)
        End If
    End Sub

End Class
