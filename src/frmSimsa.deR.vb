Partial Public Class frmSimsa
    ' 이 화면의 코드는 청구 조건(deR)의 값을 조건 이름 그대로 읽는다.
    Private ReadOnly Property dbGDbName As String
        Get
            Return deR.dbGDbName
        End Get
    End Property
    Private ReadOnly Property dbGFile As String
        Get
            Return deR.dbGFile
        End Get
    End Property
    Private ReadOnly Property dbSaup As String
        Get
            Return deR.dbSaup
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
End Class
