' Stand-in for GrapeCity Spread/InputMan (not available here): the style view and the InputMan combo cell of the FarPoint grid stand-in.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports FarPoint.Win.Spread

Namespace GrapeCity.Spreadsheet.Win

    ' Style the designers use as CType(sheet.XXX.DefaultStyle, BaseStyleInfo).BackColor = ...:
    ' wraps the grid's StyleInfo and reads and writes its values directly.
    Public Class BaseStyleInfo
        Private ReadOnly mStyle As StyleInfo

        Public Sub New(style As StyleInfo)
            mStyle = style
        End Sub

        Public Shared Widening Operator CType(style As StyleInfo) As BaseStyleInfo
            Return If(style Is Nothing, Nothing, New BaseStyleInfo(style))
        End Operator

        Public Property BackColor As Color
            Get
                Return mStyle.BackColor
            End Get
            Set(value As Color)
                mStyle.BackColor = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mStyle.ForeColor
            End Get
            Set(value As Color)
                mStyle.ForeColor = value
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return mStyle.Locked
            End Get
            Set(value As Boolean)
                mStyle.Locked = value
            End Set
        End Property
    End Class

End Namespace

Namespace GrapeCity.Win.Spread.InputMan.CellType

    ' Combo cell of the grid: items added with Items.Add are the combo list itself
    ' (ComboBoxCellType.Items).
    Public Class GcComboBoxCellType
        Inherits FarPoint.Win.Spread.CellType.ComboBoxCellType

        Public Shadows ReadOnly Property Items As ListItemCollection
        Public ReadOnly Property ListColumns As New ListColumnCollection
        Public ReadOnly Property DropDown As DropDown
        Private mMaxHeight As Integer

        ' Maximum height of the drop-down list (pixels) -> items shown at once (MaxDrop).
        Public Property DropDownMaxHeight As Integer
            Get
                Return mMaxHeight
            End Get
            Set(value As Integer)
                mMaxHeight = value
                MaxDrop = Math.Max(1, value \ (SystemFonts.DefaultFont.Height + 2))
            End Set
        End Property

        Public Sub New()
            Items = New ListItemCollection(Sub(list) MyBase.Items = list)
            DropDown = New DropDown(Me)
        End Sub
    End Class

    Public Class ListItemCollection
        Inherits Collection(Of String)
        Private ReadOnly mChanged As Action(Of String())

        Friend Sub New(changed As Action(Of String()))
            mChanged = changed
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As String)
            MyBase.InsertItem(index, item)
            mChanged(Me.ToArray())
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As String)
            MyBase.SetItem(index, item)
            mChanged(Me.ToArray())
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            mChanged(Me.ToArray())
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mChanged(Me.ToArray())
        End Sub
    End Class

    ' A column of the list (header and width).
    Public Class ListColumn
        Public Property Header As String
        Public Property Width As Integer = 100
    End Class

    Public Class ListColumnCollection
        Inherits Collection(Of ListColumn)

        Public Overloads Function Add(header As String) As ListColumn
            Dim c As New ListColumn With {.Header = header}
            Add(c)
            Return c
        End Function
    End Class

    ' Width of the drop-down list = ListWidth of the combo cell.
    Public Class DropDown
        Private ReadOnly mOwner As FarPoint.Win.Spread.CellType.ComboBoxCellType

        Friend Sub New(owner As FarPoint.Win.Spread.CellType.ComboBoxCellType)
            mOwner = owner
        End Sub

        Public Property Width As Integer
            Get
                Return mOwner.ListWidth
            End Get
            Set(value As Integer)
                mOwner.ListWidth = value
            End Set
        End Property
    End Class

End Namespace
