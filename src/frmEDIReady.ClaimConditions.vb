Partial Public Class frmEDIReady
    ' This screen's code reads the claim conditions (deR) by their own names.
    Private ReadOnly Property dbBuseoID As String
        Get
            ' Each property reads deR afresh on every access and keeps no copy, so a value the
            ' screen writes into deR is seen at the next read.
            Return deR.dbBuseoID
        End Get
    End Property
    Private ReadOnly Property dbChamgo As String
        Get
            Return deR.dbChamgo
        End Get
    End Property
    Private ReadOnly Property dbChunggu As Short
        Get
            ' Unlike the String properties around it, this returns Short, while the screen's other
            ' code trims deR.dbChunggu and compares it with "0" as text to choose the
            ' supplementary check.
            Return deR.dbChunggu
        End Get
    End Property
    Private ReadOnly Property dbCymd As String
        Get
            Return deR.dbCymd
        End Get
    End Property
    Private ReadOnly Property dbDivision As String
        Get
            Return deR.dbDivision
        End Get
    End Property
    Private ReadOnly Property dbEYuhyung As String
        Get
            Return deR.dbEYuhyung
        End Get
    End Property
    Private ReadOnly Property dbGDbName As String
        Get
            Return deR.dbGDbName
        End Get
    End Property
    Private ReadOnly Property dbGFile As String
        Get
            ' The screen's table reads append this value to a two-letter prefix, for example "gi"
            ' plus dbGFile.
            Return deR.dbGFile
        End Get
    End Property
    Private ReadOnly Property dbGubun As String
        Get
            Return deR.dbGubun
        End Get
    End Property
    Private ReadOnly Property dbPVersion As String
        Get
            ' Versions are three-digit text compared as strings, so "088" falls in the ">= 087"
            ' band but not in ">= 090".
            Return deR.dbPVersion
        End Get
    End Property
    Private ReadOnly Property dbSYuhyung As String
        Get
            ' The API claim receives this type only when it equals dbEYuhyung, otherwise an empty
            ' string.
            Return deR.dbSYuhyung
        End Get
    End Property
    Private ReadOnly Property dbSaup As String
        Get
            Return deR.dbSaup
        End Get
    End Property
    Private ReadOnly Property dbSiteID As String
        Get
            Return deR.dbSiteID
        End Get
    End Property
    Private ReadOnly Property dbTitle As String
        Get
            Return deR.dbTitle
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
    Private ReadOnly Property dbYm As String
        Get
            ' This is yyyyMM text that sorts in month order, so "202101" >= "201904" holds as a
            ' plain string comparison.
            Return deR.dbYm
        End Get
    End Property
End Class
