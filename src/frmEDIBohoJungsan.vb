' A designer-generated partial form class, built on the DotNetBar OfficeForm, that declares its
' child controls as WithEvents fields. These are three Spread grid sheet views, two grids, a
' panel, label captions, text boxes and a rich text box. The constructor builds the controls
' through InitializeComponent. Dispose releases the component container before the base form. The
' class also holds a formLoad flag, which starts as False.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIBohoJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' InitializeComponent must run here before any code touches the control fields, since until
    ''' then they are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            ' disposing is False on the finalizer path, where managed components must not be
            ' touched, and the container stays Nothing when no non-visual components were added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs on both the True and the False path, so the form's own window
            ' resources are always released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This sheet view is held as a field on its own, separate from the two FpSpread grids and
    ''' their Sheet1 views declared below.
    ''' </summary>
    Friend WithEvents sprF050_위탁정산내역 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF0502 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF0502_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblSkcode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblGaesiil As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJoKumak1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblHyungTae As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX33 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX34 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX36 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX37 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJoKumak2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX39 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sprF0503 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF0503_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtBigo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblJumin As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSaupKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblPiboname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblMilyun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX30 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSisulKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX31 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJongbl As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJy As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblGubun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX35 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSeosik As DevComponents.DotNetBar.Controls.TextBoxX

    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so only code in this class can read or set
    ''' this flag.
    ''' </summary>
    Dim formLoad As Boolean = False
End Class
