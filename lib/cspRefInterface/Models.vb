' Claim data uploaded to the reference server (CreateChDto: one claim = base data + treatment Jy +
' diagnoses Sk + specific details Jc).
Namespace cspRefInterface.Models
    ''' <summary>Patient</summary>
    Public Class InfoDto
        ''' <summary>
        ''' Age is an Integer, while Birthday and Sex are plain strings with no format enforced
        ''' here.
        ''' </summary>
        Public Property Age As Integer
        Public Property Birthday As String
        Public Property Sex As String
    End Class

    ''' <summary>One treatment line (in-house gn) or outside prescription line (ge)</summary>
    Public Class JyDto
        ''' <summary>
        ''' JyDto takes lines from both Gn and Ge, but Ge has no Toyak or Yakgu, so Htoyak and Yakgu
        ''' have no source column in ge rows.
        ''' </summary>
        Public Property Wonnae As Boolean
        Public Property Ycode As String
        Public Property Myung As String
        ''' <summary>
        ''' This is an Integer, while Gn.Dup and Ge.Dup are Double.
        ''' </summary>
        Public Property GnDup As Integer
        Public Property Ilto As Double
        Public Property Haesu As Double
        Public Property Chongto As Double
        Public Property Htoyak As Double
        Public Property Yakgu As String
    End Class

    ''' <summary>One diagnosis line</summary>
    Public Class SkDto
        Public Property Code As String
        Public Property Myung As String
        Public Property Ymd As String
        Public Property Result As String
        Public Property SpecialCode As String
    End Class

    ''' <summary>One specific details line</summary>
    Public Class JcDto
        Public Property SpGubun As String
        Public Property SpCode As String
        Public Property Chamgo As String
        ''' <summary>
        ''' GnDup and Wonnae repeat the pair found on JyDto. Gc has a Dup but no Wonnae field.
        ''' </summary>
        Public Property GnDup As Integer
        Public Property Wonnae As Boolean
    End Class

    ''' <summary>One claim statement</summary>
    Public Class CreateChDto
        ''' <summary>
        ''' Hanbang is a Boolean, while elsewhere the oriental case is carried as Yh = "H".
        ''' </summary>
        Public Property Hanbang As Boolean
        Public Property Ykiho As String
        Public Property Gubun As String
        Public Property Chasu As String
        Public Property Week As String
        Public Property Saup As String
        Public Property Weibgu As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Ackgubun As String
        ''' <summary>
        ''' This is an Integer, while Gi.Dup is a Double.
        ''' </summary>
        Public Property Dup As Integer
        Public Property Fibymd As String
        Public Property Ibymd As String
        Public Property Symd As String
        Public Property Eymd As String
        ''' <summary>
        ''' Info and the three lists are Nothing until assigned. A claim with no lines of a kind
        ''' must still be given an empty list if consumers iterate it.
        ''' </summary>
        Public Property Info As InfoDto
        Public Property Jy As List(Of JyDto)
        Public Property Sk As List(Of SkDto)
        Public Property Jc As List(Of JcDto)
    End Class
End Namespace
