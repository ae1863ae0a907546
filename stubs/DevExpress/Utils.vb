' Stand-in for DevExpress (not available here): the appearance and look-and-feel objects of the XtraEditors controls.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils

    ' Applies the appearance (font, colours) straight to the control.
    Public Class AppearanceObject
        Private ReadOnly mOwner As Control
        Public ReadOnly Property Options As New AppearanceOptions

        Public Sub New(owner As Control)
            mOwner = owner
        End Sub

        Public Property Font As Font
            Get
                Return mOwner.Font
            End Get
            Set(value As Font)
                mOwner.Font = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mOwner.ForeColor
            End Get
            Set(value As Color)
                mOwner.ForeColor = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return mOwner.BackColor
            End Get
            Set(value As Color)
                mOwner.BackColor = value
            End Set
        End Property
    End Class

    Public Class AppearanceOptions
        ''' <summary>
        ''' UseFont, UseForeColor and UseBackColor are only stored, since the setters above write to
        ''' the control whatever they hold, whereas DevExpress applies appearance values through
        ''' these options.
        ''' </summary>
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Class UserLookAndFeel
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

End Namespace
