' Declares the controls of a DevComponents Office-style form and handles its construction and
' disposal. The controls include panels, buttons, labels, read-only style text boxes, a month
' picker, two check boxes, three FarPoint Spread grids with their sheets, a BackgroundWorker and a
' rich text box. The constructor builds all of them through InitializeComponent. Dispose frees the
' shared components container before handing off to the base form.
Imports cspCalculate.Calculate
Imports cspModCommon.CommonModule
Imports cspModCommon.JSON
Imports cspModComSpread.SpreadCommon
Imports cspModels
Imports cspRefInterface.ReferenceControl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmEDIAccept
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any Handles clause in this class binds to whatever
    ''' instance the field holds, and assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnPrinter As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtpYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents OptJinryo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optJupsu As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' Each FpSpread is paired with a SheetView field holding its first sheet, so cell access can
    ''' go straight to the sheet without indexing the spread's Sheets collection.
    ''' </summary>
    Friend WithEvents sprF2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF2_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Work run in DoWork happens off the UI thread and must not touch these controls directly;
    ''' results should come back through ProgressChanged or RunWorkerCompleted, which run on the UI
    ''' thread.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSinGubun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJupsuYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblChung As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblGunsu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSutakKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJupsuGubun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblChunggu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYuhyung As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblWeibgu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblWeek As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSaup As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJinryoYm As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblChungguNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJupsuNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents sprF3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblGubun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprPrint As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPrint_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.RichTextBoxEx

    ''' <summary>
    ''' Dim at class level makes this flag Private; it starts False for every new instance of the
    ''' form.
    ''' </summary>
    Dim FormLoad As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before anything reads the control fields, since they stay
    ''' Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone; components can also be Nothing when no component was registered in it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base OfficeForm disposes its child controls and releases the window handle, so
            ' it must always run last.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
