Partial Public Class frmCheck
    ' 이 화면의 코드는 청구 조건(deR)의 값을 조건 이름 그대로 읽는다.
    Private ReadOnly Property dbEYuhyung As String
        Get
            Return deR.dbEYuhyung
        End Get
    End Property
    Private ReadOnly Property dbEndChart As String
        Get
            Return deR.dbEndChart
        End Get
    End Property
    Private ReadOnly Property dbEymd As String
        Get
            Return deR.dbEymd
        End Get
    End Property
    Private ReadOnly Property dbGubun As String
        Get
            Return deR.dbGubun
        End Get
    End Property
    Private ReadOnly Property dbJr As String
        Get
            Return deR.dbJr
        End Get
    End Property
    Private ReadOnly Property dbSYuhyung As String
        Get
            Return deR.dbSYuhyung
        End Get
    End Property
    Private ReadOnly Property dbSaup As String
        Get
            Return deR.dbSaup
        End Get
    End Property
    Private ReadOnly Property dbStartChart As String
        Get
            Return deR.dbStartChart
        End Get
    End Property
    Private ReadOnly Property dbSymd As String
        Get
            Return deR.dbSymd
        End Get
    End Property
    Private ReadOnly Property dbWeek As String
        Get
            Return deR.dbWeek
        End Get
    End Property
    Private ReadOnly Property dbWeibgu As String
        Get
            Return deR.dbWeibgu
        End Get
    End Property
    Private ReadOnly Property dbYh As String
        Get
            Return deR.dbYh
        End Get
    End Property
    Private ReadOnly Property dbYm As String
        Get
            Return deR.dbYm
        End Get
    End Property
    Private ReadOnly Property dbYuhyung As String
        Get
            Return deR.dbYuhyung
        End Get
    End Property
End Class
