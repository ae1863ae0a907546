' Stand-in for DevExpress XtraBars (not available here): BarManager, bar items and the popup menu, on a ContextMenuStrip.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        ''' <summary>
        ''' Form is only stored and no bars are built on it, unlike DevExpress, where the BarManager
        ''' attaches its bars and docks to this form.
        ''' </summary>
        Public Property Form As Control
        Public Property MaxItemId As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Where a toolbar docks (this module uses popup menus only, no toolbars, so it stays empty).
    Public Class BarDockControl
        Inherits Control
        Public Property Manager As BarManager
    End Class

    Public Class BarItem
        Inherits Component

        Public Property Caption As String = ""
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Enabled As Boolean = True
        Public Event ItemClick As ItemClickEventHandler

        Public Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public Property Manager As BarManager
        Public Property Name As String = ""
        Private menu As ContextMenuStrip

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        ' Shows the menu at screen point pt and raises ItemClick of the chosen item.
        Public Sub ShowPopup(pt As Point)
            If menu Is Nothing Then menu = New ContextMenuStrip
            menu.Items.Clear()
            For Each link In LinksPersistInfo
                Dim item As BarItem = link.Item
                Dim mi As New ToolStripMenuItem(item.Caption) With {.Enabled = item.Enabled}
                ' A click raises only the item's ItemClick, whereas DevExpress also raises
                ' ItemClick on the BarManager, which here has no such event.
                AddHandler mi.Click, Sub() item.PerformClick()
                menu.Items.Add(mi)
            Next
            menu.Show(pt)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then menu?.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
