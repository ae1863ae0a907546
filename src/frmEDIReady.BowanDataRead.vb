' Loads the rows of a per-file search table, named "gi" plus deR.dbGFile, into the first sheet of
' sprMyungdan, filtered by the week, saup, weibgu, yuhyung range and optional saupkiho held in
' deR. The user then corrects the 명일련, 접수번호 and 보완사유 cells. BowanDataRead does the load, shows its
' progress in cBar, and stops early once _frmChungGu.subFormEnd is set. On Enter, the DialogKey
' handler moves the active cell through columns 7, 8 and 9. EnterCell turns a 보완사유 cell into an
' editable combo built by BowanSayuComboSet from the ed table, whose site code follows
' deR.dbSYuhyung.
Imports ComPublic.Rtns
Imports cspDrawPrint
Imports cspModCommon.modCommon
Imports cspModComRecord.modRecordSet
Imports cspModComSpread.modSpread
Imports cspModels
Imports cspModels.modelMt
Imports cspRefInterface
Imports cspRefInterface.infoTyChk
Imports cspVarSetup
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports GrapeCity.Win.MultiRow
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    Public Sub BowanDataRead()
        ' With an empty dbChasu the method returns before clearing, so the sheet keeps whatever it
        ' already showed.
        If deR.dbChasu = "" Then Return
        Dim myungdanSheet As SheetView = sprMyungdan.Sheets(0)
        ' Clears the values of every cell while keeping cell types and formatting; the row count
        ' is set again later from the query result.
        myungdanSheet.ClearRange(0, 0, myungdanSheet.RowCount, myungdanSheet.ColumnCount, True)
        Dim str As String = "gi" & deR.dbGFile
        If Not TableExist(myCon, "gumsaek", deR.dbGDbName, str, False) Then

            ' The "0000년 00월" numeric format splits a six-digit dbYm into four digits before 년 and
            ' two before 월.
            Msg(Format(Val(deR.dbYm), "0000년 00월") & " " & deR.dbChasu & "차 검색자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The subquery returns the first ed_myung whose code equals gi_sayu, or NULL when none
        ' matches; the alias edMyung is later read as "edmyung", which works because DataTable
        ' column lookup ignores case.
        Dim sqlString As String = _
           " SELECT *, " & _
           " ( SELECT ed_myung FROM cs2002.ed WHERE ed_gubun = 'B' AND ed_code = gi_sayu AND ed_sebucode = '' LIMIT 1) edMyung " & _
           "FROM " & str & " "

        ' Appending "" turns a Nothing field into an empty string before escaping, so each filter
        ' value is always a quoted string literal.
        sqlString += vbCrLf & " WHERE gi_week = '" & MySqlHelper.EscapeString(deR.dbWeek & "") & "' "
        sqlString += vbCrLf & " AND gi_saup = '" & MySqlHelper.EscapeString(deR.dbSaup & "") & "' "
        sqlString += vbCrLf & " AND gi_weibgu = '" & MySqlHelper.EscapeString(deR.dbWeibgu & "") & "' "
        ' The yuhyung bounds compare as strings, so codes must share a width: "07" <= "08" holds,
        ' but "7" sorts after "10".
        sqlString += vbCrLf & " AND gi_yuhyung >= '" & MySqlHelper.EscapeString(deR.dbSYuhyung & "") & "' ANd gi_yuhyung <= '" & MySqlHelper.EscapeString(deR.dbEYuhyung & "") & "' "
        ' Only a value that Val reads as positive adds the saupkiho filter; "0", blank or
        ' non-numeric text leaves it out.
        If Val(deR.dbJaboKiho) > 0 Then
            sqlString += vbCrLf & " AND gi_saupkiho = '" & MySqlHelper.EscapeString(deR.dbJaboKiho & "") & "' "
        End If
        sqlString += vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC"

        Dim dtS As DataTable = My_SELECT(myCon, sqlString, deR.dbGDbName)
        If dtS.Rows.Count = 0 Then
            Msg(Format(Val(deR.dbYm), "0000년 00월") & " " & deR.dbChasu & "차 검색자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            dtS = Nothing
            Exit Sub
        End If

        Dim rsCount As Long = dtS.Rows.Count
        cBar.Visible = True
        cBar.IsRunning = True
        cBar.Maximum = 100
        ' Sizing the sheet to the result count lets sCount address rows one-to-one with the
        ' DataTable rows.
        myungdanSheet.RowCount = rsCount

        Dim sCount As Long = 0
        For Each dR As DataRow In dtS.Rows
            ' DoEvents keeps the form responsive and lets subFormEnd change mid-loop; returning
            ' then leaves the sheet partly filled.
            Application.DoEvents()
            If _frmChungGu.subFormEnd Then
                cBar.Visible = False
                Return
            End If
            Dim sChartNo As String = Trim(dR.Item("gi_chart") & "")
            Dim sYuhyung As String = Trim(dR.Item("gi_yuhyung") & "")
            Dim sSuName As String = Trim(dR.Item("gi_suname") & "")
            ' These amount columns are cast directly to Double, so a DBNull here raises an error,
            ' unlike the text columns that have "" appended first.
            Dim nChong As Double = dR.Item("gi_chong")
            Dim nBon As Double = dR.Item("gi_bon")
            Dim nChung As Double = dR.Item("gi_chung")
            Dim sAckGubun As String = Trim(dR.Item("gi_ackgubun") & "")
            Dim sInymd As String = Trim(dR.Item("gi_inymd") & "")
            myungdanSheet.Cells(sCount, myungdanSheet.Columns("차트번호").Index).Text = sChartNo
            myungdanSheet.Cells(sCount, myungdanSheet.Columns("유형").Index).Text = sYuhyung
            myungdanSheet.Cells(sCount, myungdanSheet.Columns("성명").Index).Text = sSuName
            ' "#,0" adds thousands separators and drops decimals, e.g. 1234567 shows as
            ' "1,234,567".
            myungdanSheet.Cells(sCount, myungdanSheet.Columns("총진료비").Index).Text = Format(Val(nChong), "#,0")
            myungdanSheet.Cells(sCount, myungdanSheet.Columns("본인부담").Index).Text = Format(Val(nBon), "#,0")
            myungdanSheet.Cells(sCount, myungdanSheet.Columns("청구액").Index).Text = Format(Val(nChung), "#,0")
            ' Codes 1 to 5 map to rate labels; any other code leaves the cell blank from the
            ' earlier clear.
            If Trim(sAckGubun) = "1" Then
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("율/액").Index).Text = "20%특례"
            ElseIf Trim(sAckGubun) = "2" Then
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("율/액").Index).Text = "정 율"
            ElseIf Trim(sAckGubun) = "3" Then
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("율/액").Index).Text = "정 액"
            ElseIf Trim(sAckGubun) = "4" Then
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("율/액").Index).Text = "노 인"
            ElseIf Trim(sAckGubun) = "5" Then
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("율/액").Index).Text = "10%특례"
            End If
            ' A positive value is zero-padded to five digits, e.g. 42 becomes "00042"; zero,
            ' negative or non-numeric values show blank.
            If IsNumeric(Trim(dR.Item("gi_beforeilyun") & "")) Then
                If dR.Item("gi_beforeilyun") > 0 Then
                    Dim sMyungil As String = Format(Val(Trim(dR.Item("gi_beforeilyun") & "")), "00000")
                    myungdanSheet.Cells(sCount, myungdanSheet.Columns("명일련").Index).Text = sMyungil
                Else
                    myungdanSheet.Cells(sCount, myungdanSheet.Columns("명일련").Index).Text = ""
                End If
            Else
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("명일련").Index).Text = ""
            End If

            ' A numeric gi_etc3 takes precedence as the receipt number; otherwise gi_jupsuno is
            ' shown.
            If IsNumeric(Trim(dR.Item("gi_etc3") & "")) Then
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("접수번호").Index).Text = Trim(dR.Item("gi_etc3") & "")
            Else
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("접수번호").Index).Text = Trim(dR.Item("gi_jupsuno") & "")
            End If

            ' With no matching ed name only the raw code is shown; otherwise "code name", the same
            ' form as the combo items built in BowanSayuComboSet.
            If IsDBNull(dR.Item("edmyung")) Then
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("보완사유").Index).Text = Trim(dR.Item("gi_sayu") & "")
            Else
                myungdanSheet.Cells(sCount, myungdanSheet.Columns("보완사유").Index).Text = Trim(dR.Item("gi_sayu") & "") & " " & Trim(dR.Item("edmyung") & "")
            End If

            myungdanSheet.Cells(sCount, myungdanSheet.Columns("Dup").Index).Text = dR.Item("gi_dup")
            myungdanSheet.Cells(sCount, myungdanSheet.Columns("Ack").Index).Text = sAckGubun
            myungdanSheet.Cells(sCount, myungdanSheet.Columns("진료일자").Index).Text = sInymd
            ' Uses banker's rounding from CLng: row 49 of 200 gives 24.5, shown as "24%".
            cBar.ProgressText = CLng(sCount / rsCount * 100) & "%"

            sCount += 1
        Next
        dtS = Nothing
        cBar.Visible = False
        myungdanSheet = Nothing

        ' Column 7 is the same index the Enter handler returns to when it starts a new row.
        sprMyungdan.Sheets(0).SetActiveCell(0, 7)
    End Sub


    ''' <summary>
    ''' Handles Enter on sheet 0: a positive 명일련 is padded, takes the 접수번호 of the row above, and
    ''' moves focus to column 8, then 9, then column 7 of the next row.
    ''' </summary>
    Private Sub sprMyungdan_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprMyungdan.DialogKey
        Select Case e.KeyCode
            Case Keys.Enter
                With sprMyungdan.Sheets(0)
                    Dim actRow As Long = .ActiveRowIndex
                    Select Case .ActiveColumnIndex
                        Case .Columns("명일련").Index
                            Dim nMyungil As Long = 0
                            If IsNumeric(.Cells(actRow, .Columns("명일련").Index).Text) Then
                                ' IsNumeric passed, so the text converts implicitly to Long;
                                ' "12.6" becomes 13.
                                nMyungil = .Cells(actRow, .Columns("명일련").Index).Text
                                If nMyungil > 0 Then
                                    .Cells(actRow, .Columns("명일련").Index).Text = Format(Val(nMyungil), "00000")
                                    ' Rows 0 and 1 never copy a receipt number from the row above.
                                    If actRow > 1 Then
                                        Dim sJupsuNo As String = Trim(.Cells(actRow - 1, .Columns("접수번호").Index).Text)
                                        .Cells(actRow, .Columns("접수번호").Index).Text = sJupsuNo
                                    End If
                                    .SetActiveCell(actRow, 8)
                                Else
                                    .Cells(actRow, .Columns("명일련").Index).Text = ""
                                    .SetActiveCell(actRow, .Columns("명일련").Index)
                                End If
                            Else
                                .Cells(actRow, .Columns("명일련").Index).Text = ""
                                .SetActiveCell(actRow, 7)
                            End If
                        Case 8
                            .SetActiveCell(actRow, 9)
                        Case 9
                            .SetActiveCell(actRow + 1, 7)

                    End Select
                End With

        End Select

    End Sub
    Private Sub sprMyungdan_EnterCell(sender As Object, e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprMyungdan.EnterCell
        ' An empty sheet has no cell to attach a combo to, so the handler does nothing.
        If sprMyungdan.ActiveSheet.RowCount = 0 Then

            Return
        End If
        Dim spdHeaderColText = Function(ColHeaderTag As String) As Integer
                                   Return sprMyungdan.ActiveSheet.Columns(ColHeaderTag).Index
                               End Function
        Select Case sprMyungdan.ActiveSheetIndex
            Case 0
                If e.Column = spdHeaderColText("보완사유") Then
                    ' The combo is rebuilt from the database each time a 보완사유 cell is entered.
                    BowanSayuComboSet(e.Row, e.Column)
                End If

        End Select
    End Sub


    ''' <summary>
    ''' Replaces one cell's type with an editable combo that lists "code name" entries from ed,
    ''' where gubun is 'B' and sebucode is empty, for the site chosen by yuhyung.
    ''' </summary>
    Private Sub BowanSayuComboSet(Row As Integer, Col As Integer)
        Dim ComArea As ComboBoxCellType = New ComboBoxCellType With {
            .Editable = True}
        Dim sYearSite = "0"
        Dim list As List(Of String) = New List(Of String)()
        ' The leading blank item lets the user pick an empty reason.
        list.Add(" ")
        ' Only the lower yuhyung bound matters: "07" selects site "1", "08" selects "2", anything
        ' else "0"; the GoTo lands right after the Select, the same as leaving it normally.
        Select Case Trim(deR.dbSYuhyung)
            Case "07"
                sYearSite = "1"
                GoTo BOWAN_SAYU_SET
            Case "08"
                sYearSite = "2"
                GoTo BOWAN_SAYU_SET
            Case Else
                sYearSite = "0"
        End Select
BOWAN_SAYU_SET:
        Dim sqlString As String =
        " SELECT ed_code, ed_myung FROM ed " +
            vbCrLf & " WHERE ed_site = '" & sYearSite & "' " +
            vbCrLf & " AND ed_gubun = 'B' " +
            vbCrLf & " AND ed_sebucode = '' "
        Dim dt As DataTable = My_SELECT(myCon, sqlString, "")

        ' When no codes exist the cell keeps its previous type.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return
        End If

        With sprMyungdan.Sheets(0)
            For Each R As DataRow In dt.Rows
                list.Add(Trim((R("ed_code") & "")) & " " & Trim((R("ed_myung") & "")))
            Next
            ComArea.Items = list.ToArray()
            ' ListWidth sets the drop-down width, and MaxDrop shows at most 15 items before
            ' scrolling.
            ComArea.ListWidth = 500
            ComArea.MaxDrop = 15
            .Cells(Row, Col).CellType = ComArea
        End With
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Disables btnDivide and enables btnReady and btnPrevReady.
    ''' </summary>
    Public Sub EDIReadyButton()
        btnDivide.Enabled = False
        btnReady.Enabled = True
        btnPrevReady.Enabled = True
    End Sub

End Class
