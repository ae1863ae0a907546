<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckErrorList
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
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckErrorList))
        Me.pnlCount = New DevComponents.DotNetBar.PanelEx()
        Me.txtWeek = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblWeek = New DevComponents.DotNetBar.LabelX()
        Me.txtYm = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtErrorCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblErrorCount = New DevComponents.DotNetBar.LabelX()
        Me.txtYuhyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblYuhyung = New DevComponents.DotNetBar.LabelX()
        Me.txtChasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lbChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblYm = New DevComponents.DotNetBar.LabelX()
        Me.txtSaup = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSaup = New DevComponents.DotNetBar.LabelX()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.grpSelect = New System.Windows.Forms.GroupBox()
        Me.optJunyong = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optWhakin = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optJaeryo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmdPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdStart = New DevComponents.DotNetBar.ButtonX()
        Me.barCheck = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.sprError = New FarPoint.Win.Spread.FpSpread()
        Me.sprError_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ctmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuException = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExceptionCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlCount.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.grpSelect.SuspendLayout()
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCount
        '
        Me.pnlCount.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCount.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlCount.Controls.Add(Me.txtWeek)
        Me.pnlCount.Controls.Add(Me.lblWeek)
        Me.pnlCount.Controls.Add(Me.txtYm)
        Me.pnlCount.Controls.Add(Me.txtErrorCount)
        Me.pnlCount.Controls.Add(Me.lblErrorCount)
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
        Me.pnlCount.Size = New System.Drawing.Size(1170, 34)
        Me.pnlCount.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCount.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlCount.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlCount.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCount.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlCount.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlCount.Style.GradientAngle = 90
        Me.pnlCount.TabIndex = 16
        '
        'txtWeek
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
        Me.txtYm.Border.Class = "TextBoxBorder"
        Me.txtYm.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYm.DisabledBackColor = System.Drawing.Color.White
        Me.txtYm.Location = New System.Drawing.Point(270, 6)
        Me.txtYm.Name = "txtYm"
        Me.txtYm.PreventEnterBeep = True
        Me.txtYm.Size = New System.Drawing.Size(61, 21)
        Me.txtYm.TabIndex = 50
        '
        'txtErrorCount
        '
        Me.txtErrorCount.Border.Class = "TextBoxBorder"
        Me.txtErrorCount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtErrorCount.DisabledBackColor = System.Drawing.Color.White
        Me.txtErrorCount.ForeColor = System.Drawing.Color.Red
        Me.txtErrorCount.Location = New System.Drawing.Point(1008, 6)
        Me.txtErrorCount.Name = "txtErrorCount"
        Me.txtErrorCount.PreventEnterBeep = True
        Me.txtErrorCount.Size = New System.Drawing.Size(61, 21)
        Me.txtErrorCount.TabIndex = 49
        Me.txtErrorCount.Text = "0"
        Me.txtErrorCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblErrorCount
        '
        Me.lblErrorCount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblErrorCount.Location = New System.Drawing.Point(941, 6)
        Me.lblErrorCount.Name = "lblErrorCount"
        Me.lblErrorCount.Size = New System.Drawing.Size(67, 18)
        Me.lblErrorCount.TabIndex = 48
        Me.lblErrorCount.Text = "오류건수"
        Me.lblErrorCount.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtYuhyung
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
        Me.lblSaup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaup.Location = New System.Drawing.Point(36, 6)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.Size = New System.Drawing.Size(67, 18)
        Me.lblSaup.TabIndex = 41
        Me.lblSaup.Text = "사업자"
        Me.lblSaup.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.grpSelect)
        Me.pnlTitle.Controls.Add(Me.cmdPrinter)
        Me.pnlTitle.Controls.Add(Me.cmdExit)
        Me.pnlTitle.Controls.Add(Me.cmdPrint)
        Me.pnlTitle.Controls.Add(Me.cmdStart)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1170, 48)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 14
        '
        'grpSelect
        '
        Me.grpSelect.Controls.Add(Me.optJunyong)
        Me.grpSelect.Controls.Add(Me.optWhakin)
        Me.grpSelect.Controls.Add(Me.optJaeryo)
        Me.grpSelect.Location = New System.Drawing.Point(371, 4)
        Me.grpSelect.Name = "grpSelect"
        Me.grpSelect.Size = New System.Drawing.Size(259, 36)
        Me.grpSelect.TabIndex = 203
        Me.grpSelect.TabStop = False
        Me.grpSelect.Visible = False
        '
        'optJunyong
        '
        Me.optJunyong.AutoSize = True
        Me.optJunyong.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optJunyong.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optJunyong.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optJunyong.Location = New System.Drawing.Point(175, 13)
        Me.optJunyong.Name = "optJunyong"
        Me.optJunyong.Size = New System.Drawing.Size(76, 18)
        Me.optJunyong.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optJunyong.TabIndex = 205
        Me.optJunyong.Text = "준용코드"
        '
        'optWhakin
        '
        Me.optWhakin.AutoSize = True
        Me.optWhakin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optWhakin.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optWhakin.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optWhakin.Location = New System.Drawing.Point(93, 13)
        Me.optWhakin.Name = "optWhakin"
        Me.optWhakin.Size = New System.Drawing.Size(76, 18)
        Me.optWhakin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optWhakin.TabIndex = 204
        Me.optWhakin.Text = "확인코드"
        '
        'optJaeryo
        '
        Me.optJaeryo.AutoSize = True
        Me.optJaeryo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optJaeryo.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optJaeryo.Checked = True
        Me.optJaeryo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optJaeryo.CheckValue = "Y"
        Me.optJaeryo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optJaeryo.Location = New System.Drawing.Point(11, 13)
        Me.optJaeryo.Name = "optJaeryo"
        Me.optJaeryo.Size = New System.Drawing.Size(76, 18)
        Me.optJaeryo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optJaeryo.TabIndex = 203
        Me.optJaeryo.Text = "치료재료"
        '
        'cmdPrinter
        '
        Me.cmdPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdPrinter.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdPrinter.Location = New System.Drawing.Point(1015, 9)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdPrinter.Size = New System.Drawing.Size(75, 30)
        Me.cmdPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrinter.Symbol = ChrW(&HF013)
        Me.cmdPrinter.SymbolSize = 15.0!
        Me.cmdPrinter.TabIndex = 199
        Me.cmdPrinter.Text = "설정"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdExit.Location = New System.Drawing.Point(1091, 9)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdExit.Size = New System.Drawing.Size(75, 30)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 198
        Me.cmdExit.Text = "종료"
        '
        'cmdPrint
        '
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdPrint.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdPrint.Location = New System.Drawing.Point(939, 9)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdPrint.Size = New System.Drawing.Size(75, 30)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.SymbolSize = 15.0!
        Me.cmdPrint.TabIndex = 197
        Me.cmdPrint.Text = "출력"
        '
        'cmdStart
        '
        Me.cmdStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdStart.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdStart.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdStart.Location = New System.Drawing.Point(860, 9)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdStart.Size = New System.Drawing.Size(78, 30)
        Me.cmdStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdStart.Symbol = ChrW(&HF0A9)
        Me.cmdStart.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdStart.SymbolSize = 15.0!
        Me.cmdStart.TabIndex = 191
        Me.cmdStart.Text = "검색"
        '
        'barCheck
        '
        Me.barCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.barCheck.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barCheck.Location = New System.Drawing.Point(0, 616)
        Me.barCheck.Name = "barCheck"
        Me.barCheck.Size = New System.Drawing.Size(1170, 20)
        Me.barCheck.TabIndex = 17
        Me.barCheck.Text = "ProgressBarX1"
        '
        'sprError
        '
        Me.sprError.AccessibleDescription = "sprError, Sheet1, Row 0, Column 0"
        Me.sprError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprError.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprError.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprError.HorizontalScrollBar.Name = ""
        Me.sprError.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprError.Location = New System.Drawing.Point(0, 82)
        Me.sprError.Name = "sprError"
        Me.sprError.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprError_Sheet1})
        Me.sprError.Size = New System.Drawing.Size(1170, 534)
        Me.sprError.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprError.TabIndex = 19
        Me.sprError.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprError.TabStripInsertTab = False
        '
        'sprError_Sheet1
        '
        Me.sprError_Sheet1.Reset()
        Me.sprError_Sheet1.SheetName = "Sheet1"
        Me.sprError_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprError_Sheet1.ColumnCount = 18
        Me.sprError_Sheet1.RowCount = 10
        Me.sprError_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprError_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprError_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprError_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprError_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprError_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "외/입"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "진료일자"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "입원일자"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구시작일"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "청구종료일"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "제외"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "에러코드"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "에러내용"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "약수가코드"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "전산코드"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "약수가명칭"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "입원형식"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "입원과목"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "특정기호"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "상해"
        Me.sprError_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        TextCellType1.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprError_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprError_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprError_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(0).Width = 66.0!
        TextCellType2.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprError_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprError_Sheet1.Columns.Get(1).Tag = "유형"
        Me.sprError_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(1).Width = 37.0!
        TextCellType3.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprError_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprError_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprError_Sheet1.Columns.Get(2).Tag = "수진자명"
        Me.sprError_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(2).Width = 69.0!
        TextCellType4.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprError_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(3).Label = "외/입"
        Me.sprError_Sheet1.Columns.Get(3).Tag = "외/입"
        Me.sprError_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(3).Width = 41.0!
        TextCellType5.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprError_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(4).Label = "진료일자"
        Me.sprError_Sheet1.Columns.Get(4).Tag = "진료일자"
        Me.sprError_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(4).Width = 80.0!
        TextCellType6.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprError_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(5).Label = "입원일자"
        Me.sprError_Sheet1.Columns.Get(5).Tag = "입원일자"
        Me.sprError_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(5).Width = 80.0!
        TextCellType7.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprError_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(6).Label = "청구시작일"
        Me.sprError_Sheet1.Columns.Get(6).Tag = "청구시작일"
        Me.sprError_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(6).Width = 80.0!
        TextCellType8.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprError_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(7).Label = "청구종료일"
        Me.sprError_Sheet1.Columns.Get(7).Tag = "청구종료일"
        Me.sprError_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(7).Width = 80.0!
        Me.sprError_Sheet1.Columns.Get(8).CellType = CheckBoxCellType1
        Me.sprError_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(8).Label = "제외"
        Me.sprError_Sheet1.Columns.Get(8).Tag = "제외"
        Me.sprError_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(8).Width = 32.0!
        TextCellType9.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.sprError_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(9).Label = "에러코드"
        Me.sprError_Sheet1.Columns.Get(9).Locked = True
        Me.sprError_Sheet1.Columns.Get(9).Tag = "에러코드"
        Me.sprError_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(9).Width = 55.0!
        TextCellType10.Multiline = True
        TextCellType10.ReadOnly = True
        TextCellType10.WordWrap = True
        Me.sprError_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.sprError_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprError_Sheet1.Columns.Get(10).Label = "에러내용"
        Me.sprError_Sheet1.Columns.Get(10).Tag = "에러내용"
        Me.sprError_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprError_Sheet1.Columns.Get(10).Width = 239.0!
        TextCellType11.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(11).CellType = TextCellType11
        Me.sprError_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprError_Sheet1.Columns.Get(11).Label = "약수가코드"
        Me.sprError_Sheet1.Columns.Get(11).Tag = "약수가코드"
        Me.sprError_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(11).Width = 78.0!
        TextCellType12.ReadOnly = True
        Me.sprError_Sheet1.Columns.Get(12).CellType = TextCellType12
        Me.sprError_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(12).Label = "전산코드"
        Me.sprError_Sheet1.Columns.Get(12).Tag = "전산코드"
        Me.sprError_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(12).Width = 76.0!
        TextCellType13.Multiline = True
        TextCellType13.ReadOnly = True
        TextCellType13.WordWrap = True
        Me.sprError_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.sprError_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprError_Sheet1.Columns.Get(13).Label = "약수가명칭"
        Me.sprError_Sheet1.Columns.Get(13).Tag = "약수가명칭"
        Me.sprError_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(13).Width = 171.0!
        Me.sprError_Sheet1.Columns.Get(14).CellType = TextCellType14
        Me.sprError_Sheet1.Columns.Get(14).Label = "입원형식"
        Me.sprError_Sheet1.Columns.Get(14).Tag = "입원형식"
        Me.sprError_Sheet1.Columns.Get(14).Visible = False
        Me.sprError_Sheet1.Columns.Get(14).Width = 30.0!
        Me.sprError_Sheet1.Columns.Get(15).CellType = TextCellType15
        Me.sprError_Sheet1.Columns.Get(15).Label = "입원과목"
        Me.sprError_Sheet1.Columns.Get(15).Tag = "입원과목"
        Me.sprError_Sheet1.Columns.Get(15).Visible = False
        Me.sprError_Sheet1.Columns.Get(15).Width = 26.0!
        Me.sprError_Sheet1.Columns.Get(16).Label = "특정기호"
        Me.sprError_Sheet1.Columns.Get(16).Tag = "특정기호"
        Me.sprError_Sheet1.Columns.Get(16).Visible = False
        Me.sprError_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(17).Label = "상해"
        Me.sprError_Sheet1.Columns.Get(17).Tag = "상해"
        Me.sprError_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(17).Width = 37.0!
        Me.sprError_Sheet1.DataAutoSizeColumns = False
        Me.sprError_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.DefaultStyle.Locked = False
        Me.sprError_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprError_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprError_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprError_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprError_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprError_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprError_Sheet1.Protect = True
        Me.sprError_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprError_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprError_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprError_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprError_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.SheetCornerStyle.Locked = False
        Me.sprError_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprError_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.sprError_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ctmsMenu
        '
        Me.ctmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuException, Me.mnuExceptionCancel})
        Me.ctmsMenu.Name = "ctmsPRN일자메뉴"
        Me.ctmsMenu.Size = New System.Drawing.Size(195, 70)
        '
        'mnuException
        '
        Me.mnuException.Name = "mnuException"
        Me.mnuException.Size = New System.Drawing.Size(194, 22)
        Me.mnuException.Text = "해당항목전체제외"
        '
        'mnuExceptionCancel
        '
        Me.mnuExceptionCancel.Name = "mnuExceptionCancel"
        Me.mnuExceptionCancel.Size = New System.Drawing.Size(194, 22)
        Me.mnuExceptionCancel.Text = "해당항목전체제외취소"
        '
        'frmCheckErrorList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 636)
        Me.Controls.Add(Me.sprError)
        Me.Controls.Add(Me.pnlCount)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.barCheck)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCheckErrorList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "청구에러리스트"
        Me.pnlCount.ResumeLayout(False)
        Me.pnlTitle.ResumeLayout(False)
        Me.grpSelect.ResumeLayout(False)
        Me.grpSelect.PerformLayout()
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCount As DevComponents.DotNetBar.PanelEx
    Friend WithEvents txtYm As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtErrorCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblErrorCount As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYm As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSaup As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSaup As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents barCheck As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents cmdPrinter As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprError As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprError_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtYuhyung As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblYuhyung As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtWeek As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblWeek As DevComponents.DotNetBar.LabelX
    Friend WithEvents grpSelect As System.Windows.Forms.GroupBox
    Public WithEvents optJunyong As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optWhakin As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optJaeryo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ctmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuException As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExceptionCancel As System.Windows.Forms.ToolStripMenuItem
End Class
