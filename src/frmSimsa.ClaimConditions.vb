Partial Public Class frmSimsa
    ' This screen's code reads the claim conditions (deR) by their own names.
    Private ReadOnly Property dbGDbName As String
        Get
            ' Reads deR again on each call, so once a different claim-condition object is assigned
            ' to deR, these properties return its values without any refresh.
            Return deR.dbGDbName
        End Get
    End Property
    ''' <summary>
    ''' Suffix of the weekly statement table name, as in "gi" &amp; dbGFile.
    ''' </summary>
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
