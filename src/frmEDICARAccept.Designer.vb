<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDICARAccept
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
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedRowHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDICARAccept))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.sprPrint = New FarPoint.Win.Spread.FpSpread()
        Me.sprPrint_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtpYM = New System.Windows.Forms.DateTimePicker()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.OptJinryo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optJupsu = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sprN2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprN2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblJaboKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblAcIndex = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblAcDate = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblGubun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.lblChung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblGunsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.lblSYoyangkiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.lblAcSection = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblChunggu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.lblWeibgu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblWeek = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.lblSaup = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJinryoYm = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblChungguNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblAcNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.sprN3 = New FarPoint.Win.Spread.FpSpread()
        Me.sprN3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx1.SuspendLayout()
        CType(Me.sprPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPrint_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.sprN2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprN2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.sprN3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprN3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.sprPrint)
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.Controls.Add(Me.btnPrinter)
        Me.PanelEx1.Controls.Add(Me.btnPrint)
        Me.PanelEx1.Controls.Add(Me.lblTitle)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1084, 34)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 66
        '
        'sprPrint
        '
        Me.sprPrint.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprPrint.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprPrint.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPrint.HorizontalScrollBar.Name = ""
        Me.sprPrint.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprPrint.Location = New System.Drawing.Point(416, -7)
        Me.sprPrint.Name = "sprPrint"
        Me.sprPrint.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPrint_Sheet1})
        Me.sprPrint.Size = New System.Drawing.Size(71, 41)
        Me.sprPrint.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprPrint.TabIndex = 82
        Me.sprPrint.TabStripInsertTab = False
        Me.sprPrint.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprPrint.Visible = False
        '
        'sprPrint_Sheet1
        '
        Me.sprPrint_Sheet1.Reset()
        Me.sprPrint_Sheet1.SheetName = "Sheet1"
        Me.sprPrint_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPrint_Sheet1.ColumnCount = 16
        Me.sprPrint_Sheet1.RowCount = 10
        Me.sprPrint_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprPrint_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprPrint_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "접수일자"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "신청구분"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "요양기호"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "참고사항"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "구분"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "접수번호"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구번호"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "진료월"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "청구"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "유형"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "접수구분"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "건수"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "청구금액"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "일련"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "사유"
        Me.sprPrint_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "비고"
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprPrint_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.Columns.Get(0).Label = "접수일자"
        Me.sprPrint_Sheet1.Columns.Get(0).Width = 80.0!
        Me.sprPrint_Sheet1.Columns.Get(1).Label = "신청구분"
        Me.sprPrint_Sheet1.Columns.Get(1).Width = 71.0!
        Me.sprPrint_Sheet1.Columns.Get(2).Label = "요양기호"
        Me.sprPrint_Sheet1.Columns.Get(2).Width = 78.0!
        Me.sprPrint_Sheet1.Columns.Get(3).Label = "참고사항"
        Me.sprPrint_Sheet1.Columns.Get(3).Width = 193.0!
        Me.sprPrint_Sheet1.Columns.Get(5).Label = "접수번호"
        Me.sprPrint_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprPrint_Sheet1.Columns.Get(6).Label = "청구번호"
        Me.sprPrint_Sheet1.Columns.Get(6).Width = 79.0!
        Me.sprPrint_Sheet1.Columns.Get(8).Label = "청구"
        Me.sprPrint_Sheet1.Columns.Get(8).Width = 52.0!
        Me.sprPrint_Sheet1.Columns.Get(9).Label = "유형"
        Me.sprPrint_Sheet1.Columns.Get(9).Width = 52.0!
        Me.sprPrint_Sheet1.Columns.Get(12).Label = "청구금액"
        Me.sprPrint_Sheet1.Columns.Get(12).Width = 108.0!
        Me.sprPrint_Sheet1.Columns.Get(14).Label = "사유"
        Me.sprPrint_Sheet1.Columns.Get(14).Width = 108.0!
        Me.sprPrint_Sheet1.Columns.Get(15).Label = "비고"
        Me.sprPrint_Sheet1.Columns.Get(15).Width = 140.0!
        Me.sprPrint_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprPrint_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer2.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer2.VerticalAlignment = FarPoint.Win.VerticalAlignment.Center
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer2
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPrint_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPrint_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPrint_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprPrint_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPrint_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPrint_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPrint_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprPrint_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPrint_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExit.Location = New System.Drawing.Point(1016, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnExit.Size = New System.Drawing.Size(65, 27)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 38
        Me.btnExit.Text = "종료"
        '
        'btnPrinter
        '
        Me.btnPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrinter.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrinter.Location = New System.Drawing.Point(949, 3)
        Me.btnPrinter.Name = "btnPrinter"
        Me.btnPrinter.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnPrinter.Size = New System.Drawing.Size(65, 27)
        Me.btnPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrinter.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF013)
        Me.btnPrinter.SymbolSize = 15.0!
        Me.btnPrinter.TabIndex = 36
        Me.btnPrinter.Text = "설정"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(882, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnPrint.Size = New System.Drawing.Size(65, 27)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF02F)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 37
        Me.btnPrint.Text = "출력"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(20, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(285, 22)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "자동차보험 청구 명세서등 접수(반송)증"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtpYM)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Controls.Add(Me.OptJinryo)
        Me.Panel1.Controls.Add(Me.optJupsu)
        Me.Panel1.Location = New System.Drawing.Point(2, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(506, 47)
        Me.Panel1.TabIndex = 74
        '
        'dtpYM
        '
        Me.dtpYM.CustomFormat = "yyyy-MM"
        Me.dtpYM.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpYM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYM.Location = New System.Drawing.Point(296, 12)
        Me.dtpYM.MaxDate = New Date(9998, 12, 1, 0, 0, 0, 0)
        Me.dtpYM.Name = "dtpYM"
        Me.dtpYM.Size = New System.Drawing.Size(88, 22)
        Me.dtpYM.TabIndex = 3
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(217, 15)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(84, 19)
        Me.LabelX1.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 35
        Me.LabelX1.Text = "해당년월"
        '
        'OptJinryo
        '
        Me.OptJinryo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptJinryo.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptJinryo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OptJinryo.Location = New System.Drawing.Point(101, 5)
        Me.OptJinryo.Name = "OptJinryo"
        Me.OptJinryo.Size = New System.Drawing.Size(100, 36)
        Me.OptJinryo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OptJinryo.TabIndex = 1
        Me.OptJinryo.Text = "진료월기준"
        '
        'optJupsu
        '
        Me.optJupsu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optJupsu.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optJupsu.Checked = True
        Me.optJupsu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optJupsu.CheckValue = "Y"
        Me.optJupsu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optJupsu.Location = New System.Drawing.Point(12, 5)
        Me.optJupsu.Name = "optJupsu"
        Me.optJupsu.Size = New System.Drawing.Size(100, 36)
        Me.optJupsu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optJupsu.TabIndex = 0
        Me.optJupsu.Text = "접수월기준"
        '
        'sprN2
        '
        Me.sprN2.AccessibleDescription = "sprN2, Sheet1, Row 0, Column 0, "
        Me.sprN2.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprN2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprN2.HorizontalScrollBar.Name = ""
        Me.sprN2.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprN2.Location = New System.Drawing.Point(0, 91)
        Me.sprN2.Name = "sprN2"
        Me.sprN2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprN2_Sheet1})
        Me.sprN2.Size = New System.Drawing.Size(508, 559)
        Me.sprN2.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprN2.TabIndex = 75
        Me.sprN2.TabStripInsertTab = False
        Me.sprN2.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        '
        'sprN2_Sheet1
        '
        Me.sprN2_Sheet1.Reset()
        Me.sprN2_Sheet1.SheetName = "Sheet1"
        Me.sprN2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprN2_Sheet1.ColumnCount = 17
        Me.sprN2_Sheet1.RowCount = 10
        Me.sprN2_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprN2_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN2_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprN2_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprN2_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN2_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN2_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprN2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprN2_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "보험회사"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "접수번호"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구번호"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "진료월"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "단위"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구구분"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "보험유형"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "사업자"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "외/입"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "접수구분"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "접수일자"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "신청구분"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "의뢰기관"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "건수"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "청구금액"
        Me.sprN2_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "요양기호"
        Me.sprN2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN2_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprN2_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprN2_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN2_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprN2_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprN2_Sheet1.Columns.Get(0).Locked = True
        Me.sprN2_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(0).Width = 36.0!
        Me.sprN2_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprN2_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprN2_Sheet1.Columns.Get(1).Label = "보험회사"
        Me.sprN2_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(1).Width = 100.0!
        Me.sprN2_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprN2_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(2).Label = "접수번호"
        Me.sprN2_Sheet1.Columns.Get(2).Locked = True
        Me.sprN2_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(2).Width = 69.0!
        Me.sprN2_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprN2_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(3).Label = "청구번호"
        Me.sprN2_Sheet1.Columns.Get(3).Locked = True
        Me.sprN2_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprN2_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprN2_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(4).Label = "진료월"
        Me.sprN2_Sheet1.Columns.Get(4).Locked = True
        Me.sprN2_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(4).Width = 58.0!
        Me.sprN2_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprN2_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprN2_Sheet1.Columns.Get(5).Label = "단위"
        Me.sprN2_Sheet1.Columns.Get(5).Locked = True
        Me.sprN2_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN2_Sheet1.Columns.Get(5).Width = 47.0!
        Me.sprN2_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprN2_Sheet1.Columns.Get(6).Label = "청구구분"
        Me.sprN2_Sheet1.Columns.Get(6).Locked = True
        Me.sprN2_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprN2_Sheet1.Columns.Get(7).Label = "보험유형"
        Me.sprN2_Sheet1.Columns.Get(7).Locked = True
        Me.sprN2_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprN2_Sheet1.Columns.Get(8).Label = "사업자"
        Me.sprN2_Sheet1.Columns.Get(8).Locked = True
        Me.sprN2_Sheet1.Columns.Get(8).Width = 42.0!
        Me.sprN2_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprN2_Sheet1.Columns.Get(9).Label = "외/입"
        Me.sprN2_Sheet1.Columns.Get(9).Locked = True
        Me.sprN2_Sheet1.Columns.Get(9).Width = 40.0!
        Me.sprN2_Sheet1.Columns.Get(10).CellType = TextCellType11
        Me.sprN2_Sheet1.Columns.Get(10).Label = "접수구분"
        Me.sprN2_Sheet1.Columns.Get(10).Locked = True
        Me.sprN2_Sheet1.Columns.Get(10).Width = 150.0!
        Me.sprN2_Sheet1.Columns.Get(11).CellType = TextCellType12
        Me.sprN2_Sheet1.Columns.Get(11).Label = "접수일자"
        Me.sprN2_Sheet1.Columns.Get(11).Locked = True
        Me.sprN2_Sheet1.Columns.Get(12).CellType = TextCellType13
        Me.sprN2_Sheet1.Columns.Get(12).Label = "신청구분"
        Me.sprN2_Sheet1.Columns.Get(12).Locked = True
        Me.sprN2_Sheet1.Columns.Get(12).Width = 150.0!
        Me.sprN2_Sheet1.Columns.Get(13).CellType = TextCellType14
        Me.sprN2_Sheet1.Columns.Get(13).Label = "의뢰기관"
        Me.sprN2_Sheet1.Columns.Get(13).Locked = True
        Me.sprN2_Sheet1.Columns.Get(13).Width = 120.0!
        Me.sprN2_Sheet1.Columns.Get(14).CellType = TextCellType15
        Me.sprN2_Sheet1.Columns.Get(14).Label = "건수"
        Me.sprN2_Sheet1.Columns.Get(14).Locked = True
        Me.sprN2_Sheet1.Columns.Get(15).CellType = TextCellType16
        Me.sprN2_Sheet1.Columns.Get(15).Label = "청구금액"
        Me.sprN2_Sheet1.Columns.Get(15).Locked = True
        Me.sprN2_Sheet1.Columns.Get(15).Width = 120.0!
        Me.sprN2_Sheet1.Columns.Get(16).CellType = TextCellType17
        Me.sprN2_Sheet1.Columns.Get(16).Label = "요양기호"
        Me.sprN2_Sheet1.Columns.Get(16).Locked = True
        Me.sprN2_Sheet1.Columns.Get(16).Width = 80.0!
        Me.sprN2_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.DefaultStyle.Locked = False
        Me.sprN2_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprN2_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN2_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprN2_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprN2_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN2_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprN2_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprN2_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN2_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprN2_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer3.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer3.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer3.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer8"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer3.VerticalAlignment = FarPoint.Win.VerticalAlignment.Center
        Me.sprN2_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer3
        Me.sprN2_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN2_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprN2_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprN2_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprN2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprN2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN2_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprN2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprN2_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN2_Sheet1.RowHeader.Visible = False
        Me.sprN2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN2_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN2_Sheet1.SheetCornerStyle.Locked = False
        Me.sprN2_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprN2_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'BackgroundWorker1
        '
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Location = New System.Drawing.Point(511, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(569, 137)
        Me.Panel2.TabIndex = 76
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblJaboKiho)
        Me.Panel3.Controls.Add(Me.LabelX21)
        Me.Panel3.Controls.Add(Me.txtChamgo)
        Me.Panel3.Controls.Add(Me.lblAcIndex)
        Me.Panel3.Controls.Add(Me.lblAcDate)
        Me.Panel3.Controls.Add(Me.lblYoyangKiho)
        Me.Panel3.Controls.Add(Me.LabelX6)
        Me.Panel3.Controls.Add(Me.LabelX4)
        Me.Panel3.Controls.Add(Me.LabelX3)
        Me.Panel3.Controls.Add(Me.LabelX5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(567, 110)
        Me.Panel3.TabIndex = 1
        '
        'lblJaboKiho
        '
        Me.lblJaboKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJaboKiho.Border.Class = "TextBoxBorder"
        Me.lblJaboKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJaboKiho.Location = New System.Drawing.Point(280, 2)
        Me.lblJaboKiho.Name = "lblJaboKiho"
        Me.lblJaboKiho.PreventEnterBeep = True
        Me.lblJaboKiho.ReadOnly = True
        Me.lblJaboKiho.Size = New System.Drawing.Size(182, 21)
        Me.lblJaboKiho.TabIndex = 39
        '
        'LabelX21
        '
        Me.LabelX21.AutoSize = True
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX21.Location = New System.Drawing.Point(208, 6)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(84, 19)
        Me.LabelX21.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX21.SymbolSize = 10.0!
        Me.LabelX21.TabIndex = 38
        Me.LabelX21.Text = "보험회사"
        '
        'txtChamgo
        '
        '
        '
        '
        Me.txtChamgo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtChamgo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.Location = New System.Drawing.Point(73, 49)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.ReadOnly = True
        Me.txtChamgo.Rtf = "{\rtf1\ansi\ansicpg949\deff0\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\fcharset12" & _
            "9 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1\pard\lang1042\f0\fs18\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtChamgo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtChamgo.Size = New System.Drawing.Size(485, 56)
        Me.txtChamgo.TabIndex = 38
        '
        'lblAcIndex
        '
        Me.lblAcIndex.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblAcIndex.Border.Class = "TextBoxBorder"
        Me.lblAcIndex.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAcIndex.Location = New System.Drawing.Point(280, 26)
        Me.lblAcIndex.Name = "lblAcIndex"
        Me.lblAcIndex.PreventEnterBeep = True
        Me.lblAcIndex.ReadOnly = True
        Me.lblAcIndex.Size = New System.Drawing.Size(182, 21)
        Me.lblAcIndex.TabIndex = 37
        '
        'lblAcDate
        '
        Me.lblAcDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblAcDate.Border.Class = "TextBoxBorder"
        Me.lblAcDate.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAcDate.Location = New System.Drawing.Point(73, 26)
        Me.lblAcDate.Name = "lblAcDate"
        Me.lblAcDate.PreventEnterBeep = True
        Me.lblAcDate.ReadOnly = True
        Me.lblAcDate.Size = New System.Drawing.Size(95, 21)
        Me.lblAcDate.TabIndex = 36
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYoyangKiho.Border.Class = "TextBoxBorder"
        Me.lblYoyangKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangKiho.Location = New System.Drawing.Point(72, 3)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.PreventEnterBeep = True
        Me.lblYoyangKiho.ReadOnly = True
        Me.lblYoyangKiho.Size = New System.Drawing.Size(95, 21)
        Me.lblYoyangKiho.TabIndex = 35
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(0, 51)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(84, 19)
        Me.LabelX6.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 34
        Me.LabelX6.Text = "참고사항"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(208, 30)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(84, 19)
        Me.LabelX4.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 33
        Me.LabelX4.Text = "신청구분"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(0, 30)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(84, 19)
        Me.LabelX3.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 32
        Me.LabelX3.Text = "접수일자"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(-1, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(84, 19)
        Me.LabelX5.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 31
        Me.LabelX5.Text = "요양기관"
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX2.Location = New System.Drawing.Point(12, 6)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(100, 20)
        Me.LabelX2.TabIndex = 0
        Me.LabelX2.Text = "일반사항"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.LabelX11)
        Me.Panel4.Location = New System.Drawing.Point(511, 180)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(568, 142)
        Me.Panel4.TabIndex = 77
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lblGubun)
        Me.Panel5.Controls.Add(Me.LabelX20)
        Me.Panel5.Controls.Add(Me.lblChung)
        Me.Panel5.Controls.Add(Me.lblGunsu)
        Me.Panel5.Controls.Add(Me.LabelX17)
        Me.Panel5.Controls.Add(Me.LabelX18)
        Me.Panel5.Controls.Add(Me.lblSYoyangkiho)
        Me.Panel5.Controls.Add(Me.LabelX19)
        Me.Panel5.Controls.Add(Me.lblAcSection)
        Me.Panel5.Controls.Add(Me.lblChunggu)
        Me.Panel5.Controls.Add(Me.LabelX14)
        Me.Panel5.Controls.Add(Me.LabelX15)
        Me.Panel5.Controls.Add(Me.lblWeibgu)
        Me.Panel5.Controls.Add(Me.lblWeek)
        Me.Panel5.Controls.Add(Me.LabelX12)
        Me.Panel5.Controls.Add(Me.LabelX13)
        Me.Panel5.Controls.Add(Me.lblSaup)
        Me.Panel5.Controls.Add(Me.lblJinryoYm)
        Me.Panel5.Controls.Add(Me.lblChungguNO)
        Me.Panel5.Controls.Add(Me.lblAcNumber)
        Me.Panel5.Controls.Add(Me.LabelX7)
        Me.Panel5.Controls.Add(Me.LabelX8)
        Me.Panel5.Controls.Add(Me.LabelX9)
        Me.Panel5.Controls.Add(Me.LabelX10)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 26)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(566, 114)
        Me.Panel5.TabIndex = 1
        '
        'lblGubun
        '
        Me.lblGubun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblGubun.Border.Class = "TextBoxBorder"
        Me.lblGubun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGubun.ForeColor = System.Drawing.Color.Blue
        Me.lblGubun.Location = New System.Drawing.Point(515, 4)
        Me.lblGubun.Name = "lblGubun"
        Me.lblGubun.PreventEnterBeep = True
        Me.lblGubun.ReadOnly = True
        Me.lblGubun.Size = New System.Drawing.Size(43, 21)
        Me.lblGubun.TabIndex = 56
        '
        'LabelX20
        '
        Me.LabelX20.AutoSize = True
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX20.ForeColor = System.Drawing.Color.Blue
        Me.LabelX20.Location = New System.Drawing.Point(437, 7)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(90, 19)
        Me.LabelX20.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX20.SymbolSize = 10.0!
        Me.LabelX20.TabIndex = 55
        Me.LabelX20.Text = "접수/반송"
        '
        'lblChung
        '
        Me.lblChung.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChung.Border.Class = "TextBoxBorder"
        Me.lblChung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChung.Location = New System.Drawing.Point(369, 86)
        Me.lblChung.Name = "lblChung"
        Me.lblChung.PreventEnterBeep = True
        Me.lblChung.ReadOnly = True
        Me.lblChung.Size = New System.Drawing.Size(189, 21)
        Me.lblChung.TabIndex = 54
        Me.lblChung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGunsu
        '
        Me.lblGunsu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblGunsu.Border.Class = "TextBoxBorder"
        Me.lblGunsu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGunsu.Location = New System.Drawing.Point(219, 86)
        Me.lblGunsu.Name = "lblGunsu"
        Me.lblGunsu.PreventEnterBeep = True
        Me.lblGunsu.ReadOnly = True
        Me.lblGunsu.Size = New System.Drawing.Size(73, 21)
        Me.lblGunsu.TabIndex = 53
        Me.lblGunsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX17
        '
        Me.LabelX17.AutoSize = True
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX17.Location = New System.Drawing.Point(297, 88)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(84, 19)
        Me.LabelX17.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX17.SymbolSize = 10.0!
        Me.LabelX17.TabIndex = 52
        Me.LabelX17.Text = "청구금액"
        '
        'LabelX18
        '
        Me.LabelX18.AutoSize = True
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX18.Location = New System.Drawing.Point(146, 88)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(84, 19)
        Me.LabelX18.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX18.SymbolSize = 10.0!
        Me.LabelX18.TabIndex = 51
        Me.LabelX18.Text = "청구건수"
        '
        'lblSYoyangkiho
        '
        Me.lblSYoyangkiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSYoyangkiho.Border.Class = "TextBoxBorder"
        Me.lblSYoyangkiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSYoyangkiho.Location = New System.Drawing.Point(73, 58)
        Me.lblSYoyangkiho.Name = "lblSYoyangkiho"
        Me.lblSYoyangkiho.PreventEnterBeep = True
        Me.lblSYoyangkiho.ReadOnly = True
        Me.lblSYoyangkiho.Size = New System.Drawing.Size(73, 21)
        Me.lblSYoyangkiho.TabIndex = 50
        '
        'LabelX19
        '
        Me.LabelX19.AutoSize = True
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX19.Location = New System.Drawing.Point(1, 59)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(84, 19)
        Me.LabelX19.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX19.SymbolSize = 10.0!
        Me.LabelX19.TabIndex = 49
        Me.LabelX19.Text = "의뢰기관"
        '
        'lblAcSection
        '
        Me.lblAcSection.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblAcSection.Border.Class = "TextBoxBorder"
        Me.lblAcSection.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAcSection.Location = New System.Drawing.Point(369, 59)
        Me.lblAcSection.Name = "lblAcSection"
        Me.lblAcSection.PreventEnterBeep = True
        Me.lblAcSection.ReadOnly = True
        Me.lblAcSection.Size = New System.Drawing.Size(189, 21)
        Me.lblAcSection.TabIndex = 48
        '
        'lblChunggu
        '
        Me.lblChunggu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChunggu.Border.Class = "TextBoxBorder"
        Me.lblChunggu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChunggu.Location = New System.Drawing.Point(219, 59)
        Me.lblChunggu.Name = "lblChunggu"
        Me.lblChunggu.PreventEnterBeep = True
        Me.lblChunggu.ReadOnly = True
        Me.lblChunggu.Size = New System.Drawing.Size(73, 21)
        Me.lblChunggu.TabIndex = 47
        '
        'LabelX14
        '
        Me.LabelX14.AutoSize = True
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX14.Location = New System.Drawing.Point(297, 61)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(84, 19)
        Me.LabelX14.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX14.SymbolSize = 10.0!
        Me.LabelX14.TabIndex = 46
        Me.LabelX14.Text = "접수구분"
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX15.Location = New System.Drawing.Point(146, 61)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(84, 19)
        Me.LabelX15.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX15.SymbolSize = 10.0!
        Me.LabelX15.TabIndex = 45
        Me.LabelX15.Text = "청구구분"
        '
        'lblWeibgu
        '
        Me.lblWeibgu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblWeibgu.Border.Class = "TextBoxBorder"
        Me.lblWeibgu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblWeibgu.Location = New System.Drawing.Point(370, 32)
        Me.lblWeibgu.Name = "lblWeibgu"
        Me.lblWeibgu.PreventEnterBeep = True
        Me.lblWeibgu.ReadOnly = True
        Me.lblWeibgu.Size = New System.Drawing.Size(188, 21)
        Me.lblWeibgu.TabIndex = 42
        '
        'lblWeek
        '
        Me.lblWeek.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblWeek.Border.Class = "TextBoxBorder"
        Me.lblWeek.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblWeek.Location = New System.Drawing.Point(220, 32)
        Me.lblWeek.Name = "lblWeek"
        Me.lblWeek.PreventEnterBeep = True
        Me.lblWeek.ReadOnly = True
        Me.lblWeek.Size = New System.Drawing.Size(73, 21)
        Me.lblWeek.TabIndex = 41
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX12.Location = New System.Drawing.Point(298, 34)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(84, 19)
        Me.LabelX12.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 40
        Me.LabelX12.Text = "외래입원"
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX13.Location = New System.Drawing.Point(147, 34)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(84, 19)
        Me.LabelX13.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 39
        Me.LabelX13.Text = "청구단위"
        '
        'lblSaup
        '
        Me.lblSaup.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSaup.Border.Class = "TextBoxBorder"
        Me.lblSaup.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaup.Location = New System.Drawing.Point(74, 32)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.PreventEnterBeep = True
        Me.lblSaup.ReadOnly = True
        Me.lblSaup.Size = New System.Drawing.Size(73, 21)
        Me.lblSaup.TabIndex = 38
        '
        'lblJinryoYm
        '
        Me.lblJinryoYm.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJinryoYm.Border.Class = "TextBoxBorder"
        Me.lblJinryoYm.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJinryoYm.Location = New System.Drawing.Point(370, 4)
        Me.lblJinryoYm.Name = "lblJinryoYm"
        Me.lblJinryoYm.PreventEnterBeep = True
        Me.lblJinryoYm.ReadOnly = True
        Me.lblJinryoYm.Size = New System.Drawing.Size(64, 21)
        Me.lblJinryoYm.TabIndex = 37
        '
        'lblChungguNO
        '
        Me.lblChungguNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChungguNO.Border.Class = "TextBoxBorder"
        Me.lblChungguNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChungguNO.Location = New System.Drawing.Point(220, 4)
        Me.lblChungguNO.Name = "lblChungguNO"
        Me.lblChungguNO.PreventEnterBeep = True
        Me.lblChungguNO.ReadOnly = True
        Me.lblChungguNO.Size = New System.Drawing.Size(73, 21)
        Me.lblChungguNO.TabIndex = 36
        '
        'lblAcNumber
        '
        Me.lblAcNumber.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblAcNumber.Border.Class = "TextBoxBorder"
        Me.lblAcNumber.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAcNumber.Location = New System.Drawing.Point(74, 4)
        Me.lblAcNumber.Name = "lblAcNumber"
        Me.lblAcNumber.PreventEnterBeep = True
        Me.lblAcNumber.ReadOnly = True
        Me.lblAcNumber.Size = New System.Drawing.Size(73, 21)
        Me.lblAcNumber.TabIndex = 35
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(1, 33)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(70, 19)
        Me.LabelX7.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 34
        Me.LabelX7.Text = "사업자"
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(298, 7)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(84, 19)
        Me.LabelX8.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 33
        Me.LabelX8.Text = "진료년월"
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX9.Location = New System.Drawing.Point(147, 7)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(84, 19)
        Me.LabelX9.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 32
        Me.LabelX9.Text = "청구번호"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX10.Location = New System.Drawing.Point(1, 7)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(84, 19)
        Me.LabelX10.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX10.SymbolSize = 10.0!
        Me.LabelX10.TabIndex = 31
        Me.LabelX10.Text = "접수번호"
        '
        'LabelX11
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX11.Location = New System.Drawing.Point(12, 6)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(100, 20)
        Me.LabelX11.TabIndex = 0
        Me.LabelX11.Text = "접수사항"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.LabelX32)
        Me.Panel6.Location = New System.Drawing.Point(511, 325)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(567, 323)
        Me.Panel6.TabIndex = 78
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.sprN3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 26)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(565, 295)
        Me.Panel7.TabIndex = 1
        '
        'sprN3
        '
        Me.sprN3.AccessibleDescription = "sprN3, Sheet1, Row 0, Column 0, "
        Me.sprN3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprN3.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprN3.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprN3.HorizontalScrollBar.Name = ""
        Me.sprN3.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprN3.Location = New System.Drawing.Point(0, 0)
        Me.sprN3.Name = "sprN3"
        Me.sprN3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprN3_Sheet1})
        Me.sprN3.Size = New System.Drawing.Size(563, 293)
        Me.sprN3.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprN3.TabIndex = 0
        Me.sprN3.TabStripInsertTab = False
        Me.sprN3.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        '
        'sprN3_Sheet1
        '
        Me.sprN3_Sheet1.Reset()
        Me.sprN3_Sheet1.SheetName = "Sheet1"
        Me.sprN3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprN3_Sheet1.ColumnCount = 4
        Me.sprN3_Sheet1.RowCount = 10
        Me.sprN3_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprN3_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN3_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprN3_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprN3_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN3_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN3_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprN3_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprN3_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN3_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "명일련"
        Me.sprN3_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.sprN3_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "사유"
        Me.sprN3_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "비고"
        Me.sprN3_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN3_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprN3_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprN3_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN3_Sheet1.Columns.Get(0).CellType = TextCellType18
        Me.sprN3_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN3_Sheet1.Columns.Get(0).Label = "명일련"
        Me.sprN3_Sheet1.Columns.Get(0).Locked = True
        Me.sprN3_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN3_Sheet1.Columns.Get(1).CellType = TextCellType19
        Me.sprN3_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN3_Sheet1.Columns.Get(1).Label = "코드"
        Me.sprN3_Sheet1.Columns.Get(1).Locked = True
        Me.sprN3_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN3_Sheet1.Columns.Get(2).CellType = TextCellType20
        Me.sprN3_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprN3_Sheet1.Columns.Get(2).Label = "사유"
        Me.sprN3_Sheet1.Columns.Get(2).Locked = True
        Me.sprN3_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN3_Sheet1.Columns.Get(2).Width = 265.0!
        Me.sprN3_Sheet1.Columns.Get(3).CellType = TextCellType21
        Me.sprN3_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprN3_Sheet1.Columns.Get(3).Label = "비고"
        Me.sprN3_Sheet1.Columns.Get(3).Locked = True
        Me.sprN3_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN3_Sheet1.Columns.Get(3).Width = 391.0!
        Me.sprN3_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.DefaultStyle.Locked = False
        Me.sprN3_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprN3_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN3_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprN3_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprN3_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN3_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprN3_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprN3_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprN3_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprN3_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer4.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer4.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer4.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer4.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer4.Name = "EnhancedRowHeaderRenderer9"
        EnhancedRowHeaderRenderer4.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer4.VerticalAlignment = FarPoint.Win.VerticalAlignment.Center
        Me.sprN3_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer4
        Me.sprN3_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprN3_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprN3_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprN3_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprN3_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprN3_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN3_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprN3_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprN3_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN3_Sheet1.RowHeader.Visible = False
        Me.sprN3_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprN3_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprN3_Sheet1.SheetCornerStyle.Locked = False
        Me.sprN3_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprN3_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprN3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LabelX32
        '
        Me.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX32.Font = New System.Drawing.Font("돋움", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX32.Location = New System.Drawing.Point(12, 6)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(100, 20)
        Me.LabelX32.TabIndex = 0
        Me.LabelX32.Text = "안내사항"
        '
        'frmEDICARAccept
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1084, 651)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.sprN2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDICARAccept"
        Me.Text = "자동차보험 청구서,명세서 접수(반송증)"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.sprPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPrint_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprN2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprN2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.sprN3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprN3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnPrinter As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtpYM As System.Windows.Forms.DateTimePicker
    Friend WithEvents OptJinryo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optJupsu As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents sprN2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprN2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblAcIndex As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblAcDate As DevComponents.DotNetBar.Controls.TextBoxX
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
    Friend WithEvents lblSYoyangkiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblAcSection As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblChunggu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblWeibgu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblWeek As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSaup As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJinryoYm As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblChungguNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblAcNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents sprN3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprN3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblGubun As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprPrint As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPrint_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblJaboKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
End Class
