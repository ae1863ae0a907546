' 참조 서버로 올리는 청구 자료 (CreateChDto: 청구 한 건 = 기본자료 + 진료 Jy + 상병 Sk + 특정내역 Jc).
Namespace cspRefInterface.Models
    ''' <summary>수진자 정보</summary>
    Public Class InfoDto
        Public Property Age As Integer
        Public Property Birthday As String
        Public Property Sex As String
    End Class

    ''' <summary>진료(원내 gn) 또는 원외처방(ge) 한 줄</summary>
    Public Class JyDto
        Public Property Wonnae As Boolean
        Public Property Ycode As String
        Public Property Myung As String
        Public Property GnDup As Integer
        Public Property Ilto As Double
        Public Property Haesu As Double
        Public Property Chongto As Double
        Public Property Htoyak As Double
        Public Property Yakgu As String
    End Class

    ''' <summary>상병 한 줄</summary>
    Public Class SkDto
        Public Property Code As String
        Public Property Myung As String
        Public Property Ymd As String
        Public Property Result As String
        Public Property SpecialCode As String
    End Class

    ''' <summary>특정내역 한 줄</summary>
    Public Class JcDto
        Public Property SpGubun As String
        Public Property SpCode As String
        Public Property Chamgo As String
        Public Property GnDup As Integer
        Public Property Wonnae As Boolean
    End Class

    ''' <summary>청구 명세서 한 건</summary>
    Public Class CreateChDto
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
        Public Property Dup As Integer
        Public Property Fibymd As String
        Public Property Ibymd As String
        Public Property Symd As String
        Public Property Eymd As String
        Public Property Info As InfoDto
        Public Property Jy As List(Of JyDto)
        Public Property Sk As List(Of SkDto)
        Public Property Jc As List(Of JcDto)
    End Class
End Namespace
