' Defines the designer-side half of a DotNetBar office form. It declares a title panel, a button
' panel, a split container holding a two-sheet FarPoint spread list, a tab strip with monthly and
' care-insert panels, and date, text and combo inputs. Every control is a WithEvents field, so
' handlers elsewhere in the class can bind with Handles clauses. The constructor runs
' InitializeComponent, and Dispose releases the components container before the base form.
Imports cspCalculate.clsCalculate
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEDICareIlsu
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Reassigning any of these WithEvents fields moves its Handles-bound event handlers to the new
    ''' instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlSButton As System.Windows.Forms.Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents UserResizeControl1 As UserResizeControl.UserResizeControl
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' A single spread control carries both sheet views declared below, so code choosing a sheet
    ''' must pick sprList_Sheet1 or sprList_Sheet2.
    ''' </summary>
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlCareInsert As System.Windows.Forms.Panel
    Friend WithEvents pnlMonthly As System.Windows.Forms.Panel
    ''' <summary>
    ''' The tab strip's two items sit alongside the pnlMonthly and pnlCareInsert panels declared
    ''' above.
    ''' </summary>
    Friend WithEvents sTabCare As DevComponents.DotNetBar.SuperTabStrip
    Friend WithEvents stiMonthly As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents stiCareInsert As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtLicense As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' The form holds seven DateTimePicker inputs in all, including this one.
    ''' </summary>
    Friend WithEvents dtpStartymd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpChymd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOutDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtJumin As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpSymd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtBedCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtPersons As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbCarePercent As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmbNurseGrade As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents dtpYm As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents dtpEymd As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Being Public, this field can be assigned by any caller holding the form, unlike the Friend
    ''' control fields.
    ''' </summary>
    Public deR As modChunggu.DBEntri

    ''' <summary>
    ''' InitializeComponent runs first here, so the control fields are set before any other
    ''' constructor work.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit dispose and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is still disposed even when disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
