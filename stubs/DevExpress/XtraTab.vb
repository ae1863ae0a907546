' Stand-in for DevExpress XtraTab (not available here): XtraTabControl / XtraTabPage on a WinForms TabControl.
Imports System.Windows.Forms

Namespace DevExpress.XtraTab

    Public Class XtraTabControl
        Inherits TabControl

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property
    End Class

    Public Class XtraTabPage
        Inherits TabPage
    End Class

End Namespace
