' Passes a database name, a file value and three optional settings unchanged to a new
' APISendService, and attaches an empty click handler to the sprMyungdan grid.
Imports ComPublic.Declares
Imports DevComponents.DotNetBar
Imports DevExpress.Utils
Imports cspModCommon
Imports cspModels
Imports cspModels.DatabaseModel
Imports cspModels.commons.Constants
Imports cspModels.commons.Utils
Imports cspCalculateStructure
Imports cspCalculate
Imports DevExpress.Utils.Serializing.Helpers
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports cspControls
Imports System.Security.Cryptography.X509Certificates
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports cspModComRecord
Imports System.IO.Compression

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler has no body, so clicking a cell in sprMyungdan does nothing here.
    ''' </summary>
    Private Sub sprMyungdan_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprMyungdan.CellClick
    End Sub

    ''' <summary>
    ''' Being Shared, it can be called without a form instance; when omitted, tHanbang is False and
    ''' Week and Yuhyung are empty strings.
    ''' </summary>
    Public Shared Sub sendAPIChunggu(dbName As String, gFile As String, Optional tHanbang As Boolean = False, Optional ByVal Week As String = "", Optional ByVal Yuhyung As String = "")
        ' Each call creates its own service object, so this method shares no service state between
        ' calls.
        Dim apiSendTemp As New APISendService()
        apiSendTemp.Start(dbName, gFile, tHanbang, Week, Yuhyung)
    End Sub
End Class
