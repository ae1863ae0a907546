' Stand-in for the UserResizeControl component (not available here): resizes a form's controls in proportion to the form.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace UserResizeControl

    ' Laid on a form (Dock Fill), it moves and sizes the controls in proportion when the form is
    ' resized. The options starting with an underscore are only ever False in this module, so they
    ' just keep their value.
    Public Class UserResizeControl
        Inherits Control

        Private mForm As Form
        Private mBaseSize As Size
        Private mBounds As Dictionary(Of Control, Rectangle)

        Public Property _Combobox_DropDownWidth As Boolean
        Public Property _MaxLength_Replace_ToByte As Boolean
        Public Property _SelectAllOption As Boolean
        Public Property _Spread_DropDownWidth As Boolean
        Public Property TopLevelSize As Size
        Public Property UseCtrlResize As Boolean

        Public Property Parent_Form As Form
            Get
                Return mForm
            End Get
            Set(value As Form)
                If mForm IsNot Nothing Then RemoveHandler mForm.Resize, AddressOf FormResize
                mForm = value
                mBounds = Nothing
                If mForm IsNot Nothing Then AddHandler mForm.Resize, AddressOf FormResize
            End Set
        End Property

        ' The layout when the form is first created on screen is the base.
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If mForm Is Nothing OrElse mBounds IsNot Nothing Then Exit Sub
            mBaseSize = mForm.ClientSize
            mBounds = New Dictionary(Of Control, Rectangle)
            Collect(mForm.Controls)
        End Sub

        Private Sub Collect(ctls As Control.ControlCollection)
            For Each c As Control In ctls
                If c Is Me Then Continue For
                If c.Dock = DockStyle.None AndAlso c.Anchor = (AnchorStyles.Top Or AnchorStyles.Left) _
                   AndAlso Not TypeOf c Is TabPage AndAlso Not TypeOf c Is SplitterPanel Then mBounds(c) = c.Bounds
                If TypeOf c Is Panel OrElse TypeOf c Is GroupBox OrElse TypeOf c Is TabControl OrElse
                   TypeOf c Is TabPage OrElse TypeOf c Is SplitContainer Then Collect(c.Controls)
            Next
        End Sub

        Private Sub FormResize(sender As Object, e As EventArgs)
            If Not UseCtrlResize OrElse mBounds Is Nothing OrElse mBaseSize.Width = 0 OrElse mBaseSize.Height = 0 Then Exit Sub
            If mForm.WindowState = FormWindowState.Minimized Then Exit Sub
            Dim sx As Double = mForm.ClientSize.Width / mBaseSize.Width
            Dim sy As Double = mForm.ClientSize.Height / mBaseSize.Height
            mForm.SuspendLayout()
            For Each kv In mBounds
                Dim r As Rectangle = kv.Value
                kv.Key.Bounds = New Rectangle(CInt(r.X * sx), CInt(r.Y * sy), CInt(r.Width * sx), CInt(r.Height * sy))
            Next
            mForm.ResumeLayout()
        End Sub

    End Class

End Namespace
