' Declares the designer-held parts of a form: a title panel, a button panel with setup, Excel,
' print and search buttons, a label, and a two-sheet spreadsheet grid, plus fields holding another
' form, an invoice record and a database entry.
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChungHyunHyang
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, and only if a container
            ' was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents btnSetup As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprGT As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' The grid's two sheets are held separately so each can be addressed directly.
    ''' </summary>
    Friend WithEvents sprGT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprGT_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblFont As DevComponents.DotNetBar.LabelX

    Dim _frmChungGu As frmChungGu
    Private ivR As invoiceRecord

    Private _frmEDI As frmEDI

    ''' <summary>
    ''' Public, so code outside the form can assign or read this entry.
    ''' </summary>
    Public deR As modChunggu.DBEntri

End Class
