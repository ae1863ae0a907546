Imports System.Windows.Forms

Namespace cspControls

    ''' <summary>배경을 칠하지 않아 뒤의 컨트롤이 비쳐 보이는 패널.</summary>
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
            ' 배경은 그리지 않는다
        End Sub
    End Class

End Namespace
