Imports System.Windows.Forms

Namespace cspControls

    ''' <summary>
    ''' A panel that paints no background, so the controls behind it show through.
    ''' </summary>
    Public Class TransparentPanel
        Inherits Panel

        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Dim cp As CreateParams = MyBase.CreateParams
                cp.ExStyle = cp.ExStyle Or &H20   ' WS_EX_TRANSPARENT
                Return cp
            End Get
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            ' The background is not painted
        End Sub
    End Class

End Namespace
