' Designer-generated partial half of a DotNetBar Office-style form that declares its labels and
' four-plus-one Spread grid controls, each grid paired with a sheet view, and disposes the
' designer component container when the form is disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmEDICARResult
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose (disposing True) and only if
            ' the designer created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally means the base form is still disposed even if releasing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSuname As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblMIlyun As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Each FpSpread grid is followed by the SheetView field for its sheet.
    ''' </summary>
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprN0204 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprN0204_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprN0205 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprN0205_0 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprN0206 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprN0206_0 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprN0203 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprN0203_0 As FarPoint.Win.Spread.SheetView

End Class
