<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckMissList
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
        Dim EnhancedFocusIndicatorRenderer2 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer4 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckMissList))
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.mnubCheck = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuMoveMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuMove = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuMoveAll = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDeMoveMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDeMove = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDeMoveAll = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdStart = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.pnlCount = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtSeek = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.lblTitle1 = New DevComponents.DotNetBar.LabelX()
        Me.chkAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtWeek = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblWeek = New DevComponents.DotNetBar.LabelX()
        Me.txtYm = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtYuhyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblYuhyung = New DevComponents.DotNetBar.LabelX()
        Me.txtChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lbChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblYm = New DevComponents.DotNetBar.LabelX()
        Me.txtSaup = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSaup = New DevComponents.DotNetBar.LabelX()
        Me.barCheck = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.sprMissList = New FarPoint.Win.Spread.FpSpread()
        Me.sprMissList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprCheckList = New FarPoint.Win.Spread.FpSpread()
        Me.sprCheckList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTitle.SuspendLayout()
        CType(Me.mnubCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCount.SuspendLayout()
        CType(Me.sprMissList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMissList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCheckList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCheckList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.pnlTitle.Controls.Add(Me.mnubCheck)
        Me.pnlTitle.Controls.Add(Me.cmdStart)
        Me.pnlTitle.Controls.Add(Me.cmdPrinter)
        Me.pnlTitle.Controls.Add(Me.cmdExit)
        Me.pnlTitle.Controls.Add(Me.cmdPrint)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1004, 48)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 18
        '
        'mnubCheck
        '
        Me.mnubCheck.AntiAlias = True
        Me.mnubCheck.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.mnubCheck.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.mnubCheck.IsMaximized = False
        Me.mnubCheck.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuMoveMenu, Me.mnuDeMoveMenu})
        Me.mnubCheck.Location = New System.Drawing.Point(413, 11)
        Me.mnubCheck.Name = "mnubCheck"
        Me.mnubCheck.Size = New System.Drawing.Size(209, 27)
        Me.mnubCheck.Stretch = True
        Me.mnubCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.mnubCheck.TabIndex = 201
        Me.mnubCheck.TabStop = False
        Me.mnubCheck.Text = "ContextMenuBar1"
        '
        'mnuMoveMenu
        '
        Me.mnuMoveMenu.AutoExpandOnClick = True
        Me.mnuMoveMenu.Name = "mnuMoveMenu"
        Me.mnuMoveMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuMove, Me.mnuMoveAll})
        Me.mnuMoveMenu.Text = "이동"
        '
        'mnuMove
        '
        Me.mnuMove.BeginGroup = True
        Me.mnuMove.Name = "mnuMove"
        Me.mnuMove.Text = "선택이동"
        '
        'mnuMoveAll
        '
        Me.mnuMoveAll.Name = "mnuMoveAll"
        Me.mnuMoveAll.Text = "전체이동"
        '
        'mnuDeMoveMenu
        '
        Me.mnuDeMoveMenu.AutoExpandOnClick = True
        Me.mnuDeMoveMenu.Name = "mnuDeMoveMenu"
        Me.mnuDeMoveMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDeMove, Me.mnuDeMoveAll})
        Me.mnuDeMoveMenu.Text = "이동취소"
        '
        'mnuDeMove
        '
        Me.mnuDeMove.Name = "mnuDeMove"
        Me.mnuDeMove.Text = "이동취소"
        '
        'mnuDeMoveAll
        '
        Me.mnuDeMoveAll.Name = "mnuDeMoveAll"
        Me.mnuDeMoveAll.Text = "전체이동취소"
        '
        'cmdStart
        '
        Me.cmdStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdStart.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdStart.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdStart.Location = New System.Drawing.Point(690, 9)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdStart.Size = New System.Drawing.Size(78, 30)
        Me.cmdStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdStart.Symbol = ChrW(&HF0A9)
        Me.cmdStart.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdStart.SymbolSize = 15.0!
        Me.cmdStart.TabIndex = 200
        Me.cmdStart.Text = "검색"
        '
        'cmdPrinter
        '
        Me.cmdPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdPrinter.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdPrinter.Location = New System.Drawing.Point(845, 9)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdPrinter.Size = New System.Drawing.Size(75, 30)
        Me.cmdPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdPrinter.Symbol = ChrW(&HF013)
        Me.cmdPrinter.SymbolSize = 15.0!
        Me.cmdPrinter.TabIndex = 199
        Me.cmdPrinter.Text = "설정"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdExit.Location = New System.Drawing.Point(921, 9)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdExit.Size = New System.Drawing.Size(75, 30)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 198
        Me.cmdExit.Text = "종료"
        '
        'cmdPrint
        '
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdPrint.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdPrint.Location = New System.Drawing.Point(769, 9)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdPrint.Size = New System.Drawing.Size(75, 30)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.SymbolSize = 15.0!
        Me.cmdPrint.TabIndex = 197
        Me.cmdPrint.Text = "출력"
        '
        'pnlCount
        '
        Me.pnlCount.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCount.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.pnlCount.Controls.Add(Me.LabelX3)
        Me.pnlCount.Controls.Add(Me.txtSeek)
        Me.pnlCount.Controls.Add(Me.LabelX1)
        Me.pnlCount.Controls.Add(Me.lblTitle1)
        Me.pnlCount.Controls.Add(Me.chkAll)
        Me.pnlCount.Controls.Add(Me.txtWeek)
        Me.pnlCount.Controls.Add(Me.lblWeek)
        Me.pnlCount.Controls.Add(Me.txtYm)
        Me.pnlCount.Controls.Add(Me.txtYuhyung)
        Me.pnlCount.Controls.Add(Me.lblYuhyung)
        Me.pnlCount.Controls.Add(Me.txtChasu)
        Me.pnlCount.Controls.Add(Me.lbChasu)
        Me.pnlCount.Controls.Add(Me.lblYm)
        Me.pnlCount.Controls.Add(Me.txtSaup)
        Me.pnlCount.Controls.Add(Me.lblSaup)
        Me.pnlCount.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlCount.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCount.Location = New System.Drawing.Point(0, 48)
        Me.pnlCount.Name = "pnlCount"
        Me.pnlCount.Size = New System.Drawing.Size(1004, 59)
        Me.pnlCount.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCount.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlCount.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlCount.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCount.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlCount.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlCount.Style.GradientAngle = 90
        Me.pnlCount.TabIndex = 22
        '
        'LabelX3
        '
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX3.Location = New System.Drawing.Point(153, 37)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(53, 16)
        Me.LabelX3.Symbol = ChrW(&HF002)
        Me.LabelX3.SymbolColor = System.Drawing.Color.DarkCyan
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 202
        Me.LabelX3.Text = "조회"
        '
        'txtSeek
        '
        '
        '
        '
        Me.txtSeek.Border.Class = "TextBoxBorder"
        Me.txtSeek.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSeek.Location = New System.Drawing.Point(206, 35)
        Me.txtSeek.Name = "txtSeek"
        Me.txtSeek.PreventEnterBeep = True
        Me.txtSeek.Size = New System.Drawing.Size(103, 21)
        Me.txtSeek.TabIndex = 201
        Me.txtSeek.WatermarkText = "환자조회"
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX1.Location = New System.Drawing.Point(607, 36)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(158, 16)
        Me.LabelX1.Symbol = ChrW(&HF00B)
        Me.LabelX1.SymbolColor = System.Drawing.Color.Blue
        Me.LabelX1.SymbolSize = 14.0!
        Me.LabelX1.TabIndex = 58
        Me.LabelX1.Text = "누락청구명단"
        '
        'lblTitle1
        '
        '
        '
        '
        Me.lblTitle1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTitle1.Location = New System.Drawing.Point(13, 36)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(140, 16)
        Me.lblTitle1.Symbol = ChrW(&HF00B)
        Me.lblTitle1.SymbolColor = System.Drawing.Color.Blue
        Me.lblTitle1.SymbolSize = 14.0!
        Me.lblTitle1.TabIndex = 57
        Me.lblTitle1.Text = "청구명단"
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        '
        '
        '
        Me.chkAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAll.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkAll.Location = New System.Drawing.Point(902, 6)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(94, 19)
        Me.chkAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkAll.TabIndex = 56
        Me.chkAll.Text = "전체리스트"
        Me.chkAll.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'txtWeek
        '
        '
        '
        '
        Me.txtWeek.Border.Class = "TextBoxBorder"
        Me.txtWeek.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtWeek.DisabledBackColor = System.Drawing.Color.White
        Me.txtWeek.Location = New System.Drawing.Point(561, 6)
        Me.txtWeek.Name = "txtWeek"
        Me.txtWeek.PreventEnterBeep = True
        Me.txtWeek.Size = New System.Drawing.Size(61, 21)
        Me.txtWeek.TabIndex = 52
        '
        'lblWeek
        '
        '
        '
        '
        Me.lblWeek.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblWeek.Location = New System.Drawing.Point(492, 6)
        Me.lblWeek.Name = "lblWeek"
        Me.lblWeek.Size = New System.Drawing.Size(67, 18)
        Me.lblWeek.TabIndex = 51
        Me.lblWeek.Text = "청구단위"
        Me.lblWeek.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtYm
        '
        '
        '
        '
        Me.txtYm.Border.Class = "TextBoxBorder"
        Me.txtYm.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYm.DisabledBackColor = System.Drawing.Color.White
        Me.txtYm.Location = New System.Drawing.Point(270, 6)
        Me.txtYm.Name = "txtYm"
        Me.txtYm.PreventEnterBeep = True
        Me.txtYm.Size = New System.Drawing.Size(61, 21)
        Me.txtYm.TabIndex = 50
        '
        'txtYuhyung
        '
        '
        '
        '
        Me.txtYuhyung.Border.Class = "TextBoxBorder"
        Me.txtYuhyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYuhyung.DisabledBackColor = System.Drawing.Color.White
        Me.txtYuhyung.Location = New System.Drawing.Point(728, 6)
        Me.txtYuhyung.Name = "txtYuhyung"
        Me.txtYuhyung.PreventEnterBeep = True
        Me.txtYuhyung.Size = New System.Drawing.Size(157, 21)
        Me.txtYuhyung.TabIndex = 47
        '
        'lblYuhyung
        '
        '
        '
        '
        Me.lblYuhyung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYuhyung.Location = New System.Drawing.Point(661, 6)
        Me.lblYuhyung.Name = "lblYuhyung"
        Me.lblYuhyung.Size = New System.Drawing.Size(67, 18)
        Me.lblYuhyung.TabIndex = 46
        Me.lblYuhyung.Text = "청구유형"
        Me.lblYuhyung.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtChasu
        '
        '
        '
        '
        Me.txtChasu.Border.Class = "TextBoxBorder"
        Me.txtChasu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChasu.DisabledBackColor = System.Drawing.Color.White
        Me.txtChasu.Location = New System.Drawing.Point(428, 6)
        Me.txtChasu.Name = "txtChasu"
        Me.txtChasu.PreventEnterBeep = True
        Me.txtChasu.Size = New System.Drawing.Size(20, 21)
        Me.txtChasu.TabIndex = 45
        '
        'lbChasu
        '
        '
        '
        '
        Me.lbChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbChasu.Location = New System.Drawing.Point(361, 6)
        Me.lbChasu.Name = "lbChasu"
        Me.lbChasu.Size = New System.Drawing.Size(67, 18)
        Me.lbChasu.TabIndex = 44
        Me.lbChasu.Text = "청구차수"
        Me.lbChasu.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblYm
        '
        '
        '
        '
        Me.lblYm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYm.Location = New System.Drawing.Point(201, 6)
        Me.lblYm.Name = "lblYm"
        Me.lblYm.Size = New System.Drawing.Size(67, 18)
        Me.lblYm.TabIndex = 43
        Me.lblYm.Text = "청구년월"
        Me.lblYm.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtSaup
        '
        '
        '
        '
        Me.txtSaup.Border.Class = "TextBoxBorder"
        Me.txtSaup.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSaup.DisabledBackColor = System.Drawing.Color.White
        Me.txtSaup.Location = New System.Drawing.Point(104, 6)
        Me.txtSaup.Name = "txtSaup"
        Me.txtSaup.PreventEnterBeep = True
        Me.txtSaup.Size = New System.Drawing.Size(71, 21)
        Me.txtSaup.TabIndex = 42
        '
        'lblSaup
        '
        '
        '
        '
        Me.lblSaup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaup.Location = New System.Drawing.Point(36, 6)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.Size = New System.Drawing.Size(67, 18)
        Me.lblSaup.TabIndex = 41
        Me.lblSaup.Text = "사업자"
        Me.lblSaup.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'barCheck
        '
        '
        '
        '
        Me.barCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.barCheck.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barCheck.Location = New System.Drawing.Point(0, 616)
        Me.barCheck.Name = "barCheck"
        Me.barCheck.Size = New System.Drawing.Size(1004, 20)
        Me.barCheck.TabIndex = 24
        Me.barCheck.Text = "ProgressBarX1"
        '
        'sprMissList
        '
        Me.sprMissList.AccessibleDescription = "sprCheckList, Sheet1, Row 0, Column 0, "
        Me.sprMissList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprMissList.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprMissList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprMissList.HorizontalScrollBar.Name = ""
        Me.sprMissList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprMissList.Location = New System.Drawing.Point(500, 107)
        Me.sprMissList.Name = "sprMissList"
        Me.sprMissList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMissList_Sheet1})
        Me.sprMissList.Size = New System.Drawing.Size(504, 509)
        Me.sprMissList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprMissList.TabIndex = 32
        Me.sprMissList.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprMissList.TabStripInsertTab = False
        Me.sprMissList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprMissList.VerticalScrollBar.Name = ""
        Me.sprMissList.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        '
        'sprMissList_Sheet1
        '
        Me.sprMissList_Sheet1.Reset()
        Me.sprMissList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprMissList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMissList_Sheet1.ColumnCount = 14
        Me.sprMissList_Sheet1.RowCount = 0
        Me.sprMissList_Sheet1.ActiveColumnIndex = -1
        Me.sprMissList_Sheet1.ActiveRowIndex = -1
        Me.sprMissList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprMissList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprMissList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprMissList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprMissList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprMissList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "입원일자"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "청구시작일"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "청구종료일"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "유형"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "심사"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "검색"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "협진"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "과목"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Key"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "특정기호"
        Me.sprMissList_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "상해"
        Me.sprMissList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprMissList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprMissList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        TextCellType1.ReadOnly = True
        Me.sprMissList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprMissList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprMissList_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprMissList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(0).Width = 66.0!
        TextCellType2.ReadOnly = True
        Me.sprMissList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprMissList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprMissList_Sheet1.Columns.Get(1).Tag = "유형이름"
        Me.sprMissList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(1).Width = 37.0!
        TextCellType3.ReadOnly = True
        Me.sprMissList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprMissList_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprMissList_Sheet1.Columns.Get(2).Tag = "수진자명"
        Me.sprMissList_Sheet1.Columns.Get(2).Width = 69.0!
        TextCellType4.ReadOnly = True
        Me.sprMissList_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprMissList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(3).Label = "입원일자"
        Me.sprMissList_Sheet1.Columns.Get(3).Tag = "입원일자"
        Me.sprMissList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(3).Width = 80.0!
        TextCellType5.ReadOnly = True
        Me.sprMissList_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprMissList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(4).Label = "청구시작일"
        Me.sprMissList_Sheet1.Columns.Get(4).Tag = "청구시작일"
        Me.sprMissList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(4).Width = 80.0!
        TextCellType6.ReadOnly = True
        Me.sprMissList_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprMissList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(5).Label = "청구종료일"
        Me.sprMissList_Sheet1.Columns.Get(5).Tag = "청구종료일"
        Me.sprMissList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(5).Width = 80.0!
        Me.sprMissList_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprMissList_Sheet1.Columns.Get(6).Label = "유형"
        Me.sprMissList_Sheet1.Columns.Get(6).Locked = True
        Me.sprMissList_Sheet1.Columns.Get(6).Tag = "유형"
        Me.sprMissList_Sheet1.Columns.Get(6).Width = 34.0!
        Me.sprMissList_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprMissList_Sheet1.Columns.Get(7).Label = "심사"
        Me.sprMissList_Sheet1.Columns.Get(7).Locked = True
        Me.sprMissList_Sheet1.Columns.Get(7).Tag = "심사"
        Me.sprMissList_Sheet1.Columns.Get(7).Width = 34.0!
        Me.sprMissList_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprMissList_Sheet1.Columns.Get(8).Label = "검색"
        Me.sprMissList_Sheet1.Columns.Get(8).Locked = True
        Me.sprMissList_Sheet1.Columns.Get(8).Tag = "검색"
        Me.sprMissList_Sheet1.Columns.Get(8).Width = 34.0!
        Me.sprMissList_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprMissList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMissList_Sheet1.Columns.Get(9).Label = "협진"
        Me.sprMissList_Sheet1.Columns.Get(9).Locked = True
        Me.sprMissList_Sheet1.Columns.Get(9).Tag = "협진"
        Me.sprMissList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(9).Width = 34.0!
        Me.sprMissList_Sheet1.Columns.Get(10).CellType = TextCellType11
        Me.sprMissList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMissList_Sheet1.Columns.Get(10).Label = "과목"
        Me.sprMissList_Sheet1.Columns.Get(10).Locked = True
        Me.sprMissList_Sheet1.Columns.Get(10).Tag = "과목"
        Me.sprMissList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(10).Width = 34.0!
        Me.sprMissList_Sheet1.Columns.Get(11).CellType = TextCellType12
        Me.sprMissList_Sheet1.Columns.Get(11).Label = "Key"
        Me.sprMissList_Sheet1.Columns.Get(11).Locked = True
        Me.sprMissList_Sheet1.Columns.Get(11).Tag = "Key"
        Me.sprMissList_Sheet1.Columns.Get(11).Width = 84.0!
        Me.sprMissList_Sheet1.Columns.Get(12).CellType = TextCellType13
        Me.sprMissList_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(12).Label = "특정기호"
        Me.sprMissList_Sheet1.Columns.Get(12).Locked = True
        Me.sprMissList_Sheet1.Columns.Get(12).Tag = "특정기호"
        Me.sprMissList_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(13).Label = "상해"
        Me.sprMissList_Sheet1.Columns.Get(13).Tag = "상해"
        Me.sprMissList_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.Columns.Get(13).Width = 35.0!
        Me.sprMissList_Sheet1.DataAutoSizeColumns = False
        Me.sprMissList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.DefaultStyle.Locked = False
        Me.sprMissList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprMissList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprMissList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprMissList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprMissList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprMissList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprMissList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprMissList_Sheet1.Protect = True
        Me.sprMissList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprMissList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprMissList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprMissList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprMissList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprMissList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprMissList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMissList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprMissList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprMissList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMissList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        '  Must load with R1C1 reference style for formulas to calculate
        Me.sprMissList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprCheckList
        '
        Me.sprCheckList.AccessibleDescription = "sprCheckList, Sheet1, Row 0, Column 0, "
        Me.sprCheckList.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprCheckList.FocusRenderer = EnhancedFocusIndicatorRenderer2
        Me.sprCheckList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCheckList.HorizontalScrollBar.Name = ""
        Me.sprCheckList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprCheckList.Location = New System.Drawing.Point(0, 107)
        Me.sprCheckList.Name = "sprCheckList"
        Me.sprCheckList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCheckList_Sheet1})
        Me.sprCheckList.Size = New System.Drawing.Size(500, 509)
        Me.sprCheckList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprCheckList.TabIndex = 31
        Me.sprCheckList.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprCheckList.TabStripInsertTab = False
        Me.sprCheckList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCheckList.VerticalScrollBar.Name = ""
        Me.sprCheckList.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer4
        '
        'sprCheckList_Sheet1
        '
        Me.sprCheckList_Sheet1.Reset()
        Me.sprCheckList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprCheckList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCheckList_Sheet1.ColumnCount = 14
        Me.sprCheckList_Sheet1.RowCount = 0
        Me.sprCheckList_Sheet1.ActiveColumnIndex = -1
        Me.sprCheckList_Sheet1.ActiveRowIndex = -1
        Me.sprCheckList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprCheckList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCheckList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprCheckList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCheckList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprCheckList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "입원일자"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "청구시작일"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "청구종료일"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "유형"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "심사"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "검색"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "협진"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "과목"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Key"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "특정기호"
        Me.sprCheckList_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "상해"
        Me.sprCheckList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCheckList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprCheckList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        TextCellType14.ReadOnly = True
        Me.sprCheckList_Sheet1.Columns.Get(0).CellType = TextCellType14
        Me.sprCheckList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprCheckList_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprCheckList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(0).Width = 66.0!
        TextCellType15.ReadOnly = True
        Me.sprCheckList_Sheet1.Columns.Get(1).CellType = TextCellType15
        Me.sprCheckList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprCheckList_Sheet1.Columns.Get(1).Tag = "유형이름"
        Me.sprCheckList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(1).Width = 37.0!
        TextCellType16.ReadOnly = True
        Me.sprCheckList_Sheet1.Columns.Get(2).CellType = TextCellType16
        Me.sprCheckList_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprCheckList_Sheet1.Columns.Get(2).Tag = "수진자명"
        Me.sprCheckList_Sheet1.Columns.Get(2).Width = 69.0!
        TextCellType17.ReadOnly = True
        Me.sprCheckList_Sheet1.Columns.Get(3).CellType = TextCellType17
        Me.sprCheckList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(3).Label = "입원일자"
        Me.sprCheckList_Sheet1.Columns.Get(3).Tag = "입원일자"
        Me.sprCheckList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(3).Width = 80.0!
        TextCellType18.ReadOnly = True
        Me.sprCheckList_Sheet1.Columns.Get(4).CellType = TextCellType18
        Me.sprCheckList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(4).Label = "청구시작일"
        Me.sprCheckList_Sheet1.Columns.Get(4).Tag = "청구시작일"
        Me.sprCheckList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(4).Width = 80.0!
        TextCellType19.ReadOnly = True
        Me.sprCheckList_Sheet1.Columns.Get(5).CellType = TextCellType19
        Me.sprCheckList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(5).Label = "청구종료일"
        Me.sprCheckList_Sheet1.Columns.Get(5).Tag = "청구종료일"
        Me.sprCheckList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(5).Width = 80.0!
        Me.sprCheckList_Sheet1.Columns.Get(6).CellType = TextCellType20
        Me.sprCheckList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(6).Label = "유형"
        Me.sprCheckList_Sheet1.Columns.Get(6).Locked = True
        Me.sprCheckList_Sheet1.Columns.Get(6).Tag = "유형"
        Me.sprCheckList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(6).Width = 31.0!
        Me.sprCheckList_Sheet1.Columns.Get(7).CellType = TextCellType21
        Me.sprCheckList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(7).Label = "심사"
        Me.sprCheckList_Sheet1.Columns.Get(7).Locked = True
        Me.sprCheckList_Sheet1.Columns.Get(7).Tag = "심사"
        Me.sprCheckList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(7).Width = 31.0!
        Me.sprCheckList_Sheet1.Columns.Get(8).CellType = TextCellType22
        Me.sprCheckList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(8).Label = "검색"
        Me.sprCheckList_Sheet1.Columns.Get(8).Locked = True
        Me.sprCheckList_Sheet1.Columns.Get(8).Tag = "검색"
        Me.sprCheckList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(8).Width = 31.0!
        Me.sprCheckList_Sheet1.Columns.Get(9).CellType = TextCellType23
        Me.sprCheckList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCheckList_Sheet1.Columns.Get(9).Label = "협진"
        Me.sprCheckList_Sheet1.Columns.Get(9).Locked = True
        Me.sprCheckList_Sheet1.Columns.Get(9).Tag = "협진"
        Me.sprCheckList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(9).Width = 31.0!
        Me.sprCheckList_Sheet1.Columns.Get(10).CellType = TextCellType24
        Me.sprCheckList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCheckList_Sheet1.Columns.Get(10).Label = "과목"
        Me.sprCheckList_Sheet1.Columns.Get(10).Locked = True
        Me.sprCheckList_Sheet1.Columns.Get(10).Tag = "과목"
        Me.sprCheckList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(10).Width = 31.0!
        Me.sprCheckList_Sheet1.Columns.Get(11).CellType = TextCellType25
        Me.sprCheckList_Sheet1.Columns.Get(11).Label = "Key"
        Me.sprCheckList_Sheet1.Columns.Get(11).Locked = True
        Me.sprCheckList_Sheet1.Columns.Get(11).Tag = "Key"
        Me.sprCheckList_Sheet1.Columns.Get(11).Width = 98.0!
        Me.sprCheckList_Sheet1.Columns.Get(12).CellType = TextCellType26
        Me.sprCheckList_Sheet1.Columns.Get(12).Label = "특정기호"
        Me.sprCheckList_Sheet1.Columns.Get(12).Locked = True
        Me.sprCheckList_Sheet1.Columns.Get(12).Tag = "특정기호"
        Me.sprCheckList_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(13).Label = "상해"
        Me.sprCheckList_Sheet1.Columns.Get(13).Tag = "상해"
        Me.sprCheckList_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.Columns.Get(13).Width = 35.0!
        Me.sprCheckList_Sheet1.DataAutoSizeColumns = False
        Me.sprCheckList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.DefaultStyle.Locked = False
        Me.sprCheckList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprCheckList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprCheckList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprCheckList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCheckList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprCheckList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprCheckList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprCheckList_Sheet1.Protect = True
        Me.sprCheckList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCheckList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCheckList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprCheckList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCheckList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprCheckList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprCheckList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprCheckList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCheckList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCheckList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprCheckList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCheckList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        '  Must load with R1C1 reference style for formulas to calculate
        Me.sprCheckList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmCheckMissList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 636)
        Me.Controls.Add(Me.sprMissList)
        Me.Controls.Add(Me.sprCheckList)
        Me.Controls.Add(Me.barCheck)
        Me.Controls.Add(Me.pnlCount)
        Me.Controls.Add(Me.pnlTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCheckMissList"
        Me.Text = "누락청구"
        Me.pnlTitle.ResumeLayout(False)
        CType(Me.mnubCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCount.ResumeLayout(False)
        Me.pnlCount.PerformLayout()
        CType(Me.sprMissList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMissList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCheckList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCheckList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdPrinter As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlCount As DevComponents.DotNetBar.PanelEx
    Friend WithEvents txtWeek As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblWeek As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtYm As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtYuhyung As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblYuhyung As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lbChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYm As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSaup As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSaup As DevComponents.DotNetBar.LabelX
    Friend WithEvents barCheck As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents chkAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmdStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnubCheck As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents mnuMoveMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuMove As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuMoveAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDeMoveMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDeMove As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDeMoveAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sprMissList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMissList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprCheckList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCheckList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTitle1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSeek As DevComponents.DotNetBar.Controls.TextBoxX
End Class
