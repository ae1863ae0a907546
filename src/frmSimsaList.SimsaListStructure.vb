' Adds a private record type to the form, usable only by the form's own code, that groups string,
' integer and double fields.
Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Being a Structure, an instance is copied on assignment or ByVal passing, so edits to a copy
    ''' never reach the original; unset String fields are Nothing and numeric fields are zero.
    ''' </summary>
    Private Structure SimsaList
        Dim Ym As String
        Dim Saup As String
        Dim Weibgu As String
        Dim Gubun As String
        Dim JupsuNO As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Jinchal As String
        Dim AckGubun As String
        ''' <summary>
        ''' The only Integer field; all other numeric fields are Double.
        ''' </summary>
        Dim GiDup As Integer

        Dim Saupkiho As String
        Dim Jongbl As String
        Dim Suname As String
        Dim Jumin As String

        Dim Chong As Double
        Dim Chung As Double
        Dim Bon As Double
        Dim Jang As Double

        Dim BonAdd As Double
        Dim BonMinus As Double

        Dim CT As Double

        Dim rSogae1 As Double
        Dim rSogae2 As Double
        Dim rChong As Double
        Dim rChung As Double
        Dim rBon As Double
        Dim rJang As Double
        Dim rDaebul As Double
        Dim rSutak As Double
        Dim rSimsa As Double

        Dim JinchalMyung As String
        Dim saupMyung As String
    End Structure

End Class
