' DB 행 모델 (Dapper DpQuery(Of T) 용). 속성 이름은 열 이름에서 표 머리(gi_, ch_, op_ ...)를 뗀 것이다.
' 머리 붙은 열을 속성에 잇는 일은 RowMap.Use 가 한다. 금액·수량은 Double, 나머지는 문자열.
Imports System.Reflection
Imports Dapper

Namespace cspModels
    ''' <summary>"gi_chart" 같은 열을 Chart 속성에, 머리 없는 열(gijumin, code)은 같은 이름 속성에 잇는다.</summary>
    Public Module RowMap
        Public Sub Use(t As Type)
            If TypeOf SqlMapper.GetTypeMap(t) Is CustomPropertyTypeMap Then Return
            SqlMapper.SetTypeMap(t, New CustomPropertyTypeMap(t, AddressOf colProperty))
        End Sub

        Private Function colProperty(t As Type, col As String) As PropertyInfo
            Const f As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
            Dim p = t.GetProperty(col, f)
            If p Is Nothing AndAlso col.Contains("_") Then p = t.GetProperty(col.Substring(col.IndexOf("_"c) + 1), f)
            Return p
        End Function
    End Module
End Namespace

Namespace cspModels.GData
    ''' <summary>청구 일반내역 gi</summary>
    Public Class Gi
        Public Property Week As String
        Public Property Saup As String
        Public Property Weibgu As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Ackgubun As String
        Public Property InYmd As String
        Public Property Dup As Double
        Public Property GiJumin As String
        Public Property IbYmd As String
        Public Property ChYmd As String
        Public Property TeYmd As String
        Public Property Etc4 As String
        Public Property Chong As Double
        Public Property Chung As Double
        Public Property Bon As Double
        Public Property Bchung As Double
        Public Property Pchongkumak As Double
        Public Property Pchungkumak As Double
        Public Property Pbonkumak As Double
        Public Property Pbchungkumak As Double
    End Class

    ''' <summary>청구 진료내역 gn</summary>
    Public Class Gn
        Public Property Dup As Double
        Public Property Ycode As String
        Public Property Myung As String
        Public Property Ilto As Double
        Public Property Haesu As Double
        Public Property Chongto As Double
        Public Property Toyak As Double
        Public Property Yakgu As String
    End Class

    ''' <summary>청구 처방내역 ge</summary>
    Public Class Ge
        Public Property Dup As Double
        Public Property Ycode As String
        Public Property YsMyung As String
        Public Property Ilto As Double
        Public Property Haesu As Double
        Public Property Chongto As Double
    End Class

    ''' <summary>청구 상병내역 gs</summary>
    Public Class Gs
        Public Property Skcode As String
        Public Property Etc3 As String
        Public Property Ymd As String
        Public Property Result As String
        Public Property Specialcode As String
    End Class

    ''' <summary>청구 특정내역 gc</summary>
    Public Class Gc
        Public Property Dup As Double
        Public Property Spgubun As String
        Public Property Spcode As String
        Public Property Chamgo As String
    End Class
End Namespace

Namespace cspModels.Cs2002
    ''' <summary>병상 이동 bsh</summary>
    Public Class Bsh
        Public Property Ymd As String
        Public Property Time As String
    End Class

    ''' <summary>입원 기간 ich</summary>
    Public Class Ich
        Public Property Saup As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Ibymd As String
        Public Property StartYmd As String
        Public Property EndYmd As String
        Public Property Jabo As String
        Public Property Kwamok As String
    End Class

    ''' <summary>코드 사전 ed</summary>
    Public Class Ed
        Public Property Gubun As String
        Public Property Myung As String
    End Class

    ''' <summary>약가 yakga</summary>
    Public Class Yakga
        Public Property Code As String
        Public Property Bigub As String
    End Class

    ''' <summary>치매 검사 결과 dementiaresultlist</summary>
    Public Class DementiaResultList
        Public Property Symd As String
        Public Property Mmse As String
        Public Property Cdr As String
        Public Property Gds As String
    End Class

    ''' <summary>이의신청 op</summary>
    Public Class Op
        Public Property Saup As String
        Public Property Jupnum As String
        Public Property Mcnum As String
        Public Property Schasu As String
        Public Property TYmd As String
        Public Property Milyun As String
        Public Property Julnum As String
        Public Property Jinpart As String
        Public Property Suname As String
        Public Property Weibgu As String
        Public Property Kumak1 As Double
        Public Property Kumak2 As Double
        Public Property Sayu As String
        Public Property Chumbu As String
        Public Property BalYmd As String
        Public Property Bunryu As String
        Public Property Gyobu As String
        Public Property Etc1 As String
    End Class

    ''' <summary>위탁 특정내역 trustlist</summary>
    Public Class TrustMemo
        Public Property Spcode As String
        Public Property Chamgo As String
    End Class

    ''' <summary>본인부담 구분 br</summary>
    Public Class Br
        Public Property Mcode As String
    End Class

    ''' <summary>DUR 사유 durreasonlist</summary>
    Public Class DurReasonList
        Public Property Cspcode As String
        Public Property Creason As String
    End Class

    ''' <summary>청구 차수 목록 chasulist</summary>
    Public Class ChasuList
        Public Property Yh As String
        Public Property Sde As String
        Public Property Gubun As String
        Public Property Chasu As String
        Public Property Ym As String
    End Class
End Namespace

Namespace cspModels.Jinryo
    ''' <summary>진료 상병 js</summary>
    Public Class Js
        Public Property Ymd As String
        Public Property Skcode As String
        Public Property Etc4 As String
        Public Property Part As String
        Public Property Kwamok As String
        Public Property Result As String
    End Class

    ''' <summary>진료 특정내역 jc</summary>
    Public Class Jc
        Public Property Spcode As String
        Public Property Chamgo As String
        Public Property Etc1 As String
    End Class
End Namespace
