' Stand-in for DevComponents DotNetBar (not available here): the DevComponents.DotNetBar.Controls editors
' (TextBoxX, CheckBoxX, ComboBoxEx, RichTextBoxEx, MaskedTextBoxAdv, GroupPanel) on their WinForms
' counterparts, and the drawn ProgressBarX, CircularProgress and Line.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox

        ''' <summary>
        ''' Border is only stored and never applied, so the box keeps the plain WinForms TextBox
        ''' border, while DotNetBar draws the border from this ElementStyle.
        ''' </summary>
        Public ReadOnly Property Border As New ElementStyle()
        Public ReadOnly Property ButtonCustom As New DevComponents.Editors.InputButtonSettings()
        Public Property DisabledBackColor As Color = Color.Empty
        Public Property PreventEnterBeep As Boolean
        ''' <summary>
        ''' WatermarkText and WatermarkBehavior are only stored and never drawn, so an empty box
        ''' shows nothing here, unlike DotNetBar, which paints the watermark while the box is empty.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Property WatermarkBehavior As eWatermarkBehavior

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If PreventEnterBeep AndAlso e.KeyChar = ChrW(13) AndAlso Not Multiline Then e.Handled = True
        End Sub
    End Class

    Public Class MaskedTextBoxAdv
        Inherits MaskedTextBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
    End Class

    ''' <summary>A check box, or with CheckBoxStyle RadioButton a radio button: radio-style CheckBoxX in the
    ''' same container uncheck each other. CheckValue reads/writes the state as CheckValueChecked/Unchecked.</summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Private m_Style As eCheckBoxStyle

        Public Event CheckValueChanged As EventHandler

        Public Sub New()
            BackColor = Color.Transparent
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle

        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return m_Style
            End Get
            Set(value As eCheckBoxStyle)
                m_Style = value
                AutoCheck = value = eCheckBoxStyle.CheckBox
                Invalidate()
            End Set
        End Property

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        ''' <summary>
        ''' CheckValue uses the fixed strings "Y" and "N", while DotNetBar compares against
        ''' CheckValueChecked and CheckValueUnchecked, which default to those strings, so a form
        ''' that sets other values behaves differently here.
        ''' </summary>
        Public Property CheckValue As Object
            Get
                Return If(Checked, "Y", "N")
            End Get
            Set(value As Object)
                Checked = Object.Equals(value, "Y") OrElse (TypeOf value Is Boolean AndAlso CBool(value))
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            If m_Style = eCheckBoxStyle.RadioButton AndAlso Not Checked Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If m_Style = eCheckBoxStyle.RadioButton AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c As Control In Parent.Controls
                    Dim o = TryCast(c, CheckBoxX)
                    If o IsNot Nothing AndAlso o IsNot Me AndAlso o.CheckBoxStyle = eCheckBoxStyle.RadioButton Then o.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
            RaiseEvent CheckValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            If m_Style <> eCheckBoxStyle.RadioButton Then MyBase.OnPaint(pevent) : Return
            Dim g = pevent.Graphics, sz = 13, y = (ClientSize.Height - sz) \ 2
            ControlPaint.DrawRadioButton(g, New Rectangle(0, y, sz, sz), If(Checked, ButtonState.Checked, ButtonState.Normal) Or If(Enabled, ButtonState.Normal, ButtonState.Inactive))
            TextRenderer.DrawText(g, Text, Font, New Rectangle(sz + 3, 0, ClientSize.Width - sz - 3, ClientSize.Height),
                                  If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(g, New Rectangle(sz + 2, 1, ClientSize.Width - sz - 3, ClientSize.Height - 2))
        End Sub
    End Class

    ''' <summary>A combo box; owner-drawn modes draw each item's text (ComboItem shows its Text).</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' DropDownColumns and DropDownColumnsHeaders are only stored: OnDrawItem draws one text
        ''' per item, while DotNetBar shows the named columns side by side in the drop-down.
        ''' </summary>
        Public Property DropDownColumns As String = ""
        Public Property DropDownColumnsHeaders As String = ""
        Public Property DisabledBackColor As Color = Color.Empty

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim fore = If((e.State And DrawItemState.Selected) <> 0, SystemColors.HighlightText, ForeColor)
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.NoPrefix)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class RichTextBoxEx
        Inherits RichTextBox
        Implements ISupportInitialize

        Public ReadOnly Property BackgroundStyle As New ElementStyle()

        Public Property BackColorRichTextBox As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupPanel
        Inherits GroupBox

        ''' <summary>
        ''' Style, StyleMouseDown and StyleMouseOver are only stored: the panel is drawn as a plain
        ''' WinForms GroupBox, while DotNetBar paints it with these styles.
        ''' </summary>
        Public ReadOnly Property Style As New ElementStyle()
        Public ReadOnly Property StyleMouseDown As New ElementStyle()
        Public ReadOnly Property StyleMouseOver As New ElementStyle()
        Public Property CanvasColor As Color = SystemColors.Control
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color = Color.Empty
    End Class

    ''' <summary>A progress bar that shows its Text over the bar.</summary>
    Public Class ProgressBarX
        Inherits Control

        Private m_Maximum As Integer = 100, m_Value As Integer

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property TextVisible As Boolean = True

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Maximum As Integer
            Get
                Return m_Maximum
            End Get
            Set(value As Integer)
                m_Maximum = value
                Refresh()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return m_Value
            End Get
            Set(value As Integer)
                m_Value = Math.Max(0, Math.Min(m_Maximum, value))
                Refresh()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Refresh()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics, r = ClientRectangle
            g.Clear(SystemColors.Window)
            If m_Maximum > 0 Then
                Dim w = CInt(CLng(r.Width) * m_Value \ m_Maximum)
                g.FillRectangle(Brushes.YellowGreen, 0, 0, w, r.Height)
            End If
            ControlPaint.DrawBorder(g, r, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If TextVisible Then TextRenderer.DrawText(g, Text, Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    ''' <summary>A busy indicator: while IsRunning a ring of dots turns; ProgressText shows in the middle.</summary>
    Public Class CircularProgress
        Inherits Control

        Private WithEvents m_Timer As New Timer() With {.Interval = 100}
        Private m_Step As Integer
        Private m_Text As String = ""

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' ProgressBarType and Style are only stored: OnPaint draws every type as the same turning
        ''' ring of dots, while DotNetBar draws each progress type in its own way.
        ''' </summary>
        Public Property ProgressBarType As eCircularProgressType
        Public Property ProgressColor As Color = Color.DarkSlateGray
        Public Property ProgressTextVisible As Boolean
        Public Property ProgressTextFormat As String = "{0}%"
        Public Property Maximum As Integer = 100
        Public Property Value As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property IsRunning As Boolean
            Get
                Return m_Timer.Enabled
            End Get
            Set(value As Boolean)
                m_Timer.Enabled = value
                Invalidate()
            End Set
        End Property

        Public Property ProgressText As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = value
                Refresh()
            End Set
        End Property

        Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
            m_Step = (m_Step + 1) Mod 12
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim cx = ClientSize.Width / 2.0F, cy = ClientSize.Height / 2.0F, rad = Math.Min(cx, cy) * 0.75F, d = Math.Max(2.0F, rad / 4)
            For i = 0 To 11
                Dim a = (i + m_Step) * Math.PI / 6
                Dim alpha = If(IsRunning, 40 + 215 * i \ 11, 60)
                Using b As New SolidBrush(Color.FromArgb(alpha, ProgressColor))
                    g.FillEllipse(b, CSng(cx + rad * Math.Cos(a) - d / 2), CSng(cy + rad * Math.Sin(a) - d / 2), d, d)
                End Using
            Next
            Dim t = If(m_Text <> "", m_Text, If(ProgressTextVisible AndAlso Maximum > 0, String.Format(ProgressTextFormat, Value * 100 \ Maximum), ""))
            If t <> "" Then TextRenderer.DrawText(g, t, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_Timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A line across the control (vertical when the control is taller than wide).</summary>
    Public Class Line
        Inherits Control

        Public Property Thickness As Integer = 1

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
            ForeColor = SystemColors.ControlDark
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using p As New Pen(ForeColor, Thickness)
                If Height > Width Then
                    e.Graphics.DrawLine(p, Width \ 2, 0, Width \ 2, Height)
                Else
                    e.Graphics.DrawLine(p, 0, Height \ 2, Width, Height \ 2)
                End If
            End Using
        End Sub
    End Class

End Namespace
