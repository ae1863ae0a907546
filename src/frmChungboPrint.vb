' Holds the designer-side declarations of a print form: panels, buttons, a progress bar, a Spread
' grid with its sheet, two txtChartH boxes with labels and two combo boxes, plus references to
' other forms and data objects. Dispose releases the designer's component container before the
' base form's cleanup.
Imports System.IO.IsolatedStorage
Imports cspCalculateStructure.CopyRecord
Imports cspClass
Imports cspRefInterface.Common.RI001
Imports cspRefInterface.Common
Imports DevComponents.DotNetBar
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports cspModels.Chunggu
Imports braneTec.modChunggu
Imports cspRefInterface.Common.RI002

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChungboPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents btnSetup As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    ''' <summary>
    ''' sprPrint_Sheet1 is declared separately so code can reach the grid's sheet directly.
    ''' </summary>
    Friend WithEvents sprPrint As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPrint_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEChart As cspControls.txtChartH
    Friend WithEvents txtSChart As cspControls.txtChartH
    Friend WithEvents cmbCategory As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbYulaek As DevComponents.DotNetBar.Controls.ComboBoxEx

    Private _frmChungGu As frmChungGu
    Private PrintKumak As PrintKumakGaesan
    Private _frmEDI As frmEDI
    ''' <summary>
    ''' deR is the only public field here, so code outside the form can read or replace it.
    ''' </summary>
    Public deR As DBEntri
    Private gData As GumData

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the container throws.
        Try
            ' The container is released only on explicit disposal, when disposing is True, and
            ' only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
