' Designer half of a data-move form: it declares the form's controls (a spread with two sheet
' views, buttons, title and info labels, two circular progress indicators, a select/deselect
' context menu and two text boxes) and its private working fields. It overrides Dispose so the
' designer's component container is released along with the form.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ComBase
Imports ComBase.Mvc
Imports cspCalculateStructure.cCalculateModule
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's Dispose run even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), and
            ' components is checked for Nothing because it may never have been assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents btnHistory As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprDataMove As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' The spread's two sheets are kept as separate fields so code can address each sheet directly.
    ''' </summary>
    Friend WithEvents sprDataMove_이동이력 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprDataMove_데이터 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblinfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlMove As System.Windows.Forms.Panel
    Friend WithEvents cBar1 As DevComponents.DotNetBar.Controls.CircularProgress
    ''' <summary>
    ''' This context menu bar holds the select and deselect items declared below.
    ''' </summary>
    Friend WithEvents mnuMove As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents mnuSelectMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuSelect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDeSelect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuSelectAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDeSelectAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuNotCheckSelect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents txtSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX

    Dim _frmChungGu As frmChungGu
    Public MovR As MoveRecord

    ''' <summary>
    ''' These are six table-name strings, each paired with a c-prefixed field of the same suffix
    ''' below.
    ''' </summary>
    Private JrTable As String
    Private JcTable As String
    Private JsTable As String
    Private JnTable As String
    Private JyTable As String
    Private KbTable As String
    Private cJrTable As String
    Private cJcTable As String
    Private cjsTable As String
    Private cJnTable As String
    Private cJyTable As String
    Private cKbTable As String
    Private Gubun As String
    Private Gubun1 As String

End Class
