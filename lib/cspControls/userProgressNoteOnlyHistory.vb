Imports System.Windows.Forms

Namespace cspControls

    ''' <summary>
    ''' Place for the progress note history alone (sits on the screen review window).
    ''' </summary>
    Public Class userProgressNoteOnlyHistory
        Inherits UserControl
    End Class

End Namespace
