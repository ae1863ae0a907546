' Lists received EDI records from one of several database tables in the spreadsheet grid `spr` so
' the user can pick one. The caller passes a table key to DataLoad, which queries through
' modCommon.My_SELECT, rebuilds sheet 0 and reports whether anything was found. Double-clicking a
' row copies that row's cells into the four Friend fields and closes the form, which then disposes
' itself. The fields are left for the caller to read after that. Right-clicking a column header
' hands that column to modCommon.SprSearchShow.
Imports cspModCommon
Imports cspModComSpread

Public Class frmEDIReceiveSeek

    ''' <summary>
    ''' The selected row's values, written only by the double-click handler; they stay Nothing if
    ''' the form is closed another way.
    ''' </summary>
    Friend EvNum As String
    Friend EvYmd As String
    Friend EvJupNO As String
    Friend EvJinYuhyung As String

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so the form's controls already exist when the spreadsheet
        ' cursor is set.
        Call modComSpread.SpreadSetCursor(Me)
    End Sub
    ''' <summary>
    ''' Loads the grid for the key f0201, f0601, f0611, f1101 or h0611; any other key leaves the
    ''' grid empty and returns False. An empty result exits early, so the function's default return
    ''' value False is used and the assignment at Out is skipped.
    ''' </summary>
    Friend Function DataLoad(ByVal FileGubun As String) As Boolean

        Dim i As Integer
        Dim Rtn As Boolean = False
        Dim reDs As DataTable

        Dim strSql As String
        Dim ImsiStr As String

        With spr.Sheets(0)
            ' Clears rows left from an earlier call before any branch fills the sheet again.
            .RowCount = 0
        End With

        '========================[[ 청구번호 ]]========================
        If FileGubun = "f0201" Then

            ' Joins header and detail rows on the chasu column, with the newest chasu listed
            ' first; DISTINCT removes repeated detail combinations.
            strSql = " SELECT DISTINCT f0201_schasu, f0201_tymd, f0202_jupnum, f0202_jinyuhyung, f0202_cnum "
            strSql = strSql + " FROM f0201, f0202 "
            strSql = strSql + " WHERE f0201_schasu = f0202_schasu "
            strSql = strSql + " ORDER BY f0201_schasu DESC, f0201_tymd DESC, f0202_jupnum ASC "

            reDs = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)

            If reDs.Rows.Count = 0 Then
                reDs = Nothing
                Exit Function
            End If
            Rtn = True
            ' Sizes the grid to the result up front, and i then indexes grid rows in step with
            ' result rows.
            spr.Sheets(0).RowCount = reDs.Rows.Count

            Dim rRow As DataRow
            Dim vTyoung As String
            Dim suupgbn As Integer
            Dim strsuupgbn As String
            Dim hanbang As String
            Dim vIihang As String
            For Each rRow In reDs.Rows

                vTyoung = Trim(rRow("f0202_jinyuhyung") & "")

                ' Defaults to the outpatient category; a "D" at position 7 of cnum switches the
                ' row to the DRG inpatient label.
                vIihang = "2" '외래

                ' Example: cnum "123456D012" has "D" at position 7, so positions 8–10 give "012",
                ' which is 12 and shows as "123456-0012". Without the D, "1234560123" takes
                ' positions 7–10, "0123", which is 123 and shows as "123456-0123". A non-numeric
                ' slice gives 0 and shows as "-0000".
                strsuupgbn = Mid(Trim(rRow("f0202_cnum") & ""), 7, 1)
                If UCase(strsuupgbn) = "D" Then
                    vIihang = "1"  '입원

                    strsuupgbn = Mid(Trim(rRow("f0202_cnum") & ""), 8, 3)
                    suupgbn = 0
                    If IsNumeric(strsuupgbn) = True Then
                        ' Assigns the string slice to an Integer through implicit conversion; the
                        ' IsNumeric check guards it.
                        suupgbn = Mid(Trim(rRow("f0202_cnum") & ""), 8, 3)
                    End If
                Else

                    strsuupgbn = Mid(Trim(rRow("f0202_cnum") & ""), 7, 4)
                    suupgbn = 0
                    If IsNumeric(strsuupgbn) = True Then
                        suupgbn = Mid(Trim(rRow("f0202_cnum") & ""), 7, 4)
                    End If

                End If

                hanbang = ""
                ' When chasuHanbangSeek returns True for this cnum, "한방" is prefixed to the labels
                ' that use hanbang.
                If modEDIResult.chasuHanbangSeek(Trim(rRow("f0202_cnum") & "")) = True Then
                    hanbang = "한방"
                End If

                With spr.Sheets(0)

                    .Cells(i, 0).Value = Trim(rRow("f0201_schasu") & "")
                    ' myVal turns the date text into a number so the mask can insert dashes, e.g.
                    ' 12345678 becomes "1234-56-78"; the double-click handler strips the dashes
                    ' again.
                    .Cells(i, 1).Value = Format(modCommon.myVal(Trim(rRow("f0201_tymd") & "")), "####-##-##")
                    .Cells(i, 2).Value = Trim(rRow("f0202_jupnum") & "")
                    .Cells(i, 3).Value = Strings.Left(Trim(rRow("f0202_cnum") & ""), 6) & "-" & Format(suupgbn, "0000")

                    ' The category chooses the label in column 4. A visit-type code with no
                    ' matching Case leaves column 4 empty.
                    ImsiStr = Trim(vIihang)
                    Select Case Trim(ImsiStr)
                        Case "1" : .Cells(i, 4).Value = "DRG 입원"

                        Case "2"

                            ImsiStr = UCase(vTyoung)
                            Select Case ImsiStr
                                Case "1" : .Cells(i, 4).Value = hanbang & "보험입원"
                                Case "2" : .Cells(i, 4).Value = hanbang & "보험외래"
                                Case "3" : .Cells(i, 4).Value = "정신과정액 입원"
                                Case "4" : .Cells(i, 4).Value = "정신과정액 외래"
                                Case "5" : .Cells(i, 4).Value = "정신과정액 낮병동"
                                Case "8" : .Cells(i, 4).Value = "한방보험입원"
                                Case "9" : .Cells(i, 4).Value = "한방보험외래"
                                Case "A" : .Cells(i, 4).Value = hanbang & "장기요양"
                                Case "H" : .Cells(i, 4).Value = "혈액투석정액"
                            End Select
                            ' Column 5 keeps the raw visit-type code, which the double-click
                            ' handler returns as EvJinYuhyung.
                            .Cells(i, 5).Value = Trim(vTyoung)

                        Case "3" : .Cells(i, 4).Value = "검체검사공급내역통보서"
                        Case "4" : .Cells(i, 4).Value = "구입내역통보서"
                        Case "5" : .Cells(i, 4).Value = "PACS"
                        Case "6" : .Cells(i, 4).Value = "정신과정액"
                            .Cells(i, 5).Value = Trim(vTyoung)
                        Case "7" : .Cells(i, 4).Value = "노숙자및외국인근로자"
                        Case "8" : .Cells(i, 4).Value = hanbang & "장기요양"
                            .Cells(i, 5).Value = Trim(vTyoung)
                    End Select

                End With

                i = i + 1

            Next

        Else

            '========================[[ 명세서 ]]========================
            If FileGubun = "f0601" Then

                ' Same query shape as the f0201 branch, but on f0601/f0602.
                strSql = " SELECT DISTINCT f0601_schasu, f0601_tymd, f0602_jupnum, f0602_jinyuhyung, f0602_cnum "
                strSql = strSql + " FROM f0601, f0602 "
                strSql = strSql + " WHERE f0601_schasu = f0602_schasu "
                strSql = strSql + " ORDER BY f0601_schasu DESC, f0601_tymd DESC, f0602_jupnum ASC "

                reDs = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)

                If reDs.Rows.Count = 0 Then
                    reDs = Nothing
                    Exit Function
                End If
                Rtn = True
                spr.Sheets(0).RowCount = reDs.Rows.Count

                Dim rRow As DataRow
                Dim suupgbn As Integer
                Dim hanbang As String
                For Each rRow In reDs.Rows

                    suupgbn = 0
                    ' This branch has no "D" check: positions 7–10 of cnum are always used, with 0
                    ' for a non-numeric slice.
                    If (IsNumeric(Mid(Trim(rRow("f0602_cnum") & ""), 7, 4))) Then suupgbn = Mid(Trim(rRow("f0602_cnum") & ""), 7, 4)

                    hanbang = ""
                    If modEDIResult.chasuHanbangSeek(Trim(rRow("f0602_cnum") & "")) = True Then
                        hanbang = "한방"
                    End If

                    With spr.Sheets(0)
                        .Cells(i, 0).Value = Trim(rRow("f0601_schasu") & "")
                        .Cells(i, 1).Value = Format(modCommon.myVal(Trim(rRow("f0601_tymd") & "")), "####-##-##")
                        .Cells(i, 2).Value = Trim(rRow("f0602_jupnum") & "")
                        .Cells(i, 3).Value = Strings.Left(Trim(rRow("f0602_cnum") & ""), 6) & "-" & Format(suupgbn, "0000")

                        ' Column 5 is never written in this branch, so EvJinYuhyung comes back
                        ' empty for these rows.
                        ImsiStr = Trim(rRow("f0602_jinyuhyung") & "")
                        Select Case ImsiStr
                            Case "1" : .Cells(i, 4).Value = hanbang & "의료급여입원"
                            Case "2" : .Cells(i, 4).Value = hanbang & "의료급여외래"
                            Case "3" : .Cells(i, 4).Value = "정신과정액 입원"
                            Case "4" : .Cells(i, 4).Value = "정신과정액 외래"
                            Case "5" : .Cells(i, 4).Value = "정신과정액 낮병동"
                            Case "8" : .Cells(i, 4).Value = "한방의료급여입원"
                            Case "9" : .Cells(i, 4).Value = "한방의료급여외래"
                            Case "A" : .Cells(i, 4).Value = hanbang & "장기요양"
                        End Select

                    End With

                    i = i + 1

                Next

            Else
                '========================[[ 구입내역 ]]========================
                If FileGubun = "f0611" Then

                    ' Only chasu and date are read, with no DISTINCT, and rows are ordered by date
                    ' only.
                    strSql = " select  f0611_schasu ,  f0611_tymd  from   f0611 "
                    strSql = strSql + " ORDER BY f0611_tymd DESC "

                    reDs = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)

                    If reDs.Rows.Count = 0 Then
                        reDs = Nothing
                        Exit Function
                    End If
                    Rtn = True
                    spr.Sheets(0).RowCount = reDs.Rows.Count

                    Dim rRow As DataRow
                    For Each rRow In reDs.Rows

                        With spr.Sheets(0)
                            If IsDBNull(rRow("f0611_schasu")) = False Then
                                ' Rows with a null chasu are skipped and do not advance i, so kept
                                ' rows stay contiguous and trailing nulls are trimmed. Example:
                                ' three rows with the second null give RowCount 3, then 1, then 2.
                                .RowCount = i + 1
                                .Cells(i, 0).Value = rRow("f0611_schasu")
                                .Cells(i, 1).Value = Format(modCommon.myVal(rRow("f0611_tymd") & ""), "####-##-##")
                                i = i + 1
                            End If
                        End With

                    Next

                End If

            End If

        End If

        '========================[[ 보훈 명세서 ]]========================
        If FileGubun = "f1101" Then

            strSql = " select  f1101_tnum from f1101 "
            strSql = strSql + " ORDER BY f1101_tnum DESC "

            reDs = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)

            If reDs.Rows.Count = 0 Then
                reDs = Nothing
                Exit Function
            End If
            Rtn = True

            With spr.Sheets(0)
                ' Narrows the grid to one 100-wide column for the single field listed here.
                .ColumnCount = 1
                .Columns(0).Width = 100
            End With

            Dim rRow As DataRow
            For Each rRow In reDs.Rows

                With spr.Sheets(0)
                    If IsDBNull(rRow("f1101_tnum")) = False Then
                        .RowCount = i + 1
                        .Cells(i, 0).Value = rRow("f1101_tnum")
                    End If
                End With

                i = i + 1

            Next

        End If
        '========================[[ 영유아검진 ]]========================
        If FileGubun = "h0611" Then

            ' Same single-column pattern as f1101, listing h0611_sinnum in descending order.
            strSql = " select  h0611_sinnum from   h0611 "
            strSql = strSql + " ORDER BY h0611_sinnum DESC "

            reDs = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)

            If reDs.Rows.Count = 0 Then
                reDs = Nothing
                Exit Function
            End If
            Rtn = True

            With spr.Sheets(0)
                .ColumnCount = 1
                .Columns(0).Width = 100
            End With

            Dim rRow As DataRow
            For Each rRow In reDs.Rows

                With spr.Sheets(0)
                    ' As in the f1101 branch, i advances past null values, so a null between
                    ' values leaves a blank grid row.
                    If IsDBNull(rRow("h0611_sinnum")) = False Then
                        .RowCount = i + 1
                        .Cells(i, 0).Value = rRow("h0611_sinnum")
                    End If
                End With

                i = i + 1

            Next

        End If

        reDs = Nothing

Out:

        DataLoad = Rtn

    End Function

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmEDIReceiveSeek_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the form as soon as it closes.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the active row rather than the clicked row in e. Dashes are removed from the date so
    ''' it returns to its stored digit form.
    ''' </summary>
    Private Sub spr_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellDoubleClick
        With spr.Sheets(0)
            EvNum = Trim(.Cells(.ActiveRowIndex, 0).Value)
            EvYmd = Replace(.Cells(.ActiveRowIndex, 1).Value, "-", "")
            EvJupNO = Trim(.Cells(.ActiveRowIndex, 2).Value)
            EvJinYuhyung = Trim(.Cells(.ActiveRowIndex, 5).Value)
        End With

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only a right-click on a column header does anything; the header's text is passed as the
    ''' search label for that column.
    ''' </summary>
    Private Sub spr_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellClick

        With spr.Sheets(0)
            If e.Button = MouseButtons.Right Then
                If e.ColumnHeader = True Then
                    Call modCommon.SprSearchShow(spr, 0, e.Column, .ColumnHeader.Cells(0, e.Column).Text)
                End If
            End If
        End With
    End Sub
End Class
