<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDILDRGSubmit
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
        Dim CellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType28 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDILDRGSubmit))
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.lblEGunsu = New DevComponents.DotNetBar.LabelX()
        Me.lblSGunsu = New DevComponents.DotNetBar.LabelX()
        Me.lblTGunsu = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.sprIbList = New FarPoint.Win.Spread.FpSpread()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.lblYuhyung = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblYm = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lblSaup = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmbIlyun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.pnlSButton = New System.Windows.Forms.Panel()
        Me.btnSubmit = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrtSet = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.UserResizeControl1 = New UserResizeControl.UserResizeControl()
        Me.stabSubmit = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.sprIbList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnError = New DevComponents.DotNetBar.ButtonX()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprIbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlSButton.SuspendLayout()
        CType(Me.stabSubmit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stabSubmit.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        CType(Me.sprIbList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "환자평가표 제출 자료"
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.ColumnCount = 16
        Me.SheetView1.RowCount = 10
        Me.SheetView1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin8", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer)), False, False, False, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.SheetView1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooter.DefaultStyle.Locked = False
        Me.SheetView1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooterSheetCornerStyle.Locked = False
        Me.SheetView1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.SheetView1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 2).Value = "수진자"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 3).Value = "성"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 4).Value = "나이"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 5).Value = "병실"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 6).Value = "시작일자"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 7).Value = "입원일자"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 8).Value = "주민번호"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 9).Value = "사업"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 10).Value = "ADL"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 11).Value = "수가"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 12).Value = "수가명칭"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 13).Value = "단가"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 15).Value = "유형"
        Me.SheetView1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnHeader.DefaultStyle.Locked = False
        Me.SheetView1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.SheetView1.Columns.Get(0).CellType = CellType14
        Me.SheetView1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(0).Label = "차트번호"
        Me.SheetView1.Columns.Get(0).Tag = "차트번호"
        Me.SheetView1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(0).Width = 68.0!
        Me.SheetView1.Columns.Get(1).CellType = CellType15
        Me.SheetView1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(1).Label = "유형"
        Me.SheetView1.Columns.Get(1).Tag = "유형"
        Me.SheetView1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(1).Width = 55.0!
        Me.SheetView1.Columns.Get(2).CellType = CellType16
        Me.SheetView1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView1.Columns.Get(2).Label = "수진자"
        Me.SheetView1.Columns.Get(2).Tag = "수진자"
        Me.SheetView1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(2).Width = 68.0!
        Me.SheetView1.Columns.Get(3).CellType = CellType17
        Me.SheetView1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(3).Label = "성"
        Me.SheetView1.Columns.Get(3).Tag = "성"
        Me.SheetView1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(3).Width = 20.0!
        Me.SheetView1.Columns.Get(4).CellType = CellType18
        Me.SheetView1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(4).Label = "나이"
        Me.SheetView1.Columns.Get(4).Tag = "나이"
        Me.SheetView1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(4).Width = 33.0!
        Me.SheetView1.Columns.Get(5).CellType = CellType19
        Me.SheetView1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(5).Label = "병실"
        Me.SheetView1.Columns.Get(5).Tag = "병실"
        Me.SheetView1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(5).Width = 85.0!
        Me.SheetView1.Columns.Get(6).CellType = CellType20
        Me.SheetView1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(6).Label = "시작일자"
        Me.SheetView1.Columns.Get(6).Tag = "시작일자"
        Me.SheetView1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(6).Width = 75.0!
        Me.SheetView1.Columns.Get(7).CellType = CellType21
        Me.SheetView1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(7).Label = "입원일자"
        Me.SheetView1.Columns.Get(7).Tag = "입원일자"
        Me.SheetView1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(7).Width = 75.0!
        Me.SheetView1.Columns.Get(8).CellType = CellType22
        Me.SheetView1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(8).Label = "주민번호"
        Me.SheetView1.Columns.Get(8).Tag = "주민번호"
        Me.SheetView1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(8).Width = 105.0!
        Me.SheetView1.Columns.Get(9).CellType = CellType23
        Me.SheetView1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(9).Label = "사업"
        Me.SheetView1.Columns.Get(9).Tag = "사업"
        Me.SheetView1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(9).Width = 33.0!
        Me.SheetView1.Columns.Get(10).CellType = CellType24
        Me.SheetView1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(10).Label = "ADL"
        Me.SheetView1.Columns.Get(10).Tag = "ADL"
        Me.SheetView1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(10).Width = 33.0!
        Me.SheetView1.Columns.Get(11).CellType = CellType25
        Me.SheetView1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(11).Label = "수가"
        Me.SheetView1.Columns.Get(11).Tag = "수가"
        Me.SheetView1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(11).Width = 45.0!
        Me.SheetView1.Columns.Get(12).CellType = CellType26
        Me.SheetView1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView1.Columns.Get(12).Label = "수가명칭"
        Me.SheetView1.Columns.Get(12).Tag = "수가명칭"
        Me.SheetView1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(12).Width = 220.0!
        Me.SheetView1.Columns.Get(13).CellType = CellType27
        Me.SheetView1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(13).Label = "단가"
        Me.SheetView1.Columns.Get(13).Tag = "단가"
        Me.SheetView1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(14).CellType = CellType28
        Me.SheetView1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView1.Columns.Get(14).Tag = "O"
        Me.SheetView1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(15).CellType = CellType29
        Me.SheetView1.Columns.Get(15).Label = "유형"
        Me.SheetView1.Columns.Get(15).Tag = "유형2"
        Me.SheetView1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.DefaultStyle.Locked = False
        Me.SheetView1.DefaultStyle.Parent = "DataAreaDefault"
        Me.SheetView1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBar.DefaultStyle.Locked = False
        Me.SheetView1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.SheetView1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBarHeaderStyle.Locked = False
        Me.SheetView1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.SheetView1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.SheetView1.Protect = True
        Me.SheetView1.RowHeader.Columns.Default.Resizable = False
        Me.SheetView1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.RowHeader.DefaultStyle.Locked = False
        Me.SheetView1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.SheetView1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.SheetView1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.SheetCornerStyle.Locked = False
        Me.SheetView1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.SheetView1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblEGunsu
        '
        Me.lblEGunsu.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.lblEGunsu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblEGunsu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblEGunsu.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.lblEGunsu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblEGunsu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblEGunsu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblEGunsu.BackgroundStyle.BorderRightWidth = 1
        Me.lblEGunsu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblEGunsu.BackgroundStyle.BorderTopWidth = 1
        Me.lblEGunsu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblEGunsu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblEGunsu.ForeColor = System.Drawing.Color.Red
        Me.lblEGunsu.Location = New System.Drawing.Point(957, 4)
        Me.lblEGunsu.Name = "lblEGunsu"
        Me.lblEGunsu.Size = New System.Drawing.Size(49, 21)
        Me.lblEGunsu.TabIndex = 19
        Me.lblEGunsu.Tag = "-h-t"
        Me.lblEGunsu.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblSGunsu
        '
        Me.lblSGunsu.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.lblSGunsu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSGunsu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSGunsu.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.lblSGunsu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSGunsu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSGunsu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSGunsu.BackgroundStyle.BorderRightWidth = 1
        Me.lblSGunsu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSGunsu.BackgroundStyle.BorderTopWidth = 1
        Me.lblSGunsu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSGunsu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSGunsu.ForeColor = System.Drawing.Color.Black
        Me.lblSGunsu.Location = New System.Drawing.Point(834, 4)
        Me.lblSGunsu.Name = "lblSGunsu"
        Me.lblSGunsu.Size = New System.Drawing.Size(49, 21)
        Me.lblSGunsu.TabIndex = 18
        Me.lblSGunsu.Tag = "-h-t"
        Me.lblSGunsu.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblTGunsu
        '
        Me.lblTGunsu.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.lblTGunsu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTGunsu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblTGunsu.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.lblTGunsu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTGunsu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblTGunsu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTGunsu.BackgroundStyle.BorderRightWidth = 1
        Me.lblTGunsu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTGunsu.BackgroundStyle.BorderTopWidth = 1
        Me.lblTGunsu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTGunsu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTGunsu.ForeColor = System.Drawing.Color.Black
        Me.lblTGunsu.Location = New System.Drawing.Point(737, 4)
        Me.lblTGunsu.Name = "lblTGunsu"
        Me.lblTGunsu.Size = New System.Drawing.Size(49, 21)
        Me.lblTGunsu.TabIndex = 17
        Me.lblTGunsu.Tag = "-h-t"
        Me.lblTGunsu.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX9
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX9.Location = New System.Drawing.Point(889, 4)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(66, 21)
        Me.LabelX9.TabIndex = 16
        Me.LabelX9.Tag = "-h-t"
        Me.LabelX9.Text = "에러건수"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX8
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(792, 4)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(38, 21)
        Me.LabelX8.TabIndex = 13
        Me.LabelX8.Tag = "-h-t"
        Me.LabelX8.Text = "건수"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(674, 4)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(61, 21)
        Me.LabelX7.TabIndex = 11
        Me.LabelX7.Tag = "-h-t"
        Me.LabelX7.Text = "대상건수"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sprIbList
        '
        Me.sprIbList.AccessibleDescription = "sprIbList, 에러리스트, Row 0, Column 0"
        Me.sprIbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprIbList.Location = New System.Drawing.Point(0, 0)
        Me.sprIbList.Name = "sprIbList"
        Me.sprIbList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1, Me.sprIbList_Sheet1})
        Me.sprIbList.Size = New System.Drawing.Size(1090, 460)
        Me.sprIbList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprIbList.TabIndex = 42
        Me.sprIbList.TabStripInsertTab = False
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btnError)
        Me.PanelEx1.Controls.Add(Me.lblYuhyung)
        Me.PanelEx1.Controls.Add(Me.LabelX2)
        Me.PanelEx1.Controls.Add(Me.lblYm)
        Me.PanelEx1.Controls.Add(Me.LabelX3)
        Me.PanelEx1.Controls.Add(Me.lblSaup)
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.Controls.Add(Me.lblEGunsu)
        Me.PanelEx1.Controls.Add(Me.lblSGunsu)
        Me.PanelEx1.Controls.Add(Me.lblTGunsu)
        Me.PanelEx1.Controls.Add(Me.LabelX9)
        Me.PanelEx1.Controls.Add(Me.LabelX8)
        Me.PanelEx1.Controls.Add(Me.LabelX7)
        Me.PanelEx1.Controls.Add(Me.cmbIlyun)
        Me.PanelEx1.Controls.Add(Me.LabelX6)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 33)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1090, 33)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 41
        Me.PanelEx1.Tag = "-h-t"
        '
        'lblYuhyung
        '
        Me.lblYuhyung.BackColor = System.Drawing.Color.Transparent
        Me.lblYuhyung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYuhyung.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYuhyung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblYuhyung.Location = New System.Drawing.Point(442, 4)
        Me.lblYuhyung.Name = "lblYuhyung"
        Me.lblYuhyung.Size = New System.Drawing.Size(80, 19)
        Me.lblYuhyung.SymbolSize = 10.0!
        Me.lblYuhyung.TabIndex = 41
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(386, 4)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(62, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 40
        Me.LabelX2.Text = "유형:"
        '
        'lblYm
        '
        Me.lblYm.BackColor = System.Drawing.Color.Transparent
        Me.lblYm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYm.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblYm.Location = New System.Drawing.Point(269, 4)
        Me.lblYm.Name = "lblYm"
        Me.lblYm.Size = New System.Drawing.Size(90, 19)
        Me.lblYm.SymbolSize = 10.0!
        Me.lblYm.TabIndex = 39
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(182, 4)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(89, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 38
        Me.LabelX3.Text = "제출년월:"
        '
        'lblSaup
        '
        Me.lblSaup.BackColor = System.Drawing.Color.Transparent
        Me.lblSaup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaup.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSaup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSaup.Location = New System.Drawing.Point(65, 4)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.Size = New System.Drawing.Size(80, 19)
        Me.lblSaup.SymbolSize = 10.0!
        Me.lblSaup.TabIndex = 37
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(5, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(70, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 20
        Me.LabelX1.Text = "사업자"
        '
        'cmbIlyun
        '
        Me.cmbIlyun.DisplayMember = "Text"
        Me.cmbIlyun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbIlyun.FormattingEnabled = True
        Me.cmbIlyun.ItemHeight = 16
        Me.cmbIlyun.Location = New System.Drawing.Point(588, 4)
        Me.cmbIlyun.Name = "cmbIlyun"
        Me.cmbIlyun.Size = New System.Drawing.Size(60, 22)
        Me.cmbIlyun.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbIlyun.TabIndex = 10
        Me.cmbIlyun.Tag = "-h-t"
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(525, 4)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(61, 21)
        Me.LabelX6.TabIndex = 9
        Me.LabelX6.Tag = "-h-t"
        Me.LabelX6.Text = "일련번호"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.pnlSButton)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1090, 33)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 40
        Me.pnlTop.Tag = "-a"
        Me.pnlTop.Text = "환자평가표제출자료"
        '
        'pnlSButton
        '
        Me.pnlSButton.Controls.Add(Me.btnSubmit)
        Me.pnlSButton.Controls.Add(Me.btnExit)
        Me.pnlSButton.Controls.Add(Me.btnPrint)
        Me.pnlSButton.Controls.Add(Me.btnPrtSet)
        Me.pnlSButton.Controls.Add(Me.btnExcel)
        Me.pnlSButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSButton.Location = New System.Drawing.Point(692, 0)
        Me.pnlSButton.Name = "pnlSButton"
        Me.pnlSButton.Size = New System.Drawing.Size(398, 33)
        Me.pnlSButton.TabIndex = 11
        '
        'btnSubmit
        '
        Me.btnSubmit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSubmit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSubmit.Location = New System.Drawing.Point(3, 3)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.btnSubmit.Size = New System.Drawing.Size(78, 26)
        Me.btnSubmit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSubmit.Symbol = ChrW(&HF0C7)
        Me.btnSubmit.SymbolSize = 15.0!
        Me.btnSubmit.TabIndex = 10
        Me.btnSubmit.Text = "제출(&L)"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Location = New System.Drawing.Point(315, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.btnExit.Size = New System.Drawing.Size(78, 26)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "종료(&X)"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Location = New System.Drawing.Point(81, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.btnPrint.Size = New System.Drawing.Size(78, 26)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = "58709"
        Me.btnPrint.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnPrtSet
        '
        Me.btnPrtSet.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrtSet.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrtSet.Location = New System.Drawing.Point(237, 3)
        Me.btnPrtSet.Name = "btnPrtSet"
        Me.btnPrtSet.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.btnPrtSet.Size = New System.Drawing.Size(78, 26)
        Me.btnPrtSet.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrtSet.Symbol = ChrW(&HF013)
        Me.btnPrtSet.SymbolSize = 15.0!
        Me.btnPrtSet.TabIndex = 1
        Me.btnPrtSet.Text = "설정(&T)"
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExcel.Location = New System.Drawing.Point(159, 3)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.btnExcel.Size = New System.Drawing.Size(78, 26)
        Me.btnExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExcel.Symbol = "58709"
        Me.btnExcel.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.btnExcel.SymbolSize = 15.0!
        Me.btnExcel.TabIndex = 2
        Me.btnExcel.Text = "엑셀(&E)"
        '
        'UserResizeControl1
        '
        Me.UserResizeControl1._Combobox_DropDownWidth = False
        Me.UserResizeControl1._MaxLength_Replace_ToByte = False
        Me.UserResizeControl1._SelectAllOption = False
        Me.UserResizeControl1._Spread_DropDownWidth = False
        Me.UserResizeControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserResizeControl1.Enabled = False
        Me.UserResizeControl1.Location = New System.Drawing.Point(0, 0)
        Me.UserResizeControl1.Name = "UserResizeControl1"
        Me.UserResizeControl1.Parent_Form = Me
        Me.UserResizeControl1.Size = New System.Drawing.Size(1090, 554)
        Me.UserResizeControl1.TabIndex = 39
        Me.UserResizeControl1.TabStop = False
        Me.UserResizeControl1.TopLevelSize = New System.Drawing.Size(1090, 554)
        Me.UserResizeControl1.UseCtrlResize = True
        '
        'stabSubmit
        '
        '
        '
        '
        Me.stabSubmit.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.stabSubmit.ControlBox.MenuBox.Name = ""
        Me.stabSubmit.ControlBox.Name = ""
        Me.stabSubmit.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.stabSubmit.ControlBox.MenuBox, Me.stabSubmit.ControlBox.CloseBox})
        Me.stabSubmit.Controls.Add(Me.SuperTabControlPanel1)
        Me.stabSubmit.Controls.Add(Me.SuperTabControlPanel2)
        Me.stabSubmit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.stabSubmit.Location = New System.Drawing.Point(0, 66)
        Me.stabSubmit.Name = "stabSubmit"
        Me.stabSubmit.ReorderTabsEnabled = True
        Me.stabSubmit.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.stabSubmit.SelectedTabIndex = 0
        Me.stabSubmit.Size = New System.Drawing.Size(1090, 488)
        Me.stabSubmit.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.stabSubmit.TabIndex = 43
        Me.stabSubmit.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2})
        Me.stabSubmit.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.sprIbList)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(1090, 460)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "리스트"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(1090, 460)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "제출"
        '
        'sprIbList_Sheet1
        '
        Me.sprIbList_Sheet1.Reset()
        Me.sprIbList_Sheet1.SheetName = "에러리스트"
        Me.sprIbList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprIbList_Sheet1.ColumnCount = 7
        Me.sprIbList_Sheet1.RowCount = 10
        Me.sprIbList_Sheet1.ActiveColumnIndex = 4
        Me.sprIbList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprIbList_Sheet1.Cells.Get(0, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(0, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(0, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(0, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(0, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(0, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(0, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(1, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(1, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(1, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(1, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(1, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(1, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(1, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(2, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(2, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(2, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(2, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(2, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(2, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(2, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(3, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(3, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(3, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(3, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(3, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(3, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(3, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(4, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(4, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(4, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(4, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(4, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(4, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(4, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(5, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(5, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(5, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(5, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(5, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(5, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(5, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(6, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(6, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(6, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(6, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(6, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(6, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(6, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(7, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(7, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(7, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(7, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(7, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(7, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(7, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(8, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(8, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(8, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(8, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(8, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(8, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(8, 6).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(9, 0).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(9, 1).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(9, 2).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(9, 3).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(9, 4).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(9, 5).Value = ""
        Me.sprIbList_Sheet1.Cells.Get(9, 6).Value = ""
        Me.sprIbList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprIbList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprIbList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprIbList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprIbList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprIbList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprIbList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자"
        Me.sprIbList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "입원일자"
        Me.sprIbList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "시작일자"
        Me.sprIbList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "오류코드"
        Me.sprIbList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "오류 명칭"
        Me.sprIbList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprIbList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprIbList_Sheet1.Columns.Get(0).CellType = CellType30
        Me.sprIbList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprIbList_Sheet1.Columns.Get(0).Locked = True
        Me.sprIbList_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprIbList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(0).Width = 68.0!
        Me.sprIbList_Sheet1.Columns.Get(1).CellType = CellType30
        Me.sprIbList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprIbList_Sheet1.Columns.Get(1).Locked = True
        Me.sprIbList_Sheet1.Columns.Get(1).Tag = "유형"
        Me.sprIbList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(1).Width = 55.0!
        Me.sprIbList_Sheet1.Columns.Get(2).CellType = CellType31
        Me.sprIbList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIbList_Sheet1.Columns.Get(2).Label = "수진자"
        Me.sprIbList_Sheet1.Columns.Get(2).Locked = True
        Me.sprIbList_Sheet1.Columns.Get(2).Tag = "수진자"
        Me.sprIbList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(2).Width = 68.0!
        Me.sprIbList_Sheet1.Columns.Get(3).CellType = CellType30
        Me.sprIbList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(3).Label = "입원일자"
        Me.sprIbList_Sheet1.Columns.Get(3).Locked = True
        Me.sprIbList_Sheet1.Columns.Get(3).Tag = "입원일자"
        Me.sprIbList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(3).Width = 75.0!
        Me.sprIbList_Sheet1.Columns.Get(4).CellType = CellType32
        Me.sprIbList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(4).Label = "시작일자"
        Me.sprIbList_Sheet1.Columns.Get(4).Tag = "시작일자"
        Me.sprIbList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(4).Width = 75.0!
        Me.sprIbList_Sheet1.Columns.Get(5).CellType = CellType33
        Me.sprIbList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(5).Label = "오류코드"
        Me.sprIbList_Sheet1.Columns.Get(5).Locked = True
        Me.sprIbList_Sheet1.Columns.Get(5).Tag = "오류코드"
        Me.sprIbList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(5).Width = 65.0!
        Me.sprIbList_Sheet1.Columns.Get(6).CellType = CellType34
        Me.sprIbList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIbList_Sheet1.Columns.Get(6).Label = "오류 명칭"
        Me.sprIbList_Sheet1.Columns.Get(6).Locked = True
        Me.sprIbList_Sheet1.Columns.Get(6).Tag = "오류 명칭"
        Me.sprIbList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIbList_Sheet1.Columns.Get(6).Width = 641.0!
        Me.sprIbList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.DefaultStyle.Locked = False
        Me.sprIbList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprIbList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprIbList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprIbList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprIbList_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprIbList_Sheet1.Protect = True
        Me.sprIbList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprIbList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprIbList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprIbList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIbList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprIbList_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprIbList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIbList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnError
        '
        Me.btnError.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnError.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnError.Location = New System.Drawing.Point(1012, 3)
        Me.btnError.Name = "btnError"
        Me.btnError.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.btnError.Size = New System.Drawing.Size(69, 23)
        Me.btnError.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnError.Symbol = ChrW(&HF03A)
        Me.btnError.SymbolSize = 10.0!
        Me.btnError.TabIndex = 42
        Me.btnError.Text = "에러(&L)"
        '
        'frmEDILDRGSubmit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 554)
        Me.Controls.Add(Me.stabSubmit)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.UserResizeControl1)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "frmEDILDRGSubmit"
        Me.Text = "환자평가표 제출 자료"
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprIbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlSButton.ResumeLayout(False)
        CType(Me.stabSubmit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stabSubmit.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        CType(Me.sprIbList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblEGunsu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSGunsu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTGunsu As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprIbList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmbIlyun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnSubmit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrtSet As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents UserResizeControl1 As UserResizeControl.UserResizeControl
    Friend WithEvents pnlSButton As System.Windows.Forms.Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYuhyung As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYm As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSaup As DevComponents.DotNetBar.LabelX
    Friend WithEvents stabSubmit As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents sprIbList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnError As DevComponents.DotNetBar.ButtonX
End Class
