' Designer-side declarations for a form: the control fields it lays out and its disposal logic. A
' top panel holds five buttons, one spread control holds five sheet views, and a second panel
' holds labels, a combo box and a date input. Dispose releases the designer's component container,
' then always passes control to the base form's Dispose.
Imports FarPoint.Win.Spread
Imports COMMON.CommFunction
Imports COMMON.ComFunctions
Imports COMMON.SpreadFn
Imports COMMON.FileFn
Imports COMMON.PrintFn
Imports cspCalculate.SsJungsanFn
Imports cspCalculate.cspCalc
Imports cspCalculate.cspCalcEtc
Imports FarPoint.Win
Imports System.Drawing
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.ComplexBorder
Imports FarPoint.Win.Spread.Model
Imports fnt = FarPoint.Win.Spread.FontStyle
Imports spd = braneTec.cspGlobal.SpdName
Imports pbs = COMMON.APP.Prop.Page.Base
Imports spr = COMMON.APP.Actor.SpreadAct

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDISutakSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' The container is released only on explicit disposal; when disposing is False,
            ' managed objects are left alone, and nothing happens if the container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' One spread control carries all five sheet views declared below; WithEvents lets Handles
    ''' clauses attach to each of them.
    ''' </summary>
    Friend WithEvents sprJungsan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJungsan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet5 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblYoyangKiho As System.Windows.Forms.Label
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTYmd As System.Windows.Forms.Label
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChasu As System.Windows.Forms.Label
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpYm As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Neither field has an initializer, so pGubun starts at 0 and pYm at Nothing until assigned.
    ''' </summary>
    Dim pGubun As Integer
    Dim pYm As String
End Class
