Imports System.Windows.Forms

Namespace cspControls

    ''' <summary>경과기록 이력만 보여 주는 자리 (화면심사 창에 놓인다).</summary>
    Public Class userProgressNoteOnlyHistory
        Inherits UserControl
    End Class

End Namespace
