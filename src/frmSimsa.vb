' Declares, in a designer-marked partial class, the state of a Windows Forms form: two DotNetBar
' buttons, references to four other forms, Boolean flags, an Integer and data objects, with no
' logic.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods in other parts of this class handle these buttons' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents btnViewer_ As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnBatchGumsaek As DevComponents.DotNetBar.ButtonItem

    Dim frmDetail2 As frmDetail2
    Dim frmDetail_H As frmDetail_Han
    Dim frmDetail_Y As frmDetail_Yang
    Dim _frmChungGu As frmChungGu

    Dim StopDetail As Boolean
    Dim FormLoad As Boolean
    Public deR As DBEntri
    Dim pdfPage As Integer
    Dim chasuClicked As Boolean

    Public gData As GumData
    Dim DetailH As DetailHang
    Dim ChasuLock As Boolean
End Class
