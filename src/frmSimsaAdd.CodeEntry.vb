Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

Partial Public Class frmSimsaAdd

    ''' <summary>Holds the active sheet for KeyDownEvent.</summary>
    Private Class ActiveSheetHolder
        Public Sheet As SheetView
    End Class

    ' The code chosen in the code search (frmYscodes) and the row it goes to
    Public YakCodeString As String
    Private seekRow As Integer

    ''' <summary>
    ''' Loads a row of the base or additional list: clears the screen, reads gi, then fills diagnoses, treatment,
    ''' dispensing and remarks. For the additional list (addList) Dup is ignored and every remark is read.
    ''' </summary>
    Private Function listDoubleClicked(ByVal sprObj As FpSpread, ByVal Sheet As Integer, ByVal Row As Integer, ByVal gFile As String, ByVal addList As Boolean) As Boolean
        If Row < 0 Then Return False
        Dim v = Function(col As String) Trim(sprObj.Sheets(Sheet).Cells(Row, sprObj.Sheets(Sheet).Columns(col).Index).Value & "")

        addClear()
        If v("차트번호") = "" Then Return False
        If Not giDataLoad(gFile, v("차트번호"), v("유형"), v("ackGubun"), v("Inymd"), Val(v("Dup")), addList,
                          v("입원일자"), v("시작일자"), v("종료일자"), v("협진"), v("특정기호")) Then Return False

        giKumakDisplay(scR.giR, addList)
        gsDataLoad(gFile, scR.giR)
        gnDataLoad(gFile, scR.giR)
        geDataLoad(gFile, scR.giR)
        gcDataLoad(gFile, scR.giR, addList)
        gyobuComboSet(gFile, scR.giR)
        spreadFocus()
        Return True
    End Function

    ''' <summary>
    ''' Opens the code search and puts the chosen codes from row Row on (they come back through Read_YakCode).
    ''' With Gyobu the dispensing grid gets the focus so they go there.
    ''' </summary>
    Private Sub ysCodeSeek(ByVal Row As Integer, ByVal Gyobu As Boolean)
        seekRow = Row
        If Gyobu Then sprGyobu.Focus() Else sprCode.Focus()
        Using f As New ComPublic.frmYscodes
            f.mUsrR = cUsrR
            f.Hanbang = UCase(deR.dbYh) = "H"
            f.Weibgu = scR.giR.Weibgu
            f.Ymd = If(Trim(scR.giR.Weibgu) = "1", scR.giR.Chymd, scR.giR.Inymd)
            f.PGName = "심사추가"
            f.Saup = scR.giR.Saup
            f.Public_Main = Me
            f.Tab_Click()
            f.ShowDialog(Me)
        End Using
    End Sub

    Public Sub Read_YakCode()
        Dim ysCode As String = Trim(Split(YakCodeString & "", vbTab)(0))
        If ysCode = "" Then Exit Sub
        If ysCodeInsert(Me, seekRow, ysCode, scR.giR.Yuhyung, UCase(deR.dbYh) = "H") Then seekRow += 1
    End Sub

    ''' <summary>Puts the diagnosis chosen in the diagnosis search (cspSeek) on row Row.</summary>
    Private Sub skCodeSeek(ByVal Row As Integer)
        Dim skCode As String = ""
        Dim tHanbang As Boolean = UCase(deR.dbYh) = "H"
        Dim Ymd As String = Replace(cmbYmd.Text, "-", "")
        DllReflection("cspSeek.dll", "clsSeek").SkSearch(WSREC, myCon, If(tHanbang, "H", "Y"), skCode, "", "", Ymd)
        skCode = Replace(Trim(skCode), ".", "")
        If skCode = "" Then Exit Sub
        With sprSk.Sheets(0)
            .Cells(Row, .Columns("상병코드").Index).Value = skCode
            If Not skCodeInsert(Row, skCode, scR.giR.Yuhyung, tHanbang) Then .Cells(Row, .Columns("상병코드").Index).Text = ""
        End With
    End Sub

    ' Right click on the treatment list: the menu on a row with a code, code search on a blank row
    Private Sub sprCode_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles sprCode.CellClick
        mnubSimsa.SetContextMenuEx(sprCode, Nothing)
        If e.ColumnHeader OrElse e.Button <> MouseButtons.Right Then Exit Sub
        ' The menu items act on the active row: the clicked one (a selected block stays)
        sprCode.ActiveSheet.SetActiveCell(e.Row, e.Column, False)

        With sprCode.ActiveSheet
            If Trim(.Cells(e.Row, .Columns("코드").Index).Text) = "" Then
                ysCodeSeek(e.Row, False)
                Exit Sub
            End If
            mnuMeonheo.Visible = licenseChangeLine(sprCode.ActiveSheet, e.Row)
            mnuJabo.Visible = Trim(scR.giR.Yuhyung) = "07"
        End With
        mnubSimsa.SetContextMenuEx(sprCode, mnuMenu)
    End Sub

    ' While frmSimsaAddBatch is open its menu items run the handlers of the same items here, on its grid
    Private batchForm As frmSimsaAddBatch

    Private Function menuGrid(ByVal sender As Object) As FpSpread
        Return If(mnuMenu.SubItems.Contains(sender), sprCode, batchForm.sprCode)
    End Function

    Private Sub batchMenuJoin(ByVal f As frmSimsaAddBatch)
        batchForm = f
        AddHandler f.mnuDelete.Click, AddressOf mnuDelete_Click
        AddHandler f.mnuMeonheo.Click, AddressOf mnuMeonheo_Click
        AddHandler f.mnuJabo.Click, AddressOf mnuJabo_Click
        For Each m In {f.mnuDp01, f.mnuDp04, f.mnuDp05, f.mnuDp06}
            AddHandler m.Click, AddressOf mnuDp01_Click
        Next
    End Sub

End Class
