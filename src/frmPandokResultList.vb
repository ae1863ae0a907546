' Fills the result grid with report rows for one chart number over a date range. readingResultList
' stores the chart and range in public fields and loads at once, and the Find button reloads from
' those same fields. Loading first reads gd09 rows for the chart and range. For each distinct
' site, chart and date among them, it reads breport rows and writes one grid row per report row.
' The date, visit type and part columns are left blank when they repeat the row above.
Imports cs = cspModCommon.modCommon
Imports csCom = cspModComRecord.modComRecord
Imports csSpd = cspModComSpread.ModComSpd
Imports MySql.Data.MySqlClient
Public Class frmPandokResultList

    ''' <summary>
    ''' The range ends are compared as text with gd_ymd, both inclusive, so they must use the
    ''' column's own digit layout.
    ''' </summary>
    Public Symd As String
    Public Eymd As String
    Public Chart As String

    Public Sub firstSetting()
        cs.ComNameSeek()
    End Sub

    ''' <summary>
    ''' The fields set here stay after the load, so a later Find click repeats this same query.
    ''' </summary>
    Public Sub readingResultList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String)

        Chart = sChart
        Symd = sSymd
        Eymd = sEymd
        readingResult()

    End Sub

    Private Sub readingResult()

        Dim sQuery As String = ""
        Dim Rs As DataTable
        Dim Rs1 As DataTable
        Dim myRow As DataRow
        Dim myRow1 As DataRow

        Dim sSymd As String = ""                            '검사일자
        Dim sWeibgu As String = ""                          '외입
        Dim sPartcode As String = ""                        '부위코드
        Dim sTmp As String = ""
        Dim sTmp1 As String = ""

        Dim mySheet As FarPoint.Win.Spread.SheetView = sprPandokResult.ActiveSheet '스프레드 시트 설정

        Dim WSREC As csCom.gdRecord   'record 구조 변수
        Dim iRow As Integer
        ' Keys are site, chart and date joined by tabs. Several gd09 rows for one date, such as
        ' one per gd_weibgu value, then load that date's breport rows only once.
        Dim sDone As New System.Collections.Generic.HashSet(Of String)

        ' The grid is emptied before the query, so an empty result leaves a blank grid rather than
        ' old rows.
        If mySheet.RowCount > 0 Then
            mySheet.RemoveRows(0, mySheet.RowCount)
        End If
        mySheet.RowCount = 0
        mySheet = Nothing
        sQuery = " SELECT * FROM gd09 "
        sQuery = sQuery & " WHERE gd_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "     'Chart
        sQuery = sQuery & " AND gd_gubun = '09' "
        sQuery = sQuery & " AND gd_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        sQuery = sQuery & " AND gd_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        sQuery = sQuery & " AND gd_dc <> '1' "
        ' Only the date direction follows the listAscending flag. The ties are always broken by
        ' gd_weibgu and then gd_gubun, both ascending.
        sQuery = sQuery & " ORDER BY gd_ymd " & IIf(cs.WSREC.listAscending = True, "ASC", "DESC") & ", gd_weibgu ASC, gd_gubun ASC "
        Rs = cs.My_SELECT(cs.myCon, sQuery, "")
        If Rs.Rows.Count = 0 Then
            Rs = Nothing
            Exit Sub
        End If

        ' Starts at -1 so the first increment writes row 0. It keeps counting across all dates.
        iRow = -1
        With sprPandokResult.ActiveSheet
            For Each myRow In Rs.Rows
                System.Windows.Forms.Application.DoEvents()
                WSREC = csCom.gdReadFromRs(myRow)   'record 구조 변수
                If Not sDone.Add(WSREC.Saup & vbTab & WSREC.Chart & vbTab & WSREC.Ymd) Then Continue For
                sQuery = " SELECT * FROM breport "
                sQuery = sQuery & " WHERE bre_saup = '" & MySqlHelper.EscapeString(WSREC.Saup & "") & "' "
                sQuery = sQuery & " AND bre_chart = '" & MySqlHelper.EscapeString(WSREC.Chart & "") & "' "     'Chart
                sQuery = sQuery & " AND bre_ymd = '" & MySqlHelper.EscapeString(WSREC.Ymd & "") & "' "
                sQuery = sQuery & " AND bre_dc <> '1' "
                sQuery = sQuery & " ORDER BY bre_num ASC, bre_weibgu ASC, bre_yuhyung ASC, bre_jinchal ASC, bre_dup ASC "
                Rs1 = cs.My_SELECT(cs.myCon, sQuery, "")
                If Rs1.Rows.Count = 0 Then
                    Rs1 = Nothing
                Else
                    For Each myRow1 In Rs1.Rows
                        iRow = iRow + 1
                        ' The grid grows in blocks of 100. For example, at iRow 99 with RowCount
                        ' 100 the test is true and the count becomes 200. Spare rows are trimmed
                        ' after the loop.
                        If .RowCount <= iRow + 1 Then .RowCount = .RowCount + 100
                        ' sPartcode holds the report date, not a part code. sSymd holds
                        ' bre_balhangymd, which is shown in column 2.
                        sPartcode = Trim(myRow1!bre_ymd & "")
                        sSymd = Trim(myRow1!bre_balhangymd & "")
                        '2:검사일자
                        If Trim(sTmp) <> Trim(sPartcode) Then
                            ' The value is made numeric and split by the mask, so an eight-digit
                            ' value gets dashes after its fourth and sixth digits.
                            .Cells(iRow, 0).Value = Format(cs.myVal(sPartcode), "0000-00-00")
                            sTmp = Trim(sPartcode)
                            sWeibgu = ""
                            sTmp1 = ""
                        End If
                        '3:외입
                        If Trim(sWeibgu) <> Trim(myRow1!bre_weibgu & "") Then
                            ' Only the value "1" shows 입원. Any other value, including empty, shows
                            ' 외래.
                            If Trim(myRow1!bre_weibgu & "") = "1" Then
                                .Cells(iRow, 1).Value = "입원"
                            Else
                                .Cells(iRow, 1).Value = "외래"
                            End If
                            ' The column 2 date is written only when the visit type changes, so it
                            ' is blank on rows that repeat the type.
                            .Cells(iRow, 2).Value = Format(cs.myVal(sSymd), "0000-00-00")
                            sWeibgu = Trim(myRow1!bre_weibgu & "")
                        End If
                        '4:부위
                        If Trim(sTmp1) <> Trim(myRow1!bre_yscode & "") Then
                            .Cells(iRow, 3).Value = Trim(myRow1!bre_yscode & "")
                            .Cells(iRow, 4).Value = Trim(myRow1!bre_myung & "")
                            sTmp1 = Trim(myRow1!bre_yscode & "")
                        End If
                        'bre_num                    '촬영번호 = 판독번호
                        .Cells(iRow, 5).Value = Trim(myRow1!bre_num & "")
                        'bre_result                 '판독결과
                        .Cells(iRow, 6).Value = Trim(myRow1!bre_result & "")
                        'bre_docname                '판독의명
                        .Cells(iRow, 7).Value = Trim(myRow1!bre_docname & "")

                        ' Each row is resized to fit its contents, such as a long multi-line
                        ' result.
                        .Rows(iRow).Height = .Rows(iRow).GetPreferredHeight()
                    Next
                    Rs1 = Nothing
                End If
            Next
            ' Cuts the count back to the last row holding data, dropping the unused part of the
            ' last 100-row block.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With
        Rs = Nothing


    End Sub

    Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click
        readingResult()
    End Sub

End Class
