' Designer-generated half of the form's partial class, declaring the components container, the
' spreadsheet, panel, button, label, progress and check box fields, and their cleanup on disposal.
Imports cspModCommon.CommFunction
Imports cspModComRecord
Imports cspModComSpread
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress
Imports cspModels
Imports cspCalculateStructure
Imports FarPoint.Win.Spread.CellType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChungMyungdan
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), and only
            ' when the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in this class bind to these fields through Handles clauses, and
    ''' reassigning a field moves those bindings to the new object.
    ''' </summary>
    Friend WithEvents sprMyungdan_외래 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprMyungdan_입원 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlMyungdanButton As Panel
    Friend WithEvents btnJaguk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnMyungDanSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnMyungDanPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chkIng As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkChanged As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' Chung구 폼
    ''' </summary>
    Private _frmChungGu As frmChungGu


    ''' <summary>
    ''' Public, so code outside the form can read or replace it directly.
    ''' </summary>
    Public deR As modChunggu.DBEntri


End Class
