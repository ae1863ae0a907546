' Stand-in for DevComponents DotNetBar (not available here): menu items (BaseItem, ButtonItem, CheckBoxItem,
' LabelItem) shown as WinForms ToolStrip items, and ContextMenuBar, which pops an item's sub-items up on right-click.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    ''' <summary>Items of a menu, a bar or a tab strip; an owner control repaints when they change.</summary>
    Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)

        Private ReadOnly m_Owner As Control

        Public Sub New(Optional owner As Control = Nothing)
            m_Owner = owner
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each it In items
                Add(it)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As BaseItem
            Get
                For Each it In Me
                    If it.Name = name Then Return it
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            If m_Owner IsNot Nothing Then item.Owner = m_Owner : m_Owner.Invalidate()
        End Sub

        ''' <summary>Fills a WinForms menu with the visible items (separators for BeginGroup).</summary>
        Friend Sub FillMenu(target As ToolStripItemCollection)
            target.Clear()
            For Each it In Me
                If Not it.Visible Then Continue For
                If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(it.CreateView(True))
            Next
        End Sub
    End Class

    Public Class BaseItem
        Inherits Component

        Private m_Text As String = ""
        Private m_Visible As Boolean = True
        Private m_Enabled As Boolean = True
        ''' <summary>The ToolStrip item last made for this item (kept in step with Text/Visible/Enabled).</summary>
        Friend View As ToolStripItem
        ''' <summary>The control that draws this item (tab strip), repainted on changes.</summary>
        Friend Owner As Control

        Public Event Click As EventHandler

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property BeginGroup As Boolean
        ''' <summary>
        ''' GlobalItem is only stored: when it is True, DotNetBar copies property changes to every
        ''' item with the same Name, which this stub never does.
        ''' </summary>
        Public Property GlobalItem As Boolean = True
        Public ReadOnly Property SubItems As New SubItemsCollection()

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                Changed()
            End Set
        End Property

        Protected Friend Overridable Sub Changed()
            If View IsNot Nothing Then
                View.Text = m_Text
                View.Visible = m_Visible
                View.Enabled = m_Enabled
            End If
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Friend Overridable Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The WinForms item that shows this item in a menu (inMenu) or on a bar.</summary>
        Friend Overridable Function CreateView(inMenu As Boolean) As ToolStripItem
            Dim v As ToolStripItem
            If SubItems.Count > 0 Then
                Dim dd As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem(), ToolStripDropDownItem), New ToolStripDropDownButton())
                SubItems.FillMenu(dd.DropDownItems)
                v = dd
            Else
                v = If(inMenu, CType(New ToolStripMenuItem(), ToolStripItem), New ToolStripButton())
                AddHandler v.Click, Sub() RaiseClick()
            End If
            v.Name = Name
            View = v
            Changed()
            Return v
        End Function

        Public Overrides Function ToString() As String
            Return m_Text
        End Function
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Public Property AutoExpandOnClick As Boolean
        Public Property ButtonStyle As eButtonStyle
        ''' <summary>
        ''' Symbol, SymbolColor and SymbolSize are only stored: CreateView shows just the Text,
        ''' while DotNetBar draws the symbol as an icon on the button.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color = Color.Empty
        Public Property SymbolSize As Single
    End Class

    Public Class LabelItem
        Inherits BaseItem

        Friend Overrides Function CreateView(inMenu As Boolean) As ToolStripItem
            View = New ToolStripLabel()
            Changed()
            Return View
        End Function
    End Class

    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub CheckBoxChangeEventHandler(sender As Object, e As CheckBoxChangeEventArgs)

    Public Class CheckBoxItem
        Inherits BaseItem

        Private m_Checked As Boolean

        Public Event CheckedChanged As CheckBoxChangeEventHandler

        Public Property Checked As Boolean
            Get
                Return m_Checked
            End Get
            Set(value As Boolean)
                If m_Checked = value Then Return
                m_Checked = value
                Changed()
                RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs())
            End Set
        End Property

        Protected Friend Overrides Sub Changed()
            MyBase.Changed()
            Dim mi = TryCast(View, ToolStripMenuItem)
            If mi IsNot Nothing Then mi.Checked = m_Checked
            Dim bt = TryCast(View, ToolStripButton)
            If bt IsNot Nothing Then bt.Checked = m_Checked
        End Sub

        ''' <summary>A click toggles the check, then raises Click (handlers read the new state).</summary>
        Friend Overrides Sub RaiseClick()
            Checked = Not m_Checked
            MyBase.RaiseClick()
        End Sub
    End Class

    ''' <summary>Holds items that pop up as context menus; invisible while the program runs.</summary>
    Public Class ContextMenuBar
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly m_Menus As New Dictionary(Of Control, ContextMenuStrip)

        Public ReadOnly Property Items As New SubItemsCollection()
        ''' <summary>
        ''' AntiAlias, Style and DockSide are only stored: the pop-up menus are drawn by the
        ''' standard WinForms ContextMenuStrip renderer, while DotNetBar renders them in its own
        ''' style.
        ''' </summary>
        Public Property AntiAlias As Boolean
        Public Property IsMaximized As Boolean
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property DockSide As eDockSide

        Public Sub New()
            MyBase.Visible = False
            TabStop = False
        End Sub

        ''' <summary>Right-click on ctl shows item's sub-items (read when the menu opens); Nothing removes it.</summary>
        Public Sub SetContextMenuEx(ctl As Control, item As BaseItem)
            Dim cms As ContextMenuStrip = Nothing
            If Not m_Menus.TryGetValue(ctl, cms) Then
                cms = New ContextMenuStrip()
                cms.Font = Font
                AddHandler cms.Opening, AddressOf MenuOpening
                m_Menus(ctl) = cms
            End If
            cms.Tag = item
            ctl.ContextMenuStrip = If(item Is Nothing, Nothing, cms)
        End Sub

        Private Sub MenuOpening(sender As Object, e As CancelEventArgs)
            Dim cms = CType(sender, ContextMenuStrip)
            Dim item = TryCast(cms.Tag, BaseItem)
            If item Is Nothing Then e.Cancel = True : Return
            item.SubItems.FillMenu(cms.Items)
            e.Cancel = cms.Items.Count = 0
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel that shows its items as a row of buttons besides its own child controls.</summary>
    Public Class ItemPanel
        Inherits Panel

        Private ReadOnly m_Bar As New ToolStrip()

        Public ReadOnly Property Items As New SubItemsCollection()
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property ContainerControlProcessDialogKey As Boolean
        ''' <summary>
        ''' DragDropSupport and ItemSpacing are only stored: the ToolStrip lays the buttons out with
        ''' its own spacing and offers no drag and drop, while DotNetBar uses both settings.
        ''' </summary>
        Public Property DragDropSupport As Boolean
        Public Property HorizontalItemAlignment As eHorizontalItemsAlignment
        Public Property ItemSpacing As Integer
        Public Property LicenseKey As String
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            m_Bar.GripStyle = ToolStripGripStyle.Hidden
            m_Bar.Dock = DockStyle.None
            m_Bar.AutoSize = True
            m_Bar.RenderMode = ToolStripRenderMode.System
            Controls.Add(m_Bar)
        End Sub

        Protected Overrides Sub OnCreateControl()
            m_Bar.Items.Clear()
            For Each it In Items
                m_Bar.Items.Add(it.CreateView(False))
            Next
            m_Bar.Font = Font
            MyBase.OnCreateControl()
        End Sub

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim x As Integer = 0
            Select Case HorizontalItemAlignment
                Case eHorizontalItemsAlignment.Center : x = (ClientSize.Width - m_Bar.Width) \ 2
                Case eHorizontalItemsAlignment.Right : x = ClientSize.Width - m_Bar.Width
            End Select
            m_Bar.Location = New Point(Math.Max(0, x), Math.Max(0, (ClientSize.Height - m_Bar.Height) \ 2))
        End Sub
    End Class

End Namespace
