<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDIDecisionReportPrint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDIDecisionReportPrint))
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnStart = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.dtpYm = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblYoyangKiho = New System.Windows.Forms.Label()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lblTYmd = New System.Windows.Forms.Label()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblJChasu = New System.Windows.Forms.Label()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmbGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.sprJungsan = New FarPoint.Win.Spread.FpSpread()
        Me.sprJungsan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprJungsan_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dtpYm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.sprJungsan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsan_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.btnStart)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.btnExcel)
        Me.pnlTop.Controls.Add(Me.btnCancel)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1084, 32)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 16
        '
        'btnStart
        '
        Me.btnStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnStart.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnStart.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStart.Location = New System.Drawing.Point(659, 0)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(85, 32)
        Me.btnStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnStart.Symbol = ChrW(&HF01D)
        Me.btnStart.SymbolSize = 15.0!
        Me.btnStart.TabIndex = 75
        Me.btnStart.Text = "시작(&S)"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrint.Location = New System.Drawing.Point(744, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 32)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = ChrW(&HF02F)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 74
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExcel.Location = New System.Drawing.Point(829, 0)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(85, 32)
        Me.btnExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExcel.Symbol = ChrW(&HF1C3)
        Me.btnExcel.SymbolSize = 15.0!
        Me.btnExcel.TabIndex = 73
        Me.btnExcel.Text = "엑셀(&E)"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(914, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 32)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.Symbol = ChrW(&HF01E)
        Me.btnCancel.SymbolSize = 15.0!
        Me.btnCancel.TabIndex = 72
        Me.btnCancel.Text = "취소(&C)"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(999, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(85, 32)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 64
        Me.btnExit.Text = "종료(&X)"
        '
        'dtpYm
        '
        Me.dtpYm.AllowEmptyState = False
        '
        '
        '
        Me.dtpYm.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpYm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.dtpYm.ButtonDropDown.Visible = True
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpYm.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpYm.IsPopupCalendarOpen = False
        Me.dtpYm.Location = New System.Drawing.Point(82, 4)
        '
        '
        '
        '
        '
        '
        Me.dtpYm.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpYm.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpYm.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.MonthCalendar.DisplayMonth = New Date(2018, 3, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpYm.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpYm.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYm.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpYm.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.MonthCalendar.TodayButtonVisible = True
        Me.dtpYm.Name = "dtpYm"
        Me.dtpYm.Size = New System.Drawing.Size(118, 21)
        Me.dtpYm.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpYm.TabIndex = 77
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
        Me.LabelX4.Location = New System.Drawing.Point(8, 6)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(84, 19)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 76
        Me.LabelX4.Text = "해당년월"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtpYm)
        Me.Panel1.Controls.Add(Me.LabelX4)
        Me.Panel1.Controls.Add(Me.lblYoyangKiho)
        Me.Panel1.Controls.Add(Me.LabelX3)
        Me.Panel1.Controls.Add(Me.lblTYmd)
        Me.Panel1.Controls.Add(Me.LabelX2)
        Me.Panel1.Controls.Add(Me.lblJChasu)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Controls.Add(Me.cmbGubun)
        Me.Panel1.Controls.Add(Me.LabelX5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1084, 31)
        Me.Panel1.TabIndex = 17
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        Me.lblYoyangKiho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYoyangKiho.Location = New System.Drawing.Point(880, 4)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.Size = New System.Drawing.Size(200, 21)
        Me.lblYoyangKiho.TabIndex = 58
        Me.lblYoyangKiho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblYoyangKiho.Visible = False
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(806, 6)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(84, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 57
        Me.LabelX3.Text = "요양기관"
        Me.LabelX3.Visible = False
        '
        'lblTYmd
        '
        Me.lblTYmd.BackColor = System.Drawing.Color.White
        Me.lblTYmd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTYmd.Location = New System.Drawing.Point(703, 4)
        Me.lblTYmd.Name = "lblTYmd"
        Me.lblTYmd.Size = New System.Drawing.Size(100, 21)
        Me.lblTYmd.TabIndex = 56
        Me.lblTYmd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTYmd.Visible = False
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
        Me.LabelX2.Location = New System.Drawing.Point(629, 6)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(84, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 55
        Me.LabelX2.Text = "통보일자"
        Me.LabelX2.Visible = False
        '
        'lblJChasu
        '
        Me.lblJChasu.BackColor = System.Drawing.Color.White
        Me.lblJChasu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJChasu.Location = New System.Drawing.Point(524, 4)
        Me.lblJChasu.Name = "lblJChasu"
        Me.lblJChasu.Size = New System.Drawing.Size(100, 21)
        Me.lblJChasu.TabIndex = 54
        Me.lblJChasu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblJChasu.Visible = False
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
        Me.LabelX1.Location = New System.Drawing.Point(450, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(84, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 53
        Me.LabelX1.Text = "심사차수"
        Me.LabelX1.Visible = False
        '
        'cmbGubun
        '
        Me.cmbGubun.DisplayMember = "Text"
        Me.cmbGubun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGubun.FormattingEnabled = True
        Me.cmbGubun.ItemHeight = 15
        Me.cmbGubun.Location = New System.Drawing.Point(280, 4)
        Me.cmbGubun.Name = "cmbGubun"
        Me.cmbGubun.Size = New System.Drawing.Size(166, 21)
        Me.cmbGubun.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbGubun.TabIndex = 52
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
        Me.LabelX5.Location = New System.Drawing.Point(206, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(84, 19)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 51
        Me.LabelX5.Text = "출력구분"
        '
        'sprJungsan
        '
        Me.sprJungsan.AccessibleDescription = "sprJungsan, 총합계리스트, Row 0, Column 0"
        Me.sprJungsan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprJungsan.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprJungsan.Font = New System.Drawing.Font("돋움", 8.0!)
        Me.sprJungsan.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprJungsan.HorizontalScrollBar.Name = ""
        Me.sprJungsan.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprJungsan.Location = New System.Drawing.Point(0, 63)
        Me.sprJungsan.Name = "sprJungsan"
        Me.sprJungsan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJungsan_Sheet1, Me.sprJungsan_Sheet2})
        Me.sprJungsan.Size = New System.Drawing.Size(1084, 698)
        Me.sprJungsan.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprJungsan.TabIndex = 18
        Me.sprJungsan.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprJungsan.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprJungsan.VerticalScrollBar.Name = ""
        Me.sprJungsan.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        '
        'sprJungsan_Sheet1
        '
        Me.sprJungsan_Sheet1.Reset()
        Me.sprJungsan_Sheet1.SheetName = "총합계리스트"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprJungsan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsan_Sheet1.ColumnCount = 11
        Me.sprJungsan_Sheet1.RowCount = 1
        Me.sprJungsan_Sheet1.RowHeader.ColumnCount = 0
        Me.sprJungsan_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsan_Sheet1.Cells.Get(0, 9).Value = ""
        Me.sprJungsan_Sheet1.Cells.Get(0, 10).Value = ""
        Me.sprJungsan_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "정산심사 차수"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "정산 통보일자"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "접수번호"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구서 일련번호"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "문서 완료일자"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "심사차수"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구번호"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "정산연번"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "정산심사결정 차액합계"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "관련근거"
        Me.sprJungsan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "참조란"
        Me.sprJungsan_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.sprJungsan_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(0).Label = "정산심사 차수"
        Me.sprJungsan_Sheet1.Columns.Get(0).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(0).Width = 55.0!
        Me.sprJungsan_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(1).Label = "정산 통보일자"
        Me.sprJungsan_Sheet1.Columns.Get(1).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(2).Label = "접수번호"
        Me.sprJungsan_Sheet1.Columns.Get(2).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(3).Label = "청구서 일련번호"
        Me.sprJungsan_Sheet1.Columns.Get(3).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(4).Label = "문서 완료일자"
        Me.sprJungsan_Sheet1.Columns.Get(4).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprJungsan_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(5).Label = "심사차수"
        Me.sprJungsan_Sheet1.Columns.Get(5).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprJungsan_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(6).Label = "청구번호"
        Me.sprJungsan_Sheet1.Columns.Get(6).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprJungsan_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet1.Columns.Get(7).Label = "정산연번"
        Me.sprJungsan_Sheet1.Columns.Get(7).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(7).Width = 70.0!
        Me.sprJungsan_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet1.Columns.Get(8).Label = "정산심사결정 차액합계"
        Me.sprJungsan_Sheet1.Columns.Get(8).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(8).Width = 80.0!
        GeneralCellType1.Multiline = True
        GeneralCellType1.ReadOnly = True
        GeneralCellType1.WordWrap = True
        Me.sprJungsan_Sheet1.Columns.Get(9).CellType = GeneralCellType1
        Me.sprJungsan_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet1.Columns.Get(9).Label = "관련근거"
        Me.sprJungsan_Sheet1.Columns.Get(9).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(9).Width = 180.0!
        Me.sprJungsan_Sheet1.Columns.Get(10).CellType = GeneralCellType1
        Me.sprJungsan_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet1.Columns.Get(10).Label = "참조란"
        Me.sprJungsan_Sheet1.Columns.Get(10).Locked = True
        Me.sprJungsan_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet1.Columns.Get(10).Width = 300.0!
        Me.sprJungsan_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJungsan_Sheet1.Protect = True
        Me.sprJungsan_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsan_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.Rows.Default.Height = 18.0!
        Me.sprJungsan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprJungsan_Sheet2
        '
        Me.sprJungsan_Sheet2.Reset()
        Me.sprJungsan_Sheet2.SheetName = "환자별리스트"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprJungsan_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsan_Sheet2.ColumnCount = 9
        Me.sprJungsan_Sheet2.RowCount = 1
        Me.sprJungsan_Sheet2.RowHeader.ColumnCount = 0
        Me.sprJungsan_Sheet2.ActiveColumnIndex = 8
        Me.sprJungsan_Sheet2.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsan_Sheet2.Cells.Get(0, 8).Value = ""
        Me.sprJungsan_Sheet2.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "정산심사 차수"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "정산 통보일자"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "접수번호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "청구서 일련번호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "정산연번"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "명세서 일련번호"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "수진자명"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 7).Value = "정산심사 결정차액"
        Me.sprJungsan_Sheet2.ColumnHeader.Cells.Get(0, 8).Value = "결정내용"
        Me.sprJungsan_Sheet2.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.sprJungsan_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(0).Label = "정산심사 차수"
        Me.sprJungsan_Sheet2.Columns.Get(0).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(0).Width = 55.0!
        Me.sprJungsan_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(1).Label = "정산 통보일자"
        Me.sprJungsan_Sheet2.Columns.Get(1).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(1).Width = 65.0!
        Me.sprJungsan_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(2).Label = "접수번호"
        Me.sprJungsan_Sheet2.Columns.Get(2).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(3).Label = "청구서 일련번호"
        Me.sprJungsan_Sheet2.Columns.Get(3).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(3).Width = 51.0!
        Me.sprJungsan_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(4).Label = "정산연번"
        Me.sprJungsan_Sheet2.Columns.Get(4).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(4).Width = 75.0!
        Me.sprJungsan_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsan_Sheet2.Columns.Get(5).Label = "명세서 일련번호"
        Me.sprJungsan_Sheet2.Columns.Get(5).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(5).Width = 52.0!
        Me.sprJungsan_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet2.Columns.Get(6).Label = "수진자명"
        Me.sprJungsan_Sheet2.Columns.Get(6).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJungsan_Sheet2.Columns.Get(7).Label = "정산심사 결정차액"
        Me.sprJungsan_Sheet2.Columns.Get(7).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(7).Width = 70.0!
        GeneralCellType2.Multiline = True
        GeneralCellType2.ReadOnly = True
        GeneralCellType2.WordWrap = True
        Me.sprJungsan_Sheet2.Columns.Get(8).CellType = GeneralCellType2
        Me.sprJungsan_Sheet2.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsan_Sheet2.Columns.Get(8).Label = "결정내용"
        Me.sprJungsan_Sheet2.Columns.Get(8).Locked = True
        Me.sprJungsan_Sheet2.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprJungsan_Sheet2.Columns.Get(8).Width = 580.0!
        Me.sprJungsan_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.Locked = False
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsan_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprJungsan_Sheet2.Protect = True
        Me.sprJungsan_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsan_Sheet2.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.Rows.Default.Height = 18.0!
        Me.sprJungsan_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsan_Sheet2.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsan_Sheet2.SheetCornerStyle.Locked = False
        Me.sprJungsan_Sheet2.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsan_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsan_Sheet2.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJungsan_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEDIDecisionReportPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 761)
        Me.Controls.Add(Me.sprJungsan)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlTop)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDIDecisionReportPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "요양(의료)급여비용 결정서"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dtpYm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprJungsan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsan_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents dtpYm As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblYoyangKiho As System.Windows.Forms.Label
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTYmd As System.Windows.Forms.Label
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChasu As System.Windows.Forms.Label
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprJungsan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJungsan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprJungsan_Sheet2 As FarPoint.Win.Spread.SheetView
End Class
