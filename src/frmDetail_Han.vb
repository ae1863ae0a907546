' Designer-side part of a form that holds one spread control with four sheet views, plus a
' frmSimsa reference and two public data fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDetail_Han
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not during finalization, and
            ' only when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sprDetail As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDetail_보험 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprDetail_급여 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprDetail_자보 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprDetail_산재 As FarPoint.Win.Spread.SheetView

    Private _frmSimsa As frmSimsa

    ''' <summary>
    ''' These public fields can be set directly by any other code.
    ''' </summary>
    Public deR As modChunggu.DBEntri
    Public gData As modChunggu.GumData

End Class
