' Stand-in for DevExpress XtraEditors (not available here): PanelControl, SimpleButton, LabelControl on plain WinForms controls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraEditors

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            ImageOptions = New SimpleButtonImageOptions(Me)
        End Sub
    End Class

    ' The button's image: placed left of the text.
    Public Class SimpleButtonImageOptions
        Private ReadOnly mOwner As ButtonBase

        Public Sub New(owner As ButtonBase)
            mOwner = owner
        End Sub

        Public Property Image As Image
            Get
                Return mOwner.Image
            End Get
            Set(value As Image)
                mOwner.Image = value
                mOwner.ImageAlign = ContentAlignment.MiddleLeft
                mOwner.TextImageRelation = TextImageRelation.ImageBeforeText
            End Set
        End Property
    End Class

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Class LabelControl
        Inherits Label

        Private mAutoSizeMode As LabelAutoSizeMode = LabelAutoSizeMode.Default
        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            AutoSize = True
        End Sub

        ' None fixes the size; the others fit the text.
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return mAutoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                mAutoSizeMode = value
                ' Vertical sets AutoSize just as Horizontal does, so the label widens to fit one
                ' line of text, whereas in DevExpress Vertical keeps the width, wraps the text and
                ' grows the height.
                AutoSize = (value <> LabelAutoSizeMode.None)
            End Set
        End Property
    End Class

End Namespace
