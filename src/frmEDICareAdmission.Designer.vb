Imports braneTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDICareAdmission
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

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDICareAdmission))
        Me.pnlSButton = New System.Windows.Forms.Panel()
        Me.cmdAdmission = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCancel = New DevComponents.DotNetBar.ButtonX()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sprAdmissionList = New FarPoint.Win.Spread.FpSpread()
        Me.sprAdmissionList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlSButton.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        CType(Me.sprAdmissionList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAdmissionList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSButton
        '
        Me.pnlSButton.Controls.Add(Me.cmdAdmission)
        Me.pnlSButton.Controls.Add(Me.cmdCancel)
        Me.pnlSButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSButton.Location = New System.Drawing.Point(744, 0)
        Me.pnlSButton.Name = "pnlSButton"
        Me.pnlSButton.Size = New System.Drawing.Size(181, 41)
        Me.pnlSButton.TabIndex = 5
        Me.pnlSButton.Visible = False
        '
        'cmdAdmission
        '
        Me.cmdAdmission.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdAdmission.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdAdmission.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdAdmission.Location = New System.Drawing.Point(3, 9)
        Me.cmdAdmission.Name = "cmdAdmission"
        Me.cmdAdmission.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdAdmission.Size = New System.Drawing.Size(87, 24)
        Me.cmdAdmission.Style = DevComponents.DotNetBar.eDotNetBarStyle.[Default]
        Me.cmdAdmission.Symbol = ChrW(&HF044)
        Me.cmdAdmission.SymbolSize = 12.0!
        Me.cmdAdmission.TabIndex = 206
        Me.cmdAdmission.Tag = "0"
        Me.cmdAdmission.Text = "진료승인"
        Me.cmdAdmission.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdCancel.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdCancel.Location = New System.Drawing.Point(90, 9)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdCancel.Size = New System.Drawing.Size(87, 24)
        Me.cmdCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.[Default]
        Me.cmdCancel.Symbol = ChrW(&HF01E)
        Me.cmdCancel.SymbolSize = 12.0!
        Me.cmdCancel.TabIndex = 207
        Me.cmdCancel.Tag = "1"
        Me.cmdCancel.Text = "취소"
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.[Default]
        Me.pnlTitle.Controls.Add(Me.LabelX1)
        Me.pnlTitle.Controls.Add(Me.pnlSButton)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(925, 41)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 74
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.FontBold = True
        Me.LabelX1.Location = New System.Drawing.Point(12, 11)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(247, 23)
        Me.LabelX1.TabIndex = 7
        Me.LabelX1.Text = "의료급여 입원 진료 확인 리스트"
        '
        'sprAdmissionList
        '
        Me.sprAdmissionList.AccessibleDescription = "sprAdmissionList, Sheet1, Row 0, Column 0, "
        Me.sprAdmissionList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprAdmissionList.Location = New System.Drawing.Point(0, 41)
        Me.sprAdmissionList.Name = "sprAdmissionList"
        Me.sprAdmissionList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAdmissionList_Sheet1})
        Me.sprAdmissionList.Size = New System.Drawing.Size(925, 501)
        Me.sprAdmissionList.TabIndex = 75
        '
        'sprAdmissionList_Sheet1
        '
        Me.sprAdmissionList_Sheet1.Reset()
        Me.sprAdmissionList_Sheet1.SheetName = "Sheet1"
        '사용되지 않는 속성 값을 설정
        Me.sprAdmissionList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAdmissionList_Sheet1.ColumnCount = 11
        Me.sprAdmissionList_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin8", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer)), False, False, False, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.sprAdmissionList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprAdmissionList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprAdmissionList_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAdmissionList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprAdmissionList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprAdmissionList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprAdmissionList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprAdmissionList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprAdmissionList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "주민번호"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "입원일자"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "시작일자"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "종료일자"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "승인번호"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "구분"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "yuhyung"
        Me.sprAdmissionList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprAdmissionList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprAdmissionList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAdmissionList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprAdmissionList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.ColumnHeader.Rows.Get(0).Height = 28.0!
        Me.sprAdmissionList_Sheet1.Columns.Get(0).Label = "C"
        Me.sprAdmissionList_Sheet1.Columns.Get(0).Visible = False
        Me.sprAdmissionList_Sheet1.Columns.Get(0).Width = 31.0!
        Me.sprAdmissionList_Sheet1.Columns.Get(1).CellType = CellType1
        Me.sprAdmissionList_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprAdmissionList_Sheet1.Columns.Get(2).CellType = CellType2
        Me.sprAdmissionList_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprAdmissionList_Sheet1.Columns.Get(3).CellType = CellType3
        Me.sprAdmissionList_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprAdmissionList_Sheet1.Columns.Get(3).Width = 76.0!
        Me.sprAdmissionList_Sheet1.Columns.Get(4).CellType = CellType4
        Me.sprAdmissionList_Sheet1.Columns.Get(4).Label = "주민번호"
        Me.sprAdmissionList_Sheet1.Columns.Get(4).Width = 129.0!
        Me.sprAdmissionList_Sheet1.Columns.Get(5).CellType = CellType5
        Me.sprAdmissionList_Sheet1.Columns.Get(5).Label = "입원일자"
        Me.sprAdmissionList_Sheet1.Columns.Get(5).Width = 92.0!
        Me.sprAdmissionList_Sheet1.Columns.Get(6).CellType = CellType6
        Me.sprAdmissionList_Sheet1.Columns.Get(6).Label = "시작일자"
        Me.sprAdmissionList_Sheet1.Columns.Get(6).Width = 92.0!
        Me.sprAdmissionList_Sheet1.Columns.Get(7).CellType = CellType7
        Me.sprAdmissionList_Sheet1.Columns.Get(7).Label = "종료일자"
        Me.sprAdmissionList_Sheet1.Columns.Get(7).Width = 92.0!
        Me.sprAdmissionList_Sheet1.Columns.Get(8).CellType = CellType8
        Me.sprAdmissionList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprAdmissionList_Sheet1.Columns.Get(8).Label = "승인번호"
        Me.sprAdmissionList_Sheet1.Columns.Get(8).Tag = "승인번호"
        Me.sprAdmissionList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAdmissionList_Sheet1.Columns.Get(8).Width = 231.0!
        Me.sprAdmissionList_Sheet1.Columns.Get(9).CellType = CellType9
        Me.sprAdmissionList_Sheet1.Columns.Get(9).Label = "구분"
        Me.sprAdmissionList_Sheet1.Columns.Get(10).CellType = CellType10
        Me.sprAdmissionList_Sheet1.Columns.Get(10).Label = "yuhyung"
        Me.sprAdmissionList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.DefaultStyle.Locked = False
        Me.sprAdmissionList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprAdmissionList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprAdmissionList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprAdmissionList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.sprAdmissionList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprAdmissionList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprAdmissionList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprAdmissionList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.sprAdmissionList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprAdmissionList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprAdmissionList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprAdmissionList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprAdmissionList_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAdmissionList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprAdmissionList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprAdmissionList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprAdmissionList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprAdmissionList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprAdmissionList_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprAdmissionList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprAdmissionList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        '사용되지 않는 속성 값을 설정
        Me.sprAdmissionList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEDICareAdmission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(925, 542)
        Me.Controls.Add(Me.sprAdmissionList)
        Me.Controls.Add(Me.pnlTitle)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDICareAdmission"
        Me.Text = "의료급여 입원 진료 확인 리스트"
        Me.pnlSButton.ResumeLayout(False)
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        CType(Me.sprAdmissionList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAdmissionList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlSButton As Panel
    Friend WithEvents cmdAdmission As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprAdmissionList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAdmissionList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
