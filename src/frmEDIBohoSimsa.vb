' Designer-generated half of a DotNetBar office form that declares its date picker, labels and
' toolbar buttons as WithEvents fields, so handlers in the rest of the partial class can bind to
' them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDIBohoSimsa
   Inherits DevComponents.DotNetBar.OfficeForm

   'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

   ''' <summary>
   ''' WithEvents lets Handles clauses attach to these controls' events, and assigning a new control
   ''' to a field moves those handlers to it.
   ''' </summary>
   Friend WithEvents dtpYm As Windows.Forms.DateTimePicker
   Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
   Friend WithEvents cmdButton1 As DevComponents.DotNetBar.ButtonItem
   Friend WithEvents cmdButton2 As DevComponents.DotNetBar.ButtonItem
   Friend WithEvents cmdButton3 As DevComponents.DotNetBar.ButtonItem
   Friend WithEvents cmdButton4 As DevComponents.DotNetBar.ButtonItem
   Friend WithEvents cmdButton5 As DevComponents.DotNetBar.ButtonItem
   Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonItem
   Friend WithEvents lblDup As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Holds a frmChungGu instance across calls and starts as Nothing until it is assigned.
    ''' </summary>
    Dim _frmChungGu As frmChungGu

End Class
