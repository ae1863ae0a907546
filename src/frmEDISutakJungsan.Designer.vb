<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDISutakJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents dtpYm As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents spr As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_원외처방내역 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tabF070 As DevComponents.DotNetBar.SuperTabStrip
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblJungno As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX39 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblWorkName As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX37 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDamdangNumber As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX35 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDamdangBuseo As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDamdangJo As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYeonNO As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChungguNO As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX29 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJongbl As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSuname As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSaupKiho As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJilyun As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblMilyun As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblGubun As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDamdangTel As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDamdangJa As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSimsaGubun As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChungDanwi As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChilyun As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJupsuNO As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblMcNumber As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJiwoncode As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSaup As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblBoGubun As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTYmd As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSimsaChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYoyangKiho As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblVersion As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSeosik As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprF0703 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF0703_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtBigo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX26 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Line2 As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents sprF0702 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprF0702_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Line1 As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsanList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJungsanList_Sheet1 As FarPoint.Win.Spread.SheetView

End Class
