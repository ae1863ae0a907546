<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDICostComputation
	Inherits DevComponents.DotNetBar.OfficeForm

	'Form은 분류 코드를 정리하는 데 사용하는 Dispose를 재정의합니다.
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
	'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
	'코드 편집기를 사용하여 수정하지 마십시오.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
		Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
		Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
		Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
		Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDICostComputation))
		Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
		Me.btnDataCreate = New DevComponents.DotNetBar.ButtonX()
		Me.btnSave = New DevComponents.DotNetBar.ButtonX()
		Me.btnDelete = New DevComponents.DotNetBar.ButtonX()
		Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
		Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
		Me.btnExit = New DevComponents.DotNetBar.ButtonX()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.txtGunsu = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.txtDamdang = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.txtSinNO = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.txtYoyangkiho = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.txtSeosikNO = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
		Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.sprYsList = New FarPoint.Win.Spread.FpSpread()
		Me.sprYsList_Sheet1 = New FarPoint.Win.Spread.SheetView()
		Me.Splitter2 = New System.Windows.Forms.Splitter()
		Me.sprJaeryoList = New FarPoint.Win.Spread.FpSpread()
		Me.sprJaeryoList_Sheet1 = New FarPoint.Win.Spread.SheetView()
		Me.ctms = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.줄삭제 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Splitter1 = New System.Windows.Forms.Splitter()
		Me.sprLineList = New FarPoint.Win.Spread.FpSpread()
		Me.sprLineList_Sheet1 = New FarPoint.Win.Spread.SheetView()
		Me.pnlTop.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.Panel2.SuspendLayout()
		CType(Me.sprYsList, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sprYsList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sprJaeryoList, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sprJaeryoList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctms.SuspendLayout()
		CType(Me.sprLineList, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sprLineList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'pnlTop
		'
		Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
		Me.pnlTop.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
		Me.pnlTop.Controls.Add(Me.btnDataCreate)
		Me.pnlTop.Controls.Add(Me.btnSave)
		Me.pnlTop.Controls.Add(Me.btnDelete)
		Me.pnlTop.Controls.Add(Me.btnCancel)
		Me.pnlTop.Controls.Add(Me.btnPrint)
		Me.pnlTop.Controls.Add(Me.btnExit)
		Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
		Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlTop.Location = New System.Drawing.Point(0, 0)
		Me.pnlTop.Name = "pnlTop"
		Me.pnlTop.Size = New System.Drawing.Size(1084, 38)
		Me.pnlTop.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
		Me.pnlTop.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
		Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.pnlTop.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
		Me.pnlTop.Style.Font = New System.Drawing.Font("굴림", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
		Me.pnlTop.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
		Me.pnlTop.Style.GradientAngle = 90
		Me.pnlTop.Style.MarginLeft = 5
		Me.pnlTop.TabIndex = 4
		Me.pnlTop.Text = "비용산정 통보서"
		'
		'btnDataCreate
		'
		Me.btnDataCreate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.btnDataCreate.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
		Me.btnDataCreate.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnDataCreate.Location = New System.Drawing.Point(674, 0)
		Me.btnDataCreate.Name = "btnDataCreate"
		Me.btnDataCreate.Size = New System.Drawing.Size(85, 38)
		Me.btnDataCreate.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
		Me.btnDataCreate.Symbol = ChrW(&HF01D)
		Me.btnDataCreate.SymbolSize = 15.0!
		Me.btnDataCreate.TabIndex = 69
		Me.btnDataCreate.Text = "자료생성"
		'
		'btnSave
		'
		Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.btnSave.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
		Me.btnSave.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnSave.Location = New System.Drawing.Point(759, 0)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(65, 38)
		Me.btnSave.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
		Me.btnSave.Symbol = ChrW(&HF0C7)
		Me.btnSave.SymbolSize = 15.0!
		Me.btnSave.TabIndex = 68
		Me.btnSave.Text = "저장"
		'
		'btnDelete
		'
		Me.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.btnDelete.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
		Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnDelete.Location = New System.Drawing.Point(824, 0)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(65, 38)
		Me.btnDelete.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
		Me.btnDelete.Symbol = ChrW(&HF014)
		Me.btnDelete.SymbolSize = 15.0!
		Me.btnDelete.TabIndex = 67
		Me.btnDelete.Text = "삭제"
		'
		'btnCancel
		'
		Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.btnCancel.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
		Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnCancel.Location = New System.Drawing.Point(889, 0)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(65, 38)
		Me.btnCancel.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
		Me.btnCancel.Symbol = ChrW(&HF01E)
		Me.btnCancel.SymbolSize = 15.0!
		Me.btnCancel.TabIndex = 66
		Me.btnCancel.Text = "취소"
		'
		'btnPrint
		'
		Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.btnPrint.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
		Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnPrint.Location = New System.Drawing.Point(954, 0)
		Me.btnPrint.Name = "btnPrint"
		Me.btnPrint.Size = New System.Drawing.Size(65, 38)
		Me.btnPrint.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
		Me.btnPrint.Symbol = ChrW(&HF02F)
		Me.btnPrint.SymbolSize = 15.0!
		Me.btnPrint.TabIndex = 65
		Me.btnPrint.Text = "출력"
		'
		'btnExit
		'
		Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.btnExit.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
		Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnExit.Location = New System.Drawing.Point(1019, 0)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(65, 38)
		Me.btnExit.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
		Me.btnExit.Symbol = ChrW(&HF011)
		Me.btnExit.SymbolColor = System.Drawing.Color.Red
		Me.btnExit.SymbolSize = 15.0!
		Me.btnExit.TabIndex = 64
		Me.btnExit.Text = "종료"
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.txtGunsu)
		Me.Panel1.Controls.Add(Me.txtDamdang)
		Me.Panel1.Controls.Add(Me.txtSinNO)
		Me.Panel1.Controls.Add(Me.txtYoyangkiho)
		Me.Panel1.Controls.Add(Me.txtSeosikNO)
		Me.Panel1.Controls.Add(Me.cmbSaup)
		Me.Panel1.Controls.Add(Me.LabelX5)
		Me.Panel1.Controls.Add(Me.LabelX4)
		Me.Panel1.Controls.Add(Me.LabelX3)
		Me.Panel1.Controls.Add(Me.LabelX2)
		Me.Panel1.Controls.Add(Me.LabelX1)
		Me.Panel1.Controls.Add(Me.LabelX13)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 38)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(1084, 60)
		Me.Panel1.TabIndex = 5
		'
		'txtGunsu
		'
		Me.txtGunsu.Border.Class = "TextBoxBorder"
		Me.txtGunsu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.txtGunsu.Location = New System.Drawing.Point(553, 31)
		Me.txtGunsu.Name = "txtGunsu"
		Me.txtGunsu.PreventEnterBeep = True
		Me.txtGunsu.Size = New System.Drawing.Size(101, 21)
		Me.txtGunsu.TabIndex = 71
		'
		'txtDamdang
		'
		Me.txtDamdang.Border.Class = "TextBoxBorder"
		Me.txtDamdang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.txtDamdang.Location = New System.Drawing.Point(553, 6)
		Me.txtDamdang.Name = "txtDamdang"
		Me.txtDamdang.PreventEnterBeep = True
		Me.txtDamdang.Size = New System.Drawing.Size(101, 21)
		Me.txtDamdang.TabIndex = 70
		'
		'txtSinNO
		'
		Me.txtSinNO.Border.Class = "TextBoxBorder"
		Me.txtSinNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.txtSinNO.Location = New System.Drawing.Point(314, 31)
		Me.txtSinNO.Name = "txtSinNO"
		Me.txtSinNO.PreventEnterBeep = True
		Me.txtSinNO.Size = New System.Drawing.Size(124, 21)
		Me.txtSinNO.TabIndex = 69
		'
		'txtYoyangkiho
		'
		Me.txtYoyangkiho.Border.Class = "TextBoxBorder"
		Me.txtYoyangkiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.txtYoyangkiho.Location = New System.Drawing.Point(314, 6)
		Me.txtYoyangkiho.Name = "txtYoyangkiho"
		Me.txtYoyangkiho.PreventEnterBeep = True
		Me.txtYoyangkiho.Size = New System.Drawing.Size(124, 21)
		Me.txtYoyangkiho.TabIndex = 68
		'
		'txtSeosikNO
		'
		Me.txtSeosikNO.Border.Class = "TextBoxBorder"
		Me.txtSeosikNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.txtSeosikNO.Location = New System.Drawing.Point(92, 31)
		Me.txtSeosikNO.Name = "txtSeosikNO"
		Me.txtSeosikNO.PreventEnterBeep = True
		Me.txtSeosikNO.Size = New System.Drawing.Size(96, 21)
		Me.txtSeosikNO.TabIndex = 67
		'
		'cmbSaup
		'
		Me.cmbSaup.DisplayMember = "Text"
		Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		Me.cmbSaup.FormattingEnabled = True
		Me.cmbSaup.ItemHeight = 15
		Me.cmbSaup.Location = New System.Drawing.Point(92, 6)
		Me.cmbSaup.Name = "cmbSaup"
		Me.cmbSaup.Size = New System.Drawing.Size(96, 21)
		Me.cmbSaup.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
		Me.cmbSaup.TabIndex = 66
		'
		'LabelX5
		'
		Me.LabelX5.BackColor = System.Drawing.Color.Transparent
		Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!)
		Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.LabelX5.Location = New System.Drawing.Point(459, 31)
		Me.LabelX5.Name = "LabelX5"
		Me.LabelX5.Size = New System.Drawing.Size(88, 19)
		Me.LabelX5.Symbol = ChrW(&HF0DA)
		Me.LabelX5.SymbolSize = 10.0!
		Me.LabelX5.TabIndex = 64
		Me.LabelX5.Text = "신고총건수"
		Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'LabelX4
		'
		Me.LabelX4.BackColor = System.Drawing.Color.Transparent
		Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!)
		Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.LabelX4.Location = New System.Drawing.Point(459, 6)
		Me.LabelX4.Name = "LabelX4"
		Me.LabelX4.Size = New System.Drawing.Size(88, 19)
		Me.LabelX4.Symbol = ChrW(&HF0DA)
		Me.LabelX4.SymbolSize = 10.0!
		Me.LabelX4.TabIndex = 63
		Me.LabelX4.Text = "담당자명"
		Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'LabelX3
		'
		Me.LabelX3.BackColor = System.Drawing.Color.Transparent
		Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!)
		Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.LabelX3.Location = New System.Drawing.Point(207, 31)
		Me.LabelX3.Name = "LabelX3"
		Me.LabelX3.Size = New System.Drawing.Size(101, 19)
		Me.LabelX3.Symbol = ChrW(&HF0DA)
		Me.LabelX3.SymbolSize = 10.0!
		Me.LabelX3.TabIndex = 62
		Me.LabelX3.Text = "신청번호"
		Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'LabelX2
		'
		Me.LabelX2.BackColor = System.Drawing.Color.Transparent
		Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!)
		Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.LabelX2.Location = New System.Drawing.Point(207, 6)
		Me.LabelX2.Name = "LabelX2"
		Me.LabelX2.Size = New System.Drawing.Size(101, 19)
		Me.LabelX2.Symbol = ChrW(&HF0DA)
		Me.LabelX2.SymbolSize = 10.0!
		Me.LabelX2.TabIndex = 61
		Me.LabelX2.Text = "의료기관코드"
		Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'LabelX1
		'
		Me.LabelX1.BackColor = System.Drawing.Color.Transparent
		Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!)
		Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.LabelX1.Location = New System.Drawing.Point(12, 31)
		Me.LabelX1.Name = "LabelX1"
		Me.LabelX1.Size = New System.Drawing.Size(74, 19)
		Me.LabelX1.Symbol = ChrW(&HF0DA)
		Me.LabelX1.SymbolSize = 10.0!
		Me.LabelX1.TabIndex = 60
		Me.LabelX1.Text = "서식번호"
		Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'LabelX13
		'
		Me.LabelX13.BackColor = System.Drawing.Color.Transparent
		Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!)
		Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.LabelX13.Location = New System.Drawing.Point(12, 6)
		Me.LabelX13.Name = "LabelX13"
		Me.LabelX13.Size = New System.Drawing.Size(74, 19)
		Me.LabelX13.Symbol = ChrW(&HF0DA)
		Me.LabelX13.SymbolSize = 10.0!
		Me.LabelX13.TabIndex = 59
		Me.LabelX13.Text = "사업자"
		Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.sprYsList)
		Me.Panel2.Controls.Add(Me.Splitter2)
		Me.Panel2.Controls.Add(Me.sprJaeryoList)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel2.Location = New System.Drawing.Point(0, 98)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(1084, 166)
		Me.Panel2.TabIndex = 6
		'
		'sprYsList
		'
		Me.sprYsList.AccessibleDescription = "sprYsList, Sheet1, Row 0, Column 0, "
		Me.sprYsList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.sprYsList.FocusRenderer = EnhancedFocusIndicatorRenderer1
		Me.sprYsList.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
		Me.sprYsList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.sprYsList.HorizontalScrollBar.Name = ""
		Me.sprYsList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
		Me.sprYsList.HorizontalScrollBarPolicy = CType(2, FarPoint.Win.Spread.ScrollBarPolicy)
		Me.sprYsList.Location = New System.Drawing.Point(278, 0)
		Me.sprYsList.Name = "sprYsList"
		Me.sprYsList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprYsList_Sheet1})
		Me.sprYsList.Size = New System.Drawing.Size(806, 166)
		Me.sprYsList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
		Me.sprYsList.TabIndex = 8
		Me.sprYsList.TabStripInsertTab = False
		'
		'sprYsList_Sheet1
		'
		Me.sprYsList_Sheet1.Reset()
		Me.sprYsList_Sheet1.SheetName = "양방"
		Me.sprYsList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
		Me.sprYsList_Sheet1.ColumnCount = 8
		Me.sprYsList_Sheet1.RowCount = 1
		Me.sprYsList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
		Me.sprYsList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprYsList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
		Me.sprYsList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
		Me.sprYsList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprYsList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprYsList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
		Me.sprYsList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
		Me.sprYsList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "코드"
		Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "전산코드"
		Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명칭"
		Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "규격"
		Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "단위"
		Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "단가"
		Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "거래처"
		Me.sprYsList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "항"
		Me.sprYsList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprYsList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
		Me.sprYsList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
		Me.sprYsList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprYsList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprYsList_Sheet1.Columns.Get(0).Label = "코드"
		Me.sprYsList_Sheet1.Columns.Get(0).Locked = True
		Me.sprYsList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(0).Width = 80.0!
		Me.sprYsList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprYsList_Sheet1.Columns.Get(1).Label = "전산코드"
		Me.sprYsList_Sheet1.Columns.Get(1).Locked = True
		Me.sprYsList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(1).Width = 80.0!
		Me.sprYsList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprYsList_Sheet1.Columns.Get(2).Label = "명칭"
		Me.sprYsList_Sheet1.Columns.Get(2).Locked = True
		Me.sprYsList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(2).Width = 245.0!
		Me.sprYsList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(3).Label = "규격"
		Me.sprYsList_Sheet1.Columns.Get(3).Locked = True
		Me.sprYsList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(4).Label = "단위"
		Me.sprYsList_Sheet1.Columns.Get(4).Locked = True
		Me.sprYsList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
		Me.sprYsList_Sheet1.Columns.Get(5).Label = "단가"
		Me.sprYsList_Sheet1.Columns.Get(5).Locked = True
		Me.sprYsList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(5).Width = 80.0!
		Me.sprYsList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprYsList_Sheet1.Columns.Get(6).Label = "거래처"
		Me.sprYsList_Sheet1.Columns.Get(6).Locked = True
		Me.sprYsList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(6).Width = 110.0!
		Me.sprYsList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(7).Label = "항"
		Me.sprYsList_Sheet1.Columns.Get(7).Locked = True
		Me.sprYsList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprYsList_Sheet1.Columns.Get(7).Width = 35.0!
		Me.sprYsList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.DefaultStyle.Locked = False
		Me.sprYsList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
		Me.sprYsList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprYsList_Sheet1.FilterBar.DefaultStyle.Locked = False
		Me.sprYsList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
		Me.sprYsList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprYsList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprYsList_Sheet1.FilterBarHeaderStyle.Locked = False
		Me.sprYsList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
		Me.sprYsList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprYsList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
		Me.sprYsList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
		Me.sprYsList_Sheet1.RowHeader.Columns.Default.Resizable = False
		Me.sprYsList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprYsList_Sheet1.RowHeader.DefaultStyle.Locked = False
		Me.sprYsList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
		Me.sprYsList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprYsList_Sheet1.Rows.Default.Height = 18.0!
		Me.sprYsList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprYsList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprYsList_Sheet1.SheetCornerStyle.Locked = False
		Me.sprYsList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
		Me.sprYsList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprYsList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
		'
		'Splitter2
		'
		Me.Splitter2.Location = New System.Drawing.Point(275, 0)
		Me.Splitter2.Name = "Splitter2"
		Me.Splitter2.Size = New System.Drawing.Size(3, 166)
		Me.Splitter2.TabIndex = 1
		Me.Splitter2.TabStop = False
		'
		'sprJaeryoList
		'
		Me.sprJaeryoList.AccessibleDescription = "sprJaeryoList, Sheet1, Row 0, Column 0, "
		Me.sprJaeryoList.Dock = System.Windows.Forms.DockStyle.Left
		Me.sprJaeryoList.FocusRenderer = EnhancedFocusIndicatorRenderer1
		Me.sprJaeryoList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.sprJaeryoList.HorizontalScrollBar.Name = ""
		Me.sprJaeryoList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
		Me.sprJaeryoList.HorizontalScrollBarPolicy = CType(2, FarPoint.Win.Spread.ScrollBarPolicy)
		Me.sprJaeryoList.Location = New System.Drawing.Point(0, 0)
		Me.sprJaeryoList.Name = "sprJaeryoList"
		Me.sprJaeryoList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJaeryoList_Sheet1})
		Me.sprJaeryoList.Size = New System.Drawing.Size(275, 166)
		Me.sprJaeryoList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
		Me.sprJaeryoList.TabIndex = 0
		'
		'sprJaeryoList_Sheet1
		'
		Me.sprJaeryoList_Sheet1.Reset()
		Me.sprJaeryoList_Sheet1.SheetName = "Sheet1"
		Me.sprJaeryoList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
		Me.sprJaeryoList_Sheet1.ColumnCount = 3
		Me.sprJaeryoList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
		Me.sprJaeryoList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprJaeryoList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
		Me.sprJaeryoList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
		Me.sprJaeryoList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprJaeryoList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprJaeryoList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
		Me.sprJaeryoList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
		Me.sprJaeryoList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprJaeryoList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "요양기호"
		Me.sprJaeryoList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "신청번호"
		Me.sprJaeryoList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "신고건수"
		Me.sprJaeryoList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprJaeryoList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
		Me.sprJaeryoList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
		Me.sprJaeryoList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprJaeryoList_Sheet1.Columns.Get(0).Label = "요양기호"
		Me.sprJaeryoList_Sheet1.Columns.Get(0).Locked = True
		Me.sprJaeryoList_Sheet1.Columns.Get(0).Width = 65.0!
		Me.sprJaeryoList_Sheet1.Columns.Get(1).Label = "신청번호"
		Me.sprJaeryoList_Sheet1.Columns.Get(1).Locked = True
		Me.sprJaeryoList_Sheet1.Columns.Get(1).Width = 85.0!
		Me.sprJaeryoList_Sheet1.Columns.Get(2).Label = "신고건수"
		Me.sprJaeryoList_Sheet1.Columns.Get(2).Locked = True
		Me.sprJaeryoList_Sheet1.Columns.Get(2).Width = 65.0!
		Me.sprJaeryoList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.DefaultStyle.Locked = False
		Me.sprJaeryoList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
		Me.sprJaeryoList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprJaeryoList_Sheet1.FilterBar.DefaultStyle.Locked = False
		Me.sprJaeryoList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
		Me.sprJaeryoList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprJaeryoList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprJaeryoList_Sheet1.FilterBarHeaderStyle.Locked = False
		Me.sprJaeryoList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
		Me.sprJaeryoList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprJaeryoList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
		Me.sprJaeryoList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
		Me.sprJaeryoList_Sheet1.RowHeader.Columns.Default.Resizable = False
		Me.sprJaeryoList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprJaeryoList_Sheet1.RowHeader.DefaultStyle.Locked = False
		Me.sprJaeryoList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
		Me.sprJaeryoList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprJaeryoList_Sheet1.Rows.Default.Height = 18.0!
		Me.sprJaeryoList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprJaeryoList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprJaeryoList_Sheet1.SheetCornerStyle.Locked = False
		Me.sprJaeryoList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
		Me.sprJaeryoList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprJaeryoList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
		'
		'ctms
		'
		Me.ctms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.줄삭제})
		Me.ctms.Name = "ctms"
		Me.ctms.Size = New System.Drawing.Size(111, 26)
		'
		'줄삭제
		'
		Me.줄삭제.Name = "줄삭제"
		Me.줄삭제.Size = New System.Drawing.Size(110, 22)
		Me.줄삭제.Text = "줄삭제"
		'
		'Splitter1
		'
		Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Splitter1.Location = New System.Drawing.Point(0, 264)
		Me.Splitter1.Name = "Splitter1"
		Me.Splitter1.Size = New System.Drawing.Size(1084, 3)
		Me.Splitter1.TabIndex = 12
		Me.Splitter1.TabStop = False
		'
		'sprLineList
		'
		Me.sprLineList.AccessibleDescription = "sprLineList, Sheet1, Row 0, Column 0, "
		Me.sprLineList.ButtonDrawMode = CType(1, FarPoint.Win.Spread.ButtonDrawModes)
		Me.sprLineList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.sprLineList.EditModeReplace = True
		Me.sprLineList.FocusRenderer = EnhancedFocusIndicatorRenderer1
		Me.sprLineList.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
		Me.sprLineList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.sprLineList.HorizontalScrollBar.Name = ""
		Me.sprLineList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
		Me.sprLineList.Location = New System.Drawing.Point(0, 267)
		Me.sprLineList.Name = "sprLineList"
		Me.sprLineList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLineList_Sheet1})
		Me.sprLineList.Size = New System.Drawing.Size(1084, 494)
		Me.sprLineList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
		Me.sprLineList.TabIndex = 13
		'
		'sprLineList_Sheet1
		'
		Me.sprLineList_Sheet1.Reset()
		Me.sprLineList_Sheet1.SheetName = "Sheet1"
		Me.sprLineList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
		Me.sprLineList_Sheet1.ColumnCount = 9
		Me.sprLineList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
		Me.sprLineList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprLineList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
		Me.sprLineList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
		Me.sprLineList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprLineList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprLineList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
		Me.sprLineList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
		Me.sprLineList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "코드구분"
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "진료"
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "코드"
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "전산코드"
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "분류(신청)명"
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "비용"
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "적용(신청)일"
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "첨부파일"
		Me.sprLineList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "참고사항"
		Me.sprLineList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprLineList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
		Me.sprLineList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
		Me.sprLineList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprLineList_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
		Me.sprLineList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprLineList_Sheet1.Columns.Get(0).Label = "코드구분"
		Me.sprLineList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(0).Width = 32.0!
		Me.sprLineList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprLineList_Sheet1.Columns.Get(1).Label = "진료"
		Me.sprLineList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(1).Width = 25.0!
		Me.sprLineList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprLineList_Sheet1.Columns.Get(2).Label = "코드"
		Me.sprLineList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(2).Width = 80.0!
		Me.sprLineList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprLineList_Sheet1.Columns.Get(3).Label = "전산코드"
		Me.sprLineList_Sheet1.Columns.Get(3).Locked = True
		Me.sprLineList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(3).Width = 80.0!
		Me.sprLineList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprLineList_Sheet1.Columns.Get(4).Label = "분류(신청)명"
		Me.sprLineList_Sheet1.Columns.Get(4).Locked = True
		Me.sprLineList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(4).Width = 220.0!
		Me.sprLineList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
		Me.sprLineList_Sheet1.Columns.Get(5).Label = "비용"
		Me.sprLineList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		DateTimeCellType1.Calendar = New System.Globalization.GregorianCalendar(System.Globalization.GregorianCalendarTypes.Localized)
		DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
		DateTimeCellType1.DateTimeFormat = CType(5, FarPoint.Win.Spread.CellType.DateTimeFormat)
		DateTimeCellType1.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
		DateTimeCellType1.TimeDefault = New Date(2021, 11, 16, 19, 50, 39, 0)
		DateTimeCellType1.UserDefinedFormat = "yyyy-MM-dd"
		Me.sprLineList_Sheet1.Columns.Get(6).CellType = DateTimeCellType1
		Me.sprLineList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(6).Label = "적용(신청)일"
		Me.sprLineList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(6).Width = 85.0!
		Me.sprLineList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprLineList_Sheet1.Columns.Get(7).Label = "첨부파일"
		Me.sprLineList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(7).Width = 35.0!
		Me.sprLineList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.sprLineList_Sheet1.Columns.Get(8).Label = "참고사항"
		Me.sprLineList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.sprLineList_Sheet1.Columns.Get(8).Width = 450.0!
		Me.sprLineList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.DefaultStyle.Locked = False
		Me.sprLineList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
		Me.sprLineList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprLineList_Sheet1.FilterBar.DefaultStyle.Locked = False
		Me.sprLineList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
		Me.sprLineList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprLineList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprLineList_Sheet1.FilterBarHeaderStyle.Locked = False
		Me.sprLineList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
		Me.sprLineList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprLineList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
		Me.sprLineList_Sheet1.RowHeader.Columns.Default.Resizable = False
		Me.sprLineList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprLineList_Sheet1.RowHeader.DefaultStyle.Locked = False
		Me.sprLineList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
		Me.sprLineList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprLineList_Sheet1.Rows.Default.Height = 18.0!
		Me.sprLineList_Sheet1.Rows.Get(5).Height = 20.0!
		Me.sprLineList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
		Me.sprLineList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
		Me.sprLineList_Sheet1.SheetCornerStyle.Locked = False
		Me.sprLineList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
		Me.sprLineList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
		Me.sprLineList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
		'
		'frmEDICostComputation
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(1084, 761)
		Me.Controls.Add(Me.sprLineList)
		Me.Controls.Add(Me.Splitter1)
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.pnlTop)
		Me.EnableGlass = False
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmEDICostComputation"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "비용산정 통보서"
		Me.pnlTop.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		CType(Me.sprYsList, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sprYsList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sprJaeryoList, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sprJaeryoList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctms.ResumeLayout(False)
		CType(Me.sprLineList, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sprLineList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
	Friend WithEvents btnDataCreate As DevComponents.DotNetBar.ButtonX
	Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
	Friend WithEvents btnDelete As DevComponents.DotNetBar.ButtonX
	Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
	Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
	Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents txtGunsu As DevComponents.DotNetBar.Controls.TextBoxX
	Friend WithEvents txtDamdang As DevComponents.DotNetBar.Controls.TextBoxX
	Friend WithEvents txtSinNO As DevComponents.DotNetBar.Controls.TextBoxX
	Friend WithEvents txtYoyangkiho As DevComponents.DotNetBar.Controls.TextBoxX
	Friend WithEvents txtSeosikNO As DevComponents.DotNetBar.Controls.TextBoxX
	Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
	Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
	Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
	Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
	Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
	Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
	Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents sprYsList As FarPoint.Win.Spread.FpSpread
	Friend WithEvents sprYsList_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
	Friend WithEvents sprJaeryoList As FarPoint.Win.Spread.FpSpread
	Friend WithEvents sprJaeryoList_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents ctms As ContextMenuStrip
	Friend WithEvents 줄삭제 As ToolStripMenuItem
	Friend WithEvents Splitter1 As Splitter
	Friend WithEvents sprLineList As FarPoint.Win.Spread.FpSpread
	Friend WithEvents sprLineList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
