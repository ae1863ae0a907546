<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDIBohumSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so any Handles clause naming this field follows whatever strip the
    ''' field currently holds; assigning a new object detaches those handlers from the old one.
    ''' </summary>
    Friend WithEvents tabF020 As DevComponents.DotNetBar.SuperTabStrip
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    ''' <summary>
    ''' The SheetView fields below are declared separately from this spread control, each as its own
    ''' WithEvents field that can carry its own handlers.
    ''' </summary>
    Friend WithEvents sprF As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' These sheet names contain non-ASCII letters, which VB accepts as identifiers. Any reference
    ''' to them must match the exact characters, including the Handles clauses that use them.
    ''' </summary>
    Friend WithEvents sprF_진료정산내역 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' The exact-character rule stated above also applies to this sheet and to sprF_위탁정산내역.
    ''' </summary>
    Friend WithEvents sprF_본인부담률변경사항 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SuperTabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem5 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents sprF_위탁정산내역 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprF_Sheet2 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Despite the lbl prefix, this and the other lbl fields below are TextBoxX text boxes, not
    ''' LabelX labels, so code reading them works through a text box's Text.
    ''' </summary>
    Friend WithEvents lblBoJong As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX50 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Panel11 is a plain Windows Forms Panel, unlike the DotNetBar controls declared around it.
    ''' </summary>
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents lblJinChaGamKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblWorkilsu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX53 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX54 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChongJinchalKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblChadlg As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX51 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX52 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDocSu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblChongJinHaesu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX55 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX56 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSGubun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJaejin As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJaeGaHaesu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX58 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX57 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Friend access lets any code in the same assembly, not only this partial class, reach these
    ''' control fields directly.
    ''' </summary>
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' This reference starts as Nothing. Any member access through it before it is assigned throws
    ''' a NullReferenceException.
    ''' </summary>
    Private _frmChungGu As frmChungGu

End Class
