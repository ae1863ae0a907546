' Declares the designer half of the form: shared fields for a database entry, a check record, a
' load flag, a spread-search event source and a view sequence, plus construction and disposal.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon.clsCommon
Imports cspModCommon.Sub_SpreadCodeSearch
Imports cspCalculateStructure.clsCalculateStructure

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Public deR As DBEntri

    Dim scR As simsaCheckRecord

    Dim formLoaded As Boolean = False
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this object's events once an instance is assigned.
    ''' </summary>
    Private WithEvents sprEvent As cspModCommon.Event_SpreadCodeSearch
    Friend gnSeq As Integer = 0 '기본자료 보기번호(Spread에 뿌려진 순서대로 할 경우에 사용)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call and when a
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base cleanup runs even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
