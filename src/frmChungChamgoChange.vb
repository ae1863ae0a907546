' Edits one note string in a dialog: firstSetting fills the text boxes, and rChamgo holds the
' result. It is non-empty only when OK accepts a trimmed note that differs from sChamgo, so
' callers can treat an empty rChamgo as no change.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Public Class frmChungChamgoChange
    Public MainForm As Object
    Public rChamgo As String
    Public sChamgo As String

    Public Sub firstSetting(ByVal spCode As String, ByVal Chamgo As String)
        SpreadSetCursor(Me)
        txtspcode.Text = spCode
        txtChamgo.Text = Chamgo
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Clearing rChamgo makes Exit read as a cancel.
        rChamgo = ""
        Me.Close()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        rChamgo = Trim(txtChamgo.Text)
        If Trim(rChamgo) = "" Then
            Msg("입력된 참고사항이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            rChamgo = ""
            Exit Sub
        End If
        ' Both sides are trimmed, so whitespace-only edits count as unchanged, e.g. sChamgo "abc "
        ' against input " abc".
        If Trim(sChamgo) = Trim(rChamgo) Then
            Msg("변경된 참고사항이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            rChamgo = ""
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub frmChungChamgoChange_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Close()
    End Sub
End Class
