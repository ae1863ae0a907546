<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDICARDecisionPrint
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
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDICARDecisionPrint))
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.lblChungguNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lblCIlyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.lblJChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblTDate = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblAcNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.lblJaboKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrinter = New DevComponents.DotNetBar.ButtonItem()
        Me.btnExit = New DevComponents.DotNetBar.ButtonItem()
        Me.tabEDI = New DevComponents.DotNetBar.SuperTabStrip()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel1.SuspendLayout()
        CType(Me.tabEDI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        Me.sprList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(0, 82)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1, Me.sprList_Sheet3})
        Me.sprList.Size = New System.Drawing.Size(1134, 596)
        Me.sprList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprList.TabIndex = 51
        Me.sprList.TabStripInsertTab = False
        Me.sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        Me.sprList.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 8
        Me.sprList_Sheet1.ColumnHeader.RowCount = 2
        Me.sprList_Sheet1.RowCount = 10
        Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_Sheet1.Cells.Get(0, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(0, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 7).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 6).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 7).Value = ""
        Me.sprList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "정산연번"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "문서번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "문서완료" & vbCrLf & "일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 3
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "정산심사 합계"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "  "
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = " "
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "관련근거"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "참조란"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = " "
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = " "
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "진료비총액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "환자납부총액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "결정차액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "심결"
        Me.sprList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = " "
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet1.Columns.Get(0).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = " "
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet1.Columns.Get(1).Width = 100.0!
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(2).Label = " "
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet1.Columns.Get(2).Width = 90.0!
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(3).Label = "진료비총액"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet1.Columns.Get(3).Width = 100.0!
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(4).Label = "환자납부총액"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet1.Columns.Get(4).Width = 100.0!
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(5).Label = "결정차액"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet1.Columns.Get(5).Width = 100.0!
        GeneralCellType1.Multiline = True
        GeneralCellType1.ReadOnly = True
        GeneralCellType1.WordWrap = True
        Me.sprList_Sheet1.Columns.Get(6).CellType = GeneralCellType1
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(6).Label = "심결"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 250.0!
        Me.sprList_Sheet1.Columns.Get(7).CellType = GeneralCellType1
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 500.0!
        Me.sprList_Sheet1.DataAutoSizeColumns = False
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprList_Sheet3
        '
        Me.sprList_Sheet3.Reset()
        Me.sprList_Sheet3.SheetName = "Sheet3"
        Me.sprList_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet3.ColumnCount = 10
        Me.sprList_Sheet3.ColumnHeader.RowCount = 2
        Me.sprList_Sheet3.RowCount = 10
        Me.sprList_Sheet3.ActiveColumnIndex = 3
        Me.sprList_Sheet3.ActiveRowIndex = 8
        Me.sprList_Sheet3.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_Sheet3.Cells.Get(0, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(1, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(2, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(3, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(4, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(5, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(6, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(7, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(8, 9).Value = ""
        Me.sprList_Sheet3.Cells.Get(9, 9).Value = ""
        Me.sprList_Sheet3.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 0).Value = "정산연번"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "명일련"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 2).Value = "사고접수번호"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 5
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 4).Value = "정산심사 합계"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 5).Value = "  "
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 6).Value = "  "
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 7).Value = "  "
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 8).Value = " "
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 9).Value = "결정내용"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 0).Value = " "
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 1).Value = "청일련"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 2).Value = "  "
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 3).Value = " "
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 4).Value = "진료비총액"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 5).Value = "환자납부총액"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 6).Value = " 결정차액"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 7).Value = "1항"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(1, 8).Value = "2항"
        Me.sprList_Sheet3.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet3.Columns.Get(0).Label = " "
        Me.sprList_Sheet3.Columns.Get(0).Locked = True
        Me.sprList_Sheet3.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(0).Width = 80.0!
        Me.sprList_Sheet3.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet3.Columns.Get(1).Label = "청일련"
        Me.sprList_Sheet3.Columns.Get(1).Locked = True
        Me.sprList_Sheet3.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(1).Width = 70.0!
        Me.sprList_Sheet3.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet3.Columns.Get(2).Label = "  "
        Me.sprList_Sheet3.Columns.Get(2).Locked = True
        Me.sprList_Sheet3.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(2).Width = 100.0!
        Me.sprList_Sheet3.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet3.Columns.Get(3).Label = " "
        Me.sprList_Sheet3.Columns.Get(3).Locked = True
        Me.sprList_Sheet3.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(3).Width = 80.0!
        Me.sprList_Sheet3.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(4).Label = "진료비총액"
        Me.sprList_Sheet3.Columns.Get(4).Locked = True
        Me.sprList_Sheet3.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(4).Width = 80.0!
        Me.sprList_Sheet3.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(5).Label = "환자납부총액"
        Me.sprList_Sheet3.Columns.Get(5).Locked = True
        Me.sprList_Sheet3.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(5).Width = 80.0!
        Me.sprList_Sheet3.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(6).Label = " 결정차액"
        Me.sprList_Sheet3.Columns.Get(6).Locked = True
        Me.sprList_Sheet3.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(6).Width = 80.0!
        Me.sprList_Sheet3.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(7).Label = "1항"
        Me.sprList_Sheet3.Columns.Get(7).Locked = True
        Me.sprList_Sheet3.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(7).Width = 80.0!
        Me.sprList_Sheet3.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(8).Label = "2항"
        Me.sprList_Sheet3.Columns.Get(8).Locked = True
        Me.sprList_Sheet3.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprList_Sheet3.Columns.Get(8).Width = 80.0!
        GeneralCellType2.Multiline = True
        GeneralCellType2.ReadOnly = True
        GeneralCellType2.WordWrap = True
        Me.sprList_Sheet3.Columns.Get(9).CellType = GeneralCellType2
        Me.sprList_Sheet3.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet3.Columns.Get(9).Locked = True
        Me.sprList_Sheet3.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet3.Columns.Get(9).Width = 500.0!
        Me.sprList_Sheet3.DataAutoSizeColumns = False
        Me.sprList_Sheet3.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.DefaultStyle.Locked = False
        Me.sprList_Sheet3.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_Sheet3.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet3.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet3.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList_Sheet3.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet3.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprList_Sheet3.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprList_Sheet3.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet3.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet3.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_Sheet3.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet3.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_Sheet3.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_Sheet3.Protect = True
        Me.sprList_Sheet3.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet3.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet3.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet3.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList_Sheet3.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet3.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet3.SheetCornerStyle.Locked = False
        Me.sprList_Sheet3.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList_Sheet3.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet3.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackColor = System.Drawing.Color.RosyBrown
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.lblChungguNO)
        Me.ItemPanel1.Controls.Add(Me.LabelX7)
        Me.ItemPanel1.Controls.Add(Me.lblCIlyun)
        Me.ItemPanel1.Controls.Add(Me.LabelX6)
        Me.ItemPanel1.Controls.Add(Me.lblJChasu)
        Me.ItemPanel1.Controls.Add(Me.lblTDate)
        Me.ItemPanel1.Controls.Add(Me.LabelX2)
        Me.ItemPanel1.Controls.Add(Me.lblAcNumber)
        Me.ItemPanel1.Controls.Add(Me.LabelX1)
        Me.ItemPanel1.Controls.Add(Me.lblYoyangKiho)
        Me.ItemPanel1.Controls.Add(Me.LabelX5)
        Me.ItemPanel1.Controls.Add(Me.LabelX4)
        Me.ItemPanel1.Controls.Add(Me.lblJaboKiho)
        Me.ItemPanel1.Controls.Add(Me.LabelX3)
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnSearch, Me.btnPrint, Me.btnExcel, Me.btnPrinter, Me.btnExit})
        Me.ItemPanel1.ItemSpacing = 0
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1134, 56)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel1.TabIndex = 50
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'lblChungguNO
        '
        Me.lblChungguNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChungguNO.Border.Class = "TextBoxBorder"
        Me.lblChungguNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChungguNO.Location = New System.Drawing.Point(688, 30)
        Me.lblChungguNO.Name = "lblChungguNO"
        Me.lblChungguNO.PreventEnterBeep = True
        Me.lblChungguNO.ReadOnly = True
        Me.lblChungguNO.Size = New System.Drawing.Size(83, 21)
        Me.lblChungguNO.TabIndex = 62
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(570, 34)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(112, 19)
        Me.LabelX7.Symbol = ChrW(&HF0DA)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 61
        Me.LabelX7.Text = "청구번호"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblCIlyun
        '
        Me.lblCIlyun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblCIlyun.Border.Class = "TextBoxBorder"
        Me.lblCIlyun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCIlyun.Location = New System.Drawing.Point(688, 7)
        Me.lblCIlyun.Name = "lblCIlyun"
        Me.lblCIlyun.PreventEnterBeep = True
        Me.lblCIlyun.ReadOnly = True
        Me.lblCIlyun.Size = New System.Drawing.Size(36, 21)
        Me.lblCIlyun.TabIndex = 60
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(570, 9)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(124, 19)
        Me.LabelX6.Symbol = ChrW(&HF0DA)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 59
        Me.LabelX6.Text = "청구서일련번호"
        '
        'lblJChasu
        '
        Me.lblJChasu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJChasu.Border.Class = "TextBoxBorder"
        Me.lblJChasu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJChasu.Location = New System.Drawing.Point(329, 6)
        Me.lblJChasu.Name = "lblJChasu"
        Me.lblJChasu.PreventEnterBeep = True
        Me.lblJChasu.ReadOnly = True
        Me.lblJChasu.Size = New System.Drawing.Size(83, 21)
        Me.lblJChasu.TabIndex = 58
        '
        'lblTDate
        '
        Me.lblTDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblTDate.Border.Class = "TextBoxBorder"
        Me.lblTDate.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTDate.Location = New System.Drawing.Point(487, 5)
        Me.lblTDate.Name = "lblTDate"
        Me.lblTDate.PreventEnterBeep = True
        Me.lblTDate.ReadOnly = True
        Me.lblTDate.Size = New System.Drawing.Size(83, 21)
        Me.lblTDate.TabIndex = 57
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(415, 9)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(84, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 56
        Me.LabelX2.Text = "통보일자"
        '
        'lblAcNumber
        '
        Me.lblAcNumber.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblAcNumber.Border.Class = "TextBoxBorder"
        Me.lblAcNumber.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAcNumber.Location = New System.Drawing.Point(329, 29)
        Me.lblAcNumber.Name = "lblAcNumber"
        Me.lblAcNumber.PreventEnterBeep = True
        Me.lblAcNumber.ReadOnly = True
        Me.lblAcNumber.Size = New System.Drawing.Size(83, 21)
        Me.lblAcNumber.TabIndex = 55
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(257, 34)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(84, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 54
        Me.LabelX1.Text = "접수번호"
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYoyangKiho.Border.Class = "TextBoxBorder"
        Me.lblYoyangKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangKiho.Location = New System.Drawing.Point(84, 7)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.PreventEnterBeep = True
        Me.lblYoyangKiho.ReadOnly = True
        Me.lblYoyangKiho.Size = New System.Drawing.Size(83, 21)
        Me.lblYoyangKiho.TabIndex = 51
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(12, 9)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(84, 19)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 50
        Me.LabelX5.Text = "요양기호"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(257, 9)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(84, 19)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 46
        Me.LabelX4.Text = "정산차수"
        '
        'lblJaboKiho
        '
        Me.lblJaboKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJaboKiho.Border.Class = "TextBoxBorder"
        Me.lblJaboKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJaboKiho.Location = New System.Drawing.Point(84, 32)
        Me.lblJaboKiho.Name = "lblJaboKiho"
        Me.lblJaboKiho.PreventEnterBeep = True
        Me.lblJaboKiho.ReadOnly = True
        Me.lblJaboKiho.Size = New System.Drawing.Size(174, 21)
        Me.lblJaboKiho.TabIndex = 45
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(12, 34)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(73, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 44
        Me.LabelX3.Text = "보험회사"
        '
        'btnSearch
        '
        Me.btnSearch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Symbol = ChrW(&HF01D)
        Me.btnSearch.SymbolSize = 15.0!
        Me.btnSearch.Text = "조회"
        '
        'btnPrint
        '
        Me.btnPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Symbol = ChrW(&HF02F)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnExcel
        '
        Me.btnExcel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Symbol = ChrW(&HF1C3)
        Me.btnExcel.SymbolSize = 15.0!
        Me.btnExcel.Text = "엑셀"
        '
        'btnPrinter
        '
        Me.btnPrinter.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPrinter.Name = "btnPrinter"
        Me.btnPrinter.Symbol = ChrW(&HF013)
        Me.btnPrinter.SymbolSize = 15.0!
        Me.btnPrinter.Text = "설정(&T)"
        '
        'btnExit
        '
        Me.btnExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.Text = "종료(&X)"
        '
        'tabEDI
        '
        Me.tabEDI.AutoSelectAttachedControl = False
        '
        '
        '
        Me.tabEDI.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tabEDI.ContainerControlProcessDialogKey = True
        '
        '
        '
        Me.tabEDI.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.tabEDI.ControlBox.MenuBox.Name = ""
        Me.tabEDI.ControlBox.Name = ""
        Me.tabEDI.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.tabEDI.ControlBox.MenuBox, Me.tabEDI.ControlBox.CloseBox})
        Me.tabEDI.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabEDI.Location = New System.Drawing.Point(0, 56)
        Me.tabEDI.Name = "tabEDI"
        Me.tabEDI.ReorderTabsEnabled = True
        Me.tabEDI.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tabEDI.SelectedTabIndex = 1
        Me.tabEDI.Size = New System.Drawing.Size(1134, 26)
        Me.tabEDI.TabCloseButtonHot = Nothing
        Me.tabEDI.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tabEDI.TabIndex = 52
        Me.tabEDI.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2})
        Me.tabEDI.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.tabEDI.Text = "SuperTabStrip1"
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "이의결과현황"
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "이의결과명단"
        '
        'frmEDICARDecisionPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1134, 678)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.tabEDI)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDICARDecisionPrint"
        Me.Text = "이의제기 결과통보서 출력"
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel1.ResumeLayout(False)
        Me.ItemPanel1.PerformLayout()
        CType(Me.tabEDI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Public WithEvents lblCIlyun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Public WithEvents lblJChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblTDate As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Public WithEvents lblAcNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Public WithEvents lblYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Public WithEvents lblJaboKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPrinter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonItem
    Public WithEvents lblChungguNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents tabEDI As DevComponents.DotNetBar.SuperTabStrip
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonItem
End Class
