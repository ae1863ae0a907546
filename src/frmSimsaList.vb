' Declares the designer-managed half of a DotNetBar Office-style form. The constructor runs
' InitializeComponent, and Dispose releases the components container before the base class
' disposes. Besides the WithEvents control fields, the class keeps form-level state for the rest
' of the partial class: three table-name strings, a load flag, a list of Simsa items, a graph
' controller and a string array.
Imports FarPoint.Win.Spread
Imports cspCalculate
Imports FarPoint.Win.Spread.Model
Imports System.Runtime.InteropServices
Imports cspModCommon.CDateConverter
Imports cspModComSpread.SpreadGraphController
Imports cspModels.DataModels.Pyoj
Imports cspModels.DataModels.Linq
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    Private _frmChungGu As frmChungGu
    Private slTable As String, srTable As String, syTable As String
    ''' <summary>
    ''' Starts False on every new instance.
    ''' </summary>
    Private FormLoad As Boolean = False
    ''' <summary>
    ''' Created with the form, so it starts empty rather than Nothing, while the other reference
    ''' fields here stay Nothing until assigned.
    ''' </summary>
    Dim SimList As New List(Of Simsa)
    Private Graph As cspModComSpread.SpreadGraphController

    Private s1Name() As String

    ''' <summary>
    ''' InitializeComponent runs first because the WithEvents fields below are Nothing until
    ''' assigned, and their Handles clauses receive no events until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components container
        ' throws.
        Try
            ' The container is disposed only on the explicit-dispose path, when disposing is True,
            ' and only if it was ever created.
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
    ''' With WithEvents, assigning a new control to one of these fields moves any Handles-clause
    ''' wiring to that control.
    ''' </summary>
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSetup As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlSaup As System.Windows.Forms.Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprChasu As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChasu_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpPrintYmd As DateTimePicker
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbJogun2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbJogun1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbYuhyung As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbWeib As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents chkDup As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents TongGraph1 As cspControls.TongGraph
End Class
