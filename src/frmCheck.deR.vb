Imports cspModCommon.modCommon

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
    ' 진료 표 이름: 청구조건(Jogun)은 채우지 않으므로 청구월로 정한다 (jinryoTableSetting과 같이 Setup4면 청구용 사본 cjr).
    Private ReadOnly Property dbJr As String
        Get
            If Trim(deR.dbJr & "") <> "" Then Return deR.dbJr
            Return If(UCase(Trim(WSREC.Setup4)) = "Y", "cjr", "jr") & deR.dbYm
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
