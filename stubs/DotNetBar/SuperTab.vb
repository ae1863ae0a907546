' Stand-in for DevComponents DotNetBar (not available here): SuperTabStrip / SuperTabControl, a drawn row of
' tabs; choosing a tab raises SelectedTabChanged and shows the tab's attached control (its panel).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevComponents.DotNetBar.Rendering

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' These event args carry no old or new tab, unlike DotNetBar's, which report the tab left and
    ''' the tab chosen; a handler here has to read SelectedTabIndex instead.
    ''' </summary>
    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub SuperTabStripSelectedTabChangedEventHandler(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs)

    Public Class SuperTabItem
        Inherits BaseItem

        Public Property AttachedControl As Control
        Public ReadOnly Property TabColor As SuperTabItemColorTable

        Public Sub New()
            TabColor = New SuperTabItemColorTable(Me)
        End Sub
    End Class

    ''' <summary>SuperTabItem.TabColor: only Default.Normal.Background is read (the tab's back colour).</summary>
    Public Class SuperTabItemColorTable
        Public ReadOnly Property [Default] As SuperTabColorStates
        Friend Sub New(item As SuperTabItem)
            [Default] = New SuperTabColorStates(item)
        End Sub
    End Class

    Public Class SuperTabColorStates
        Public ReadOnly Property Normal As SuperTabItemStateColorTable
        Friend Sub New(item As SuperTabItem)
            Normal = New SuperTabItemStateColorTable(item)
        End Sub
    End Class

    Public Class SuperTabItemStateColorTable
        Private ReadOnly m_Item As SuperTabItem
        Private m_Background As New SuperTabLinearGradientColorTable()
        Friend Sub New(item As SuperTabItem)
            m_Item = item
        End Sub
        Public Property Background As SuperTabLinearGradientColorTable
            Get
                Return m_Background
            End Get
            Set(value As SuperTabLinearGradientColorTable)
                m_Background = value
                m_Item.Changed()
            End Set
        End Property
    End Class

    ''' <summary>The strip's control box (menu and close boxes); kept, not drawn.</summary>
    Public Class SuperTabControlBox
        Inherits BaseItem
        Public ReadOnly Property MenuBox As New BaseItem()
        Public ReadOnly Property CloseBox As New BaseItem()
    End Class

    Public Class SuperTabStrip
        Inherits Control
        Implements ISupportInitialize

        Private m_Selected As Integer = -1
        Private m_Initializing As Boolean

        Public Event SelectedTabChanged As SuperTabStripSelectedTabChangedEventHandler
        Public Event ItemClick As EventHandler

        Public ReadOnly Property Tabs As SubItemsCollection
        Public ReadOnly Property ControlBox As New SuperTabControlBox()
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property AutoSelectAttachedControl As Boolean = True
        Public Property ContainerControlProcessDialogKey As Boolean
        ''' <summary>
        ''' ReorderTabsEnabled is only kept: OnMouseDown selects a tab and never drags it, unlike
        ''' DotNetBar, where the user can drag tabs to new places when this is set.
        ''' </summary>
        Public Property ReorderTabsEnabled As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabFont As Font
        Public Property TabCloseButtonHot As Image
        ''' <summary>
        ''' OnPaint reads neither TabLayoutType nor TabStyle, so tabs always lie in one row with one
        ''' plain look, unlike DotNetBar, which wraps tabs into several rows for MultiLine and draws
        ''' each TabStyle its own way.
        ''' </summary>
        Public Property TabLayoutType As eSuperTabLayoutType
        Public Property TabStyle As eSuperTabStyle

        Public Sub New()
            Tabs = New SubItemsCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
        End Sub

        ''' <summary>Height of the row of tabs (the whole strip; SuperTabControl keeps the rest for panels).</summary>
        Protected Overridable ReadOnly Property HeaderHeight As Integer
            Get
                Return ClientSize.Height
            End Get
        End Property

        Private ReadOnly Property SelectedTab As SuperTabItem
            Get
                Return If(m_Selected >= 0 AndAlso m_Selected < Tabs.Count, TryCast(Tabs(m_Selected), SuperTabItem), Nothing)
            End Get
        End Property

        ''' <summary>Index of the chosen tab; a change shows its attached control and raises SelectedTabChanged.</summary>
        Public Property SelectedTabIndex As Integer
            Get
                Return m_Selected
            End Get
            Set(index As Integer)
                If index = m_Selected Then Return
                m_Selected = index
                ShowAttached()
                Invalidate()
                If Not m_Initializing Then RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs())
            End Set
        End Property

        ''' <summary>Shows the selected tab's attached control and hides the other tabs' ones.</summary>
        Private Sub ShowAttached()
            If Not AutoSelectAttachedControl Then Return
            Dim sel = SelectedTab
            For Each t In Tabs
                Dim st = TryCast(t, SuperTabItem)
                If st Is Nothing OrElse st.AttachedControl Is Nothing Then Continue For
                st.AttachedControl.Visible = st Is sel
                If st Is sel Then st.AttachedControl.BringToFront()
            Next
        End Sub

        ''' <summary>Bounds of each tab (Nothing for hidden tabs).</summary>
        Private Function TabBounds() As Rectangle?()
            Dim r(Tabs.Count - 1) As Rectangle?
            Dim x = 2
            Using g = CreateGraphics()
                For i = 0 To Tabs.Count - 1
                    If Not Tabs(i).Visible Then Continue For
                    Dim w = TextRenderer.MeasureText(g, Tabs(i).Text, If(i = m_Selected, If(SelectedTabFont, Font), If(TabFont, Font))).Width + 18
                    r(i) = New Rectangle(x, 2, w, HeaderHeight - 2)
                    x += w
                Next
            End Using
            Return r
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim h = HeaderHeight
            g.Clear(BackColor)
            Dim bounds = TabBounds()
            For i = 0 To Tabs.Count - 1
                If Not bounds(i).HasValue Then Continue For
                Dim r = bounds(i).Value
                Dim st = TryCast(Tabs(i), SuperTabItem)
                Dim back = If(i = m_Selected, SystemColors.Window, SystemColors.ControlLight)
                If st IsNot Nothing AndAlso st.TabColor.Default.Normal.Background?.Colors?.Length > 0 AndAlso i <> m_Selected Then back = st.TabColor.Default.Normal.Background.Colors(0)
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, r)
                End Using
                g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height)
                TextRenderer.DrawText(g, Tabs(i).Text, If(i = m_Selected, If(SelectedTabFont, Font), If(TabFont, Font)), r, If(Tabs(i).Enabled, ForeColor, SystemColors.GrayText),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
            Next
            g.DrawLine(SystemPens.ControlDark, 0, h - 1, ClientSize.Width, h - 1)
            Dim sb = If(m_Selected >= 0 AndAlso m_Selected < bounds.Length, bounds(m_Selected), Nothing)
            If sb.HasValue Then g.DrawLine(SystemPens.Window, sb.Value.X + 1, h - 1, sb.Value.Right - 2, h - 1)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim bounds = TabBounds()
            For i = 0 To bounds.Length - 1
                If bounds(i).HasValue AndAlso bounds(i).Value.Contains(e.Location) AndAlso Tabs(i).Enabled Then
                    SelectedTabIndex = i
                    Tabs(i).RaiseClick()
                    RaiseEvent ItemClick(Tabs(i), EventArgs.Empty)
                    Exit For
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            EnsureSelection()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            EnsureSelection()
        End Sub

        ''' <summary>With tabs and none chosen yet, the first is shown (no event, as when built).</summary>
        Private Sub EnsureSelection()
            If m_Selected < 0 AndAlso Tabs.Count > 0 Then m_Selected = 0
            ShowAttached()
            Invalidate()
        End Sub
    End Class

    ''' <summary>A tab strip over the tabs' panels (SuperTabControlPanel, docked below the tabs).</summary>
    Public Class SuperTabControl
        Inherits SuperTabStrip

        Protected Overrides ReadOnly Property HeaderHeight As Integer
            Get
                Return Math.Max(If(TabFont, Font).Height, If(SelectedTabFont, Font).Height) + 12
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim h = HeaderHeight
                Return New Rectangle(0, h, ClientSize.Width, Math.Max(0, ClientSize.Height - h))
            End Get
        End Property
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel
        Public Property TabItem As SuperTabItem
    End Class

End Namespace
