' Lets the user build a batch of code lines in the sprCode grid and note lines in the sprChamgo
' grid, then on OK turns both grids into the gnsR and gcsR arrays of sbR and closes with Inserted
' set. Code rows are written by gnSpreadInsert and read back by gnSpreadToStructure, so the column
' names used by the two must stay in step, and the same holds for gcSpreadInsert and
' gcSpreadToStructure on the note grid. Pressing Return moves the cursor across a row and
' recalculates it with kumakCalculate, while the 급여구분 combo reruns the code lookup through
' guChangeSetting. Notes come back from a non-modal frmSimsaChamgo through a delegate. ysStopSeek,
' ysRepSeek and selectMessage check a code against the ys, hys and ysrep tables and ask the user
' about its class.
Imports cspCommon.clsCommonFunction
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModels.clsTypes
Imports cspModCommon.modCommon
Imports cspModCommon.clsCalcModule
Imports cspModComSpread.modComSpread
Imports cspCalculate.clsCalculateFunction
Imports cspModels.clsTypes.clsGlobalVariables
Imports cspCommon
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System.Data.OleDb
Imports cspModComRecord.modComRecord.clsComRecInsert


Public Class frmSimsaAddBatch

    ''' <summary>
    ''' Receives the converted grids in btnOk_Click: gnsR from sprCode, gcsR from sprChamgo, and
    ''' Exist. firstSetting resets it before the form is used.
    ''' </summary>
    Friend sbR As simsaBatchRecord
    ''' <summary>
    ''' Supplies the values read throughout the form: dbYm for note dates, dbYh, dbGubun and
    ''' dbYuhyung for lookups and date handling, and dbSde for the code seek. It is passed on
    ''' unchanged to frmSimsaChamgo.
    ''' </summary>
    Friend deR As DBEntri
    ''' <summary>
    ''' Set to True only in btnOk_Click, after at least one code or note row has been converted.
    ''' Cancel or closing the form leaves it as it was.
    ''' </summary>
    Friend Inserted As Boolean
    ''' <summary>The last line number given to a new line (ysCodeInsert); it goes to the Seq column through Dup.</summary>
    Friend gnSeq As Integer

    Public Sub New()

        InitializeComponent()

        ' CellClick is attached here with AddHandler, not through a Handles clause like the other
        ' grid events.
        AddHandler sprCode.CellClick, AddressOf sprCode_CellClick

    End Sub

    ''' <summary>
    ''' Clears sbR and applies SpreadSetCursor to the form. It always returns True.
    ''' </summary>
    Friend Function firstSetting() As Boolean

        sbR.Initialize()

        Call cspModComSpread.modComSpread.SpreadSetCursor(Me)

        Return True

    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Close()

    End Sub

    ''' <summary>
    ''' Disposing on FormClosed releases the form, so callers must read sbR and Inserted before the
    ''' close completes or from a reference that does not depend on the disposed controls.
    ''' </summary>
    Private Sub frmSimsaAddBatch_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub txtChamgo_Click(sender As Object, e As EventArgs) Handles cmdChamgo.Click

        Call chamgoShow("1")

    End Sub

    ''' <summary>
    ''' Signature that frmSimsaChamgo calls to hand back one note. chamgoShow assigns chamgoCallBack
    ''' to it.
    ''' </summary>
    Public Delegate Sub myDelegate(spCode As String, spChamgo As String, spGubun As String, jyDup As Integer)

    ''' <summary>
    ''' Turns one note returned by frmSimsaChamgo into a gcRecord and appends it to sprChamgo. A
    ''' blank or whitespace code is ignored. For a JT007 code, the note text is first passed through
    ''' JT007ChamgoCheck.
    ''' </summary>
    Private Sub chamgoCallBack(spCode As String, spChamgo As String, spGubun As String, jyDup As Integer)

        Dim gcR = New gcRecord
        If Trim(spCode) = "" Then Exit Sub

        Select Case UCase(spCode)
            Case "JT007"
                spChamgo = JT007ChamgoCheck(spChamgo)
        End Select

        With gcR
            .Initialize()
            .Dup = 0
            .spGubun = spGubun
            .spCode = spCode
            .gnDup = jyDup
            ' The date is the form's dbYm with day "01" appended. gcSpreadInsert then shows it in
            ' dashed form.
            .Ymd = Trim(deR.dbYm) & "01"
            .Chamgo = spChamgo
            ' Etc2 is the 순번 value. It is always 1 for notes added this way.
            .Etc2 = 1
        End With

        Call gcSpreadInsert(gcR)

    End Sub

    ''' <summary>
    ''' Appends a note one row below the last row holding data, so an empty grid gets row 0. 참고구분
    ''' shows one label for spGubun "1" and the other label for any other value, while the raw value
    ''' is kept in 구분.
    ''' </summary>
    Private Sub gcSpreadInsert(gcR As gcRecord)

        Dim InsertRow As Integer
        With sprChamgo.Sheets(0)
            InsertRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .Cells(InsertRow, .Columns("참고구분").Index).Value = If(Trim(gcR.spGubun) = "1", "명세서참고", "진료내역참고")
            .Cells(InsertRow, .Columns("구분코드").Index).Value = gcR.spCode
            .Cells(InsertRow, .Columns("줄번호").Index).Value = gcR.gnDup
            .Cells(InsertRow, .Columns("참고사항").Index).Value = gcR.Chamgo
            .Cells(InsertRow, .Columns("구분").Index).Value = gcR.spGubun
            ' Val of an eight-digit date string formatted with "0000-00-00" inserts the dashes,
            ' for example 12345678 becomes "1234-56-78". gcSpreadToStructure strips them again.
            .Cells(InsertRow, .Columns("일자").Index).Value = Format(Val(gcR.Ymd), "0000-00-00")
            .Cells(InsertRow, .Columns("순번").Index).Value = Val(gcR.Etc2)
            .Cells(InsertRow, .Columns("자동입력").Index).Value = Val(gcR.Etc3)
        End With

    End Sub

    ''' <summary>
    ''' Opens frmSimsaChamgo non-modally in note-only mode, with chamgoCallBack as the delegate it
    ''' calls for each note chosen. The form is shown only if its firstSetting returns True. The
    ''' function itself always returns True.
    ''' </summary>
    Private Function chamgoShow(spGubun As String, Optional ysCode As String = "", Optional jyDup As Integer = 0, Optional ysMyung As String = "") As Boolean

        Dim fChamgo = New frmSimsaChamgo
        fChamgo.spGubun = spGubun
        fChamgo.ysCode = ysCode
        fChamgo.jyDup = jyDup
        fChamgo.ysMyung = ysMyung
        fChamgo.scR = New simsaCheckRecord
        fChamgo.deR = deR
        fChamgo.chamgoOnly = True

        Dim chamgoDelegate As myDelegate = AddressOf chamgoCallBack
        fChamgo.myDelegate = chamgoDelegate

        If fChamgo.firstSetting() Then
            fChamgo.Show()
        End If

        ' Clearing the local variable only drops this reference. A form opened with Show stays
        ' open and can still call back.
        fChamgo = Nothing

        chamgoShow = True

    End Function

    ''' <summary>
    ''' Appends every non-automatic row of sprChamgo to gcsR, starting after its current upper
    ''' bound. The array must already be allocated because UBound is read first. Each appended
    ''' record gets Dup equal to its index, so with an array of upper bound 0, rows land at indexes
    ''' 1, 2 and so on. Returns False when the final upper bound is below 1.
    ''' </summary>
    Private Function gcSpreadToStructures(ByRef gcsR() As gcRecord) As Boolean

        Dim gcR As New gcRecord

        Dim iRow As Integer
        Dim gCount As Integer = UBound(gcsR)
        With sprChamgo.ActiveSheet

            For iRow = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                ' Rows whose 자동입력 cell is "1" are skipped, so only notes entered on this form are
                ' carried into gcsR.
                If Trim(.Cells(iRow, .Columns("자동입력").Index).Value) = "1" Then Continue For

                If gcSpreadToStructure(gcR, iRow) Then
                    gCount += 1
                    ReDim Preserve gcsR(gCount)
                    gcsR(gCount) = gcR
                    gcsR(gCount).Dup = gCount
                End If
            Next

        End With
        If gCount < 1 Then
            gcSpreadToStructures = False
        Else
            gcSpreadToStructures = True
        End If


    End Function

    ''' <summary>
    ''' Reads one sprChamgo row into ogcR after resetting it. A non-numeric 줄번호 gives gnDup 0.
    ''' Returns False when 구분코드 is blank, which lets gcSpreadToStructures skip empty rows.
    ''' </summary>
    Private Function gcSpreadToStructure(ByRef ogcR As gcRecord, Row As Integer) As Boolean
        ogcR.Initialize()

        With sprChamgo.ActiveSheet

            ogcR.spCode = .Cells(Row, .Columns("구분코드").Index).Value
            ogcR.gnDup = 0
            If IsNumeric(.Cells(Row, .Columns("줄번호").Index).Value) Then
                ogcR.gnDup = CInt(.Cells(Row, .Columns("줄번호").Index).Value)
            End If
            ogcR.Chamgo = .Cells(Row, .Columns("참고사항").Index).Value
            ' Underscores in the note text are stored as spaces.
            ogcR.Chamgo = Replace(ogcR.Chamgo, "_", " ")
            ogcR.spGubun = .Cells(Row, .Columns("구분").Index).Value
            ogcR.Ymd = Replace(.Cells(Row, .Columns("일자").Index).Value, "-", "")
            ogcR.Etc2 = Val(.Cells(Row, .Columns("순번").Index).Value)

        End With

        If Trim(ogcR.spCode) = "" Then
            gcSpreadToStructure = False
        Else
            gcSpreadToStructure = True
        End If

    End Function

    ''' <summary>
    ''' Recalculates one sprCode row from its 단가, 일투, D and 총투 cells. It stops with a message at the
    ''' first of 단가, 일투 or 총투 that is not numeric, leaving the row untouched. A non-numeric D is
    ''' treated as 0.
    ''' </summary>
    Private Sub kumakCalculate(Row As Integer)

        Dim iTax As Double = 0
        With sprCode.Sheets(0)
            Dim myDanga As Double = 0
            If IsNumeric(.Cells(Row, .Columns("단가").Index).Value) Then
                myDanga = .Cells(Row, .Columns("단가").Index).Value
            Else
                MsgBox("단가를 확인하세요.!!!", vbInformation, "예 시 상 사")
                Exit Sub
            End If

            Dim ilto As Double = 0
            If IsNumeric(.Cells(Row, .Columns("일투").Index).Value) Then
                ilto = .Cells(Row, .Columns("일투").Index).Value
            Else
                MsgBox("일투를 확인하세요.!!!", vbInformation, "예 시 상 사")
                Exit Sub
            End If

            Dim Haesu As Long = 0
            If IsNumeric(.Cells(Row, .Columns("D").Index).Value) Then
                ' Haesu and chongto are Long, so a fractional cell value is rounded to a whole
                ' number when it is assigned.
                Haesu = CDbl(.Cells(Row, .Columns("D").Index).Value)
            End If

            Dim chongto As Long = 0
            If IsNumeric(.Cells(Row, .Columns("총투").Index).Value) Then
                chongto = CDbl(.Cells(Row, .Columns("총투").Index).Value)
            Else
                MsgBox("총투를 확인하세요.!!!", vbInformation, "예 시 상 사")
                Exit Sub
            End If

            Dim sanHanga As Double = 0
            If IsNumeric(.Cells(Row, .Columns("상한가").Index).Value) Then sanHanga = .Cells(Row, .Columns("상한가").Index).Value

            Dim yakgu As String = Trim(.Cells(Row, .Columns("코드구분").Index).Value)
            Dim gasanGu As String = Trim(.Cells(Row, .Columns("가산구분").Index).Value)
            Dim ysDate As String = Trim(.Cells(Row, .Columns("변경일자").Index).Value)

            Dim dToyak As Double
            ' 일회투약 is 일투 divided by D when D is positive, otherwise 일투 itself. For example, 일투 3
            ' and D 2 give 1.5.
            If Haesu > 0 Then
                dToyak = ilto / Haesu
            Else
                dToyak = ilto
            End If

            ' The amount is 일투 × 총투 × 단가 before rounding. For example, 3 × 5 × 100 = 1500. It is
            ' then passed to RoundD with 0 as the digit count.
            Dim kumak As Double = ilto * chongto * myDanga

            Dim dKumak As Double = cspModCommon.modCommon.RoundD(kumak, 0, False, "")

            Dim sCha As Double = 0
            sanHanga = 0

            .Cells(Row, .Columns("일회투약").Index).Value = dToyak
            ' The "#,###" format adds thousands separators and turns a zero into an empty string,
            ' which gnSpreadToStructure later reads back as 0.
            .Cells(Row, .Columns("금액").Index).Value = Format(dKumak, "#,###")
            .Cells(Row, .Columns("상한차액").Index).Value = Format(sCha, "#,###")
            ' A 가산구분 of "1" puts the whole amount in 금액1 and 0 in 금액2. Any other value reverses
            ' this.
            If Trim(gasanGu) = "1" Then
                .Cells(Row, .Columns("금액1").Index).Value = Format(dKumak, "#,###")
                .Cells(Row, .Columns("금액2").Index).Value = 0
            Else
                .Cells(Row, .Columns("금액1").Index).Value = 0
                .Cells(Row, .Columns("금액2").Index).Value = Format(dKumak, "#,###")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Attaches an editable combo to the row's 급여구분 cell, but only when 코드 is not blank. Each item
    ''' starts with the one-character value that sprCode_ComboCloseUp and gnSpreadToStructure take
    ''' with Left(…, 1). For example, "A 100/50" yields "A".
    ''' </summary>
    Friend Sub guComboAdd(Row As Integer)
        With sprCode.ActiveSheet
            If Trim(Trim(.Cells(Row, .Columns("코드").Index).Text)) = "" Then
                Exit Sub
            End If

            Dim myList As New List(Of String)
            myList.Add("0 급여")
            myList.Add("3 100/100")
            myList.Add("A 100/50")
            myList.Add("B 100/80")
            myList.Add("D 100/30")
            myList.Add("E 100/90")
            Dim myType As CellType.ComboBoxCellType = New CellType.ComboBoxCellType
            With myType
                .Editable = True
                .ListWidth = 200
                .Items = myList.ToArray()
            End With

            .Cells(Row, .Columns("급여구분").Index).CellType = myType


        End With
    End Sub

    ''' <summary>
    ''' When the 급여구분 combo closes, the code lookup is rerun with the first character of the chosen
    ''' item.
    ''' </summary>
    Private Sub sprCode_ComboCloseUp(sender As Object, e As EditorNotifyEventArgs) Handles sprCode.ComboCloseUp
        With sprCode.ActiveSheet
            If e.Column = .Columns("급여구분").Index Then
                Call guChangeSetting(e.Row, Microsoft.VisualBasic.Left(.Cells(e.Row, .Columns("급여구분").Index).Value, 1))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Recomputes the code columns of a row for a new 급여구분 value nGu. Before the lookup, hCode and
    ''' mCode are reset from the 약수가항코드 and 약수가목코드 cells, which gnSpreadToStructure copied into
    ''' ohCode and omCode. Rows with a blank 코드 are left unchanged. Only the code columns are
    ''' written back, and amounts are not recalculated.
    ''' </summary>
    Friend Sub guChangeSetting(Row As Integer, nGu As String)

        Dim gnR As New gnRecord
        If Not gnSpreadToStructure(gnR, Row) Then Exit Sub

        gnR.hCode = gnR.ohCode
        gnR.mCode = gnR.omCode
        gnR.Etc6 = nGu

        ' A dbYh of "H" uses hmCodeSeekH. Any other value uses hmCodeSeek, which also gets yakGu
        ' "1" for dbGubun L or K and a flag of "1" for dbGubun N.
        If UCase(deR.dbYh) = "H" Then
            Call hmCodeSeekH(deR.dbSde, gnR.Symd, deR.dbYuhyung, "", gnR.hCode, gnR.mCode, gnR.ehCode, gnR.emCode, 0, 0, 0, 0, "0", gnR.Yakgu, gnR.Etc6, gnR.Gasangu,
                                gnR.sutakGu, gnR.yCode, "0", "0", "", "", "", "", "", "")
        Else
            Dim yakGu As String = "0"
            If UCase(deR.dbGubun) = "L" Or UCase(deR.dbGubun) = "K" Then
                yakGu = "1"
            End If
            Call hmCodeSeek(deR.dbSde, gnR.Symd, deR.dbYuhyung, "", gnR.hCode, gnR.mCode, gnR.ehCode, gnR.emCode, 0, 0, 0, 0, "0", gnR.Yakgu, gnR.Etc6, gnR.Gasangu,
                                gnR.sutakGu, gnR.yCode, yakGu, "0", "0", "", "", "", "", "", If(UCase(deR.dbGubun) = "N", "1", "0"),
                                "0", "0", "0", "0", "N", False, "0", "", "", "", "")
        End If

        ' Keeps only the first character of mCode as a two-digit number, so "3x" becomes "03". A
        ' non-digit first character becomes "00".
        gnR.mCode = Format(Val(Microsoft.VisualBasic.Left(gnR.mCode, 1)), "00")
        ' With hCode "02" and an eighth character of "4" in yCode, both mCode and emCode are
        ' forced to "02". A yCode of six or seven characters has no eighth character, so it fails
        ' this test.
        If Trim(gnR.hCode) = "02" And Len(gnR.yCode) > 5 And Mid(gnR.yCode, 8, 1) = "4" Then
            gnR.mCode = "02"
            gnR.emCode = "02"
        End If

        With sprCode.ActiveSheet
            .Cells(Row, .Columns("항코드").Index).Value = gnR.hCode
            .Cells(Row, .Columns("목코드").Index).Value = gnR.mCode
            .Cells(Row, .Columns("약수가항코드").Index).Value = gnR.Etc1
            .Cells(Row, .Columns("약수가목코드").Index).Value = gnR.Etc2
            .Cells(Row, .Columns("EDI항코드").Index).Value = gnR.ehCode
            .Cells(Row, .Columns("EDI목코드").Index).Value = gnR.emCode
            .Cells(Row, .Columns("서면항코드").Index).Value = gnR.shCode
            .Cells(Row, .Columns("서면목코드").Index).Value = gnR.smCode
        End With
    End Sub

    Private Sub sprCode_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprCode.DialogKey
        Call KeyDownEvent(e)
    End Sub

    ''' <summary>
    ''' Shared handler for DialogKey and KeyDown. The argument is late-bound, so it only needs a
    ''' KeyCode member. When EventOut is True, as it is from KeyDown, Delete, Insert, F5 and F9 are
    ''' ignored, leaving those keys to the DialogKey call. An empty grid is ignored.
    ''' </summary>
    Private Sub KeyDownEvent(e As Object, Optional EventOut As Boolean = False)
        Dim myCode As String = ""

        With sprCode.ActiveSheet
            If .RowCount = 0 Then Exit Sub

            Dim iRow As Integer
            Dim iCol As Integer

            Dim KeyCode = e.keycode

            Select Case KeyCode
                Case Keys.Delete, Keys.Insert, Keys.F5, Keys.F9

                    If EventOut Then
                        Exit Sub
                    End If
            End Select

            iRow = .ActiveRowIndex
            iCol = .ActiveColumnIndex

            Select Case e.KeyCode
                Case Keys.Return
                    Select Case iCol
                        ' Return moves right from columns 0 and 2 without any calculation.
                        Case 0, 2
                            .SetActiveCell(iRow, iCol + 1)
                        Case 1
                            ' In column 1, the code is normalised with NumFormat and written back
                            ' before ysCodeInsert looks it up. A blank result stops here.
                            myCode = NumFormat(Trim(.Cells(iRow, .Columns("코드").Index).Text))
                            If Trim(myCode) = "" Then Exit Sub
                            .Cells(iRow, .Columns("코드").Index).Value = myCode
                            ' When the lookup fails, the typed code is cleared, unless it starts
                            ' with "." in which case it is left in the cell. On success, the
                            ' cursor jumps to column 5.
                            If ysCodeInsert(Me, iRow, myCode, deR.dbYuhyung, (Trim(deR.dbYh) = "H"), False, False, False, 0, 0, 0, 0, "", "", False) = False Then
                                If Microsoft.VisualBasic.Left(myCode, 1) = "." Then
                                    Exit Sub
                                End If
                                .Cells(iRow, .Columns("코드").Index).Text = ""
                                Exit Sub
                            End If
                            .SetActiveCell(iRow, 5)
                        ' Columns 3 to 7 recalculate the row on Return. Columns 3 and 4 jump to 5,
                        ' 5 and 6 step right, and 7 wraps to column 1 of the next row.
                        Case 3

                            Call kumakCalculate(iRow)
                            .SetActiveCell(iRow, 5)
                        Case 4
                            Call kumakCalculate(iRow)
                            .SetActiveCell(iRow, 5)
                        Case 5
                            Call kumakCalculate(iRow)
                            .SetActiveCell(iRow, 6)
                        Case 6
                            Call kumakCalculate(iRow)
                            .SetActiveCell(iRow, 7)
                        Case 7
                            Call kumakCalculate(iRow)
                            .SetActiveCell(iRow + 1, 1)
                    End Select

                Case Keys.Delete
                    Call deleteCodeOne(sprCode, iRow)
                ' Insert adds an empty row at the active row, pushing it down, but only when the
                ' active row already has a code.
                Case Keys.Insert
                    If Trim(.Cells(iRow, .Columns("코드").Index).Value) = "" Then
                        Exit Sub
                    End If

                    .Rows.Add(iRow, 1)
            End Select
        End With
    End Sub

    Private Sub deleteCodeOne(sprObj As FpSpread, Row As Integer)

        With sprObj.Sheets(0)
            .RemoveRows(Row, 1)
        End With

    End Sub

    ''' <summary>
    ''' Entering column 1, the code column, switches the grid to alphanumeric IME input.
    ''' </summary>
    Private Sub sprCode_EnterCell(sender As Object, e As EnterCellEventArgs) Handles sprCode.EnterCell
        With sprCode.Sheets(0)
            Dim iCol As Integer = e.Column
            Select Case e.Column
                Case 1
                    sprCode.ImeMode = Windows.Forms.ImeMode.Alpha

            End Select

        End With

    End Sub

    Private Sub sprCode_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCode.KeyDown

        Call KeyDownEvent(e, True)

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal. For
    ''' example, O'K becomes O''K.
    ''' </summary>
    Private Function SqlText(value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Returns False when ysStopSeek rejects the code. For tHanbang it returns True without looking
    ''' up a replacement. Otherwise it replaces ysCode in place with yr_rcode from the ysrep row
    ''' with the latest yr_ymd not after Ymd, and leaves it unchanged when no such row exists.
    ''' </summary>
    Public Function ysRepSeek(ByRef ysCode As String, Ymd As String, Optional tHanbang As Boolean = False, Optional notMessage As Boolean = False) As Boolean
        If ysStopSeek(ysCode, Ymd, tHanbang, notMessage) = False Then
            Return False
        End If
        If tHanbang = True Then
            Return True
        End If

        Dim sql As String = " SELECT yr_rcode"
        sql += " FROM ysrep "
        sql += " WHERE yr_code = '" & SqlText(ysCode) & "' "
        ' Dates are compared as text, which orders correctly only when both sides are digit
        ' strings of the same length.
        sql += " AND yr_ymd <= '" & SqlText(Ymd) & "' "
        sql += " ORDER BY yr_ymd DESC "
        Dim Dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If Dt.Rows.Count > 0 Then
            ysCode = Trim(Dt.Rows(0)("yr_rcode") & "")
        End If
        Dt = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Checks whether a code is stopped as of Ymd, in table ys or, for tHanbang, in hys. An unknown
    ''' code also returns False, but without a message.
    ''' </summary>
    Function ysStopSeek(ysCode As String, Ymd As String, Optional tHanbang As Boolean = False, Optional notMessage As Boolean = False) As Boolean
        Dim dt As New DataTable
        Dim sql As String
        Dim ysJungji As String = ""
        Dim ysEtc7 As String = ""
        Dim tblName As String = ""

        tblName = "ys"

        If tHanbang = True Then
            tblName = "hys"
        End If

        sql = ""
        sql += vbLf & "SELECT ys_jungji, ys_etc7"
        sql += vbLf & "FROM " & tblName & If(tHanbang = True, "", "")
        sql += vbLf & "WHERE ys_code = '" & SqlText(ysCode) & "'"

        dt = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then Return False
        ysJungji = Trim(dt.Rows(0)("ys_jungji") & "")
        ' A non-blank ys_jungji that is equal to or earlier than Ymd as text counts as stopped.
        ' The message shows that date through CInt and the "0000년 00월 00일" format, plus the
        ' ys_etc7 text when present. notMessage suppresses the message but not the False result.
        If Trim(ysJungji) <> "" And Trim(ysJungji) <= Trim(Ymd) Then
            ysEtc7 = Trim(dt.Rows(0)("ys_etc7") & "")
            If Trim(ysEtc7) <> "" Then
                ysEtc7 = " 안내 : " & ysEtc7
            End If
            If notMessage = False Then
                Call Msg("입력하신 코드(" & ysCode & ") 는 " & Format(CInt(ysJungji), "0000년 00월 00일") & "에 사용중지되었습니다.!!" & vbCrLf & vbCrLf & ysEtc7, MessageBoxButtons.OK, 1, "")
            End If
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns the class code the user chooses for a code. For A, B, D and E it asks a Yes/No
    ''' question: Yes returns ysGu and No returns "". When notSelect is "1", it returns "" for those
    ''' classes without asking. Any other class is returned unchanged without a prompt. For example,
    ''' "B" with notSelect "0" shows "B(100/80)" in the question.
    ''' </summary>
    Public Function selectMessage(ysCode As String, ysMyung As String, ysGu As String, notSelect As String, Multiple As String) As String
        Dim ysGuMessage As String = ""
        Select Case UCase(ysGu)
            Case "A"
                ysGuMessage = ysGu & "(100/50)"

                If Trim(notSelect) = "1" Then
                    Return ""
                End If
            Case "B"
                ysGuMessage = ysGu & "(100/80)"
                If Trim(notSelect) = "1" Then
                    Return ""
                End If
            Case "D"
                ysGuMessage = ysGu & "(100/30)"
                If Trim(notSelect) = "1" Then
                    Return ""
                End If
            Case "E"
                ysGuMessage = ysGu & "(100/90)"
                If Trim(notSelect) = "1" Then
                    Return ""
                End If
            Case Else
                Return ysGu
        End Select
        If Msg(ysCode & "[" & ysMyung & "] 은(는)" & vbCrLf & _
               "`보험`또는 `예비급여[" & ysGuMessage & "]`로 산정할 수 있는 코드입니다.!!" & vbCrLf & _
               "산정지침을 확인하여 `보험`또는 `예비급여`로 적용하세요.!!" & vbCrLf & _
               "`예비급여`로 적용하시겠습니까?" & vbCrLf & vbCrLf & _
               " 예(Y) => 예비급여로적용" & vbCrLf & " 아니오(N) => 급여로 적용", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Return ""
        Else
            Return ysGu
        End If
    End Function

    ''' <summary>
    ''' Writes a gnRecord into sprCode and keeps the record itself in the row's first-cell Tag. A
    ''' non-negative sRow overwrites that row. The default of -1 appends after the last row holding
    ''' data. sRow is set to the row used, so callers can refer to it.
    ''' </summary>
    Friend Sub gnSpreadInsert(gnR As gnRecord, Optional ByRef sRow As Integer = -1)
        Dim InsertRow As Integer = 0
        With sprCode.Sheets(0)
            If sRow >= 0 Then
                InsertRow = sRow
            Else
                InsertRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End If
            .Cells(InsertRow, 0).Tag = gnR
            ' No is filled only for a positive Dup, while Seq always receives Dup.
            ' gnSpreadToStructure reads Seq back as oDup.
            If gnR.Dup > 0 Then .Cells(InsertRow, .Columns("No").Index).Value = gnR.Dup
            .Cells(InsertRow, .Columns("코드").Index).Value = gnR.ysCode
            .Cells(InsertRow, .Columns("명칭").Index).Value = gnR.Myung
            .Cells(InsertRow, .Columns("예").Index).Value = gnR.Wecode
            .Cells(InsertRow, .Columns("단가").Index).Value = Format(gnR.Danga, "#,###")
            .Cells(InsertRow, .Columns("일투").Index).Value = gnR.Ilto
            .Cells(InsertRow, .Columns("D").Index).Value = gnR.Haesu
            .Cells(InsertRow, .Columns("총투").Index).Value = gnR.Chongto
            .Cells(InsertRow, .Columns("일회투약").Index).Value = gnR.Toyak
            .Cells(InsertRow, .Columns("금액").Index).Value = Format(gnR.Kumak, "#,###")
            .Cells(InsertRow, .Columns("면허종류").Index).Value = gnR.Etc4
            .Cells(InsertRow, .Columns("면허번호").Index).Value = gnR.Etc5
            ' 변경일자 and 검사일자 are formatted only when non-blank, while 적용일자 and 진료일자 are always
            ' formatted.
            If Trim(gnR.Ymd) <> "" Then .Cells(InsertRow, .Columns("변경일자").Index).Value = Format(myVal(gnR.Ymd), "0000-00-00")
            .Cells(InsertRow, .Columns("전산코드").Index).Value = gnR.yCode
            .Cells(InsertRow, .Columns("급여구분").Index).Value = gnR.Etc6
            .Cells(InsertRow, .Columns("코드구분").Index).Value = gnR.Yakgu
            .Cells(InsertRow, .Columns("가산구분").Index).Value = gnR.Gasangu
            .Cells(InsertRow, .Columns("위탁구분").Index).Value = gnR.sutakGu
            .Cells(InsertRow, .Columns("위탁기관").Index).Value = gnR.Yoyangno
            If Trim(gnR.Gumymd) <> "" Then .Cells(InsertRow, .Columns("검사일자").Index).Value = Format(myVal(gnR.Gumymd), "0000-00-00")
            .Cells(InsertRow, .Columns("적용일자").Index).Value = Format(myVal(gnR.Jkymd), "0000-00-00")
            .Cells(InsertRow, .Columns("항코드").Index).Value = gnR.hCode
            .Cells(InsertRow, .Columns("목코드").Index).Value = gnR.mCode
            .Cells(InsertRow, .Columns("약수가항코드").Index).Value = gnR.Etc1
            .Cells(InsertRow, .Columns("약수가목코드").Index).Value = gnR.Etc2
            .Cells(InsertRow, .Columns("EDI항코드").Index).Value = gnR.ehCode
            .Cells(InsertRow, .Columns("EDI목코드").Index).Value = gnR.emCode
            .Cells(InsertRow, .Columns("서면항코드").Index).Value = gnR.shCode
            .Cells(InsertRow, .Columns("서면목코드").Index).Value = gnR.smCode
            .Cells(InsertRow, .Columns("예외").Index).Value = gnR.Yewe
            .Cells(InsertRow, .Columns("금액1").Index).Value = Format(gnR.Kumak1, "#,###")
            .Cells(InsertRow, .Columns("금액2").Index).Value = Format(gnR.Kumak2, "#,###")
            .Cells(InsertRow, .Columns("준용식").Index).Value = gnR.Junyong
            .Cells(InsertRow, .Columns("상한차액").Index).Value = Format(gnR.drugMargin, "#,###")
            .Cells(InsertRow, .Columns("상한가").Index).Value = Format(gnR.mDanga, "#,###")
            .Cells(InsertRow, .Columns("Seq").Index).Value = gnR.Dup
            .Cells(InsertRow, .Columns("진료일자").Index).Value = Format(myVal(gnR.Symd), "0000-00-00")
            .Cells(InsertRow, .Columns("overNot").Index).Value = Trim(gnR.overNot)
            .Cells(InsertRow, .Columns("확인코드").Index).Value = Trim(gnR.whakCode)

            ' sutakGu L, T, K and P each tint columns 1 to 8. Any other value tints column 1 and
            ' columns 3 to 7 light cyan and makes column 8 white, leaving column 2's colour as it
            ' was.
            Select Case UCase(gnR.sutakGu)
                Case "L"
                    .Cells(InsertRow, 1, InsertRow, 8).BackColor = Color.FromArgb(227, 254, 201)
                Case "T"
                    .Cells(InsertRow, 1, InsertRow, 8).BackColor = Color.FromArgb(201, 220, 254)
                Case "K"
                    .Cells(InsertRow, 1, InsertRow, 8).BackColor = Color.FromArgb(254, 216, 214)
                Case "P"
                    .Cells(InsertRow, 1, InsertRow, 8).BackColor = Color.FromArgb(236, 194, 254)
                Case Else
                    .Cells(InsertRow, 1).BackColor = Color.LightCyan
                    .Cells(InsertRow, 3, InsertRow, 7).BackColor = Color.LightCyan
                    .Cells(InsertRow, 8).BackColor = Color.White
            End Select
        End With

        sRow = InsertRow

    End Sub

    ''' <summary>
    ''' Reads one sprCode row into ognR after resetting it. Non-numeric 일투, D, 총투 and 일회투약 default
    ''' to 1. Non-numeric 단가, amounts, 상한차액, 상한가 and Seq default to 0. Returns False when 코드 is
    ''' blank.
    ''' </summary>
    Private Function gnSpreadToStructure(ByRef ognR As gnRecord, Row As Integer) As Boolean
        ognR.Initialize()

        With sprCode.ActiveSheet

            ognR.ysCode = Trim(.Cells(Row, .Columns("코드").Index).Value)
            ognR.Myung = Trim(.Cells(Row, .Columns("명칭").Index).Value)
            ognR.Wecode = Trim(.Cells(Row, .Columns("예").Index).Value)
            ognR.Danga = 0
            If IsNumeric(.Cells(Row, .Columns("단가").Index).Value) Then
                ' Cells written with "#,###" hold text such as "1,500". IsNumeric accepts the
                ' separator, and the implicit conversion yields 1500.
                ognR.Danga = .Cells(Row, .Columns("단가").Index).Value
            End If
            ognR.Ilto = 1
            If IsNumeric(.Cells(Row, .Columns("일투").Index).Value) Then
                ognR.Ilto = CDec(.Cells(Row, .Columns("일투").Index).Value)
            End If
            ognR.Haesu = 1
            If IsNumeric(.Cells(Row, .Columns("D").Index).Value) Then
                ognR.Haesu = .Cells(Row, .Columns("D").Index).Value
            End If
            ognR.Chongto = 1
            If IsNumeric(.Cells(Row, .Columns("총투").Index).Value) Then
                ognR.Chongto = .Cells(Row, .Columns("총투").Index).Value
            End If
            ognR.Toyak = 1
            If IsNumeric(.Cells(Row, .Columns("일회투약").Index).Value) Then
                ognR.Toyak = .Cells(Row, .Columns("일회투약").Index).Value
            End If
            ognR.Kumak = 0
            If IsNumeric(.Cells(Row, .Columns("금액").Index).Value) Then
                ognR.Kumak = .Cells(Row, .Columns("금액").Index).Value
            End If
            ognR.Etc4 = .Cells(Row, .Columns("면허종류").Index).Value
            ' Several values are stored twice for later use: Etc4 as docKind, Etc5 as docMeonheo,
            ' Etc6 as Gu, and Etc1 and Etc2 as ohCode and omCode.
            ognR.docKind = ognR.Etc4
            ognR.Etc5 = .Cells(Row, .Columns("면허번호").Index).Value
            ognR.docMeonheo = ognR.Etc5
            ognR.Ymd = Replace(.Cells(Row, .Columns("변경일자").Index).Value, "-", "")
            ognR.yCode = .Cells(Row, .Columns("전산코드").Index).Value
            ognR.Etc6 = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("급여구분").Index).Value, 1)
            ognR.Gu = ognR.Etc6
            ognR.Yakgu = .Cells(Row, .Columns("코드구분").Index).Value
            ognR.Gasangu = .Cells(Row, .Columns("가산구분").Index).Value
            ognR.sutakGu = .Cells(Row, .Columns("위탁구분").Index).Value
            ognR.Yoyangno = .Cells(Row, .Columns("위탁기관").Index).Value
            ognR.Gumymd = Replace(.Cells(Row, .Columns("검사일자").Index).Value, "-", "")
            ognR.Jkymd = Replace(.Cells(Row, .Columns("적용일자").Index).Value, "-", "")
            ognR.hCode = .Cells(Row, .Columns("항코드").Index).Value
            ognR.mCode = .Cells(Row, .Columns("목코드").Index).Value
            ognR.Etc1 = .Cells(Row, .Columns("약수가항코드").Index).Value
            ognR.ohCode = ognR.Etc1
            ognR.Etc2 = .Cells(Row, .Columns("약수가목코드").Index).Value
            ognR.omCode = ognR.Etc2
            ognR.ehCode = .Cells(Row, .Columns("EDI항코드").Index).Value
            ognR.emCode = .Cells(Row, .Columns("EDI목코드").Index).Value
            ognR.shCode = .Cells(Row, .Columns("서면항코드").Index).Value
            ognR.smCode = .Cells(Row, .Columns("서면목코드").Index).Value
            ognR.Yewe = .Cells(Row, .Columns("예외").Index).Value
            ognR.Kumak1 = 0
            If IsNumeric(.Cells(Row, .Columns("금액1").Index).Value) Then
                ognR.Kumak1 = .Cells(Row, .Columns("금액1").Index).Value
            End If
            ognR.Kumak2 = 0
            If IsNumeric(.Cells(Row, .Columns("금액2").Index).Value) Then
                ognR.Kumak2 = .Cells(Row, .Columns("금액2").Index).Value
            End If
            ognR.Junyong = .Cells(Row, .Columns("준용식").Index).Value
            ognR.drugMargin = 0
            If IsNumeric(.Cells(Row, .Columns("상한차액").Index).Value) Then
                ognR.drugMargin = .Cells(Row, .Columns("상한차액").Index).Value
            End If
            ognR.mDanga = 0
            If IsNumeric(.Cells(Row, .Columns("상한가").Index).Value) Then
                ognR.mDanga = .Cells(Row, .Columns("상한가").Index).Value
            End If
            ognR.oDup = 0
            If IsNumeric(.Cells(Row, .Columns("Seq").Index).Value) Then
                ognR.oDup = .Cells(Row, .Columns("Seq").Index).Value
            End If
            ognR.Symd = Replace(.Cells(Row, .Columns("진료일자").Index).Value, "-", "")
            ' The end date always equals the visit date taken from 진료일자.
            ognR.Eymd = ognR.Symd
            ' For dbYuhyung "08", Ymd is replaced by characters 5 to 8 of the visit date, taken
            ' twice because Eymd equals Symd. For example, "12345678" gives "56785678".
            If Trim(deR.dbYuhyung) = "08" Then
                ognR.Ymd = Mid(ognR.Symd, 5, 4) & Mid(ognR.Eymd, 5, 4)
            End If


            ognR.overNot = Trim(.Cells(Row, .Columns("overNot").Index).Value)
            ognR.Etc9 = "0"

            ognR.whakCode = Trim(.Cells(Row, .Columns("확인코드").Index).Value)

        End With

        Return Trim(ognR.ysCode) <> ""

    End Function

    ''' <summary>
    ''' Rebuilds gnsR from every sprCode row that has a code, with each record's Dup equal to its
    ''' index starting at 1. Counting starts at 0 here, unlike gcSpreadToStructures, so existing
    ''' entries past the new count are dropped and slot 0 is left as it was. overChongto is cleared
    ''' on each record. Returns False when no row has a code.
    ''' </summary>
    Private Function gnSpreadToStructures(ByRef gnsR() As gnRecord) As Boolean
        Dim iRow As Integer

        Dim gnR As New gnRecord
        Dim iCount As Integer

        iCount = 0
        With sprCode.ActiveSheet
            For iRow = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

                If gnSpreadToStructure(gnR, iRow) Then
                    gnR.overChongto = 0
                    iCount += 1
                    ReDim Preserve gnsR(iCount)
                    gnsR(iCount) = gnR
                    gnsR(iCount).Dup = iCount
                End If
            Next

        End With
        If iCount < 1 Then
            gnSpreadToStructures = False
        Else
            gnSpreadToStructures = True
        End If

    End Function

    ''' <summary>
    ''' Converts both grids into sbR. If neither array has an element past index 0, it shows a
    ''' message and keeps the form open. Otherwise it sets Inserted and closes the form.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        With sbR
            Call gnSpreadToStructures(.gnsR)
            Call gcSpreadToStructures(.gcsR)
            .Exist = UBound(sbR.gnsR) > 0 Or UBound(.gcsR) > 0
            If sbR.Exist = False Then
                Call Msg("원내처방내역이나 특정내역을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            Inserted = True
            Close()
        End With

    End Sub

End Class
