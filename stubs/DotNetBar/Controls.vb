' Stand-in for DevComponents DotNetBar (not available here): OfficeForm, LabelX, ButtonX, PanelEx and
' ExpandableSplitter, built on the WinForms Form, Label, Button, Panel and Splitter.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Class OfficeForm
        Inherits Form

        ''' <summary>
        ''' EnableGlass is only stored and the form keeps the standard Windows frame, whereas
        ''' DotNetBar's OfficeForm paints its own styled frame.
        ''' </summary>
        Public Property EnableGlass As Boolean = True
    End Class

    Public Class LabelX
        Inherits Label

        ''' <summary>
        ''' BackgroundStyle, Style and the Symbol settings are only stored, so the label paints as a
        ''' plain WinForms Label without the background style or symbol that DotNetBar's LabelX
        ''' draws.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color = Color.Empty
        Public Property SymbolSize As Single
        Public Property SymbolSet As eSymbolSet

        Private m_H As StringAlignment = StringAlignment.Near, m_V As StringAlignment = StringAlignment.Center

        Public Sub New()
            TextAlign = ContentAlignment.MiddleLeft
            BackColor = Color.Transparent
        End Sub

        ''' <summary>Horizontal alignment of the text (with TextLineAlignment it sets TextAlign).</summary>
        Public Property TextAlignment As StringAlignment
            Get
                Return m_H
            End Get
            Set(value As StringAlignment)
                m_H = value
                TextAlign = CType((1 << CInt(m_H)) << (4 * CInt(m_V)), ContentAlignment)
            End Set
        End Property

        ''' <summary>Vertical alignment of the text.</summary>
        Public Property TextLineAlignment As StringAlignment
            Get
                Return m_V
            End Get
            Set(value As StringAlignment)
                m_V = value
                TextAlignment = m_H
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return Font.Bold
            End Get
            Set(value As Boolean)
                Font = New Font(Font, If(value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
            End Set
        End Property
    End Class

    ''' <summary>A button; with sub-items a click on its right edge (or anywhere with AutoExpandOnClick)
    ''' raises PopupOpen and drops the sub-items down as a menu.</summary>
    Public Class ButtonX
        Inherits Button

        Private m_DownX As Integer = -1
        Private m_Popup As ContextMenuStrip

        Public Event PopupOpen As EventHandler

        Public ReadOnly Property SubItems As New SubItemsCollection()
        Public Property AutoExpandOnClick As Boolean
        Public Property SubItemsExpandWidth As Integer = 14

        ''' <summary>Setting True drops the sub-items down, as a click on the right edge does.</summary>
        Public Property Expanded As Boolean
            Get
                Return m_Popup IsNot Nothing AndAlso m_Popup.Visible
            End Get
            Set(value As Boolean)
                If value Then ShowPopup() Else m_Popup?.Close()
            End Set
        End Property
        ''' <summary>
        ''' ColorTable, Shape, Style and the Symbol settings are only stored, so the button paints
        ''' as a plain WinForms Button without DotNetBar's colour scheme, rounded shape or symbol.
        ''' </summary>
        Public Property ColorTable As eButtonColor
        Public Property Shape As RoundRectangleShapeDescriptor
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color = Color.Empty
        Public Property SymbolSize As Single
        Public Property SymbolSet As eSymbolSet

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Protected Overrides Sub OnMouseDown(mevent As MouseEventArgs)
            m_DownX = mevent.X
            MyBase.OnMouseDown(mevent)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            Dim expand = SubItems.Count > 0 AndAlso (AutoExpandOnClick OrElse m_DownX >= Width - SubItemsExpandWidth)
            m_DownX = -1
            If expand Then ShowPopup() Else MyBase.OnClick(e)
        End Sub

        Private Sub ShowPopup()
            RaiseEvent PopupOpen(Me, EventArgs.Empty)
            If m_Popup Is Nothing Then m_Popup = New ContextMenuStrip() With {.Font = Font}
            SubItems.FillMenu(m_Popup.Items)
            If m_Popup.Items.Count > 0 Then m_Popup.Show(Me, New Point(0, Height))
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If SubItems.Count = 0 Then Return
            Dim cx = Width - SubItemsExpandWidth \ 2 - 2, cy = Height \ 2
            Using b As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                pevent.Graphics.FillPolygon(b, New Point() {New Point(cx - 3, cy - 1), New Point(cx + 4, cy - 1), New Point(cx, cy + 3)})
            End Using
        End Sub
    End Class

    ''' <summary>A panel painted from its Style (gradient, border) that shows its Text.</summary>
    Public Class PanelEx
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Style As New ItemStyle()
        ''' <summary>
        ''' CanvasColor, ColorSchemeStyle and DisabledBackColor are only stored, so a disabled panel
        ''' paints as an enabled one, whereas DotNetBar's PanelEx switches to DisabledBackColor.
        ''' </summary>
        Public Property CanvasColor As Color = SystemColors.Control
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color = Color.Empty

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Dim c1 = Style.BackColor1.Value, c2 = Style.BackColor2.Value
            If c1.IsEmpty OrElse ClientSize.Width <= 0 OrElse ClientSize.Height <= 0 Then
                MyBase.OnPaintBackground(e)
                Return
            End If
            If c2.IsEmpty Then c2 = c1
            Using b As New LinearGradientBrush(ClientRectangle, c1, c2, Style.GradientAngle)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Style.Border <> eBorderType.None Then
                Dim bc = Style.BorderColor.Value
                Using p As New Pen(If(bc.IsEmpty, SystemColors.ControlDark, bc))
                    e.Graphics.DrawRectangle(p, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
                End Using
            End If
            If String.IsNullOrEmpty(Text) Then Return
            Dim fc = Style.ForeColor.Value
            Dim r = New Rectangle(Style.MarginLeft + 2, Style.MarginTop, ClientSize.Width - Style.MarginLeft - Style.MarginRight - 4, ClientSize.Height - Style.MarginTop - Style.MarginBottom)
            Using b As New SolidBrush(If(fc.IsEmpty, ForeColor, fc)), sf As New StringFormat() With {.Alignment = Style.Alignment, .LineAlignment = StringAlignment.Center}
                e.Graphics.DrawString(Text, If(Style.Font, Font), b, r, sf)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

    ''' <summary>A splitter (the colour settings are kept only).</summary>
    Public Class ExpandableSplitter
        Inherits Splitter

        ''' <summary>
        ''' Expandable and every colour below are only stored, so no expand button is drawn and
        ''' nothing collapses on a click, unlike DotNetBar's ExpandableSplitter, which collapses its
        ''' ExpandableControl.
        ''' </summary>
        Public Property Expandable As Boolean = True
        Public Property Style As eSplitterStyle
        Public Property BackColor2 As Color
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property ExpandFillColor As Color
        Public Property ExpandFillColorSchemePart As eColorSchemePart
        Public Property ExpandLineColor As Color
        Public Property ExpandLineColorSchemePart As eColorSchemePart
        Public Property GripDarkColor As Color
        Public Property GripDarkColorSchemePart As eColorSchemePart
        Public Property GripLightColor As Color
        Public Property GripLightColorSchemePart As eColorSchemePart
        Public Property HotBackColor As Color
        Public Property HotBackColor2 As Color
        Public Property HotBackColor2SchemePart As eColorSchemePart
        Public Property HotBackColorSchemePart As eColorSchemePart
        Public Property HotExpandFillColor As Color
        Public Property HotExpandFillColorSchemePart As eColorSchemePart
        Public Property HotExpandLineColor As Color
        Public Property HotExpandLineColorSchemePart As eColorSchemePart
        Public Property HotGripDarkColor As Color
        Public Property HotGripDarkColorSchemePart As eColorSchemePart
        Public Property HotGripLightColor As Color
        Public Property HotGripLightColorSchemePart As eColorSchemePart
    End Class

End Namespace
