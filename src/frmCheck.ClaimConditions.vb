Imports cspModCommon.modCommon

Partial Public Class frmCheck
    ' This screen's code reads the claim conditions (deR) by their own names.
    Private ReadOnly Property dbEYuhyung As String
        Get
            ' Each getter reads deR when called and caches nothing, so once Jogun refills deR the
            ' next read returns the new value.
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
    ' Treatment table name: Jogun does not fill it, so it follows the claim month (with Setup4 the
    ' claim copy cjr, as in jinryoTableSetting).
    Private ReadOnly Property dbJr As String
        Get
            ' Appending "" turns a Nothing field into "", so a missing or blank name falls through
            ' to the derived one, while any non-blank stored name wins.
            If Trim(deR.dbJr & "") <> "" Then Return deR.dbJr
            ' Setup4 is trimmed and upper-cased before the test, so " y " also selects the cjr
            ' prefix; the claim month is appended unchanged, and a blank dbYm leaves just "cjr" or
            ' "jr".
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
    ''' <summary>
    ''' Besides being read directly, this month also names the treatment table whenever deR.dbJr is
    ''' blank.
    ''' </summary>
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
