' Stand-in for Codejock Xtreme SuiteControls FlatEdit (an ActiveX edit box that cannot run here): a TextBox with SetMask.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace AxXtremeSuiteControls

    ' MultiLine, MaxLength and Text are the TextBox's own. SetMask(mask, literal): takes characters
    ' only at the mask's input places (0 9 # A a L ? & C > <); other places keep the mask character.
    ' Empty input places show the literal's character (usually "_").
    Public Class AxFlatEdit
        Inherits TextBox
        Implements ISupportInitialize

        Private Const InputChars As String = "09#AaL?&C><"
        Private mMask As String = ""
        Private mLiteral As String = ""

        ' Saved state of the ActiveX control (set from .resx): holds the value only.
        Public Property OcxState As AxHost.State

        Public Sub SetMask(mask As String, literal As String)
            mMask = If(mask, "")
            mLiteral = If(literal, "").PadRight(mMask.Length, "_"c).Substring(0, mMask.Length)
            If mMask = "" Then Exit Sub
            MaxLength = mMask.Length
            Text = mLiteral
            SelectionStart = 0
        End Sub

        Private Function IsInput(p As Integer) As Boolean
            Return InputChars.IndexOf(mMask(p)) >= 0
        End Function

        Private Function Accepts(m As Char, ch As Char) As Boolean
            Select Case m
                Case "0"c : Return Char.IsDigit(ch)
                Case "9"c : Return Char.IsDigit(ch) OrElse ch = " "c
                Case "#"c : Return Char.IsDigit(ch) OrElse "+- ".IndexOf(ch) >= 0
                Case "A"c : Return Char.IsLetterOrDigit(ch)
                Case "a"c : Return Char.IsLetterOrDigit(ch) OrElse ch = " "c
                Case "L"c, "?"c : Return Char.IsLetter(ch)
                Case Else : Return True
            End Select
        End Function

        ' Puts a character in input place p (or clears it) and moves the caret to caret.
        Private Sub PutAt(p As Integer, ch As Char, caret As Integer)
            Dim t As String = Text
            If t.Length < mMask.Length Then t &= mLiteral.Substring(t.Length)
            Text = t.Substring(0, p) & ch & t.Substring(p + 1)
            SelectionStart = caret
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If mMask = "" OrElse e.Handled Then Exit Sub
            Dim ch As Char = e.KeyChar
            If ch = ControlChars.Back Then
                e.Handled = True
                For p As Integer = Math.Min(SelectionStart, mMask.Length) - 1 To 0 Step -1
                    If IsInput(p) Then PutAt(p, mLiteral(p), p) : Exit For
                Next
            ElseIf Not Char.IsControl(ch) Then
                e.Handled = True
                For p As Integer = SelectionStart To mMask.Length - 1
                    If Not IsInput(p) Then Continue For
                    If Not Accepts(mMask(p), ch) Then Exit For
                    If mMask(p) = ">"c Then ch = Char.ToUpper(ch) Else If mMask(p) = "<"c Then ch = Char.ToLower(ch)
                    PutAt(p, ch, p + 1)
                    Exit For
                Next
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If mMask <> "" AndAlso e.KeyCode = Keys.Delete Then
                e.Handled = True
                Dim p As Integer = SelectionStart
                If p < mMask.Length AndAlso IsInput(p) Then PutAt(p, mLiteral(p), p)
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
