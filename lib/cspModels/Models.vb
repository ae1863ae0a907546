' DB row models (for Dapper DpQuery(Of T)). Property names are the column names without the table
' prefix (gi_, ch_, op_ ...). RowMap.Use maps the prefixed columns to the properties. Amounts and
' quantities are Double, the rest strings.
Imports System.Reflection
Imports Dapper

Namespace cspModels
    ''' <summary>
    ''' Maps a column like "gi_chart" to the Chart property, and a column without prefix (gijumin,
    ''' code) to the same-named property.
    ''' </summary>
    Public Module RowMap
        ''' <summary>
        ''' Installs a Dapper type map for t so that query columns are resolved through colProperty.
        ''' Dapper keeps this map globally for the type, so one call is enough for every later query
        ''' that returns t.
        ''' </summary>
        Public Sub Use(t As Type)
            ' Any CustomPropertyTypeMap already present counts as done, so repeated calls before
            ' each query neither rebuild nor replace the map. A custom map set elsewhere with a
            ' different resolver is also left as it is.
            If TypeOf SqlMapper.GetTypeMap(t) Is CustomPropertyTypeMap Then Return
            SqlMapper.SetTypeMap(t, New CustomPropertyTypeMap(t, AddressOf colProperty))
        End Sub

        ''' <summary>
        ''' Resolves a column name to a property of t in up to two tries and returns Nothing when
        ''' both fail, which leaves that column unmapped.
        ''' </summary>
        Private Function colProperty(t As Type, col As String) As PropertyInfo
            ' IgnoreCase is what lets lowercase column names such as "chart" bind to Pascal-case
            ' properties such as Chart.
            Const f As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
            Dim p = t.GetProperty(col, f)
            ' The full column name is tried first, and the text up to the first underscore is cut
            ' off only when that fails. So "gi_chart" becomes "chart" and binds to Chart. "code"
            ' binds directly. "a_b_c" is tried as "b_c".
            If p Is Nothing AndAlso col.Contains("_") Then p = t.GetProperty(col.Substring(col.IndexOf("_"c) + 1), f)
            Return p
        End Function
    End Module
End Namespace

Namespace cspModels.GData
    ''' <summary>Claim general details gi</summary>
    Public Class Gi
        Public Property Week As String
        Public Property Saup As String
        Public Property Weibgu As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Ackgubun As String
        Public Property InYmd As String
        ''' <summary>
        ''' Dup is a Double in every G row model, but the upload DTOs carry Dup and GnDup as
        ''' Integer, so building them needs a conversion.
        ''' </summary>
        Public Property Dup As Double
        ''' <summary>
        ''' The "Gi" prefix is part of the property name, so this binds only to a column read as
        ''' "gijumin" by the full-name match. A column "gi_jumin" would be stripped to "jumin" and
        ''' find no property.
        ''' </summary>
        Public Property GiJumin As String
        Public Property IbYmd As String
        Public Property ChYmd As String
        Public Property TeYmd As String
        Public Property Etc4 As String
        ''' <summary>
        ''' Chong through Pbchungkumak are the Double amounts of the row. A NULL column leaves them
        ''' at 0.
        ''' </summary>
        Public Property Chong As Double
        Public Property Chung As Double
        Public Property Bon As Double
        Public Property Bchung As Double
        Public Property Pchongkumak As Double
        Public Property Pchungkumak As Double
        Public Property Pbonkumak As Double
        Public Property Pbchungkumak As Double
    End Class

    ''' <summary>Claim treatment details gn</summary>
    Public Class Gn
        Public Property Dup As Double
        Public Property Ycode As String
        Public Property Myung As String
        ''' <summary>
        ''' Ilto, Haesu, Chongto and Toyak are quantities and are therefore Double, so fractional
        ''' values are kept.
        ''' </summary>
        Public Property Ilto As Double
        Public Property Haesu As Double
        Public Property Chongto As Double
        Public Property Toyak As Double
        Public Property Yakgu As String
    End Class

    ''' <summary>Claim prescription details ge</summary>
    Public Class Ge
        Public Property Dup As Double
        Public Property Ycode As String
        ''' <summary>
        ''' YsMyung differs from Gn.Myung, so a ge row whose column is named like the gn one would
        ''' not fill this property.
        ''' </summary>
        Public Property YsMyung As String
        Public Property Ilto As Double
        Public Property Haesu As Double
        Public Property Chongto As Double
    End Class

    ''' <summary>Claim diagnosis details gs</summary>
    Public Class Gs
        Public Property Skcode As String
        Public Property Etc3 As String
        Public Property Ymd As String
        Public Property Result As String
        Public Property Specialcode As String
    End Class

    ''' <summary>Claim specific details gc</summary>
    Public Class Gc
        ''' <summary>
        ''' Gc has the same Spgubun/Spcode/Chamgo shape that JcDto uploads. Cs2002.TrustMemo and
        ''' Jinryo.Jc carry only Spcode and Chamgo.
        ''' </summary>
        Public Property Dup As Double
        Public Property Spgubun As String
        Public Property Spcode As String
        Public Property Chamgo As String
    End Class
End Namespace

Namespace cspModels.Cs2002
    ''' <summary>Bed moves bsh</summary>
    Public Class Bsh
        Public Property Ymd As String
        Public Property Time As String
    End Class

    ''' <summary>Admission periods ich</summary>
    Public Class Ich
        Public Property Saup As String
        Public Property Chart As String
        Public Property Yuhyung As String
        ''' <summary>
        ''' The lowercase "ymd" in Ibymd makes no difference, because matching ignores case.
        ''' </summary>
        Public Property Ibymd As String
        Public Property StartYmd As String
        Public Property EndYmd As String
        Public Property Jabo As String
        Public Property Kwamok As String
    End Class

    ''' <summary>Code dictionary ed</summary>
    Public Class Ed
        Public Property Gubun As String
        Public Property Myung As String
    End Class

    ''' <summary>Drug prices yakga</summary>
    Public Class Yakga
        Public Property Code As String
        Public Property Bigub As String
    End Class

    ''' <summary>Dementia test results dementiaresultlist</summary>
    Public Class DementiaResultList
        Public Property Symd As String
        Public Property Mmse As String
        Public Property Cdr As String
        Public Property Gds As String
    End Class

    ''' <summary>Objections op</summary>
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
        ''' <summary>
        ''' Kumak1 and Kumak2 are the only Double fields of Op. Every other objection field stays a
        ''' string.
        ''' </summary>
        Public Property Kumak1 As Double
        Public Property Kumak2 As Double
        Public Property Sayu As String
        Public Property Chumbu As String
        Public Property BalYmd As String
        Public Property Bunryu As String
        Public Property Gyobu As String
        Public Property Etc1 As String
    End Class

    ''' <summary>Consignment specific details trustlist</summary>
    Public Class TrustMemo
        Public Property Spcode As String
        Public Property Chamgo As String
    End Class

    ''' <summary>Patient share groups br</summary>
    Public Class Br
        Public Property Mcode As String
    End Class

    ''' <summary>DUR reasons durreasonlist</summary>
    Public Class DurReasonList
        Public Property Cspcode As String
        Public Property Creason As String
    End Class

    ''' <summary>Claim rounds chasulist</summary>
    Public Class ChasuList
        ''' <summary>
        ''' frmCheck queries cl_yh as "1" when the claim's Yh is "H" and "0" otherwise, so rows read
        ''' from chasulist hold those codes rather than "H".
        ''' </summary>
        Public Property Yh As String
        Public Property Sde As String
        Public Property Gubun As String
        ''' <summary>
        ''' Chasu is kept as a string, matching the string comparison frmCheck uses for claim
        ''' rounds.
        ''' </summary>
        Public Property Chasu As String
        Public Property Ym As String
    End Class
End Namespace

Namespace cspModels.Jinryo
    ''' <summary>Treatment diagnoses js</summary>
    Public Class Js
        Public Property Ymd As String
        Public Property Skcode As String
        Public Property Etc4 As String
        Public Property Part As String
        Public Property Kwamok As String
        Public Property Result As String
    End Class

    ''' <summary>Treatment specific details jc</summary>
    Public Class Jc
        Public Property Spcode As String
        Public Property Chamgo As String
        Public Property Etc1 As String
    End Class
End Namespace
